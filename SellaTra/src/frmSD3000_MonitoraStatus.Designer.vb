<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSD3000_MonitoraStatus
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
        Dim Bulb10 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb9 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb8 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb7 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb53 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb52 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb51 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb50 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb43 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb44 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb45 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb46 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb47 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb48 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb49 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb11 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb54 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb55 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight7 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight5 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight10 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight11 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight8 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight12 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight9 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight13 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight6 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight14 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight15 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight16 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight17 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight18 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLight19 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Me.cmdForceRele2 = New System.Windows.Forms.Button
        Me.cmdForceRele1 = New System.Windows.Forms.Button
        Me.cmdResetRele2 = New System.Windows.Forms.Button
        Me.VbWSRRele2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWSRRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdResetRele1 = New System.Windows.Forms.Button
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox
        Me.gbAlarme2Canal1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.xtabStatusRele = New DevExpress.XtraTab.XtraTabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.lblModAR2 = New DevExpress.XtraEditors.LabelControl
        Me.VbWSRModAtuaR2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.lblModAR1 = New DevExpress.XtraEditors.LabelControl
        Me.VbWSRModAtuaR1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.lblAl2AR2 = New DevExpress.XtraEditors.LabelControl
        Me.VbWSRA2R2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.lblAl2AR1 = New DevExpress.XtraEditors.LabelControl
        Me.VbWSRA2R1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.lblAl1AR2 = New DevExpress.XtraEditors.LabelControl
        Me.VbWSRA1R2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.lblAl1AR1 = New DevExpress.XtraEditors.LabelControl
        Me.VbWSRA1R1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.lblRele2 = New DevExpress.XtraEditors.LabelControl
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.lblRele1 = New DevExpress.XtraEditors.LabelControl
        Me.xtabStatusAlarme = New DevExpress.XtraTab.XtraTabPage
        Me.xtabStatusSonda = New DevExpress.XtraTab.XtraTabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.lblSSAccessoReg = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSAccessoReg = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.lblErroLinea = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSErroLinea = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lblSSErroEprom = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSErroEprom = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblSSProbCS5524 = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSProblemaCS5524 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblSSLoop = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSLoop = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblSSDefMaior = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSDefMaior = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblSSDefMenor = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSDEF_MENOR = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblSSCtrlOff = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSCtrlOff = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblStatusSLock = New DevExpress.XtraEditors.LabelControl
        Me.VbWSSLock = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        CType(Me.VbWSRRele2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWSRRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2.SuspendLayout()
        Me.gbAlarme2Canal1.SuspendLayout()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.gbAlarme1Canal1.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.xtabStatusRele.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.VbWSRModAtuaR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.VbWSRModAtuaR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.VbWSRA2R2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.VbWSRA2R1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.VbWSRA1R2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.VbWSRA1R1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.xtabStatusAlarme.SuspendLayout()
        Me.xtabStatusSonda.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.VbWSSAccessoReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.VbWSSErroLinea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.VbWSSErroEprom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.VbWSSProblemaCS5524, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.VbWSSLoop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.VbWSSDefMaior, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.VbWSSDEF_MENOR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWSSCtrlOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.VbWSSLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdForceRele2
        '
        Me.cmdForceRele2.Location = New System.Drawing.Point(95, 311)
        Me.cmdForceRele2.Name = "cmdForceRele2"
        Me.cmdForceRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele2.TabIndex = 31
        Me.cmdForceRele2.Text = "Force Rele 2"
        Me.cmdForceRele2.UseVisualStyleBackColor = True
        '
        'cmdForceRele1
        '
        Me.cmdForceRele1.Location = New System.Drawing.Point(95, 276)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 30
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        '
        'cmdResetRele2
        '
        Me.cmdResetRele2.Location = New System.Drawing.Point(6, 311)
        Me.cmdResetRele2.Name = "cmdResetRele2"
        Me.cmdResetRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele2.TabIndex = 29
        Me.cmdResetRele2.Text = "Reset Rele 2"
        Me.cmdResetRele2.UseVisualStyleBackColor = True
        '
        'VbWSRRele2
        '
        Me.VbWSRRele2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSRRele2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRRele2.EnableCopyButton = False
        Me.VbWSRRele2.Enabled = False
        Me.VbWSRRele2.EnableDesignTimeDragResize = False
        Me.VbWSRRele2.EnablePrintButton = False
        Me.VbWSRRele2.EnableSaveButton = False
        Me.VbWSRRele2.Location = New System.Drawing.Point(0, 13)
        Me.VbWSRRele2.LockWidgetObjects = True
        Me.VbWSRRele2.Name = "VbWSRRele2"
        Me.VbWSRRele2.Size = New System.Drawing.Size(46, 40)
        Me.VbWSRRele2.TabIndex = 2
        Me.VbWSRRele2.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight7.Background.Color = System.Drawing.Color.Transparent
        StopLight7.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight7.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight7.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight7.Background.Transparency = 100
        Bulb10.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb10.ActiveFill.Color = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb10.BulbName = "Stop"
        Bulb10.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb10.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb10.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb10.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight7.BulbList.Add(Bulb10)
        StopLight7.DeviceName = "StopLight "
        StopLight7.Location = New System.Drawing.Point(-18, -18)
        StopLight7.MarginBottom = 20
        StopLight7.MarginLeft = 20
        StopLight7.MarginRight = 20
        StopLight7.MarginTop = 20
        StopLight7.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRRele2.Widget.DeviceList.Add(StopLight7)
        Me.VbWSRRele2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWSRRele1
        '
        Me.VbWSRRele1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSRRele1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRRele1.EnableCopyButton = False
        Me.VbWSRRele1.Enabled = False
        Me.VbWSRRele1.EnableDesignTimeDragResize = False
        Me.VbWSRRele1.EnablePrintButton = False
        Me.VbWSRRele1.EnableSaveButton = False
        Me.VbWSRRele1.Location = New System.Drawing.Point(4, 13)
        Me.VbWSRRele1.LockWidgetObjects = True
        Me.VbWSRRele1.Name = "VbWSRRele1"
        Me.VbWSRRele1.Size = New System.Drawing.Size(46, 40)
        Me.VbWSRRele1.TabIndex = 2
        Me.VbWSRRele1.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        Bulb9.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb9.ActiveFill.Color = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb9.BulbName = "Stop"
        Bulb9.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb9.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb9.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb9.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight2.BulbList.Add(Bulb9)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRRele1.Widget.DeviceList.Add(StopLight2)
        Me.VbWSRRele1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(302, 310)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdResetRele1
        '
        Me.cmdResetRele1.Location = New System.Drawing.Point(6, 276)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 25
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal1)
        Me.gbAlarme2.Location = New System.Drawing.Point(17, 115)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(85, 94)
        Me.gbAlarme2.TabIndex = 24
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'gbAlarme2Canal1
        '
        Me.gbAlarme2Canal1.Controls.Add(Me.VbWidgetAl2C1)
        Me.gbAlarme2Canal1.Location = New System.Drawing.Point(10, 19)
        Me.gbAlarme2Canal1.Name = "gbAlarme2Canal1"
        Me.gbAlarme2Canal1.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal1.TabIndex = 5
        Me.gbAlarme2Canal1.TabStop = False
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
        Me.VbWidgetAl2C1.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C1.LockWidgetObjects = True
        Me.VbWidgetAl2C1.Name = "VbWidgetAl2C1"
        Me.VbWidgetAl2C1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C1.TabIndex = 2
        Me.VbWidgetAl2C1.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        Bulb8.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb8.ActiveFill.Color = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb8.BulbName = "Stop"
        Bulb8.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb8.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb8.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb8.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight4.BulbList.Add(Bulb8)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(17, 12)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(85, 97)
        Me.gbAlarme1.TabIndex = 23
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C1)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(12, 19)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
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
        Me.VbWidgetAl1C1.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C1.LockWidgetObjects = True
        Me.VbWidgetAl1C1.Name = "VbWidgetAl1C1"
        Me.VbWidgetAl1C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C1.TabIndex = 2
        Me.VbWidgetAl1C1.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight5.Background.Color = System.Drawing.Color.Transparent
        StopLight5.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight5.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight5.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight5.Background.Transparency = 100
        Bulb7.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb7.ActiveFill.Color = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb7.BulbName = "Stop"
        Bulb7.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb7.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb7.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb7.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight5.BulbList.Add(Bulb7)
        StopLight5.DeviceName = "StopLight "
        StopLight5.Location = New System.Drawing.Point(-18, -18)
        StopLight5.MarginBottom = 20
        StopLight5.MarginLeft = 20
        StopLight5.MarginRight = 20
        StopLight5.MarginTop = 20
        StopLight5.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(StopLight5)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(11, 12)
        Me.XtraTabControl1.MultiLine = DevExpress.Utils.DefaultBoolean.True
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.xtabStatusRele
        Me.XtraTabControl1.Size = New System.Drawing.Size(428, 373)
        Me.XtraTabControl1.TabIndex = 32
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtabStatusRele, Me.xtabStatusAlarme, Me.xtabStatusSonda})
        '
        'xtabStatusRele
        '
        Me.xtabStatusRele.Controls.Add(Me.cmdResetRele1)
        Me.xtabStatusRele.Controls.Add(Me.cmdClose)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox9)
        Me.xtabStatusRele.Controls.Add(Me.cmdResetRele2)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox11)
        Me.xtabStatusRele.Controls.Add(Me.cmdForceRele1)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox12)
        Me.xtabStatusRele.Controls.Add(Me.cmdForceRele2)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox13)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox14)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox15)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox16)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox17)
        Me.xtabStatusRele.Name = "xtabStatusRele"
        Me.xtabStatusRele.Size = New System.Drawing.Size(422, 347)
        Me.xtabStatusRele.Text = "Status Rele"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblModAR2)
        Me.GroupBox9.Controls.Add(Me.VbWSRModAtuaR2)
        Me.GroupBox9.Location = New System.Drawing.Point(197, 200)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox9.TabIndex = 21
        Me.GroupBox9.TabStop = False
        '
        'lblModAR2
        '
        Me.lblModAR2.Location = New System.Drawing.Point(58, 30)
        Me.lblModAR2.Name = "lblModAR2"
        Me.lblModAR2.Size = New System.Drawing.Size(102, 13)
        Me.lblModAR2.TabIndex = 3
        Me.lblModAR2.Text = "Modbus Atuou Rele 2"
        '
        'VbWSRModAtuaR2
        '
        Me.VbWSRModAtuaR2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRModAtuaR2.EnableCopyButton = False
        Me.VbWSRModAtuaR2.Enabled = False
        Me.VbWSRModAtuaR2.EnableDesignTimeDragResize = False
        Me.VbWSRModAtuaR2.EnablePrintButton = False
        Me.VbWSRModAtuaR2.EnableSaveButton = False
        Me.VbWSRModAtuaR2.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRModAtuaR2.LockWidgetObjects = True
        Me.VbWSRModAtuaR2.Name = "VbWSRModAtuaR2"
        Me.VbWSRModAtuaR2.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRModAtuaR2.TabIndex = 2
        Me.VbWSRModAtuaR2.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight6.Background.Color = System.Drawing.Color.Transparent
        StopLight6.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight6.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight6.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight6.Background.Transparency = 100
        Bulb52.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb52.ActiveFill.Color = System.Drawing.Color.Red
        Bulb52.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb52.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb52.BulbName = "Stop"
        Bulb52.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb52.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb52.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb52.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight6.BulbList.Add(Bulb52)
        StopLight6.DeviceName = "StopLight "
        StopLight6.Location = New System.Drawing.Point(-18, -18)
        StopLight6.MarginBottom = 20
        StopLight6.MarginLeft = 20
        StopLight6.MarginRight = 20
        StopLight6.MarginTop = 20
        StopLight6.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRModAtuaR2.Widget.DeviceList.Add(StopLight6)
        Me.VbWSRModAtuaR2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblModAR1)
        Me.GroupBox11.Controls.Add(Me.VbWSRModAtuaR1)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 200)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox11.TabIndex = 20
        Me.GroupBox11.TabStop = False
        '
        'lblModAR1
        '
        Me.lblModAR1.Location = New System.Drawing.Point(58, 30)
        Me.lblModAR1.Name = "lblModAR1"
        Me.lblModAR1.Size = New System.Drawing.Size(102, 13)
        Me.lblModAR1.TabIndex = 3
        Me.lblModAR1.Text = "Modbus Atuou Rele 1"
        '
        'VbWSRModAtuaR1
        '
        Me.VbWSRModAtuaR1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRModAtuaR1.EnableCopyButton = False
        Me.VbWSRModAtuaR1.Enabled = False
        Me.VbWSRModAtuaR1.EnableDesignTimeDragResize = False
        Me.VbWSRModAtuaR1.EnablePrintButton = False
        Me.VbWSRModAtuaR1.EnableSaveButton = False
        Me.VbWSRModAtuaR1.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRModAtuaR1.LockWidgetObjects = True
        Me.VbWSRModAtuaR1.Name = "VbWSRModAtuaR1"
        Me.VbWSRModAtuaR1.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRModAtuaR1.TabIndex = 2
        Me.VbWSRModAtuaR1.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight8.Background.Color = System.Drawing.Color.Transparent
        StopLight8.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight8.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight8.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight8.Background.Transparency = 100
        Bulb50.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb50.ActiveFill.Color = System.Drawing.Color.Red
        Bulb50.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb50.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb50.BulbName = "Stop"
        Bulb50.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb50.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb50.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb50.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight8.BulbList.Add(Bulb50)
        StopLight8.DeviceName = "StopLight "
        StopLight8.Location = New System.Drawing.Point(-18, -18)
        StopLight8.MarginBottom = 20
        StopLight8.MarginLeft = 20
        StopLight8.MarginRight = 20
        StopLight8.MarginTop = 20
        StopLight8.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRModAtuaR1.Widget.DeviceList.Add(StopLight8)
        Me.VbWSRModAtuaR1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.lblAl2AR2)
        Me.GroupBox12.Controls.Add(Me.VbWSRA2R2)
        Me.GroupBox12.Location = New System.Drawing.Point(197, 135)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox12.TabIndex = 19
        Me.GroupBox12.TabStop = False
        '
        'lblAl2AR2
        '
        Me.lblAl2AR2.Location = New System.Drawing.Point(58, 30)
        Me.lblAl2AR2.Name = "lblAl2AR2"
        Me.lblAl2AR2.Size = New System.Drawing.Size(107, 13)
        Me.lblAl2AR2.TabIndex = 3
        Me.lblAl2AR2.Text = "Alarme 2 Atuou Rele 2"
        '
        'VbWSRA2R2
        '
        Me.VbWSRA2R2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRA2R2.EnableCopyButton = False
        Me.VbWSRA2R2.Enabled = False
        Me.VbWSRA2R2.EnableDesignTimeDragResize = False
        Me.VbWSRA2R2.EnablePrintButton = False
        Me.VbWSRA2R2.EnableSaveButton = False
        Me.VbWSRA2R2.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRA2R2.LockWidgetObjects = True
        Me.VbWSRA2R2.Name = "VbWSRA2R2"
        Me.VbWSRA2R2.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRA2R2.TabIndex = 2
        Me.VbWSRA2R2.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight9.Background.Color = System.Drawing.Color.Transparent
        StopLight9.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight9.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight9.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight9.Background.Transparency = 100
        Bulb43.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb43.ActiveFill.Color = System.Drawing.Color.Red
        Bulb43.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb43.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb43.BulbName = "Stop"
        Bulb43.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb43.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb43.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb43.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight9.BulbList.Add(Bulb43)
        StopLight9.DeviceName = "StopLight "
        StopLight9.Location = New System.Drawing.Point(-18, -18)
        StopLight9.MarginBottom = 20
        StopLight9.MarginLeft = 20
        StopLight9.MarginRight = 20
        StopLight9.MarginTop = 20
        StopLight9.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRA2R2.Widget.DeviceList.Add(StopLight9)
        Me.VbWSRA2R2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lblAl2AR1)
        Me.GroupBox13.Controls.Add(Me.VbWSRA2R1)
        Me.GroupBox13.Location = New System.Drawing.Point(3, 135)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox13.TabIndex = 18
        Me.GroupBox13.TabStop = False
        '
        'lblAl2AR1
        '
        Me.lblAl2AR1.Location = New System.Drawing.Point(58, 30)
        Me.lblAl2AR1.Name = "lblAl2AR1"
        Me.lblAl2AR1.Size = New System.Drawing.Size(107, 13)
        Me.lblAl2AR1.TabIndex = 3
        Me.lblAl2AR1.Text = "Alarme 2 Atuou Rele 1"
        '
        'VbWSRA2R1
        '
        Me.VbWSRA2R1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRA2R1.EnableCopyButton = False
        Me.VbWSRA2R1.Enabled = False
        Me.VbWSRA2R1.EnableDesignTimeDragResize = False
        Me.VbWSRA2R1.EnablePrintButton = False
        Me.VbWSRA2R1.EnableSaveButton = False
        Me.VbWSRA2R1.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRA2R1.LockWidgetObjects = True
        Me.VbWSRA2R1.Name = "VbWSRA2R1"
        Me.VbWSRA2R1.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRA2R1.TabIndex = 2
        Me.VbWSRA2R1.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight10.Background.Color = System.Drawing.Color.Transparent
        StopLight10.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight10.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight10.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight10.Background.Transparency = 100
        Bulb44.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb44.ActiveFill.Color = System.Drawing.Color.Red
        Bulb44.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb44.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb44.BulbName = "Stop"
        Bulb44.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb44.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb44.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb44.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight10.BulbList.Add(Bulb44)
        StopLight10.DeviceName = "StopLight "
        StopLight10.Location = New System.Drawing.Point(-18, -18)
        StopLight10.MarginBottom = 20
        StopLight10.MarginLeft = 20
        StopLight10.MarginRight = 20
        StopLight10.MarginTop = 20
        StopLight10.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRA2R1.Widget.DeviceList.Add(StopLight10)
        Me.VbWSRA2R1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.lblAl1AR2)
        Me.GroupBox14.Controls.Add(Me.VbWSRA1R2)
        Me.GroupBox14.Location = New System.Drawing.Point(197, 70)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox14.TabIndex = 17
        Me.GroupBox14.TabStop = False
        '
        'lblAl1AR2
        '
        Me.lblAl1AR2.Location = New System.Drawing.Point(58, 30)
        Me.lblAl1AR2.Name = "lblAl1AR2"
        Me.lblAl1AR2.Size = New System.Drawing.Size(107, 13)
        Me.lblAl1AR2.TabIndex = 3
        Me.lblAl1AR2.Text = "Alarme 1 Atuou Rele 2"
        '
        'VbWSRA1R2
        '
        Me.VbWSRA1R2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRA1R2.EnableCopyButton = False
        Me.VbWSRA1R2.Enabled = False
        Me.VbWSRA1R2.EnableDesignTimeDragResize = False
        Me.VbWSRA1R2.EnablePrintButton = False
        Me.VbWSRA1R2.EnableSaveButton = False
        Me.VbWSRA1R2.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRA1R2.LockWidgetObjects = True
        Me.VbWSRA1R2.Name = "VbWSRA1R2"
        Me.VbWSRA1R2.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRA1R2.TabIndex = 2
        Me.VbWSRA1R2.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight11.Background.Color = System.Drawing.Color.Transparent
        StopLight11.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight11.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight11.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight11.Background.Transparency = 100
        Bulb45.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb45.ActiveFill.Color = System.Drawing.Color.Red
        Bulb45.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb45.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb45.BulbName = "Stop"
        Bulb45.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb45.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb45.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb45.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight11.BulbList.Add(Bulb45)
        StopLight11.DeviceName = "StopLight "
        StopLight11.Location = New System.Drawing.Point(-18, -18)
        StopLight11.MarginBottom = 20
        StopLight11.MarginLeft = 20
        StopLight11.MarginRight = 20
        StopLight11.MarginTop = 20
        StopLight11.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRA1R2.Widget.DeviceList.Add(StopLight11)
        Me.VbWSRA1R2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.lblAl1AR1)
        Me.GroupBox15.Controls.Add(Me.VbWSRA1R1)
        Me.GroupBox15.Location = New System.Drawing.Point(3, 70)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox15.TabIndex = 16
        Me.GroupBox15.TabStop = False
        '
        'lblAl1AR1
        '
        Me.lblAl1AR1.Location = New System.Drawing.Point(58, 30)
        Me.lblAl1AR1.Name = "lblAl1AR1"
        Me.lblAl1AR1.Size = New System.Drawing.Size(107, 13)
        Me.lblAl1AR1.TabIndex = 3
        Me.lblAl1AR1.Text = "Alarme 1 Atuou Rele 1"
        '
        'VbWSRA1R1
        '
        Me.VbWSRA1R1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRA1R1.EnableCopyButton = False
        Me.VbWSRA1R1.Enabled = False
        Me.VbWSRA1R1.EnableDesignTimeDragResize = False
        Me.VbWSRA1R1.EnablePrintButton = False
        Me.VbWSRA1R1.EnableSaveButton = False
        Me.VbWSRA1R1.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRA1R1.LockWidgetObjects = True
        Me.VbWSRA1R1.Name = "VbWSRA1R1"
        Me.VbWSRA1R1.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRA1R1.TabIndex = 2
        Me.VbWSRA1R1.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight12.Background.Color = System.Drawing.Color.Transparent
        StopLight12.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight12.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight12.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight12.Background.Transparency = 100
        Bulb48.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb48.ActiveFill.Color = System.Drawing.Color.Red
        Bulb48.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb48.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb48.BulbName = "Stop"
        Bulb48.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb48.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb48.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb48.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight12.BulbList.Add(Bulb48)
        StopLight12.DeviceName = "StopLight "
        StopLight12.Location = New System.Drawing.Point(-18, -18)
        StopLight12.MarginBottom = 20
        StopLight12.MarginLeft = 20
        StopLight12.MarginRight = 20
        StopLight12.MarginTop = 20
        StopLight12.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRA1R1.Widget.DeviceList.Add(StopLight12)
        Me.VbWSRA1R1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.VbWSRRele2)
        Me.GroupBox16.Controls.Add(Me.lblRele2)
        Me.GroupBox16.Location = New System.Drawing.Point(197, 5)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox16.TabIndex = 15
        Me.GroupBox16.TabStop = False
        '
        'lblRele2
        '
        Me.lblRele2.Location = New System.Drawing.Point(58, 30)
        Me.lblRele2.Name = "lblRele2"
        Me.lblRele2.Size = New System.Drawing.Size(30, 13)
        Me.lblRele2.TabIndex = 3
        Me.lblRele2.Text = "Rele 2"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.VbWSRRele1)
        Me.GroupBox17.Controls.Add(Me.lblRele1)
        Me.GroupBox17.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox17.TabIndex = 14
        Me.GroupBox17.TabStop = False
        '
        'lblRele1
        '
        Me.lblRele1.Location = New System.Drawing.Point(58, 30)
        Me.lblRele1.Name = "lblRele1"
        Me.lblRele1.Size = New System.Drawing.Size(30, 13)
        Me.lblRele1.TabIndex = 3
        Me.lblRele1.Text = "Rele 1"
        '
        'xtabStatusAlarme
        '
        Me.xtabStatusAlarme.Controls.Add(Me.gbAlarme1)
        Me.xtabStatusAlarme.Controls.Add(Me.gbAlarme2)
        Me.xtabStatusAlarme.Name = "xtabStatusAlarme"
        Me.xtabStatusAlarme.Size = New System.Drawing.Size(422, 347)
        Me.xtabStatusAlarme.Text = "Status Alarme"
        '
        'xtabStatusSonda
        '
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox10)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox7)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox8)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox5)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox6)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox3)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox4)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox2)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox1)
        Me.xtabStatusSonda.Name = "xtabStatusSonda"
        Me.xtabStatusSonda.Size = New System.Drawing.Size(422, 347)
        Me.xtabStatusSonda.Text = "Status Sonda"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblSSAccessoReg)
        Me.GroupBox10.Controls.Add(Me.VbWSSAccessoReg)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 263)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox10.TabIndex = 14
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Visible = False
        '
        'lblSSAccessoReg
        '
        Me.lblSSAccessoReg.Location = New System.Drawing.Point(56, 30)
        Me.lblSSAccessoReg.Name = "lblSSAccessoReg"
        Me.lblSSAccessoReg.Size = New System.Drawing.Size(115, 13)
        Me.lblSSAccessoReg.TabIndex = 3
        Me.lblSSAccessoReg.Text = "Accesso Reg Protegidos"
        '
        'VbWSSAccessoReg
        '
        Me.VbWSSAccessoReg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSAccessoReg.EnableCopyButton = False
        Me.VbWSSAccessoReg.Enabled = False
        Me.VbWSSAccessoReg.EnableDesignTimeDragResize = False
        Me.VbWSSAccessoReg.EnablePrintButton = False
        Me.VbWSSAccessoReg.EnableSaveButton = False
        Me.VbWSSAccessoReg.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSAccessoReg.LockWidgetObjects = True
        Me.VbWSSAccessoReg.Name = "VbWSSAccessoReg"
        Me.VbWSSAccessoReg.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSAccessoReg.TabIndex = 2
        Me.VbWSSAccessoReg.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight13.Background.Color = System.Drawing.Color.Transparent
        StopLight13.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight13.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight13.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight13.Background.Transparency = 100
        Bulb11.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb11.ActiveFill.Color = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb11.BulbName = "Stop"
        Bulb11.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb11.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb11.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb11.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight13.BulbList.Add(Bulb11)
        StopLight13.DeviceName = "StopLight "
        StopLight13.Location = New System.Drawing.Point(-18, -18)
        StopLight13.MarginBottom = 20
        StopLight13.MarginLeft = 20
        StopLight13.MarginRight = 20
        StopLight13.MarginTop = 20
        StopLight13.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSAccessoReg.Widget.DeviceList.Add(StopLight13)
        Me.VbWSSAccessoReg.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblErroLinea)
        Me.GroupBox7.Controls.Add(Me.VbWSSErroLinea)
        Me.GroupBox7.Location = New System.Drawing.Point(197, 198)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox7.TabIndex = 13
        Me.GroupBox7.TabStop = False
        '
        'lblErroLinea
        '
        Me.lblErroLinea.Location = New System.Drawing.Point(58, 30)
        Me.lblErroLinea.Name = "lblErroLinea"
        Me.lblErroLinea.Size = New System.Drawing.Size(82, 13)
        Me.lblErroLinea.TabIndex = 3
        Me.lblErroLinea.Text = "Erro Linearização"
        '
        'VbWSSErroLinea
        '
        Me.VbWSSErroLinea.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSErroLinea.EnableCopyButton = False
        Me.VbWSSErroLinea.Enabled = False
        Me.VbWSSErroLinea.EnableDesignTimeDragResize = False
        Me.VbWSSErroLinea.EnablePrintButton = False
        Me.VbWSSErroLinea.EnableSaveButton = False
        Me.VbWSSErroLinea.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSErroLinea.LockWidgetObjects = True
        Me.VbWSSErroLinea.Name = "VbWSSErroLinea"
        Me.VbWSSErroLinea.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSErroLinea.TabIndex = 2
        Me.VbWSSErroLinea.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight14.Background.Color = System.Drawing.Color.Transparent
        StopLight14.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight14.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight14.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight14.Background.Transparency = 100
        Bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb4.ActiveFill.Color = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb4.BulbName = "Stop"
        Bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight14.BulbList.Add(Bulb4)
        StopLight14.DeviceName = "StopLight "
        StopLight14.Location = New System.Drawing.Point(-18, -18)
        StopLight14.MarginBottom = 20
        StopLight14.MarginLeft = 20
        StopLight14.MarginRight = 20
        StopLight14.MarginTop = 20
        StopLight14.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSErroLinea.Widget.DeviceList.Add(StopLight14)
        Me.VbWSSErroLinea.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblSSErroEprom)
        Me.GroupBox8.Controls.Add(Me.VbWSSErroEprom)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 198)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        '
        'lblSSErroEprom
        '
        Me.lblSSErroEprom.Location = New System.Drawing.Point(58, 30)
        Me.lblSSErroEprom.Name = "lblSSErroEprom"
        Me.lblSSErroEprom.Size = New System.Drawing.Size(53, 13)
        Me.lblSSErroEprom.TabIndex = 3
        Me.lblSSErroEprom.Text = "Erro Eprom"
        '
        'VbWSSErroEprom
        '
        Me.VbWSSErroEprom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSErroEprom.EnableCopyButton = False
        Me.VbWSSErroEprom.Enabled = False
        Me.VbWSSErroEprom.EnableDesignTimeDragResize = False
        Me.VbWSSErroEprom.EnablePrintButton = False
        Me.VbWSSErroEprom.EnableSaveButton = False
        Me.VbWSSErroEprom.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSErroEprom.LockWidgetObjects = True
        Me.VbWSSErroEprom.Name = "VbWSSErroEprom"
        Me.VbWSSErroEprom.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSErroEprom.TabIndex = 2
        Me.VbWSSErroEprom.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = 100
        Bulb46.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb46.ActiveFill.Color = System.Drawing.Color.Red
        Bulb46.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb46.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb46.BulbName = "Stop"
        Bulb46.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb46.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb46.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb46.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight3.BulbList.Add(Bulb46)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -18)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSErroEprom.Widget.DeviceList.Add(StopLight3)
        Me.VbWSSErroEprom.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblSSProbCS5524)
        Me.GroupBox5.Controls.Add(Me.VbWSSProblemaCS5524)
        Me.GroupBox5.Location = New System.Drawing.Point(197, 133)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        '
        'lblSSProbCS5524
        '
        Me.lblSSProbCS5524.Location = New System.Drawing.Point(58, 30)
        Me.lblSSProbCS5524.Name = "lblSSProbCS5524"
        Me.lblSSProbCS5524.Size = New System.Drawing.Size(104, 13)
        Me.lblSSProbCS5524.TabIndex = 3
        Me.lblSSProbCS5524.Text = "Problemas no CS5524"
        '
        'VbWSSProblemaCS5524
        '
        Me.VbWSSProblemaCS5524.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSProblemaCS5524.EnableCopyButton = False
        Me.VbWSSProblemaCS5524.Enabled = False
        Me.VbWSSProblemaCS5524.EnableDesignTimeDragResize = False
        Me.VbWSSProblemaCS5524.EnablePrintButton = False
        Me.VbWSSProblemaCS5524.EnableSaveButton = False
        Me.VbWSSProblemaCS5524.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSProblemaCS5524.LockWidgetObjects = True
        Me.VbWSSProblemaCS5524.Name = "VbWSSProblemaCS5524"
        Me.VbWSSProblemaCS5524.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSProblemaCS5524.TabIndex = 2
        Me.VbWSSProblemaCS5524.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        Bulb47.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb47.ActiveFill.Color = System.Drawing.Color.Red
        Bulb47.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb47.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb47.BulbName = "Stop"
        Bulb47.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb47.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb47.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb47.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight1.BulbList.Add(Bulb47)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSProblemaCS5524.Widget.DeviceList.Add(StopLight1)
        Me.VbWSSProblemaCS5524.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblSSLoop)
        Me.GroupBox6.Controls.Add(Me.VbWSSLoop)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 133)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        '
        'lblSSLoop
        '
        Me.lblSSLoop.Location = New System.Drawing.Point(58, 30)
        Me.lblSSLoop.Name = "lblSSLoop"
        Me.lblSSLoop.Size = New System.Drawing.Size(23, 13)
        Me.lblSSLoop.TabIndex = 3
        Me.lblSSLoop.Text = "Loop"
        '
        'VbWSSLoop
        '
        Me.VbWSSLoop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSLoop.EnableCopyButton = False
        Me.VbWSSLoop.Enabled = False
        Me.VbWSSLoop.EnableDesignTimeDragResize = False
        Me.VbWSSLoop.EnablePrintButton = False
        Me.VbWSSLoop.EnableSaveButton = False
        Me.VbWSSLoop.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSLoop.LockWidgetObjects = True
        Me.VbWSSLoop.Name = "VbWSSLoop"
        Me.VbWSSLoop.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSLoop.TabIndex = 2
        Me.VbWSSLoop.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight15.Background.Color = System.Drawing.Color.Transparent
        StopLight15.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight15.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight15.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight15.Background.Transparency = 100
        Bulb54.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb54.ActiveFill.Color = System.Drawing.Color.Red
        Bulb54.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb54.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb54.BulbName = "Stop"
        Bulb54.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb54.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb54.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb54.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight15.BulbList.Add(Bulb54)
        StopLight15.DeviceName = "StopLight "
        StopLight15.Location = New System.Drawing.Point(-18, -18)
        StopLight15.MarginBottom = 20
        StopLight15.MarginLeft = 20
        StopLight15.MarginRight = 20
        StopLight15.MarginTop = 20
        StopLight15.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSLoop.Widget.DeviceList.Add(StopLight15)
        Me.VbWSSLoop.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblSSDefMaior)
        Me.GroupBox3.Controls.Add(Me.VbWSSDefMaior)
        Me.GroupBox3.Location = New System.Drawing.Point(197, 68)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        '
        'lblSSDefMaior
        '
        Me.lblSSDefMaior.Location = New System.Drawing.Point(58, 30)
        Me.lblSSDefMaior.Name = "lblSSDefMaior"
        Me.lblSSDefMaior.Size = New System.Drawing.Size(46, 13)
        Me.lblSSDefMaior.TabIndex = 3
        Me.lblSSDefMaior.Text = "Def Maior"
        '
        'VbWSSDefMaior
        '
        Me.VbWSSDefMaior.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSDefMaior.EnableCopyButton = False
        Me.VbWSSDefMaior.Enabled = False
        Me.VbWSSDefMaior.EnableDesignTimeDragResize = False
        Me.VbWSSDefMaior.EnablePrintButton = False
        Me.VbWSSDefMaior.EnableSaveButton = False
        Me.VbWSSDefMaior.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSDefMaior.LockWidgetObjects = True
        Me.VbWSSDefMaior.Name = "VbWSSDefMaior"
        Me.VbWSSDefMaior.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSDefMaior.TabIndex = 2
        Me.VbWSSDefMaior.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight16.Background.Color = System.Drawing.Color.Transparent
        StopLight16.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight16.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight16.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight16.Background.Transparency = 100
        Bulb55.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb55.ActiveFill.Color = System.Drawing.Color.Red
        Bulb55.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb55.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb55.BulbName = "Stop"
        Bulb55.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb55.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb55.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb55.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight16.BulbList.Add(Bulb55)
        StopLight16.DeviceName = "StopLight "
        StopLight16.Location = New System.Drawing.Point(-18, -18)
        StopLight16.MarginBottom = 20
        StopLight16.MarginLeft = 20
        StopLight16.MarginRight = 20
        StopLight16.MarginTop = 20
        StopLight16.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSDefMaior.Widget.DeviceList.Add(StopLight16)
        Me.VbWSSDefMaior.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblSSDefMenor)
        Me.GroupBox4.Controls.Add(Me.VbWSSDEF_MENOR)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 68)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        '
        'lblSSDefMenor
        '
        Me.lblSSDefMenor.Location = New System.Drawing.Point(58, 30)
        Me.lblSSDefMenor.Name = "lblSSDefMenor"
        Me.lblSSDefMenor.Size = New System.Drawing.Size(50, 13)
        Me.lblSSDefMenor.TabIndex = 3
        Me.lblSSDefMenor.Text = "Def Menor"
        '
        'VbWSSDEF_MENOR
        '
        Me.VbWSSDEF_MENOR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSDEF_MENOR.EnableCopyButton = False
        Me.VbWSSDEF_MENOR.Enabled = False
        Me.VbWSSDEF_MENOR.EnableDesignTimeDragResize = False
        Me.VbWSSDEF_MENOR.EnablePrintButton = False
        Me.VbWSSDEF_MENOR.EnableSaveButton = False
        Me.VbWSSDEF_MENOR.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSDEF_MENOR.LockWidgetObjects = True
        Me.VbWSSDEF_MENOR.Name = "VbWSSDEF_MENOR"
        Me.VbWSSDEF_MENOR.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSDEF_MENOR.TabIndex = 2
        Me.VbWSSDEF_MENOR.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight17.Background.Color = System.Drawing.Color.Transparent
        StopLight17.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight17.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight17.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight17.Background.Transparency = 100
        Bulb49.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb49.ActiveFill.Color = System.Drawing.Color.Red
        Bulb49.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb49.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb49.BulbName = "Stop"
        Bulb49.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb49.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb49.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb49.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight17.BulbList.Add(Bulb49)
        StopLight17.DeviceName = "StopLight "
        StopLight17.Location = New System.Drawing.Point(-18, -18)
        StopLight17.MarginBottom = 20
        StopLight17.MarginLeft = 20
        StopLight17.MarginRight = 20
        StopLight17.MarginTop = 20
        StopLight17.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSDEF_MENOR.Widget.DeviceList.Add(StopLight17)
        Me.VbWSSDEF_MENOR.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblSSCtrlOff)
        Me.GroupBox2.Controls.Add(Me.VbWSSCtrlOff)
        Me.GroupBox2.Location = New System.Drawing.Point(197, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'lblSSCtrlOff
        '
        Me.lblSSCtrlOff.Location = New System.Drawing.Point(58, 30)
        Me.lblSSCtrlOff.Name = "lblSSCtrlOff"
        Me.lblSSCtrlOff.Size = New System.Drawing.Size(60, 13)
        Me.lblSSCtrlOff.TabIndex = 3
        Me.lblSSCtrlOff.Text = "Controle Off"
        '
        'VbWSSCtrlOff
        '
        Me.VbWSSCtrlOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSCtrlOff.EnableCopyButton = False
        Me.VbWSSCtrlOff.Enabled = False
        Me.VbWSSCtrlOff.EnableDesignTimeDragResize = False
        Me.VbWSSCtrlOff.EnablePrintButton = False
        Me.VbWSSCtrlOff.EnableSaveButton = False
        Me.VbWSSCtrlOff.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSCtrlOff.LockWidgetObjects = True
        Me.VbWSSCtrlOff.Name = "VbWSSCtrlOff"
        Me.VbWSSCtrlOff.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSCtrlOff.TabIndex = 2
        Me.VbWSSCtrlOff.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight18.Background.Color = System.Drawing.Color.Transparent
        StopLight18.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight18.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight18.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight18.Background.Transparency = 100
        Bulb51.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb51.ActiveFill.Color = System.Drawing.Color.Red
        Bulb51.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb51.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb51.BulbName = "Stop"
        Bulb51.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb51.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb51.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb51.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight18.BulbList.Add(Bulb51)
        StopLight18.DeviceName = "StopLight "
        StopLight18.Location = New System.Drawing.Point(-18, -18)
        StopLight18.MarginBottom = 20
        StopLight18.MarginLeft = 20
        StopLight18.MarginRight = 20
        StopLight18.MarginTop = 20
        StopLight18.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSCtrlOff.Widget.DeviceList.Add(StopLight18)
        Me.VbWSSCtrlOff.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblStatusSLock)
        Me.GroupBox1.Controls.Add(Me.VbWSSLock)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'lblStatusSLock
        '
        Me.lblStatusSLock.Location = New System.Drawing.Point(58, 30)
        Me.lblStatusSLock.Name = "lblStatusSLock"
        Me.lblStatusSLock.Size = New System.Drawing.Size(54, 13)
        Me.lblStatusSLock.TabIndex = 3
        Me.lblStatusSLock.Text = "Sonda Lock"
        '
        'VbWSSLock
        '
        Me.VbWSSLock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSLock.EnableCopyButton = False
        Me.VbWSSLock.Enabled = False
        Me.VbWSSLock.EnableDesignTimeDragResize = False
        Me.VbWSSLock.EnablePrintButton = False
        Me.VbWSSLock.EnableSaveButton = False
        Me.VbWSSLock.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSLock.LockWidgetObjects = True
        Me.VbWSSLock.Name = "VbWSSLock"
        Me.VbWSSLock.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSLock.TabIndex = 2
        Me.VbWSSLock.Widget.Background.Transparency = 100
        '
        '
        '
        StopLight19.Background.Color = System.Drawing.Color.Transparent
        StopLight19.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight19.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight19.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight19.Background.Transparency = 100
        Bulb53.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb53.ActiveFill.Color = System.Drawing.Color.Red
        Bulb53.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb53.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        Bulb53.BulbName = "Stop"
        Bulb53.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Color
        Bulb53.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb53.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb53.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Radial
        StopLight19.BulbList.Add(Bulb53)
        StopLight19.DeviceName = "StopLight "
        StopLight19.Location = New System.Drawing.Point(-18, -18)
        StopLight19.MarginBottom = 20
        StopLight19.MarginLeft = 20
        StopLight19.MarginRight = 20
        StopLight19.MarginTop = 20
        StopLight19.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSLock.Widget.DeviceList.Add(StopLight19)
        Me.VbWSSLock.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmSD3000_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(440, 387)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Name = "frmSD3000_MonitoraStatus"
        Me.Text = "SD3000 Status"
        CType(Me.VbWSRRele2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWSRRele1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2.ResumeLayout(False)
        Me.gbAlarme2Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.xtabStatusRele.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.VbWSRModAtuaR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.VbWSRModAtuaR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.VbWSRA2R2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.VbWSRA2R1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.VbWSRA1R2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.VbWSRA1R1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.xtabStatusAlarme.ResumeLayout(False)
        Me.xtabStatusSonda.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.VbWSSAccessoReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.VbWSSErroLinea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.VbWSSErroEprom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.VbWSSProblemaCS5524, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.VbWSSLoop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.VbWSSDefMaior, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.VbWSSDEF_MENOR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.VbWSSCtrlOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.VbWSSLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdForceRele2 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele2 As System.Windows.Forms.Button
    Friend WithEvents VbWSRRele2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWSRRele1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents gbAlarme2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme2Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme1Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtabStatusRele As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtabStatusAlarme As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtabStatusSonda As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSAccessoReg As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSAccessoReg As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblErroLinea As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSErroLinea As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSErroEprom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSErroEprom As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSProbCS5524 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSProblemaCS5524 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSLoop As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSLoop As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSDefMaior As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSDefMaior As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSDefMenor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSDEF_MENOR As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSCtrlOff As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSCtrlOff As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatusSLock As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSLock As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lblModAR2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRModAtuaR2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents lblModAR1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRModAtuaR1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAl2AR2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRA2R2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAl2AR1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRA2R1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAl1AR2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRA1R2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAl1AR1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRA1R1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRele2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRele1 As DevExpress.XtraEditors.LabelControl
End Class
