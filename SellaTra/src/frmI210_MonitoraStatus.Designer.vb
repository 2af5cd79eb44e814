<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmI210_MonitoraStatus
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
        Dim StopLight10 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb29 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb28 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb30 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb17 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight16 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight13 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb34 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight12 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb33 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight14 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb21 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Me.cmdForceRele2 = New System.Windows.Forms.Button()
        Me.cmdForceRele1 = New System.Windows.Forms.Button()
        Me.cmdResetRele2 = New System.Windows.Forms.Button()
        Me.gbReles = New System.Windows.Forms.GroupBox()
        Me.gbRele2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetRele2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbRele1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.cmdResetRele1 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.gbAlarme2Canal1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetStatusSensor = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetStatusMem = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetEntradaDigital2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetEntradaDigital1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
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
        Me.GroupBox3.SuspendLayout()
        CType(Me.VbWidgetStatusSensor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.VbWidgetEntradaDigital2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.VbWidgetEntradaDigital1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.gbReles.Location = New System.Drawing.Point(357, 12)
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
        StopLight10.Background.Color = System.Drawing.Color.Transparent
        StopLight10.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight10.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight10.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight10.Background.Transparency = 100
        Bulb29.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb29.ActiveFill.Color = System.Drawing.Color.Red
        Bulb29.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb29.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        Bulb29.BulbName = "Stop"
        Bulb29.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb29.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb29.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb29.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        StopLight10.BulbList.Add(Bulb29)
        StopLight10.DeviceName = "StopLight "
        StopLight10.Location = New System.Drawing.Point(-18, -18)
        StopLight10.MarginBottom = 20
        StopLight10.MarginLeft = 20
        StopLight10.MarginRight = 20
        StopLight10.MarginTop = 20
        StopLight10.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele2.Widget.DeviceList.Add(StopLight10)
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
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        Bulb28.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb28.ActiveFill.Color = System.Drawing.Color.Red
        Bulb28.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb28.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        Bulb28.BulbName = "Stop"
        Bulb28.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb28.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb28.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb28.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        StopLight1.BulbList.Add(Bulb28)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele1.Widget.DeviceList.Add(StopLight1)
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
        Me.cmdClose.Location = New System.Drawing.Point(463, 176)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'gbAlarme2Canal1
        '
        Me.gbAlarme2Canal1.Controls.Add(Me.VbWidgetAl2C1)
        Me.gbAlarme2Canal1.Location = New System.Drawing.Point(6, 87)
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
        Me.VbWidgetAl2C1.Widget.Background.Transparency = 100
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        Bulb30.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb30.ActiveFill.Color = System.Drawing.Color.Red
        Bulb30.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb30.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        Bulb30.BulbName = "Stop"
        Bulb30.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb30.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb30.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb30.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        StopLight2.BulbList.Add(Bulb30)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.gbAlarme2Canal1)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(271, 12)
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
        Me.VbWidgetAl1C1.Widget.Background.Transparency = 100
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        Bulb17.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb17.ActiveFill.Color = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        Bulb17.BulbName = "Stop"
        Bulb17.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb17.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb17.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb17.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        StopLight4.BulbList.Add(Bulb17)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(117, 158)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status Falha"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VbWidgetStatusSensor)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(95, 62)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Burn Out High"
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
        Me.VbWidgetStatusSensor.Location = New System.Drawing.Point(24, 13)
        Me.VbWidgetStatusSensor.LockWidgetObjects = True
        Me.VbWidgetStatusSensor.Name = "VbWidgetStatusSensor"
        Me.VbWidgetStatusSensor.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetStatusSensor.TabIndex = 2
        Me.VbWidgetStatusSensor.Widget.Background.Transparency = 100
        StopLight16.Background.Color = System.Drawing.Color.Transparent
        StopLight16.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight16.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight16.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight16.Background.Transparency = 100
        Bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb1.ActiveFill.Color = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        Bulb1.BulbName = "Stop"
        Bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        StopLight16.BulbList.Add(Bulb1)
        StopLight16.DeviceName = "StopLight "
        StopLight16.Location = New System.Drawing.Point(-18, -18)
        StopLight16.MarginBottom = 20
        StopLight16.MarginLeft = 20
        StopLight16.MarginRight = 20
        StopLight16.MarginTop = 20
        StopLight16.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusSensor.Widget.DeviceList.Add(StopLight16)
        Me.VbWidgetStatusSensor.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VbWidgetStatusMem)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(95, 62)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Burn Out Low"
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
        Me.VbWidgetStatusMem.Location = New System.Drawing.Point(24, 13)
        Me.VbWidgetStatusMem.LockWidgetObjects = True
        Me.VbWidgetStatusMem.Name = "VbWidgetStatusMem"
        Me.VbWidgetStatusMem.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetStatusMem.TabIndex = 2
        Me.VbWidgetStatusMem.Widget.Background.Transparency = 100
        StopLight13.Background.Color = System.Drawing.Color.Transparent
        StopLight13.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight13.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight13.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight13.Background.Transparency = 100
        Bulb34.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb34.ActiveFill.Color = System.Drawing.Color.Red
        Bulb34.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb34.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        Bulb34.BulbName = "Stop"
        Bulb34.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb34.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb34.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb34.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        StopLight13.BulbList.Add(Bulb34)
        StopLight13.DeviceName = "StopLight "
        StopLight13.Location = New System.Drawing.Point(-18, -18)
        StopLight13.MarginBottom = 20
        StopLight13.MarginLeft = 20
        StopLight13.MarginRight = 20
        StopLight13.MarginTop = 20
        StopLight13.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusMem.Widget.DeviceList.Add(StopLight13)
        Me.VbWidgetStatusMem.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Location = New System.Drawing.Point(130, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(135, 158)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Entradas Digitais Ativas"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.VbWidgetEntradaDigital2)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(107, 62)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Entrada Digital 2"
        '
        'VbWidgetEntradaDigital2
        '
        Me.VbWidgetEntradaDigital2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetEntradaDigital2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetEntradaDigital2.EnableCopyButton = False
        Me.VbWidgetEntradaDigital2.Enabled = False
        Me.VbWidgetEntradaDigital2.EnableDesignTimeDragResize = False
        Me.VbWidgetEntradaDigital2.EnablePrintButton = False
        Me.VbWidgetEntradaDigital2.EnableSaveButton = False
        Me.VbWidgetEntradaDigital2.Location = New System.Drawing.Point(30, 13)
        Me.VbWidgetEntradaDigital2.LockWidgetObjects = True
        Me.VbWidgetEntradaDigital2.Name = "VbWidgetEntradaDigital2"
        Me.VbWidgetEntradaDigital2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetEntradaDigital2.TabIndex = 2
        Me.VbWidgetEntradaDigital2.Widget.Background.Transparency = 100
        StopLight12.Background.Color = System.Drawing.Color.Transparent
        StopLight12.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight12.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight12.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight12.Background.Transparency = 100
        Bulb33.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb33.ActiveFill.Color = System.Drawing.Color.Red
        Bulb33.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb33.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        Bulb33.BulbName = "Stop"
        Bulb33.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb33.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb33.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb33.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        StopLight12.BulbList.Add(Bulb33)
        StopLight12.DeviceName = "StopLight "
        StopLight12.Location = New System.Drawing.Point(-18, -18)
        StopLight12.MarginBottom = 20
        StopLight12.MarginLeft = 20
        StopLight12.MarginRight = 20
        StopLight12.MarginTop = 20
        StopLight12.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetEntradaDigital2.Widget.DeviceList.Add(StopLight12)
        Me.VbWidgetEntradaDigital2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.VbWidgetEntradaDigital1)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(107, 62)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Entrada Digital 1"
        '
        'VbWidgetEntradaDigital1
        '
        Me.VbWidgetEntradaDigital1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetEntradaDigital1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetEntradaDigital1.EnableCopyButton = False
        Me.VbWidgetEntradaDigital1.Enabled = False
        Me.VbWidgetEntradaDigital1.EnableDesignTimeDragResize = False
        Me.VbWidgetEntradaDigital1.EnablePrintButton = False
        Me.VbWidgetEntradaDigital1.EnableSaveButton = False
        Me.VbWidgetEntradaDigital1.Location = New System.Drawing.Point(30, 13)
        Me.VbWidgetEntradaDigital1.LockWidgetObjects = True
        Me.VbWidgetEntradaDigital1.Name = "VbWidgetEntradaDigital1"
        Me.VbWidgetEntradaDigital1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetEntradaDigital1.TabIndex = 2
        Me.VbWidgetEntradaDigital1.Widget.Background.Transparency = 100
        StopLight14.Background.Color = System.Drawing.Color.Transparent
        StopLight14.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight14.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight14.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight14.Background.Transparency = 100
        Bulb21.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb21.ActiveFill.Color = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        Bulb21.BulbName = "Stop"
        Bulb21.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Horizontal
        Bulb21.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb21.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb21.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.LTE
        StopLight14.BulbList.Add(Bulb21)
        StopLight14.DeviceName = "StopLight "
        StopLight14.Location = New System.Drawing.Point(-18, -18)
        StopLight14.MarginBottom = 20
        StopLight14.MarginLeft = 20
        StopLight14.MarginRight = 20
        StopLight14.MarginTop = 20
        StopLight14.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetEntradaDigital1.Widget.DeviceList.Add(StopLight14)
        Me.VbWidgetEntradaDigital1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmI210_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 214)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbReles)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbAlarme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmi210_MonitoraStatus"
        Me.Text = "i210 Status"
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
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.VbWidgetStatusSensor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.VbWidgetEntradaDigital2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.VbWidgetEntradaDigital1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetEntradaDigital2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetEntradaDigital1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
End Class
