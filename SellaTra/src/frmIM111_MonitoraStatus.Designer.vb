<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIM111_MonitoraStatus
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim stopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb3 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight5 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb5 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight6 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb6 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight7 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb7 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight8 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb8 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight9 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb9 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight10 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb10 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight11 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb11 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight12 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb12 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight13 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb13 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight14 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb14 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight15 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb15 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight16 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb16 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight17 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb17 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim stopLight18 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb18 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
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
        Me.VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin11 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin12 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin9 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.Button7 = New System.Windows.Forms.Button
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin10 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.VbWidgetStatusSensor = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.VbWidgetStatusMem = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin7 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.VbWidgetWin8 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.VbWidgetBurnOutHigh = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.VbWidgetBurnOutLow = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbReles.SuspendLayout()
        Me.gbRele2.SuspendLayout()
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRele1.SuspendLayout()
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal1.SuspendLayout()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.gbAlarme1Canal1.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.VbWidgetWin11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox21.SuspendLayout()
        CType(Me.VbWidgetWin12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.VbWidgetWin9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        CType(Me.VbWidgetWin10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.VbWidgetWin3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.VbWidgetWin4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.VbWidgetWin2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.VbWidgetStatusSensor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.VbWidgetWin7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.VbWidgetWin8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.VbWidgetBurnOutHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.VbWidgetBurnOutLow, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.gbReles.Location = New System.Drawing.Point(215, 12)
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
        '
        'VbWidgetRele2.Widget
        '
        Me.VbWidgetRele2.Widget.Background.Transparency = 100
        stopLight1.Background.Color = System.Drawing.Color.Transparent
        stopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight1.Background.Transparency = 100
        bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb1.ActiveFill.Color = System.Drawing.Color.Red
        bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb1.BulbName = "Stop"
        bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight1.BulbList.Add(bulb1)
        stopLight1.DeviceName = "StopLight "
        stopLight1.Location = New System.Drawing.Point(-18, -18)
        stopLight1.MarginBottom = 20
        stopLight1.MarginLeft = 20
        stopLight1.MarginRight = 20
        stopLight1.MarginTop = 20
        stopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele2.Widget.DeviceList.Add(stopLight1)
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
        '
        'VbWidgetRele1.Widget
        '
        Me.VbWidgetRele1.Widget.Background.Transparency = 100
        stopLight2.Background.Color = System.Drawing.Color.Transparent
        stopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight2.Background.Transparency = 100
        bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb2.ActiveFill.Color = System.Drawing.Color.Red
        bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb2.BulbName = "Stop"
        bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight2.BulbList.Add(bulb2)
        stopLight2.DeviceName = "StopLight "
        stopLight2.Location = New System.Drawing.Point(-18, -18)
        stopLight2.MarginBottom = 20
        stopLight2.MarginLeft = 20
        stopLight2.MarginRight = 20
        stopLight2.MarginTop = 20
        stopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele1.Widget.DeviceList.Add(stopLight2)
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
        Me.cmdClose.Location = New System.Drawing.Point(425, 138)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'gbAlarme2Canal1
        '
        Me.gbAlarme2Canal1.Controls.Add(Me.VbWidgetAl2C1)
        Me.gbAlarme2Canal1.Location = New System.Drawing.Point(6, 83)
        Me.gbAlarme2Canal1.Name = "gbAlarme2Canal1"
        Me.gbAlarme2Canal1.Size = New System.Drawing.Size(64, 62)
        Me.gbAlarme2Canal1.TabIndex = 5
        Me.gbAlarme2Canal1.TabStop = False
        Me.gbAlarme2Canal1.Text = "Alarme 2"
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
        '
        'VbWidgetAl2C1.Widget
        '
        Me.VbWidgetAl2C1.Widget.Background.Transparency = 100
        stopLight3.Background.Color = System.Drawing.Color.Transparent
        stopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight3.Background.Transparency = 100
        bulb3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb3.ActiveFill.Color = System.Drawing.Color.Red
        bulb3.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb3.BulbName = "Stop"
        bulb3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight3.BulbList.Add(bulb3)
        stopLight3.DeviceName = "StopLight "
        stopLight3.Location = New System.Drawing.Point(-18, -18)
        stopLight3.MarginBottom = 20
        stopLight3.MarginLeft = 20
        stopLight3.MarginRight = 20
        stopLight3.MarginTop = 20
        stopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(stopLight3)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.gbAlarme2Canal1)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(129, 12)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(80, 158)
        Me.gbAlarme1.TabIndex = 23
        Me.gbAlarme1.TabStop = False
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C1)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(6, 15)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(64, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
        Me.gbAlarme1Canal1.Text = "Alarme 1"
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
        '
        'VbWidgetAl1C1.Widget
        '
        Me.VbWidgetAl1C1.Widget.Background.Transparency = 100
        stopLight4.Background.Color = System.Drawing.Color.Transparent
        stopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight4.Background.Transparency = 100
        bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb4.ActiveFill.Color = System.Drawing.Color.Red
        bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb4.BulbName = "Stop"
        bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight4.BulbList.Add(bulb4)
        stopLight4.DeviceName = "StopLight "
        stopLight4.Location = New System.Drawing.Point(-18, -18)
        stopLight4.MarginBottom = 20
        stopLight4.MarginLeft = 20
        stopLight4.MarginRight = 20
        stopLight4.MarginTop = 20
        stopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(stopLight4)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox19)
        Me.GroupBox1.Controls.Add(Me.GroupBox16)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.GroupBox13)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(80, 158)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status Falha"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.GroupBox20)
        Me.GroupBox19.Controls.Add(Me.GroupBox21)
        Me.GroupBox19.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(80, 158)
        Me.GroupBox19.TabIndex = 25
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Status Falha"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.VbWidgetWin11)
        Me.GroupBox20.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox20.TabIndex = 6
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Sensor"
        '
        'VbWidgetWin11
        '
        Me.VbWidgetWin11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin11.EnableCopyButton = False
        Me.VbWidgetWin11.Enabled = False
        Me.VbWidgetWin11.EnableDesignTimeDragResize = False
        Me.VbWidgetWin11.EnablePrintButton = False
        Me.VbWidgetWin11.EnableSaveButton = False
        Me.VbWidgetWin11.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetWin11.LockWidgetObjects = True
        Me.VbWidgetWin11.Name = "VbWidgetWin11"
        Me.VbWidgetWin11.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin11.TabIndex = 2
        '
        'VbWidgetWin11.Widget
        '
        Me.VbWidgetWin11.Widget.Background.Transparency = 100
        stopLight5.Background.Color = System.Drawing.Color.Transparent
        stopLight5.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight5.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight5.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight5.Background.Transparency = 100
        bulb5.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb5.ActiveFill.Color = System.Drawing.Color.Red
        bulb5.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb5.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb5.BulbName = "Stop"
        bulb5.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb5.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb5.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb5.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight5.BulbList.Add(bulb5)
        stopLight5.DeviceName = "StopLight "
        stopLight5.Location = New System.Drawing.Point(-18, -18)
        stopLight5.MarginBottom = 20
        stopLight5.MarginLeft = 20
        stopLight5.MarginRight = 20
        stopLight5.MarginTop = 20
        stopLight5.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin11.Widget.DeviceList.Add(stopLight5)
        Me.VbWidgetWin11.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.VbWidgetWin12)
        Me.GroupBox21.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox21.TabIndex = 5
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Memória"
        '
        'VbWidgetWin12
        '
        Me.VbWidgetWin12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin12.EnableCopyButton = False
        Me.VbWidgetWin12.Enabled = False
        Me.VbWidgetWin12.EnableDesignTimeDragResize = False
        Me.VbWidgetWin12.EnablePrintButton = False
        Me.VbWidgetWin12.EnableSaveButton = False
        Me.VbWidgetWin12.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetWin12.LockWidgetObjects = True
        Me.VbWidgetWin12.Name = "VbWidgetWin12"
        Me.VbWidgetWin12.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin12.TabIndex = 2
        '
        'VbWidgetWin12.Widget
        '
        Me.VbWidgetWin12.Widget.Background.Transparency = 100
        stopLight6.Background.Color = System.Drawing.Color.Transparent
        stopLight6.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight6.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight6.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight6.Background.Transparency = 100
        bulb6.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb6.ActiveFill.Color = System.Drawing.Color.Red
        bulb6.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb6.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb6.BulbName = "Stop"
        bulb6.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb6.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb6.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb6.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight6.BulbList.Add(bulb6)
        stopLight6.DeviceName = "StopLight "
        stopLight6.Location = New System.Drawing.Point(-18, -18)
        stopLight6.MarginBottom = 20
        stopLight6.MarginLeft = 20
        stopLight6.MarginRight = 20
        stopLight6.MarginTop = 20
        stopLight6.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin12.Widget.DeviceList.Add(stopLight6)
        Me.VbWidgetWin12.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Controls.Add(Me.Button7)
        Me.GroupBox16.Controls.Add(Me.GroupBox18)
        Me.GroupBox16.Controls.Add(Me.Button8)
        Me.GroupBox16.Controls.Add(Me.Button9)
        Me.GroupBox16.Controls.Add(Me.Button10)
        Me.GroupBox16.Location = New System.Drawing.Point(172, 0)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(204, 158)
        Me.GroupBox16.TabIndex = 28
        Me.GroupBox16.TabStop = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.VbWidgetWin9)
        Me.GroupBox17.Location = New System.Drawing.Point(19, 87)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(60, 62)
        Me.GroupBox17.TabIndex = 18
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Rele 2"
        '
        'VbWidgetWin9
        '
        Me.VbWidgetWin9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin9.EnableCopyButton = False
        Me.VbWidgetWin9.Enabled = False
        Me.VbWidgetWin9.EnableDesignTimeDragResize = False
        Me.VbWidgetWin9.EnablePrintButton = False
        Me.VbWidgetWin9.EnableSaveButton = False
        Me.VbWidgetWin9.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetWin9.LockWidgetObjects = True
        Me.VbWidgetWin9.Name = "VbWidgetWin9"
        Me.VbWidgetWin9.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin9.TabIndex = 2
        '
        'VbWidgetWin9.Widget
        '
        Me.VbWidgetWin9.Widget.Background.Transparency = 100
        stopLight7.Background.Color = System.Drawing.Color.Transparent
        stopLight7.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight7.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight7.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight7.Background.Transparency = 100
        bulb7.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb7.ActiveFill.Color = System.Drawing.Color.Red
        bulb7.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb7.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb7.BulbName = "Stop"
        bulb7.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb7.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb7.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb7.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight7.BulbList.Add(bulb7)
        stopLight7.DeviceName = "StopLight "
        stopLight7.Location = New System.Drawing.Point(-18, -18)
        stopLight7.MarginBottom = 20
        stopLight7.MarginLeft = 20
        stopLight7.MarginRight = 20
        stopLight7.MarginTop = 20
        stopLight7.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin9.Widget.DeviceList.Add(stopLight7)
        Me.VbWidgetWin9.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(106, 120)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(83, 29)
        Me.Button7.TabIndex = 31
        Me.Button7.Text = "Force Rele 2"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.VbWidgetWin10)
        Me.GroupBox18.Controls.Add(Me.GroupBox7)
        Me.GroupBox18.Controls.Add(Me.GroupBox4)
        Me.GroupBox18.Controls.Add(Me.Button1)
        Me.GroupBox18.Location = New System.Drawing.Point(19, 15)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(60, 62)
        Me.GroupBox18.TabIndex = 17
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Rele 1"
        '
        'VbWidgetWin10
        '
        Me.VbWidgetWin10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin10.EnableCopyButton = False
        Me.VbWidgetWin10.Enabled = False
        Me.VbWidgetWin10.EnableDesignTimeDragResize = False
        Me.VbWidgetWin10.EnablePrintButton = False
        Me.VbWidgetWin10.EnableSaveButton = False
        Me.VbWidgetWin10.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetWin10.LockWidgetObjects = True
        Me.VbWidgetWin10.Name = "VbWidgetWin10"
        Me.VbWidgetWin10.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin10.TabIndex = 2
        '
        'VbWidgetWin10.Widget
        '
        Me.VbWidgetWin10.Widget.Background.Transparency = 100
        stopLight8.Background.Color = System.Drawing.Color.Transparent
        stopLight8.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight8.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight8.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight8.Background.Transparency = 100
        bulb8.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb8.ActiveFill.Color = System.Drawing.Color.Red
        bulb8.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb8.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb8.BulbName = "Stop"
        bulb8.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb8.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb8.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb8.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight8.BulbList.Add(bulb8)
        stopLight8.DeviceName = "StopLight "
        stopLight8.Location = New System.Drawing.Point(-18, -18)
        stopLight8.MarginBottom = 20
        stopLight8.MarginLeft = 20
        stopLight8.MarginRight = 20
        stopLight8.MarginTop = 20
        stopLight8.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin10.Widget.DeviceList.Add(stopLight8)
        Me.VbWidgetWin10.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.Button2)
        Me.GroupBox7.Controls.Add(Me.GroupBox9)
        Me.GroupBox7.Controls.Add(Me.Button3)
        Me.GroupBox7.Controls.Add(Me.Button4)
        Me.GroupBox7.Controls.Add(Me.Button5)
        Me.GroupBox7.Location = New System.Drawing.Point(142, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(204, 158)
        Me.GroupBox7.TabIndex = 28
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.VbWidgetWin3)
        Me.GroupBox8.Location = New System.Drawing.Point(19, 87)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(60, 62)
        Me.GroupBox8.TabIndex = 18
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Rele 2"
        '
        'VbWidgetWin3
        '
        Me.VbWidgetWin3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin3.EnableCopyButton = False
        Me.VbWidgetWin3.Enabled = False
        Me.VbWidgetWin3.EnableDesignTimeDragResize = False
        Me.VbWidgetWin3.EnablePrintButton = False
        Me.VbWidgetWin3.EnableSaveButton = False
        Me.VbWidgetWin3.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetWin3.LockWidgetObjects = True
        Me.VbWidgetWin3.Name = "VbWidgetWin3"
        Me.VbWidgetWin3.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin3.TabIndex = 2
        '
        'VbWidgetWin3.Widget
        '
        Me.VbWidgetWin3.Widget.Background.Transparency = 100
        stopLight9.Background.Color = System.Drawing.Color.Transparent
        stopLight9.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight9.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight9.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight9.Background.Transparency = 100
        bulb9.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb9.ActiveFill.Color = System.Drawing.Color.Red
        bulb9.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb9.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb9.BulbName = "Stop"
        bulb9.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb9.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb9.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb9.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight9.BulbList.Add(bulb9)
        stopLight9.DeviceName = "StopLight "
        stopLight9.Location = New System.Drawing.Point(-18, -18)
        stopLight9.MarginBottom = 20
        stopLight9.MarginLeft = 20
        stopLight9.MarginRight = 20
        stopLight9.MarginTop = 20
        stopLight9.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin3.Widget.DeviceList.Add(stopLight9)
        Me.VbWidgetWin3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(106, 120)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 29)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "Force Rele 2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.VbWidgetWin4)
        Me.GroupBox9.Location = New System.Drawing.Point(19, 15)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(60, 62)
        Me.GroupBox9.TabIndex = 17
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Rele 1"
        '
        'VbWidgetWin4
        '
        Me.VbWidgetWin4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin4.EnableCopyButton = False
        Me.VbWidgetWin4.Enabled = False
        Me.VbWidgetWin4.EnableDesignTimeDragResize = False
        Me.VbWidgetWin4.EnablePrintButton = False
        Me.VbWidgetWin4.EnableSaveButton = False
        Me.VbWidgetWin4.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetWin4.LockWidgetObjects = True
        Me.VbWidgetWin4.Name = "VbWidgetWin4"
        Me.VbWidgetWin4.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin4.TabIndex = 2
        '
        'VbWidgetWin4.Widget
        '
        Me.VbWidgetWin4.Widget.Background.Transparency = 100
        stopLight10.Background.Color = System.Drawing.Color.Transparent
        stopLight10.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight10.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight10.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight10.Background.Transparency = 100
        bulb10.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb10.ActiveFill.Color = System.Drawing.Color.Red
        bulb10.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb10.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb10.BulbName = "Stop"
        bulb10.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb10.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb10.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb10.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight10.BulbList.Add(bulb10)
        stopLight10.DeviceName = "StopLight "
        stopLight10.Location = New System.Drawing.Point(-18, -18)
        stopLight10.MarginBottom = 20
        stopLight10.MarginLeft = 20
        stopLight10.MarginRight = 20
        stopLight10.MarginTop = 20
        stopLight10.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin4.Widget.DeviceList.Add(stopLight10)
        Me.VbWidgetWin4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(106, 52)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(83, 29)
        Me.Button3.TabIndex = 30
        Me.Button3.Text = "Force Rele 1"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(106, 19)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(83, 29)
        Me.Button4.TabIndex = 25
        Me.Button4.Text = "Reset Rele 1"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(106, 87)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(83, 29)
        Me.Button5.TabIndex = 29
        Me.Button5.Text = "Reset Rele 2"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Location = New System.Drawing.Point(56, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(80, 158)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.VbWidgetWin1)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 83)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Alarme 2"
        '
        'VbWidgetWin1
        '
        Me.VbWidgetWin1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin1.EnableCopyButton = False
        Me.VbWidgetWin1.Enabled = False
        Me.VbWidgetWin1.EnableDesignTimeDragResize = False
        Me.VbWidgetWin1.EnablePrintButton = False
        Me.VbWidgetWin1.EnableSaveButton = False
        Me.VbWidgetWin1.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetWin1.LockWidgetObjects = True
        Me.VbWidgetWin1.Name = "VbWidgetWin1"
        Me.VbWidgetWin1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin1.TabIndex = 2
        '
        'VbWidgetWin1.Widget
        '
        Me.VbWidgetWin1.Widget.Background.Transparency = 100
        stopLight11.Background.Color = System.Drawing.Color.Transparent
        stopLight11.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight11.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight11.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight11.Background.Transparency = 100
        bulb11.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb11.ActiveFill.Color = System.Drawing.Color.Red
        bulb11.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb11.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb11.BulbName = "Stop"
        bulb11.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb11.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb11.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb11.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight11.BulbList.Add(bulb11)
        stopLight11.DeviceName = "StopLight "
        stopLight11.Location = New System.Drawing.Point(-18, -18)
        stopLight11.MarginBottom = 20
        stopLight11.MarginLeft = 20
        stopLight11.MarginRight = 20
        stopLight11.MarginTop = 20
        stopLight11.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin1.Widget.DeviceList.Add(stopLight11)
        Me.VbWidgetWin1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.VbWidgetWin2)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Alarme 1"
        '
        'VbWidgetWin2
        '
        Me.VbWidgetWin2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin2.EnableCopyButton = False
        Me.VbWidgetWin2.Enabled = False
        Me.VbWidgetWin2.EnableDesignTimeDragResize = False
        Me.VbWidgetWin2.EnablePrintButton = False
        Me.VbWidgetWin2.EnableSaveButton = False
        Me.VbWidgetWin2.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetWin2.LockWidgetObjects = True
        Me.VbWidgetWin2.Name = "VbWidgetWin2"
        Me.VbWidgetWin2.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetWin2.TabIndex = 2
        '
        'VbWidgetWin2.Widget
        '
        Me.VbWidgetWin2.Widget.Background.Transparency = 100
        stopLight12.Background.Color = System.Drawing.Color.Transparent
        stopLight12.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight12.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight12.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight12.Background.Transparency = 100
        bulb12.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb12.ActiveFill.Color = System.Drawing.Color.Red
        bulb12.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb12.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb12.BulbName = "Stop"
        bulb12.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb12.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb12.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb12.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight12.BulbList.Add(bulb12)
        stopLight12.DeviceName = "StopLight "
        stopLight12.Location = New System.Drawing.Point(-18, -18)
        stopLight12.MarginBottom = 20
        stopLight12.MarginLeft = 20
        stopLight12.MarginRight = 20
        stopLight12.MarginTop = 20
        stopLight12.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin2.Widget.DeviceList.Add(stopLight12)
        Me.VbWidgetWin2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(365, 124)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 29)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "Fechar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(106, 52)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(83, 29)
        Me.Button8.TabIndex = 30
        Me.Button8.Text = "Force Rele 1"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(106, 19)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(83, 29)
        Me.Button9.TabIndex = 25
        Me.Button9.Text = "Reset Rele 1"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(106, 87)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(83, 29)
        Me.Button10.TabIndex = 29
        Me.Button10.Text = "Reset Rele 2"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VbWidgetStatusSensor)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sensor"
        '
        'VbWidgetStatusSensor
        '
        Me.VbWidgetStatusSensor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetStatusSensor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetStatusSensor.EnableCopyButton = False
        Me.VbWidgetStatusSensor.Enabled = False
        Me.VbWidgetStatusSensor.EnableDesignTimeDragResize = False
        Me.VbWidgetStatusSensor.EnablePrintButton = False
        Me.VbWidgetStatusSensor.EnableSaveButton = False
        Me.VbWidgetStatusSensor.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetStatusSensor.LockWidgetObjects = True
        Me.VbWidgetStatusSensor.Name = "VbWidgetStatusSensor"
        Me.VbWidgetStatusSensor.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetStatusSensor.TabIndex = 2
        '
        'VbWidgetStatusSensor.Widget
        '
        Me.VbWidgetStatusSensor.Widget.Background.Transparency = 100
        stopLight13.Background.Color = System.Drawing.Color.Transparent
        stopLight13.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight13.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight13.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight13.Background.Transparency = 100
        bulb13.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb13.ActiveFill.Color = System.Drawing.Color.Red
        bulb13.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb13.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb13.BulbName = "Stop"
        bulb13.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb13.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb13.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb13.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight13.BulbList.Add(bulb13)
        stopLight13.DeviceName = "StopLight "
        stopLight13.Location = New System.Drawing.Point(-18, -18)
        stopLight13.MarginBottom = 20
        stopLight13.MarginLeft = 20
        stopLight13.MarginRight = 20
        stopLight13.MarginTop = 20
        stopLight13.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusSensor.Widget.DeviceList.Add(stopLight13)
        Me.VbWidgetStatusSensor.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VbWidgetStatusMem)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Memória"
        '
        'VbWidgetStatusMem
        '
        Me.VbWidgetStatusMem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetStatusMem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetStatusMem.EnableCopyButton = False
        Me.VbWidgetStatusMem.Enabled = False
        Me.VbWidgetStatusMem.EnableDesignTimeDragResize = False
        Me.VbWidgetStatusMem.EnablePrintButton = False
        Me.VbWidgetStatusMem.EnableSaveButton = False
        Me.VbWidgetStatusMem.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetStatusMem.LockWidgetObjects = True
        Me.VbWidgetStatusMem.Name = "VbWidgetStatusMem"
        Me.VbWidgetStatusMem.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetStatusMem.TabIndex = 2
        '
        'VbWidgetStatusMem.Widget
        '
        Me.VbWidgetStatusMem.Widget.Background.Transparency = 100
        stopLight14.Background.Color = System.Drawing.Color.Transparent
        stopLight14.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight14.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight14.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight14.Background.Transparency = 100
        bulb14.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb14.ActiveFill.Color = System.Drawing.Color.Red
        bulb14.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb14.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb14.BulbName = "Stop"
        bulb14.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb14.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb14.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb14.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight14.BulbList.Add(bulb14)
        stopLight14.DeviceName = "StopLight "
        stopLight14.Location = New System.Drawing.Point(-18, -18)
        stopLight14.MarginBottom = 20
        stopLight14.MarginLeft = 20
        stopLight14.MarginRight = 20
        stopLight14.MarginTop = 20
        stopLight14.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusMem.Widget.DeviceList.Add(stopLight14)
        Me.VbWidgetStatusMem.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(395, 120)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(83, 29)
        Me.Button6.TabIndex = 27
        Me.Button6.Text = "Fechar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.GroupBox14)
        Me.GroupBox13.Controls.Add(Me.GroupBox15)
        Me.GroupBox13.Location = New System.Drawing.Point(86, 0)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(80, 158)
        Me.GroupBox13.TabIndex = 23
        Me.GroupBox13.TabStop = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.VbWidgetWin7)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 83)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox14.TabIndex = 5
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Alarme 2"
        '
        'VbWidgetWin7
        '
        Me.VbWidgetWin7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin7.EnableCopyButton = False
        Me.VbWidgetWin7.Enabled = False
        Me.VbWidgetWin7.EnableDesignTimeDragResize = False
        Me.VbWidgetWin7.EnablePrintButton = False
        Me.VbWidgetWin7.EnableSaveButton = False
        Me.VbWidgetWin7.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetWin7.LockWidgetObjects = True
        Me.VbWidgetWin7.Name = "VbWidgetWin7"
        Me.VbWidgetWin7.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin7.TabIndex = 2
        '
        'VbWidgetWin7.Widget
        '
        Me.VbWidgetWin7.Widget.Background.Transparency = 100
        stopLight15.Background.Color = System.Drawing.Color.Transparent
        stopLight15.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight15.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight15.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight15.Background.Transparency = 100
        bulb15.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb15.ActiveFill.Color = System.Drawing.Color.Red
        bulb15.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb15.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb15.BulbName = "Stop"
        bulb15.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb15.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb15.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb15.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight15.BulbList.Add(bulb15)
        stopLight15.DeviceName = "StopLight "
        stopLight15.Location = New System.Drawing.Point(-18, -18)
        stopLight15.MarginBottom = 20
        stopLight15.MarginLeft = 20
        stopLight15.MarginRight = 20
        stopLight15.MarginTop = 20
        stopLight15.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin7.Widget.DeviceList.Add(stopLight15)
        Me.VbWidgetWin7.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.VbWidgetWin8)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox15.TabIndex = 5
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Alarme 1"
        '
        'VbWidgetWin8
        '
        Me.VbWidgetWin8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin8.EnableCopyButton = False
        Me.VbWidgetWin8.Enabled = False
        Me.VbWidgetWin8.EnableDesignTimeDragResize = False
        Me.VbWidgetWin8.EnablePrintButton = False
        Me.VbWidgetWin8.EnableSaveButton = False
        Me.VbWidgetWin8.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetWin8.LockWidgetObjects = True
        Me.VbWidgetWin8.Name = "VbWidgetWin8"
        Me.VbWidgetWin8.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetWin8.TabIndex = 2
        '
        'VbWidgetWin8.Widget
        '
        Me.VbWidgetWin8.Widget.Background.Transparency = 100
        stopLight16.Background.Color = System.Drawing.Color.Transparent
        stopLight16.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight16.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight16.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight16.Background.Transparency = 100
        bulb16.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb16.ActiveFill.Color = System.Drawing.Color.Red
        bulb16.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb16.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb16.BulbName = "Stop"
        bulb16.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb16.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb16.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb16.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight16.BulbList.Add(bulb16)
        stopLight16.DeviceName = "StopLight "
        stopLight16.Location = New System.Drawing.Point(-18, -18)
        stopLight16.MarginBottom = 20
        stopLight16.MarginLeft = 20
        stopLight16.MarginRight = 20
        stopLight16.MarginTop = 20
        stopLight16.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin8.Widget.DeviceList.Add(stopLight16)
        Me.VbWidgetWin8.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(116, 158)
        Me.GroupBox10.TabIndex = 25
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Status Falha"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.VbWidgetBurnOutHigh)
        Me.GroupBox11.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(95, 62)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Burn Out High"
        '
        'VbWidgetBurnOutHigh
        '
        Me.VbWidgetBurnOutHigh.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetBurnOutHigh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetBurnOutHigh.EnableCopyButton = False
        Me.VbWidgetBurnOutHigh.Enabled = False
        Me.VbWidgetBurnOutHigh.EnableDesignTimeDragResize = False
        Me.VbWidgetBurnOutHigh.EnablePrintButton = False
        Me.VbWidgetBurnOutHigh.EnableSaveButton = False
        Me.VbWidgetBurnOutHigh.Location = New System.Drawing.Point(24, 13)
        Me.VbWidgetBurnOutHigh.LockWidgetObjects = True
        Me.VbWidgetBurnOutHigh.Name = "VbWidgetBurnOutHigh"
        Me.VbWidgetBurnOutHigh.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetBurnOutHigh.TabIndex = 2
        '
        'VbWidgetBurnOutHigh.Widget
        '
        Me.VbWidgetBurnOutHigh.Widget.Background.Transparency = 100
        stopLight17.Background.Color = System.Drawing.Color.Transparent
        stopLight17.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight17.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight17.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight17.Background.Transparency = 100
        bulb17.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb17.ActiveFill.Color = System.Drawing.Color.Red
        bulb17.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb17.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb17.BulbName = "Stop"
        bulb17.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb17.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb17.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb17.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight17.BulbList.Add(bulb17)
        stopLight17.DeviceName = "StopLight "
        stopLight17.Location = New System.Drawing.Point(-18, -18)
        stopLight17.MarginBottom = 20
        stopLight17.MarginLeft = 20
        stopLight17.MarginRight = 20
        stopLight17.MarginTop = 20
        stopLight17.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetBurnOutHigh.Widget.DeviceList.Add(stopLight17)
        Me.VbWidgetBurnOutHigh.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.VbWidgetBurnOutLow)
        Me.GroupBox12.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(95, 62)
        Me.GroupBox12.TabIndex = 5
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Burn Out Low"
        '
        'VbWidgetBurnOutLow
        '
        Me.VbWidgetBurnOutLow.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetBurnOutLow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetBurnOutLow.EnableCopyButton = False
        Me.VbWidgetBurnOutLow.Enabled = False
        Me.VbWidgetBurnOutLow.EnableDesignTimeDragResize = False
        Me.VbWidgetBurnOutLow.EnablePrintButton = False
        Me.VbWidgetBurnOutLow.EnableSaveButton = False
        Me.VbWidgetBurnOutLow.Location = New System.Drawing.Point(24, 13)
        Me.VbWidgetBurnOutLow.LockWidgetObjects = True
        Me.VbWidgetBurnOutLow.Name = "VbWidgetBurnOutLow"
        Me.VbWidgetBurnOutLow.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetBurnOutLow.TabIndex = 2
        '
        'VbWidgetBurnOutLow.Widget
        '
        Me.VbWidgetBurnOutLow.Widget.Background.Transparency = 100
        stopLight18.Background.Color = System.Drawing.Color.Transparent
        stopLight18.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight18.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight18.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight18.Background.Transparency = 100
        bulb18.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb18.ActiveFill.Color = System.Drawing.Color.Red
        bulb18.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb18.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb18.BulbName = "Stop"
        bulb18.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        bulb18.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb18.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb18.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight18.BulbList.Add(bulb18)
        stopLight18.DeviceName = "StopLight "
        stopLight18.Location = New System.Drawing.Point(-18, -18)
        stopLight18.MarginBottom = 20
        stopLight18.MarginLeft = 20
        stopLight18.MarginRight = 20
        stopLight18.MarginTop = 20
        stopLight18.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetBurnOutLow.Widget.DeviceList.Add(stopLight18)
        Me.VbWidgetBurnOutLow.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmIM111_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 174)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbReles)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbAlarme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmIM111_MonitoraStatus"
        Me.Text = "IM111 Status"
        Me.gbReles.ResumeLayout(False)
        Me.gbRele2.ResumeLayout(False)
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRele1.ResumeLayout(False)
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.VbWidgetWin11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        CType(Me.VbWidgetWin12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        CType(Me.VbWidgetWin9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.VbWidgetWin10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.VbWidgetWin3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.VbWidgetWin4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.VbWidgetWin2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.VbWidgetStatusSensor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.VbWidgetWin7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.VbWidgetWin8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.VbWidgetBurnOutHigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.VbWidgetBurnOutLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdForceRele2 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele2 As System.Windows.Forms.Button
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents gbRele2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetRele2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbRele1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetRele1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents gbAlarme2Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme1Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetStatusSensor As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetStatusMem As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin11 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin12 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin9 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin10 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin7 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin8 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetWin4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetBurnOutHigh As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetBurnOutLow As GraphicsServer.GSNet.Widgets.VBWidgetWin
End Class
