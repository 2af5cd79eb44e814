Partial Class frmXM152_MonitoraStatus
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado utilizando o Windows Form Designer. 
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb3 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight5 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb5 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight6 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb6 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight7 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb7 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight8 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb8 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight9 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb9 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight10 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb10 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight11 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb11 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight12 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb12 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight13 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb13 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight14 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb14 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight15 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb15 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight16 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb16 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight17 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb17 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight18 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb18 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight19 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb19 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight20 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb20 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight21 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb21 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight22 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb22 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight23 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb23 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight24 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb24 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight25 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb25 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Me.cmdForceRele2 = New System.Windows.Forms.Button
        Me.cmdForceRele1 = New System.Windows.Forms.Button
        Me.cmdResetRele2 = New System.Windows.Forms.Button
        Me.gbReles = New System.Windows.Forms.GroupBox
        Me.gbRele2 = New System.Windows.Forms.GroupBox
        Me.VbWidgetRele2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbRele1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmdResetRele1 = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gbAlarme2Canal1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl2C0 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C0 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.VbWSBOHighC0 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.VbWSBOLowC0 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl2C2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl2C3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl2C4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.VbWSBOLowC1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.VbWSBOLowC2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.VbWSBOLowC3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.VbWSBOLowC4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.VbWSBOHighC1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.VbWSBOHighC2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.VbWSBOHighC3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.VbWSBOHighC4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.VbWidgetResetDefault = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.VbWidgetResetRele = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.VbWidgetMem = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbReles.SuspendLayout()
        Me.gbRele2.SuspendLayout()
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRele1.SuspendLayout()
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal1.SuspendLayout()
        CType(Me.VbWidgetAl2C0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.gbAlarme1Canal1.SuspendLayout()
        CType(Me.VbWidgetAl1C0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.VbWSBOHighC0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWSBOLowC0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.VbWidgetAl1C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.VbWidgetAl1C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.VbWidgetAl1C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.VbWidgetAl2C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.VbWidgetAl2C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.VbWidgetAl2C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.VbWSBOLowC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        CType(Me.VbWSBOLowC2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        CType(Me.VbWSBOLowC3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        CType(Me.VbWSBOLowC4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        CType(Me.VbWSBOHighC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.VbWSBOHighC2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        CType(Me.VbWSBOHighC3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox22.SuspendLayout()
        CType(Me.VbWSBOHighC4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        CType(Me.VbWidgetResetDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox29.SuspendLayout()
        CType(Me.VbWidgetResetRele, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox30.SuspendLayout()
        CType(Me.VbWidgetMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdForceRele2
        '
        Me.cmdForceRele2.Location = New System.Drawing.Point(106, 120)
        Me.cmdForceRele2.Name = "cmdForceRele2"
        Me.cmdForceRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele2.TabIndex = 31
        Me.cmdForceRele2.Text = "Force Rele 2"
        Me.cmdForceRele2.UseVisualStyleBackColor = True
        '
        'cmdForceRele1
        '
        Me.cmdForceRele1.Location = New System.Drawing.Point(106, 52)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 30
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        '
        'cmdResetRele2
        '
        Me.cmdResetRele2.Location = New System.Drawing.Point(106, 87)
        Me.cmdResetRele2.Name = "cmdResetRele2"
        Me.cmdResetRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele2.TabIndex = 29
        Me.cmdResetRele2.Text = "Reset Rele 2"
        Me.cmdResetRele2.UseVisualStyleBackColor = True
        '
        'gbReles
        '
        Me.gbReles.Controls.Add(Me.gbRele2)
        Me.gbReles.Controls.Add(Me.cmdForceRele2)
        Me.gbReles.Controls.Add(Me.gbRele1)
        Me.gbReles.Controls.Add(Me.cmdForceRele1)
        Me.gbReles.Controls.Add(Me.cmdResetRele1)
        Me.gbReles.Controls.Add(Me.cmdResetRele2)
        Me.gbReles.Location = New System.Drawing.Point(381, 12)
        Me.gbReles.Name = "gbReles"
        Me.gbReles.Size = New System.Drawing.Size(204, 158)
        Me.gbReles.TabIndex = 28
        Me.gbReles.TabStop = False
        '
        'gbRele2
        '
        Me.gbRele2.Controls.Add(Me.VbWidgetRele2)
        Me.gbRele2.Location = New System.Drawing.Point(19, 87)
        Me.gbRele2.Name = "gbRele2"
        Me.gbRele2.Size = New System.Drawing.Size(60, 62)
        Me.gbRele2.TabIndex = 18
        Me.gbRele2.TabStop = False
        Me.gbRele2.Text = "Rele 2"
        '
        'VbWidgetRele2
        '
        Me.VbWidgetRele2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetRele2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetRele2.EnableCopyButton = False
        Me.VbWidgetRele2.Enabled = False
        Me.VbWidgetRele2.EnableDesignTimeDragResize = False
        Me.VbWidgetRele2.EnablePrintButton = False
        Me.VbWidgetRele2.EnableSaveButton = False
        Me.VbWidgetRele2.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetRele2.LockWidgetObjects = True
        Me.VbWidgetRele2.Name = "VbWidgetRele2"
        Me.VbWidgetRele2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetRele2.TabIndex = 2
        Me.VbWidgetRele2.Widget.Background.Transparency = 100
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        Bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb1.ActiveFill.Color = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb1.BulbName = "Stop"
        Bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight1.BulbList.Add(Bulb1)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele2.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetRele2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbRele1
        '
        Me.gbRele1.Controls.Add(Me.VbWidgetRele1)
        Me.gbRele1.Location = New System.Drawing.Point(19, 15)
        Me.gbRele1.Name = "gbRele1"
        Me.gbRele1.Size = New System.Drawing.Size(60, 62)
        Me.gbRele1.TabIndex = 17
        Me.gbRele1.TabStop = False
        Me.gbRele1.Text = "Rele 1"
        '
        'VbWidgetRele1
        '
        Me.VbWidgetRele1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetRele1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetRele1.EnableCopyButton = False
        Me.VbWidgetRele1.Enabled = False
        Me.VbWidgetRele1.EnableDesignTimeDragResize = False
        Me.VbWidgetRele1.EnablePrintButton = False
        Me.VbWidgetRele1.EnableSaveButton = False
        Me.VbWidgetRele1.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetRele1.LockWidgetObjects = True
        Me.VbWidgetRele1.Name = "VbWidgetRele1"
        Me.VbWidgetRele1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetRele1.TabIndex = 2
        Me.VbWidgetRele1.Widget.Background.Transparency = 100
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        Bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb2.ActiveFill.Color = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb2.BulbName = "Stop"
        Bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight2.BulbList.Add(Bulb2)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele1.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetRele1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdResetRele1
        '
        Me.cmdResetRele1.Location = New System.Drawing.Point(106, 19)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 25
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(500, 349)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'gbAlarme2Canal1
        '
        Me.gbAlarme2Canal1.Controls.Add(Me.VbWidgetAl2C0)
        Me.gbAlarme2Canal1.Location = New System.Drawing.Point(6, 87)
        Me.gbAlarme2Canal1.Name = "gbAlarme2Canal1"
        Me.gbAlarme2Canal1.Size = New System.Drawing.Size(64, 62)
        Me.gbAlarme2Canal1.TabIndex = 5
        Me.gbAlarme2Canal1.TabStop = False
        Me.gbAlarme2Canal1.Text = "AL 2 C0"
        '
        'VbWidgetAl2C0
        '
        Me.VbWidgetAl2C0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C0.EnableCopyButton = False
        Me.VbWidgetAl2C0.Enabled = False
        Me.VbWidgetAl2C0.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C0.EnablePrintButton = False
        Me.VbWidgetAl2C0.EnableSaveButton = False
        Me.VbWidgetAl2C0.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl2C0.LockWidgetObjects = True
        Me.VbWidgetAl2C0.Name = "VbWidgetAl2C0"
        Me.VbWidgetAl2C0.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C0.TabIndex = 2
        Me.VbWidgetAl2C0.Widget.Background.Transparency = 100
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = 100
        Bulb3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb3.ActiveFill.Color = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb3.BulbName = "Stop"
        Bulb3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight3.BulbList.Add(Bulb3)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -18)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C0.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetAl2C0.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.GroupBox14)
        Me.gbAlarme1.Controls.Add(Me.GroupBox13)
        Me.gbAlarme1.Controls.Add(Me.GroupBox12)
        Me.gbAlarme1.Controls.Add(Me.GroupBox11)
        Me.gbAlarme1.Controls.Add(Me.GroupBox10)
        Me.gbAlarme1.Controls.Add(Me.GroupBox9)
        Me.gbAlarme1.Controls.Add(Me.GroupBox8)
        Me.gbAlarme1.Controls.Add(Me.GroupBox7)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme2Canal1)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(12, 12)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(363, 158)
        Me.gbAlarme1.TabIndex = 23
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Status Alarmes"
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C0)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(6, 15)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(64, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
        Me.gbAlarme1Canal1.Text = "AL 1 C0"
        '
        'VbWidgetAl1C0
        '
        Me.VbWidgetAl1C0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C0.EnableCopyButton = False
        Me.VbWidgetAl1C0.Enabled = False
        Me.VbWidgetAl1C0.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C0.EnablePrintButton = False
        Me.VbWidgetAl1C0.EnableSaveButton = False
        Me.VbWidgetAl1C0.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl1C0.LockWidgetObjects = True
        Me.VbWidgetAl1C0.Name = "VbWidgetAl1C0"
        Me.VbWidgetAl1C0.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C0.TabIndex = 2
        Me.VbWidgetAl1C0.Widget.Background.Transparency = 100
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        Bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb4.ActiveFill.Color = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb4.BulbName = "Stop"
        Bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight4.BulbList.Add(Bulb4)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C0.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetAl1C0.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox22)
        Me.GroupBox1.Controls.Add(Me.GroupBox21)
        Me.GroupBox1.Controls.Add(Me.GroupBox20)
        Me.GroupBox1.Controls.Add(Me.GroupBox19)
        Me.GroupBox1.Controls.Add(Me.GroupBox18)
        Me.GroupBox1.Controls.Add(Me.GroupBox17)
        Me.GroupBox1.Controls.Add(Me.GroupBox16)
        Me.GroupBox1.Controls.Add(Me.GroupBox15)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(363, 158)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status Burn Out"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VbWSBOHighC0)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "High C0"
        '
        'VbWSBOHighC0
        '
        Me.VbWSBOHighC0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOHighC0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOHighC0.EnableCopyButton = False
        Me.VbWSBOHighC0.Enabled = False
        Me.VbWSBOHighC0.EnableDesignTimeDragResize = False
        Me.VbWSBOHighC0.EnablePrintButton = False
        Me.VbWSBOHighC0.EnableSaveButton = False
        Me.VbWSBOHighC0.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOHighC0.LockWidgetObjects = True
        Me.VbWSBOHighC0.Name = "VbWSBOHighC0"
        Me.VbWSBOHighC0.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOHighC0.TabIndex = 2
        Me.VbWSBOHighC0.Widget.Background.Transparency = 100
        StopLight5.Background.Color = System.Drawing.Color.Transparent
        StopLight5.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight5.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight5.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight5.Background.Transparency = 100
        Bulb5.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb5.ActiveFill.Color = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb5.BulbName = "Stop"
        Bulb5.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb5.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb5.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb5.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight5.BulbList.Add(Bulb5)
        StopLight5.DeviceName = "StopLight "
        StopLight5.Location = New System.Drawing.Point(-18, -18)
        StopLight5.MarginBottom = 20
        StopLight5.MarginLeft = 20
        StopLight5.MarginRight = 20
        StopLight5.MarginTop = 20
        StopLight5.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOHighC0.Widget.DeviceList.Add(StopLight5)
        Me.VbWSBOHighC0.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VbWSBOLowC0)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Low C0"
        '
        'VbWSBOLowC0
        '
        Me.VbWSBOLowC0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOLowC0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOLowC0.EnableCopyButton = False
        Me.VbWSBOLowC0.Enabled = False
        Me.VbWSBOLowC0.EnableDesignTimeDragResize = False
        Me.VbWSBOLowC0.EnablePrintButton = False
        Me.VbWSBOLowC0.EnableSaveButton = False
        Me.VbWSBOLowC0.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOLowC0.LockWidgetObjects = True
        Me.VbWSBOLowC0.Name = "VbWSBOLowC0"
        Me.VbWSBOLowC0.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOLowC0.TabIndex = 2
        Me.VbWSBOLowC0.Widget.Background.Transparency = 100
        StopLight6.Background.Color = System.Drawing.Color.Transparent
        StopLight6.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight6.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight6.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight6.Background.Transparency = 100
        Bulb6.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb6.ActiveFill.Color = System.Drawing.Color.Red
        Bulb6.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb6.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb6.BulbName = "Stop"
        Bulb6.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb6.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb6.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb6.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight6.BulbList.Add(Bulb6)
        StopLight6.DeviceName = "StopLight "
        StopLight6.Location = New System.Drawing.Point(-18, -18)
        StopLight6.MarginBottom = 20
        StopLight6.MarginLeft = 20
        StopLight6.MarginRight = 20
        StopLight6.MarginTop = 20
        StopLight6.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOLowC0.Widget.DeviceList.Add(StopLight6)
        Me.VbWSBOLowC0.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.VbWidgetAl1C1)
        Me.GroupBox7.Location = New System.Drawing.Point(76, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "AL 1 C1"
        '
        'VbWidgetAl1C1
        '
        Me.VbWidgetAl1C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C1.EnableCopyButton = False
        Me.VbWidgetAl1C1.Enabled = False
        Me.VbWidgetAl1C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C1.EnablePrintButton = False
        Me.VbWidgetAl1C1.EnableSaveButton = False
        Me.VbWidgetAl1C1.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl1C1.LockWidgetObjects = True
        Me.VbWidgetAl1C1.Name = "VbWidgetAl1C1"
        Me.VbWidgetAl1C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C1.TabIndex = 2
        Me.VbWidgetAl1C1.Widget.Background.Transparency = 100
        StopLight7.Background.Color = System.Drawing.Color.Transparent
        StopLight7.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight7.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight7.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight7.Background.Transparency = 100
        Bulb7.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb7.ActiveFill.Color = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb7.BulbName = "Stop"
        Bulb7.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb7.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb7.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb7.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight7.BulbList.Add(Bulb7)
        StopLight7.DeviceName = "StopLight "
        StopLight7.Location = New System.Drawing.Point(-18, -18)
        StopLight7.MarginBottom = 20
        StopLight7.MarginLeft = 20
        StopLight7.MarginRight = 20
        StopLight7.MarginTop = 20
        StopLight7.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(StopLight7)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.VbWidgetAl1C2)
        Me.GroupBox8.Location = New System.Drawing.Point(146, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "AL 1 C2"
        '
        'VbWidgetAl1C2
        '
        Me.VbWidgetAl1C2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C2.EnableCopyButton = False
        Me.VbWidgetAl1C2.Enabled = False
        Me.VbWidgetAl1C2.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C2.EnablePrintButton = False
        Me.VbWidgetAl1C2.EnableSaveButton = False
        Me.VbWidgetAl1C2.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl1C2.LockWidgetObjects = True
        Me.VbWidgetAl1C2.Name = "VbWidgetAl1C2"
        Me.VbWidgetAl1C2.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C2.TabIndex = 2
        Me.VbWidgetAl1C2.Widget.Background.Transparency = 100
        StopLight8.Background.Color = System.Drawing.Color.Transparent
        StopLight8.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight8.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight8.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight8.Background.Transparency = 100
        Bulb8.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb8.ActiveFill.Color = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb8.BulbName = "Stop"
        Bulb8.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb8.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb8.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb8.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight8.BulbList.Add(Bulb8)
        StopLight8.DeviceName = "StopLight "
        StopLight8.Location = New System.Drawing.Point(-18, -18)
        StopLight8.MarginBottom = 20
        StopLight8.MarginLeft = 20
        StopLight8.MarginRight = 20
        StopLight8.MarginTop = 20
        StopLight8.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C2.Widget.DeviceList.Add(StopLight8)
        Me.VbWidgetAl1C2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.VbWidgetAl1C3)
        Me.GroupBox9.Location = New System.Drawing.Point(216, 15)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox9.TabIndex = 8
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "AL 1 C3"
        '
        'VbWidgetAl1C3
        '
        Me.VbWidgetAl1C3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C3.EnableCopyButton = False
        Me.VbWidgetAl1C3.Enabled = False
        Me.VbWidgetAl1C3.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C3.EnablePrintButton = False
        Me.VbWidgetAl1C3.EnableSaveButton = False
        Me.VbWidgetAl1C3.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl1C3.LockWidgetObjects = True
        Me.VbWidgetAl1C3.Name = "VbWidgetAl1C3"
        Me.VbWidgetAl1C3.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C3.TabIndex = 2
        Me.VbWidgetAl1C3.Widget.Background.Transparency = 100
        StopLight9.Background.Color = System.Drawing.Color.Transparent
        StopLight9.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight9.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight9.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight9.Background.Transparency = 100
        Bulb9.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb9.ActiveFill.Color = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb9.BulbName = "Stop"
        Bulb9.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb9.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb9.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb9.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight9.BulbList.Add(Bulb9)
        StopLight9.DeviceName = "StopLight "
        StopLight9.Location = New System.Drawing.Point(-18, -18)
        StopLight9.MarginBottom = 20
        StopLight9.MarginLeft = 20
        StopLight9.MarginRight = 20
        StopLight9.MarginTop = 20
        StopLight9.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C3.Widget.DeviceList.Add(StopLight9)
        Me.VbWidgetAl1C3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.VbWidgetAl1C4)
        Me.GroupBox10.Location = New System.Drawing.Point(286, 15)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox10.TabIndex = 9
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "AL 1 C4"
        '
        'VbWidgetAl1C4
        '
        Me.VbWidgetAl1C4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C4.EnableCopyButton = False
        Me.VbWidgetAl1C4.Enabled = False
        Me.VbWidgetAl1C4.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C4.EnablePrintButton = False
        Me.VbWidgetAl1C4.EnableSaveButton = False
        Me.VbWidgetAl1C4.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl1C4.LockWidgetObjects = True
        Me.VbWidgetAl1C4.Name = "VbWidgetAl1C4"
        Me.VbWidgetAl1C4.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C4.TabIndex = 2
        Me.VbWidgetAl1C4.Widget.Background.Transparency = 100
        StopLight10.Background.Color = System.Drawing.Color.Transparent
        StopLight10.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight10.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight10.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight10.Background.Transparency = 100
        Bulb10.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb10.ActiveFill.Color = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb10.BulbName = "Stop"
        Bulb10.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb10.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb10.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb10.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight10.BulbList.Add(Bulb10)
        StopLight10.DeviceName = "StopLight "
        StopLight10.Location = New System.Drawing.Point(-18, -18)
        StopLight10.MarginBottom = 20
        StopLight10.MarginLeft = 20
        StopLight10.MarginRight = 20
        StopLight10.MarginTop = 20
        StopLight10.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C4.Widget.DeviceList.Add(StopLight10)
        Me.VbWidgetAl1C4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.VbWidgetAl2C1)
        Me.GroupBox11.Location = New System.Drawing.Point(76, 87)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "AL 2 C1"
        '
        'VbWidgetAl2C1
        '
        Me.VbWidgetAl2C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C1.EnableCopyButton = False
        Me.VbWidgetAl2C1.Enabled = False
        Me.VbWidgetAl2C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C1.EnablePrintButton = False
        Me.VbWidgetAl2C1.EnableSaveButton = False
        Me.VbWidgetAl2C1.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl2C1.LockWidgetObjects = True
        Me.VbWidgetAl2C1.Name = "VbWidgetAl2C1"
        Me.VbWidgetAl2C1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C1.TabIndex = 2
        Me.VbWidgetAl2C1.Widget.Background.Transparency = 100
        StopLight11.Background.Color = System.Drawing.Color.Transparent
        StopLight11.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight11.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight11.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight11.Background.Transparency = 100
        Bulb11.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb11.ActiveFill.Color = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb11.BulbName = "Stop"
        Bulb11.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb11.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb11.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb11.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight11.BulbList.Add(Bulb11)
        StopLight11.DeviceName = "StopLight "
        StopLight11.Location = New System.Drawing.Point(-18, -18)
        StopLight11.MarginBottom = 20
        StopLight11.MarginLeft = 20
        StopLight11.MarginRight = 20
        StopLight11.MarginTop = 20
        StopLight11.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(StopLight11)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.VbWidgetAl2C2)
        Me.GroupBox12.Location = New System.Drawing.Point(146, 87)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox12.TabIndex = 10
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "AL 2 C2"
        '
        'VbWidgetAl2C2
        '
        Me.VbWidgetAl2C2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C2.EnableCopyButton = False
        Me.VbWidgetAl2C2.Enabled = False
        Me.VbWidgetAl2C2.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C2.EnablePrintButton = False
        Me.VbWidgetAl2C2.EnableSaveButton = False
        Me.VbWidgetAl2C2.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl2C2.LockWidgetObjects = True
        Me.VbWidgetAl2C2.Name = "VbWidgetAl2C2"
        Me.VbWidgetAl2C2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C2.TabIndex = 2
        Me.VbWidgetAl2C2.Widget.Background.Transparency = 100
        StopLight12.Background.Color = System.Drawing.Color.Transparent
        StopLight12.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight12.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight12.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight12.Background.Transparency = 100
        Bulb12.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb12.ActiveFill.Color = System.Drawing.Color.Red
        Bulb12.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb12.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb12.BulbName = "Stop"
        Bulb12.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb12.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb12.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb12.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight12.BulbList.Add(Bulb12)
        StopLight12.DeviceName = "StopLight "
        StopLight12.Location = New System.Drawing.Point(-18, -18)
        StopLight12.MarginBottom = 20
        StopLight12.MarginLeft = 20
        StopLight12.MarginRight = 20
        StopLight12.MarginTop = 20
        StopLight12.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C2.Widget.DeviceList.Add(StopLight12)
        Me.VbWidgetAl2C2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.VbWidgetAl2C3)
        Me.GroupBox13.Location = New System.Drawing.Point(216, 87)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox13.TabIndex = 11
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "AL 2 C3"
        '
        'VbWidgetAl2C3
        '
        Me.VbWidgetAl2C3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C3.EnableCopyButton = False
        Me.VbWidgetAl2C3.Enabled = False
        Me.VbWidgetAl2C3.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C3.EnablePrintButton = False
        Me.VbWidgetAl2C3.EnableSaveButton = False
        Me.VbWidgetAl2C3.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl2C3.LockWidgetObjects = True
        Me.VbWidgetAl2C3.Name = "VbWidgetAl2C3"
        Me.VbWidgetAl2C3.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C3.TabIndex = 2
        Me.VbWidgetAl2C3.Widget.Background.Transparency = 100
        StopLight13.Background.Color = System.Drawing.Color.Transparent
        StopLight13.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight13.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight13.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight13.Background.Transparency = 100
        Bulb13.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb13.ActiveFill.Color = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb13.BulbName = "Stop"
        Bulb13.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb13.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb13.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb13.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight13.BulbList.Add(Bulb13)
        StopLight13.DeviceName = "StopLight "
        StopLight13.Location = New System.Drawing.Point(-18, -18)
        StopLight13.MarginBottom = 20
        StopLight13.MarginLeft = 20
        StopLight13.MarginRight = 20
        StopLight13.MarginTop = 20
        StopLight13.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C3.Widget.DeviceList.Add(StopLight13)
        Me.VbWidgetAl2C3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.VbWidgetAl2C4)
        Me.GroupBox14.Location = New System.Drawing.Point(286, 87)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox14.TabIndex = 12
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "AL 2 C4"
        '
        'VbWidgetAl2C4
        '
        Me.VbWidgetAl2C4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C4.EnableCopyButton = False
        Me.VbWidgetAl2C4.Enabled = False
        Me.VbWidgetAl2C4.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C4.EnablePrintButton = False
        Me.VbWidgetAl2C4.EnableSaveButton = False
        Me.VbWidgetAl2C4.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl2C4.LockWidgetObjects = True
        Me.VbWidgetAl2C4.Name = "VbWidgetAl2C4"
        Me.VbWidgetAl2C4.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C4.TabIndex = 2
        Me.VbWidgetAl2C4.Widget.Background.Transparency = 100
        StopLight14.Background.Color = System.Drawing.Color.Transparent
        StopLight14.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight14.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight14.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight14.Background.Transparency = 100
        Bulb14.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb14.ActiveFill.Color = System.Drawing.Color.Red
        Bulb14.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb14.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb14.BulbName = "Stop"
        Bulb14.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb14.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb14.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb14.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight14.BulbList.Add(Bulb14)
        StopLight14.DeviceName = "StopLight "
        StopLight14.Location = New System.Drawing.Point(-18, -18)
        StopLight14.MarginBottom = 20
        StopLight14.MarginLeft = 20
        StopLight14.MarginRight = 20
        StopLight14.MarginTop = 20
        StopLight14.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C4.Widget.DeviceList.Add(StopLight14)
        Me.VbWidgetAl2C4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.VbWSBOLowC1)
        Me.GroupBox15.Location = New System.Drawing.Point(76, 15)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox15.TabIndex = 6
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Low C1"
        '
        'VbWSBOLowC1
        '
        Me.VbWSBOLowC1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOLowC1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOLowC1.EnableCopyButton = False
        Me.VbWSBOLowC1.Enabled = False
        Me.VbWSBOLowC1.EnableDesignTimeDragResize = False
        Me.VbWSBOLowC1.EnablePrintButton = False
        Me.VbWSBOLowC1.EnableSaveButton = False
        Me.VbWSBOLowC1.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOLowC1.LockWidgetObjects = True
        Me.VbWSBOLowC1.Name = "VbWSBOLowC1"
        Me.VbWSBOLowC1.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOLowC1.TabIndex = 2
        Me.VbWSBOLowC1.Widget.Background.Transparency = 100
        StopLight15.Background.Color = System.Drawing.Color.Transparent
        StopLight15.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight15.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight15.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight15.Background.Transparency = 100
        Bulb15.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb15.ActiveFill.Color = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb15.BulbName = "Stop"
        Bulb15.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb15.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb15.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb15.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight15.BulbList.Add(Bulb15)
        StopLight15.DeviceName = "StopLight "
        StopLight15.Location = New System.Drawing.Point(-18, -18)
        StopLight15.MarginBottom = 20
        StopLight15.MarginLeft = 20
        StopLight15.MarginRight = 20
        StopLight15.MarginTop = 20
        StopLight15.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOLowC1.Widget.DeviceList.Add(StopLight15)
        Me.VbWSBOLowC1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.VbWSBOLowC2)
        Me.GroupBox16.Location = New System.Drawing.Point(146, 15)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox16.TabIndex = 7
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Low C2"
        '
        'VbWSBOLowC2
        '
        Me.VbWSBOLowC2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOLowC2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOLowC2.EnableCopyButton = False
        Me.VbWSBOLowC2.Enabled = False
        Me.VbWSBOLowC2.EnableDesignTimeDragResize = False
        Me.VbWSBOLowC2.EnablePrintButton = False
        Me.VbWSBOLowC2.EnableSaveButton = False
        Me.VbWSBOLowC2.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOLowC2.LockWidgetObjects = True
        Me.VbWSBOLowC2.Name = "VbWSBOLowC2"
        Me.VbWSBOLowC2.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOLowC2.TabIndex = 2
        Me.VbWSBOLowC2.Widget.Background.Transparency = 100
        StopLight16.Background.Color = System.Drawing.Color.Transparent
        StopLight16.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight16.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight16.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight16.Background.Transparency = 100
        Bulb16.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb16.ActiveFill.Color = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb16.BulbName = "Stop"
        Bulb16.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb16.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb16.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb16.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight16.BulbList.Add(Bulb16)
        StopLight16.DeviceName = "StopLight "
        StopLight16.Location = New System.Drawing.Point(-18, -18)
        StopLight16.MarginBottom = 20
        StopLight16.MarginLeft = 20
        StopLight16.MarginRight = 20
        StopLight16.MarginTop = 20
        StopLight16.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOLowC2.Widget.DeviceList.Add(StopLight16)
        Me.VbWSBOLowC2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.VbWSBOLowC3)
        Me.GroupBox17.Location = New System.Drawing.Point(216, 15)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox17.TabIndex = 8
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Low C3"
        '
        'VbWSBOLowC3
        '
        Me.VbWSBOLowC3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOLowC3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOLowC3.EnableCopyButton = False
        Me.VbWSBOLowC3.Enabled = False
        Me.VbWSBOLowC3.EnableDesignTimeDragResize = False
        Me.VbWSBOLowC3.EnablePrintButton = False
        Me.VbWSBOLowC3.EnableSaveButton = False
        Me.VbWSBOLowC3.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOLowC3.LockWidgetObjects = True
        Me.VbWSBOLowC3.Name = "VbWSBOLowC3"
        Me.VbWSBOLowC3.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOLowC3.TabIndex = 2
        Me.VbWSBOLowC3.Widget.Background.Transparency = 100
        StopLight17.Background.Color = System.Drawing.Color.Transparent
        StopLight17.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight17.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight17.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight17.Background.Transparency = 100
        Bulb17.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb17.ActiveFill.Color = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb17.BulbName = "Stop"
        Bulb17.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb17.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb17.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb17.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight17.BulbList.Add(Bulb17)
        StopLight17.DeviceName = "StopLight "
        StopLight17.Location = New System.Drawing.Point(-18, -18)
        StopLight17.MarginBottom = 20
        StopLight17.MarginLeft = 20
        StopLight17.MarginRight = 20
        StopLight17.MarginTop = 20
        StopLight17.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOLowC3.Widget.DeviceList.Add(StopLight17)
        Me.VbWSBOLowC3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.VbWSBOLowC4)
        Me.GroupBox18.Location = New System.Drawing.Point(286, 15)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox18.TabIndex = 9
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Low C4"
        '
        'VbWSBOLowC4
        '
        Me.VbWSBOLowC4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOLowC4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOLowC4.EnableCopyButton = False
        Me.VbWSBOLowC4.Enabled = False
        Me.VbWSBOLowC4.EnableDesignTimeDragResize = False
        Me.VbWSBOLowC4.EnablePrintButton = False
        Me.VbWSBOLowC4.EnableSaveButton = False
        Me.VbWSBOLowC4.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOLowC4.LockWidgetObjects = True
        Me.VbWSBOLowC4.Name = "VbWSBOLowC4"
        Me.VbWSBOLowC4.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOLowC4.TabIndex = 2
        Me.VbWSBOLowC4.Widget.Background.Transparency = 100
        StopLight18.Background.Color = System.Drawing.Color.Transparent
        StopLight18.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight18.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight18.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight18.Background.Transparency = 100
        Bulb18.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb18.ActiveFill.Color = System.Drawing.Color.Red
        Bulb18.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb18.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb18.BulbName = "Stop"
        Bulb18.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb18.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb18.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb18.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight18.BulbList.Add(Bulb18)
        StopLight18.DeviceName = "StopLight "
        StopLight18.Location = New System.Drawing.Point(-18, -18)
        StopLight18.MarginBottom = 20
        StopLight18.MarginLeft = 20
        StopLight18.MarginRight = 20
        StopLight18.MarginTop = 20
        StopLight18.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOLowC4.Widget.DeviceList.Add(StopLight18)
        Me.VbWSBOLowC4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.VbWSBOHighC1)
        Me.GroupBox19.Location = New System.Drawing.Point(76, 83)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox19.TabIndex = 7
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "High C1"
        '
        'VbWSBOHighC1
        '
        Me.VbWSBOHighC1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOHighC1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOHighC1.EnableCopyButton = False
        Me.VbWSBOHighC1.Enabled = False
        Me.VbWSBOHighC1.EnableDesignTimeDragResize = False
        Me.VbWSBOHighC1.EnablePrintButton = False
        Me.VbWSBOHighC1.EnableSaveButton = False
        Me.VbWSBOHighC1.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOHighC1.LockWidgetObjects = True
        Me.VbWSBOHighC1.Name = "VbWSBOHighC1"
        Me.VbWSBOHighC1.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOHighC1.TabIndex = 2
        Me.VbWSBOHighC1.Widget.Background.Transparency = 100
        StopLight19.Background.Color = System.Drawing.Color.Transparent
        StopLight19.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight19.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight19.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight19.Background.Transparency = 100
        Bulb19.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb19.ActiveFill.Color = System.Drawing.Color.Red
        Bulb19.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb19.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb19.BulbName = "Stop"
        Bulb19.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb19.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb19.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb19.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight19.BulbList.Add(Bulb19)
        StopLight19.DeviceName = "StopLight "
        StopLight19.Location = New System.Drawing.Point(-18, -18)
        StopLight19.MarginBottom = 20
        StopLight19.MarginLeft = 20
        StopLight19.MarginRight = 20
        StopLight19.MarginTop = 20
        StopLight19.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOHighC1.Widget.DeviceList.Add(StopLight19)
        Me.VbWSBOHighC1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.VbWSBOHighC2)
        Me.GroupBox20.Location = New System.Drawing.Point(146, 83)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox20.TabIndex = 10
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "High C2"
        '
        'VbWSBOHighC2
        '
        Me.VbWSBOHighC2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOHighC2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOHighC2.EnableCopyButton = False
        Me.VbWSBOHighC2.Enabled = False
        Me.VbWSBOHighC2.EnableDesignTimeDragResize = False
        Me.VbWSBOHighC2.EnablePrintButton = False
        Me.VbWSBOHighC2.EnableSaveButton = False
        Me.VbWSBOHighC2.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOHighC2.LockWidgetObjects = True
        Me.VbWSBOHighC2.Name = "VbWSBOHighC2"
        Me.VbWSBOHighC2.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOHighC2.TabIndex = 2
        Me.VbWSBOHighC2.Widget.Background.Transparency = 100
        StopLight20.Background.Color = System.Drawing.Color.Transparent
        StopLight20.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight20.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight20.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight20.Background.Transparency = 100
        Bulb20.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb20.ActiveFill.Color = System.Drawing.Color.Red
        Bulb20.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb20.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb20.BulbName = "Stop"
        Bulb20.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb20.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb20.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb20.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight20.BulbList.Add(Bulb20)
        StopLight20.DeviceName = "StopLight "
        StopLight20.Location = New System.Drawing.Point(-18, -18)
        StopLight20.MarginBottom = 20
        StopLight20.MarginLeft = 20
        StopLight20.MarginRight = 20
        StopLight20.MarginTop = 20
        StopLight20.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOHighC2.Widget.DeviceList.Add(StopLight20)
        Me.VbWSBOHighC2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.VbWSBOHighC3)
        Me.GroupBox21.Location = New System.Drawing.Point(216, 83)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox21.TabIndex = 11
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "High C3"
        '
        'VbWSBOHighC3
        '
        Me.VbWSBOHighC3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOHighC3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOHighC3.EnableCopyButton = False
        Me.VbWSBOHighC3.Enabled = False
        Me.VbWSBOHighC3.EnableDesignTimeDragResize = False
        Me.VbWSBOHighC3.EnablePrintButton = False
        Me.VbWSBOHighC3.EnableSaveButton = False
        Me.VbWSBOHighC3.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOHighC3.LockWidgetObjects = True
        Me.VbWSBOHighC3.Name = "VbWSBOHighC3"
        Me.VbWSBOHighC3.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOHighC3.TabIndex = 2
        Me.VbWSBOHighC3.Widget.Background.Transparency = 100
        StopLight21.Background.Color = System.Drawing.Color.Transparent
        StopLight21.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight21.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight21.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight21.Background.Transparency = 100
        Bulb21.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb21.ActiveFill.Color = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb21.BulbName = "Stop"
        Bulb21.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb21.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb21.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb21.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight21.BulbList.Add(Bulb21)
        StopLight21.DeviceName = "StopLight "
        StopLight21.Location = New System.Drawing.Point(-18, -18)
        StopLight21.MarginBottom = 20
        StopLight21.MarginLeft = 20
        StopLight21.MarginRight = 20
        StopLight21.MarginTop = 20
        StopLight21.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOHighC3.Widget.DeviceList.Add(StopLight21)
        Me.VbWSBOHighC3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.VbWSBOHighC4)
        Me.GroupBox22.Location = New System.Drawing.Point(286, 83)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox22.TabIndex = 12
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "High C4"
        '
        'VbWSBOHighC4
        '
        Me.VbWSBOHighC4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSBOHighC4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSBOHighC4.EnableCopyButton = False
        Me.VbWSBOHighC4.Enabled = False
        Me.VbWSBOHighC4.EnableDesignTimeDragResize = False
        Me.VbWSBOHighC4.EnablePrintButton = False
        Me.VbWSBOHighC4.EnableSaveButton = False
        Me.VbWSBOHighC4.Location = New System.Drawing.Point(9, 13)
        Me.VbWSBOHighC4.LockWidgetObjects = True
        Me.VbWSBOHighC4.Name = "VbWSBOHighC4"
        Me.VbWSBOHighC4.Size = New System.Drawing.Size(46, 40)
        Me.VbWSBOHighC4.TabIndex = 2
        Me.VbWSBOHighC4.Widget.Background.Transparency = 100
        StopLight22.Background.Color = System.Drawing.Color.Transparent
        StopLight22.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight22.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight22.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight22.Background.Transparency = 100
        Bulb22.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb22.ActiveFill.Color = System.Drawing.Color.Red
        Bulb22.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb22.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb22.BulbName = "Stop"
        Bulb22.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb22.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb22.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb22.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight22.BulbList.Add(Bulb22)
        StopLight22.DeviceName = "StopLight "
        StopLight22.Location = New System.Drawing.Point(-18, -18)
        StopLight22.MarginBottom = 20
        StopLight22.MarginLeft = 20
        StopLight22.MarginRight = 20
        StopLight22.MarginTop = 20
        StopLight22.Size = New System.Drawing.Size(79, 77)
        Me.VbWSBOHighC4.Widget.DeviceList.Add(StopLight22)
        Me.VbWSBOHighC4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox28)
        Me.GroupBox4.Controls.Add(Me.GroupBox29)
        Me.GroupBox4.Controls.Add(Me.GroupBox30)
        Me.GroupBox4.Location = New System.Drawing.Point(381, 176)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(204, 158)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Status Geral"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.VbWidgetResetDefault)
        Me.GroupBox28.Location = New System.Drawing.Point(95, 15)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(94, 62)
        Me.GroupBox28.TabIndex = 6
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Reset Default"
        '
        'VbWidgetResetDefault
        '
        Me.VbWidgetResetDefault.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetResetDefault.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetResetDefault.EnableCopyButton = False
        Me.VbWidgetResetDefault.Enabled = False
        Me.VbWidgetResetDefault.EnableDesignTimeDragResize = False
        Me.VbWidgetResetDefault.EnablePrintButton = False
        Me.VbWidgetResetDefault.EnableSaveButton = False
        Me.VbWidgetResetDefault.Location = New System.Drawing.Point(24, 13)
        Me.VbWidgetResetDefault.LockWidgetObjects = True
        Me.VbWidgetResetDefault.Name = "VbWidgetResetDefault"
        Me.VbWidgetResetDefault.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetResetDefault.TabIndex = 2
        Me.VbWidgetResetDefault.Widget.Background.Transparency = 100
        StopLight23.Background.Color = System.Drawing.Color.Transparent
        StopLight23.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight23.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight23.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight23.Background.Transparency = 100
        Bulb23.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb23.ActiveFill.Color = System.Drawing.Color.Red
        Bulb23.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb23.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb23.BulbName = "Stop"
        Bulb23.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb23.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb23.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb23.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight23.BulbList.Add(Bulb23)
        StopLight23.DeviceName = "StopLight "
        StopLight23.Location = New System.Drawing.Point(-18, -18)
        StopLight23.MarginBottom = 20
        StopLight23.MarginLeft = 20
        StopLight23.MarginRight = 20
        StopLight23.MarginTop = 20
        StopLight23.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetResetDefault.Widget.DeviceList.Add(StopLight23)
        Me.VbWidgetResetDefault.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.VbWidgetResetRele)
        Me.GroupBox29.Location = New System.Drawing.Point(6, 83)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(83, 62)
        Me.GroupBox29.TabIndex = 6
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Reset Rele"
        '
        'VbWidgetResetRele
        '
        Me.VbWidgetResetRele.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetResetRele.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetResetRele.EnableCopyButton = False
        Me.VbWidgetResetRele.Enabled = False
        Me.VbWidgetResetRele.EnableDesignTimeDragResize = False
        Me.VbWidgetResetRele.EnablePrintButton = False
        Me.VbWidgetResetRele.EnableSaveButton = False
        Me.VbWidgetResetRele.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetResetRele.LockWidgetObjects = True
        Me.VbWidgetResetRele.Name = "VbWidgetResetRele"
        Me.VbWidgetResetRele.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetResetRele.TabIndex = 2
        Me.VbWidgetResetRele.Widget.Background.Transparency = 100
        StopLight24.Background.Color = System.Drawing.Color.Transparent
        StopLight24.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight24.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight24.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight24.Background.Transparency = 100
        Bulb24.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb24.ActiveFill.Color = System.Drawing.Color.Red
        Bulb24.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb24.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb24.BulbName = "Stop"
        Bulb24.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb24.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb24.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb24.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight24.BulbList.Add(Bulb24)
        StopLight24.DeviceName = "StopLight "
        StopLight24.Location = New System.Drawing.Point(-18, -18)
        StopLight24.MarginBottom = 20
        StopLight24.MarginLeft = 20
        StopLight24.MarginRight = 20
        StopLight24.MarginTop = 20
        StopLight24.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetResetRele.Widget.DeviceList.Add(StopLight24)
        Me.VbWidgetResetRele.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.VbWidgetMem)
        Me.GroupBox30.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(83, 62)
        Me.GroupBox30.TabIndex = 5
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Memória"
        '
        'VbWidgetMem
        '
        Me.VbWidgetMem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetMem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetMem.EnableCopyButton = False
        Me.VbWidgetMem.Enabled = False
        Me.VbWidgetMem.EnableDesignTimeDragResize = False
        Me.VbWidgetMem.EnablePrintButton = False
        Me.VbWidgetMem.EnableSaveButton = False
        Me.VbWidgetMem.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetMem.LockWidgetObjects = True
        Me.VbWidgetMem.Name = "VbWidgetMem"
        Me.VbWidgetMem.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetMem.TabIndex = 2
        Me.VbWidgetMem.Widget.Background.Transparency = 100
        StopLight25.Background.Color = System.Drawing.Color.Transparent
        StopLight25.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight25.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight25.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight25.Background.Transparency = 100
        Bulb25.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb25.ActiveFill.Color = System.Drawing.Color.Red
        Bulb25.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb25.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        Bulb25.BulbName = "Stop"
        Bulb25.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Bulb25.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb25.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb25.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Flower
        StopLight25.BulbList.Add(Bulb25)
        StopLight25.DeviceName = "StopLight "
        StopLight25.Location = New System.Drawing.Point(-18, -18)
        StopLight25.MarginBottom = 20
        StopLight25.MarginLeft = 20
        StopLight25.MarginRight = 20
        StopLight25.MarginTop = 20
        StopLight25.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetMem.Widget.DeviceList.Add(StopLight25)
        Me.VbWidgetMem.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmXM152_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 385)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbReles)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbAlarme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmXM152_MonitoraStatus"
        Me.Text = "XM152 Status"
        Me.gbReles.ResumeLayout(False)
        Me.gbRele2.ResumeLayout(False)
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRele1.ResumeLayout(False)
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl2C0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.VbWSBOHighC0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbWSBOLowC0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.VbWidgetAl1C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.VbWidgetAl1C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.VbWidgetAl1C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.VbWidgetAl2C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.VbWidgetAl2C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.VbWidgetAl2C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.VbWSBOLowC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        CType(Me.VbWSBOLowC2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        CType(Me.VbWSBOLowC3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.VbWSBOLowC4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        CType(Me.VbWSBOHighC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.VbWSBOHighC2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        CType(Me.VbWSBOHighC3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox22.ResumeLayout(False)
        CType(Me.VbWSBOHighC4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        CType(Me.VbWidgetResetDefault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox29.ResumeLayout(False)
        CType(Me.VbWidgetResetRele, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        CType(Me.VbWidgetMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
