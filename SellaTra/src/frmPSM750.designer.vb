Partial Class frmPSM750
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb9 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb10 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb11 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb12 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight5 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb13 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight6 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb14 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight7 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb16 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight8 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb15 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim RectangularDiagonalLighting1 As GraphicsServer.GSNet.Charting.RectangularDiagonalLighting = New GraphicsServer.GSNet.Charting.RectangularDiagonalLighting
        Dim Meter1 As GraphicsServer.GSNet.Widgets.Meter = New GraphicsServer.GSNet.Widgets.Meter
        Dim BorderLabel1 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim BorderLabel2 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim BorderLabel3 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim BorderLabel4 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim BorderLabel5 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim Zona1 As GraphicsServer.GSNet.Widgets.MeterZone = New GraphicsServer.GSNet.Widgets.MeterZone
        Dim Zona2 As GraphicsServer.GSNet.Widgets.MeterZone = New GraphicsServer.GSNet.Widgets.MeterZone
        Dim Zona3 As GraphicsServer.GSNet.Widgets.MeterZone = New GraphicsServer.GSNet.Widgets.MeterZone
        Dim Agulha1 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle
        Dim Agulha2 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle
        Me.tmrComm = New System.Windows.Forms.Timer(Me.components)
        Me.tabMonitoracao = New System.Windows.Forms.TabPage()
        Me.gbReles = New System.Windows.Forms.GroupBox()
        Me.optParar = New System.Windows.Forms.RadioButton()
        Me.optUp = New System.Windows.Forms.RadioButton()
        Me.optDown = New System.Windows.Forms.RadioButton()
        Me.gbAutManual = New System.Windows.Forms.GroupBox()
        Me.optManual = New System.Windows.Forms.RadioButton()
        Me.optAutomatico = New System.Windows.Forms.RadioButton()
        Me.gbAlterarSP = New System.Windows.Forms.GroupBox()
        Me.txtAterarParaSPLocal = New System.Windows.Forms.TextBox()
        Me.cmdAlterarSp = New System.Windows.Forms.Button()
        Me.optSPRemoto = New System.Windows.Forms.RadioButton()
        Me.optSPLocal = New System.Windows.Forms.RadioButton()
        Me.gbPVAna = New System.Windows.Forms.GroupBox()
        Me.VbWidgetPVAna = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbPVFreq = New System.Windows.Forms.GroupBox()
        Me.VbWidgetPVFreq = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbSPRemoto = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSPRemoto = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbSPLocal = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSPLocal = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAlarme2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAlarme1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbDown = New System.Windows.Forms.GroupBox()
        Me.VbWidgetDown = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbUp = New System.Windows.Forms.GroupBox()
        Me.VbWidgetUp = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.VbWidgetPVSP = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.cmdLeitura = New System.Windows.Forms.Button()
        Me.tabComm = New System.Windows.Forms.TabPage()
        Me.txtParidade = New System.Windows.Forms.TextBox()
        Me.lblParidade = New System.Windows.Forms.Label()
        Me.txtBR = New System.Windows.Forms.TextBox()
        Me.lblBaudRate = New System.Windows.Forms.Label()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.tabAlarmes = New System.Windows.Forms.TabPage()
        Me.gdbAlarme2 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtHistereseAlarme2 = New System.Windows.Forms.TextBox()
        Me.lblAlarme2histerese = New System.Windows.Forms.Label()
        Me.txtAlarme2SP = New System.Windows.Forms.TextBox()
        Me.lblSPAlarme2 = New System.Windows.Forms.Label()
        Me.gbTipoAlarme2 = New System.Windows.Forms.GroupBox()
        Me.optAlarme2_High = New System.Windows.Forms.RadioButton()
        Me.optAlarme2_Low = New System.Windows.Forms.RadioButton()
        Me.optAlarme2_Off = New System.Windows.Forms.RadioButton()
        Me.gdbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtHistereseAlarme1 = New System.Windows.Forms.TextBox()
        Me.lblAlarme1histerese = New System.Windows.Forms.Label()
        Me.txtAlarme1SP = New System.Windows.Forms.TextBox()
        Me.lblSPAlarme1 = New System.Windows.Forms.Label()
        Me.gbTipoAlarme1 = New System.Windows.Forms.GroupBox()
        Me.optAlarme1_High = New System.Windows.Forms.RadioButton()
        Me.optAlarme1_Low = New System.Windows.Forms.RadioButton()
        Me.optAlarme1_Off = New System.Windows.Forms.RadioButton()
        Me.tabAtuadorSP = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRotFechaAtuador = New System.Windows.Forms.TextBox()
        Me.lblRotFechaAtuador = New System.Windows.Forms.Label()
        Me.txtRotProt = New System.Windows.Forms.TextBox()
        Me.LblRotProt = New System.Windows.Forms.Label()
        Me.txtZonaMorta = New System.Windows.Forms.TextBox()
        Me.lblZonaMorta = New System.Windows.Forms.Label()
        Me.txtTempReleDeslig = New System.Windows.Forms.TextBox()
        Me.lblTempReleDeslig = New System.Windows.Forms.Label()
        Me.txtTempReleLig = New System.Windows.Forms.TextBox()
        Me.lblTempReleLig = New System.Windows.Forms.Label()
        Me.txtTempExcursaoValSP = New System.Windows.Forms.TextBox()
        Me.lblTempExcursaoValSP = New System.Windows.Forms.Label()
        Me.txtRotMaxAtuadorAbertoSP = New System.Windows.Forms.TextBox()
        Me.lblRotMaxAtuadoAbertoSP = New System.Windows.Forms.Label()
        Me.txtRotMinAtuadorFechaSP = New System.Windows.Forms.TextBox()
        Me.lblRotMinAtuadorFechaSP = New System.Windows.Forms.Label()
        Me.gdbSelSP = New System.Windows.Forms.GroupBox()
        Me.optManualSP = New System.Windows.Forms.RadioButton()
        Me.optRemotoSP = New System.Windows.Forms.RadioButton()
        Me.tabEntradaPV = New System.Windows.Forms.TabPage()
        Me.gbEntradaPV = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSpan_retrans = New System.Windows.Forms.TextBox()
        Me.lblSpan_retrans = New System.Windows.Forms.Label()
        Me.txtZero_retrans = New System.Windows.Forms.TextBox()
        Me.lblZero_retrans = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtRotMax = New System.Windows.Forms.TextBox()
        Me.lblRotMax = New System.Windows.Forms.Label()
        Me.txtRotMin = New System.Windows.Forms.TextBox()
        Me.lblRotMin = New System.Windows.Forms.Label()
        Me.txtFrequenciaPV = New System.Windows.Forms.TextBox()
        Me.lblFrequenciaPV = New System.Windows.Forms.Label()
        Me.txtFiltroPV = New System.Windows.Forms.TextBox()
        Me.gbEnPV = New System.Windows.Forms.GroupBox()
        Me.optInputPVAna = New System.Windows.Forms.RadioButton()
        Me.optInputPVFreq = New System.Windows.Forms.RadioButton()
        Me.lblFiltroFreq = New System.Windows.Forms.Label()
        Me.tabPSM750Config = New System.Windows.Forms.TabControl()
        Me.tabCalibracao = New System.Windows.Forms.TabPage()
        Me.infoButton = New System.Windows.Forms.Button()
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.cmdLerSerial = New System.Windows.Forms.Button()
        Me.cmdEnviarSerial = New System.Windows.Forms.Button()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.nUDSpansAna = New System.Windows.Forms.NumericUpDown()
        Me.nUDZerosAna = New System.Windows.Forms.NumericUpDown()
        Me.cmdSendSpanAD1 = New System.Windows.Forms.Button()
        Me.cmdSendZeroAD1 = New System.Windows.Forms.Button()
        Me.cmdSendSpanAD = New System.Windows.Forms.Button()
        Me.cmdSendZeroAD = New System.Windows.Forms.Button()
        Me.lblPV1 = New System.Windows.Forms.Label()
        Me.lblPV = New System.Windows.Forms.Label()
        Me.lblSetPoint1 = New System.Windows.Forms.Label()
        Me.lblSetPoint = New System.Windows.Forms.Label()
        Me.txtPV1 = New System.Windows.Forms.TextBox()
        Me.txtPV = New System.Windows.Forms.TextBox()
        Me.txtSetPoint1 = New System.Windows.Forms.TextBox()
        Me.txtSetPoint = New System.Windows.Forms.TextBox()
        Me.txtSpan_pwm = New System.Windows.Forms.TextBox()
        Me.lblSpan_pwm = New System.Windows.Forms.Label()
        Me.txtZero_pwm = New System.Windows.Forms.TextBox()
        Me.lblZero_pwm = New System.Windows.Forms.Label()
        Me.txtSpan_do_AD1 = New System.Windows.Forms.TextBox()
        Me.lblSpan_do_AD1 = New System.Windows.Forms.Label()
        Me.txtZero_do_AD1 = New System.Windows.Forms.TextBox()
        Me.lblZero_do_AD1 = New System.Windows.Forms.Label()
        Me.txtSpan_do_AD = New System.Windows.Forms.TextBox()
        Me.lblSpan_do_AD = New System.Windows.Forms.Label()
        Me.txtZero_do_AD = New System.Windows.Forms.TextBox()
        Me.lblZero_do_AD = New System.Windows.Forms.Label()
        Me.gbSenha = New System.Windows.Forms.GroupBox()
        Me.cmdConfSenha = New System.Windows.Forms.Button()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.btnADLogger = New System.Windows.Forms.Button()
        Me.tabMonitoracao.SuspendLayout()
        Me.gbReles.SuspendLayout()
        Me.gbAutManual.SuspendLayout()
        Me.gbAlterarSP.SuspendLayout()
        Me.gbPVAna.SuspendLayout()
        CType(Me.VbWidgetPVAna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPVFreq.SuspendLayout()
        CType(Me.VbWidgetPVFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSPRemoto.SuspendLayout()
        CType(Me.VbWidgetSPRemoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSPLocal.SuspendLayout()
        CType(Me.VbWidgetSPLocal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2.SuspendLayout()
        CType(Me.VbWidgetAlarme2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        CType(Me.VbWidgetAlarme1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDown.SuspendLayout()
        CType(Me.VbWidgetDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbUp.SuspendLayout()
        CType(Me.VbWidgetUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetPVSP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabComm.SuspendLayout()
        Me.tabAlarmes.SuspendLayout()
        Me.gdbAlarme2.SuspendLayout()
        Me.gbTipoAlarme2.SuspendLayout()
        Me.gdbAlarme1.SuspendLayout()
        Me.gbTipoAlarme1.SuspendLayout()
        Me.tabAtuadorSP.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gdbSelSP.SuspendLayout()
        Me.tabEntradaPV.SuspendLayout()
        Me.gbEntradaPV.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEnPV.SuspendLayout()
        Me.tabPSM750Config.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCalibracao.SuspendLayout()
        CType(Me.nUDSpansAna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDZerosAna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSenha.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMonitoracao
        '
        Me.tabMonitoracao.Controls.Add(Me.gbReles)
        Me.tabMonitoracao.Controls.Add(Me.gbAutManual)
        Me.tabMonitoracao.Controls.Add(Me.gbAlterarSP)
        Me.tabMonitoracao.Controls.Add(Me.gbPVAna)
        Me.tabMonitoracao.Controls.Add(Me.gbPVFreq)
        Me.tabMonitoracao.Controls.Add(Me.gbSPRemoto)
        Me.tabMonitoracao.Controls.Add(Me.gbSPLocal)
        Me.tabMonitoracao.Controls.Add(Me.gbAlarme2)
        Me.tabMonitoracao.Controls.Add(Me.gbAlarme1)
        Me.tabMonitoracao.Controls.Add(Me.gbDown)
        Me.tabMonitoracao.Controls.Add(Me.gbUp)
        Me.tabMonitoracao.Controls.Add(Me.VbWidgetPVSP)
        Me.tabMonitoracao.Location = New System.Drawing.Point(4, 22)
        Me.tabMonitoracao.Name = "tabMonitoracao"
        Me.tabMonitoracao.Size = New System.Drawing.Size(572, 398)
        Me.tabMonitoracao.TabIndex = 5
        Me.tabMonitoracao.Text = "Monitoração"
        Me.tabMonitoracao.UseVisualStyleBackColor = True
        '
        'gbReles
        '
        Me.gbReles.Controls.Add(Me.optParar)
        Me.gbReles.Controls.Add(Me.optUp)
        Me.gbReles.Controls.Add(Me.optDown)
        Me.gbReles.Location = New System.Drawing.Point(339, 280)
        Me.gbReles.Name = "gbReles"
        Me.gbReles.Size = New System.Drawing.Size(78, 98)
        Me.gbReles.TabIndex = 14
        Me.gbReles.TabStop = False
        Me.gbReles.Text = "Reles"
        '
        'optParar
        '
        Me.optParar.Appearance = System.Windows.Forms.Appearance.Button
        Me.optParar.Location = New System.Drawing.Point(14, 69)
        Me.optParar.Name = "optParar"
        Me.optParar.Size = New System.Drawing.Size(51, 22)
        Me.optParar.TabIndex = 4
        Me.optParar.TabStop = True
        Me.optParar.Text = "Parar"
        Me.optParar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optParar.UseVisualStyleBackColor = True
        '
        'optUp
        '
        Me.optUp.Appearance = System.Windows.Forms.Appearance.Button
        Me.optUp.Location = New System.Drawing.Point(14, 15)
        Me.optUp.Name = "optUp"
        Me.optUp.Size = New System.Drawing.Size(51, 22)
        Me.optUp.TabIndex = 2
        Me.optUp.TabStop = True
        Me.optUp.Text = "Up"
        Me.optUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optUp.UseVisualStyleBackColor = True
        '
        'optDown
        '
        Me.optDown.Appearance = System.Windows.Forms.Appearance.Button
        Me.optDown.Location = New System.Drawing.Point(14, 42)
        Me.optDown.Name = "optDown"
        Me.optDown.Size = New System.Drawing.Size(51, 22)
        Me.optDown.TabIndex = 3
        Me.optDown.TabStop = True
        Me.optDown.Text = "Down"
        Me.optDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optDown.UseVisualStyleBackColor = True
        '
        'gbAutManual
        '
        Me.gbAutManual.Controls.Add(Me.optManual)
        Me.gbAutManual.Controls.Add(Me.optAutomatico)
        Me.gbAutManual.Location = New System.Drawing.Point(195, 280)
        Me.gbAutManual.Name = "gbAutManual"
        Me.gbAutManual.Size = New System.Drawing.Size(122, 98)
        Me.gbAutManual.TabIndex = 13
        Me.gbAutManual.TabStop = False
        Me.gbAutManual.Text = "Automático/Manual"
        '
        'optManual
        '
        Me.optManual.Appearance = System.Windows.Forms.Appearance.Button
        Me.optManual.Location = New System.Drawing.Point(24, 59)
        Me.optManual.Name = "optManual"
        Me.optManual.Size = New System.Drawing.Size(78, 26)
        Me.optManual.TabIndex = 1
        Me.optManual.TabStop = True
        Me.optManual.Text = "Manual"
        Me.optManual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optManual.UseVisualStyleBackColor = True
        '
        'optAutomatico
        '
        Me.optAutomatico.Appearance = System.Windows.Forms.Appearance.Button
        Me.optAutomatico.Location = New System.Drawing.Point(24, 27)
        Me.optAutomatico.Name = "optAutomatico"
        Me.optAutomatico.Size = New System.Drawing.Size(78, 26)
        Me.optAutomatico.TabIndex = 0
        Me.optAutomatico.TabStop = True
        Me.optAutomatico.Text = "Automático"
        Me.optAutomatico.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optAutomatico.UseVisualStyleBackColor = True
        '
        'gbAlterarSP
        '
        Me.gbAlterarSP.Controls.Add(Me.txtAterarParaSPLocal)
        Me.gbAlterarSP.Controls.Add(Me.cmdAlterarSp)
        Me.gbAlterarSP.Controls.Add(Me.optSPRemoto)
        Me.gbAlterarSP.Controls.Add(Me.optSPLocal)
        Me.gbAlterarSP.Location = New System.Drawing.Point(3, 279)
        Me.gbAlterarSP.Name = "gbAlterarSP"
        Me.gbAlterarSP.Size = New System.Drawing.Size(178, 99)
        Me.gbAlterarSP.TabIndex = 12
        Me.gbAlterarSP.TabStop = False
        Me.gbAlterarSP.Text = "Alterar SP Local/Remoto"
        '
        'txtAterarParaSPLocal
        '
        Me.txtAterarParaSPLocal.Location = New System.Drawing.Point(6, 70)
        Me.txtAterarParaSPLocal.Name = "txtAterarParaSPLocal"
        Me.txtAterarParaSPLocal.Size = New System.Drawing.Size(79, 20)
        Me.txtAterarParaSPLocal.TabIndex = 14
        '
        'cmdAlterarSp
        '
        Me.cmdAlterarSp.Location = New System.Drawing.Point(90, 71)
        Me.cmdAlterarSp.Name = "cmdAlterarSp"
        Me.cmdAlterarSp.Size = New System.Drawing.Size(76, 20)
        Me.cmdAlterarSp.TabIndex = 13
        Me.cmdAlterarSp.Text = "Enviar"
        Me.cmdAlterarSp.UseVisualStyleBackColor = True
        '
        'optSPRemoto
        '
        Me.optSPRemoto.AutoSize = True
        Me.optSPRemoto.Location = New System.Drawing.Point(87, 19)
        Me.optSPRemoto.Name = "optSPRemoto"
        Me.optSPRemoto.Size = New System.Drawing.Size(79, 17)
        Me.optSPRemoto.TabIndex = 1
        Me.optSPRemoto.TabStop = True
        Me.optSPRemoto.Text = "SP Remoto"
        Me.optSPRemoto.UseVisualStyleBackColor = True
        '
        'optSPLocal
        '
        Me.optSPLocal.AutoSize = True
        Me.optSPLocal.Location = New System.Drawing.Point(6, 19)
        Me.optSPLocal.Name = "optSPLocal"
        Me.optSPLocal.Size = New System.Drawing.Size(68, 17)
        Me.optSPLocal.TabIndex = 0
        Me.optSPLocal.TabStop = True
        Me.optSPLocal.Text = "SP Local"
        Me.optSPLocal.UseVisualStyleBackColor = True
        '
        'gbPVAna
        '
        Me.gbPVAna.Controls.Add(Me.VbWidgetPVAna)
        Me.gbPVAna.Location = New System.Drawing.Point(483, 207)
        Me.gbPVAna.Name = "gbPVAna"
        Me.gbPVAna.Size = New System.Drawing.Size(82, 62)
        Me.gbPVAna.TabIndex = 11
        Me.gbPVAna.TabStop = False
        Me.gbPVAna.Text = "PV Ana"
        '
        'VbWidgetPVAna
        '
        Me.VbWidgetPVAna.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetPVAna.EnableCopyButton = False
        Me.VbWidgetPVAna.Enabled = False
        Me.VbWidgetPVAna.EnableDesignTimeDragResize = False
        Me.VbWidgetPVAna.EnablePrintButton = False
        Me.VbWidgetPVAna.EnableSaveButton = False
        Me.VbWidgetPVAna.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetPVAna.Name = "VbWidgetPVAna"
        Me.VbWidgetPVAna.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetPVAna.TabIndex = 2
        '
        'VbWidgetPVAna.Widget
        '
        Me.VbWidgetPVAna.Widget.Background.Color = System.Drawing.Color.Transparent
        Me.VbWidgetPVAna.Widget.Background.Transparency = 100
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        Bulb9.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb9.ActiveFill.Color = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Bulb9.BulbName = "Stop"
        Bulb9.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb9.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb9.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb9.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        StopLight1.BulbList.Add(Bulb9)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -17)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetPVAna.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetPVAna.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbPVFreq
        '
        Me.gbPVFreq.Controls.Add(Me.VbWidgetPVFreq)
        Me.gbPVFreq.Location = New System.Drawing.Point(483, 139)
        Me.gbPVFreq.Name = "gbPVFreq"
        Me.gbPVFreq.Size = New System.Drawing.Size(82, 62)
        Me.gbPVFreq.TabIndex = 10
        Me.gbPVFreq.TabStop = False
        Me.gbPVFreq.Text = "PV Freq"
        '
        'VbWidgetPVFreq
        '
        Me.VbWidgetPVFreq.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetPVFreq.EnableCopyButton = False
        Me.VbWidgetPVFreq.Enabled = False
        Me.VbWidgetPVFreq.EnableDesignTimeDragResize = False
        Me.VbWidgetPVFreq.EnablePrintButton = False
        Me.VbWidgetPVFreq.EnableSaveButton = False
        Me.VbWidgetPVFreq.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetPVFreq.Name = "VbWidgetPVFreq"
        Me.VbWidgetPVFreq.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetPVFreq.TabIndex = 2
        '
        'VbWidgetPVFreq.Widget
        '
        Me.VbWidgetPVFreq.Widget.Background.Color = System.Drawing.Color.Transparent
        Me.VbWidgetPVFreq.Widget.Background.Transparency = 100
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        Bulb10.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb10.ActiveFill.Color = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Bulb10.BulbName = "Stop"
        Bulb10.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb10.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb10.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb10.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        StopLight2.BulbList.Add(Bulb10)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -17)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetPVFreq.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetPVFreq.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbSPRemoto
        '
        Me.gbSPRemoto.Controls.Add(Me.VbWidgetSPRemoto)
        Me.gbSPRemoto.Location = New System.Drawing.Point(387, 207)
        Me.gbSPRemoto.Name = "gbSPRemoto"
        Me.gbSPRemoto.Size = New System.Drawing.Size(82, 62)
        Me.gbSPRemoto.TabIndex = 9
        Me.gbSPRemoto.TabStop = False
        Me.gbSPRemoto.Text = "SP Remoto"
        '
        'VbWidgetSPRemoto
        '
        Me.VbWidgetSPRemoto.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSPRemoto.EnableCopyButton = False
        Me.VbWidgetSPRemoto.Enabled = False
        Me.VbWidgetSPRemoto.EnableDesignTimeDragResize = False
        Me.VbWidgetSPRemoto.EnablePrintButton = False
        Me.VbWidgetSPRemoto.EnableSaveButton = False
        Me.VbWidgetSPRemoto.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetSPRemoto.Name = "VbWidgetSPRemoto"
        Me.VbWidgetSPRemoto.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetSPRemoto.TabIndex = 2
        '
        'VbWidgetSPRemoto.Widget
        '
        Me.VbWidgetSPRemoto.Widget.Background.Color = System.Drawing.Color.Transparent
        Me.VbWidgetSPRemoto.Widget.Background.Transparency = 100
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = 100
        Bulb11.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb11.ActiveFill.Color = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Bulb11.BulbName = "Stop"
        Bulb11.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb11.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb11.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb11.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        StopLight3.BulbList.Add(Bulb11)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -17)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSPRemoto.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetSPRemoto.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbSPLocal
        '
        Me.gbSPLocal.Controls.Add(Me.VbWidgetSPLocal)
        Me.gbSPLocal.Location = New System.Drawing.Point(387, 139)
        Me.gbSPLocal.Name = "gbSPLocal"
        Me.gbSPLocal.Size = New System.Drawing.Size(82, 62)
        Me.gbSPLocal.TabIndex = 8
        Me.gbSPLocal.TabStop = False
        Me.gbSPLocal.Text = "SP Local"
        '
        'VbWidgetSPLocal
        '
        Me.VbWidgetSPLocal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSPLocal.EnableCopyButton = False
        Me.VbWidgetSPLocal.Enabled = False
        Me.VbWidgetSPLocal.EnableDesignTimeDragResize = False
        Me.VbWidgetSPLocal.EnablePrintButton = False
        Me.VbWidgetSPLocal.EnableSaveButton = False
        Me.VbWidgetSPLocal.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetSPLocal.Name = "VbWidgetSPLocal"
        Me.VbWidgetSPLocal.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSPLocal.TabIndex = 2
        '
        'VbWidgetSPLocal.Widget
        '
        Me.VbWidgetSPLocal.Widget.Background.Color = System.Drawing.Color.Transparent
        Me.VbWidgetSPLocal.Widget.Background.Transparency = 100
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        Bulb12.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb12.ActiveFill.Color = System.Drawing.Color.Red
        Bulb12.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb12.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Bulb12.BulbName = "Stop"
        Bulb12.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb12.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb12.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb12.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        StopLight4.BulbList.Add(Bulb12)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -17)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSPLocal.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetSPLocal.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.VbWidgetAlarme2)
        Me.gbAlarme2.Location = New System.Drawing.Point(483, 71)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(82, 62)
        Me.gbAlarme2.TabIndex = 7
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'VbWidgetAlarme2
        '
        Me.VbWidgetAlarme2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAlarme2.EnableCopyButton = False
        Me.VbWidgetAlarme2.Enabled = False
        Me.VbWidgetAlarme2.EnableDesignTimeDragResize = False
        Me.VbWidgetAlarme2.EnablePrintButton = False
        Me.VbWidgetAlarme2.EnableSaveButton = False
        Me.VbWidgetAlarme2.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetAlarme2.Name = "VbWidgetAlarme2"
        Me.VbWidgetAlarme2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAlarme2.TabIndex = 2
        '
        'VbWidgetAlarme2.Widget
        '
        Me.VbWidgetAlarme2.Widget.Background.Color = System.Drawing.Color.Transparent
        Me.VbWidgetAlarme2.Widget.Background.Transparency = 100
        StopLight5.Background.Color = System.Drawing.Color.Transparent
        StopLight5.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight5.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight5.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight5.Background.Transparency = 100
        Bulb13.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb13.ActiveFill.Color = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Bulb13.BulbName = "Stop"
        Bulb13.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb13.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb13.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb13.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        StopLight5.BulbList.Add(Bulb13)
        StopLight5.DeviceName = "StopLight "
        StopLight5.Location = New System.Drawing.Point(-18, -17)
        StopLight5.MarginBottom = 20
        StopLight5.MarginLeft = 20
        StopLight5.MarginRight = 20
        StopLight5.MarginTop = 20
        StopLight5.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAlarme2.Widget.DeviceList.Add(StopLight5)
        Me.VbWidgetAlarme2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.VbWidgetAlarme1)
        Me.gbAlarme1.Location = New System.Drawing.Point(483, 3)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(82, 62)
        Me.gbAlarme1.TabIndex = 6
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'VbWidgetAlarme1
        '
        Me.VbWidgetAlarme1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAlarme1.EnableCopyButton = False
        Me.VbWidgetAlarme1.Enabled = False
        Me.VbWidgetAlarme1.EnableDesignTimeDragResize = False
        Me.VbWidgetAlarme1.EnablePrintButton = False
        Me.VbWidgetAlarme1.EnableSaveButton = False
        Me.VbWidgetAlarme1.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetAlarme1.Name = "VbWidgetAlarme1"
        Me.VbWidgetAlarme1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAlarme1.TabIndex = 2
        '
        'VbWidgetAlarme1.Widget
        '
        Me.VbWidgetAlarme1.Widget.Background.Color = System.Drawing.Color.Transparent
        Me.VbWidgetAlarme1.Widget.Background.Transparency = 100
        StopLight6.Background.Color = System.Drawing.Color.Transparent
        StopLight6.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight6.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight6.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight6.Background.Transparency = 100
        Bulb14.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb14.ActiveFill.Color = System.Drawing.Color.Red
        Bulb14.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb14.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Bulb14.BulbName = "Stop"
        Bulb14.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb14.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb14.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb14.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        StopLight6.BulbList.Add(Bulb14)
        StopLight6.DeviceName = "StopLight "
        StopLight6.Location = New System.Drawing.Point(-18, -17)
        StopLight6.MarginBottom = 20
        StopLight6.MarginLeft = 20
        StopLight6.MarginRight = 20
        StopLight6.MarginTop = 20
        StopLight6.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAlarme1.Widget.DeviceList.Add(StopLight6)
        Me.VbWidgetAlarme1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbDown
        '
        Me.gbDown.Controls.Add(Me.VbWidgetDown)
        Me.gbDown.Location = New System.Drawing.Point(387, 71)
        Me.gbDown.Name = "gbDown"
        Me.gbDown.Size = New System.Drawing.Size(82, 62)
        Me.gbDown.TabIndex = 5
        Me.gbDown.TabStop = False
        Me.gbDown.Text = "Down"
        '
        'VbWidgetDown
        '
        Me.VbWidgetDown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetDown.EnableCopyButton = False
        Me.VbWidgetDown.Enabled = False
        Me.VbWidgetDown.EnableDesignTimeDragResize = False
        Me.VbWidgetDown.EnablePrintButton = False
        Me.VbWidgetDown.EnableSaveButton = False
        Me.VbWidgetDown.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetDown.Name = "VbWidgetDown"
        Me.VbWidgetDown.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetDown.TabIndex = 2
        '
        'VbWidgetDown.Widget
        '
        Me.VbWidgetDown.Widget.Background.Color = System.Drawing.Color.Transparent
        Me.VbWidgetDown.Widget.Background.Transparency = 100
        StopLight7.Background.Color = System.Drawing.Color.Transparent
        StopLight7.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight7.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight7.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight7.Background.Transparency = 100
        Bulb16.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb16.ActiveFill.Color = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Bulb16.BulbName = "Stop"
        Bulb16.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb16.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb16.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb16.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        StopLight7.BulbList.Add(Bulb16)
        StopLight7.DeviceName = "StopLight "
        StopLight7.Location = New System.Drawing.Point(-18, -17)
        StopLight7.MarginBottom = 20
        StopLight7.MarginLeft = 20
        StopLight7.MarginRight = 20
        StopLight7.MarginTop = 20
        StopLight7.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetDown.Widget.DeviceList.Add(StopLight7)
        Me.VbWidgetDown.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbUp
        '
        Me.gbUp.Controls.Add(Me.VbWidgetUp)
        Me.gbUp.Location = New System.Drawing.Point(387, 3)
        Me.gbUp.Name = "gbUp"
        Me.gbUp.Size = New System.Drawing.Size(82, 62)
        Me.gbUp.TabIndex = 4
        Me.gbUp.TabStop = False
        Me.gbUp.Text = "Up"
        '
        'VbWidgetUp
        '
        Me.VbWidgetUp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetUp.EnableCopyButton = False
        Me.VbWidgetUp.Enabled = False
        Me.VbWidgetUp.EnableDesignTimeDragResize = False
        Me.VbWidgetUp.EnablePrintButton = False
        Me.VbWidgetUp.EnableSaveButton = False
        Me.VbWidgetUp.Location = New System.Drawing.Point(18, 13)
        Me.VbWidgetUp.LockWidgetObjects = True
        Me.VbWidgetUp.Name = "VbWidgetUp"
        Me.VbWidgetUp.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetUp.TabIndex = 2
        '
        'VbWidgetUp.Widget
        '
        Me.VbWidgetUp.Widget.Background.Transparency = 100
        StopLight8.Background.Color = System.Drawing.Color.Transparent
        StopLight8.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight8.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight8.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight8.Background.Transparency = 100
        Bulb15.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb15.ActiveFill.Color = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Bulb15.BulbName = "Stop"
        Bulb15.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb15.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb15.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb15.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        StopLight8.BulbList.Add(Bulb15)
        StopLight8.DeviceName = "StopLight "
        StopLight8.Location = New System.Drawing.Point(-18, -18)
        StopLight8.MarginBottom = 20
        StopLight8.MarginLeft = 20
        StopLight8.MarginRight = 20
        StopLight8.MarginTop = 20
        StopLight8.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetUp.Widget.DeviceList.Add(StopLight8)
        Me.VbWidgetUp.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetPVSP
        '
        Me.VbWidgetPVSP.Location = New System.Drawing.Point(3, 3)
        Me.VbWidgetPVSP.Name = "VbWidgetPVSP"
        Me.VbWidgetPVSP.Size = New System.Drawing.Size(371, 271)
        Me.VbWidgetPVSP.TabIndex = 0
        '
        'VbWidgetPVSP.Widget
        '
        Me.VbWidgetPVSP.Widget.Background.Color = System.Drawing.Color.Transparent
        Me.VbWidgetPVSP.Widget.Background.Transparency = 100
        RectangularDiagonalLighting1.Color = System.Drawing.Color.White
        RectangularDiagonalLighting1.EdgeColor = System.Drawing.Color.Transparent
        RectangularDiagonalLighting1.Name = ""
        Me.VbWidgetPVSP.Widget.Border.SpecialEffectList.Add(RectangularDiagonalLighting1)
        Meter1.Background.Color = System.Drawing.Color.WhiteSmoke
        Meter1.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.Beveled
        BorderLabel1.RelativeLocation = GraphicsServer.GSNet.Charting.RelativeLocation.My_TopCenter
        BorderLabel1.Text = "Set Point/PV"
        BorderLabel2.Name = "Needle2Label"
        BorderLabel2.RelativeLocation = GraphicsServer.GSNet.Charting.RelativeLocation.My_BottomCenter
        BorderLabel2.Text = "PV: 10 rpm"
        BorderLabel2.TextFormat.Color = System.Drawing.Color.Brown
        BorderLabel3.Name = "Needle1Label"
        BorderLabel3.RelativeLocation = GraphicsServer.GSNet.Charting.RelativeLocation.My_BottomLeft
        BorderLabel3.Text = "SP: 1000 rpm "
        BorderLabel3.TextFormat.Color = System.Drawing.Color.Teal
        BorderLabel4.Name = "LgdFaixaFora"
        BorderLabel4.RelativeLocation = GraphicsServer.GSNet.Charting.RelativeLocation.My_TopLeft
        BorderLabel4.Text = "Zona fora operação"
        BorderLabel4.TextFormat.Color = System.Drawing.Color.Red
        BorderLabel4.TextFormat.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        BorderLabel5.Name = "LgdFaixaDentro"
        BorderLabel5.RelativeLocation = GraphicsServer.GSNet.Charting.RelativeLocation.My_TopRight
        BorderLabel5.Text = "Zona de Operação"
        BorderLabel5.TextFormat.Color = System.Drawing.Color.Green
        BorderLabel5.TextFormat.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Meter1.BorderLabelList.Add(BorderLabel1)
        Meter1.BorderLabelList.Add(BorderLabel2)
        Meter1.BorderLabelList.Add(BorderLabel3)
        Meter1.BorderLabelList.Add(BorderLabel4)
        Meter1.BorderLabelList.Add(BorderLabel5)
        Meter1.DeviceName = "Meter - 3/4 Scale, 2 Needles"
        Meter1.Location = New System.Drawing.Point(1, 4)
        Meter1.MajorTicks = 11
        Zona1.Background.Color = System.Drawing.Color.Red
        Zona1.Name = "Zone 1"
        Zona1.ThicknessPercent = 8
        Zona1.TooltipText = ""
        Zona1.ValueEnd = 1000
        Zona2.Background.Color = System.Drawing.Color.Green
        Zona2.Name = "Zone 2"
        Zona2.ThicknessPercent = 8
        Zona2.TooltipText = ""
        Zona2.ValueEnd = 2000
        Zona2.ValueStart = 1000
        Zona3.Background.Color = System.Drawing.Color.Red
        Zona3.Name = "Zone 3"
        Zona3.Outline.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Zona3.ThicknessPercent = 8
        Zona3.TooltipText = ""
        Zona3.ValueEnd = 3000
        Zona3.ValueStart = 2000
        Meter1.MeterZoneList.Add(Zona1)
        Meter1.MeterZoneList.Add(Zona2)
        Meter1.MeterZoneList.Add(Zona3)
        Agulha1.Background.Color = System.Drawing.Color.Teal
        Agulha1.BorderLabelName = "Needle1Label"
        Agulha1.LabelFormatMask = "SP: ## rpm "
        Agulha1.NeedleName = "needle1"
        Agulha1.Value = 1000
        Agulha2.Background.Color = System.Drawing.Color.Brown
        Agulha2.BorderLabelName = "Needle2Label"
        Agulha2.LabelFormatMask = "PV: ## rpm"
        Agulha2.NeedleName = "needle2"
        Agulha2.Value = 10
        Meter1.NeedleList.Add(Agulha1)
        Meter1.NeedleList.Add(Agulha2)
        Meter1.ScaleLabelFormatMask = ""
        Meter1.ScaleLabelOffset = 3
        Meter1.ScaleValueMax = 3000
        Meter1.Size = New System.Drawing.Size(369, 261)
        Meter1.StartAngle = 135
        Meter1.SweepAngle = 270
        Me.VbWidgetPVSP.Widget.DeviceList.Add(Meter1)
        Me.VbWidgetPVSP.Widget.Size = New System.Drawing.Size(371, 271)
        '
        'cmdLeitura
        '
        Me.cmdLeitura.Location = New System.Drawing.Point(387, 442)
        Me.cmdLeitura.Name = "cmdLeitura"
        Me.cmdLeitura.Size = New System.Drawing.Size(95, 25)
        Me.cmdLeitura.TabIndex = 1
        Me.cmdLeitura.Text = "Ler"
        Me.cmdLeitura.UseVisualStyleBackColor = True
        '
        'tabComm
        '
        Me.tabComm.Controls.Add(Me.txtParidade)
        Me.tabComm.Controls.Add(Me.lblParidade)
        Me.tabComm.Controls.Add(Me.txtBR)
        Me.tabComm.Controls.Add(Me.lblBaudRate)
        Me.tabComm.Controls.Add(Me.txtId)
        Me.tabComm.Controls.Add(Me.lblAddress)
        Me.tabComm.Location = New System.Drawing.Point(4, 22)
        Me.tabComm.Name = "tabComm"
        Me.tabComm.Size = New System.Drawing.Size(572, 398)
        Me.tabComm.TabIndex = 4
        Me.tabComm.Text = "Comunicação"
        Me.tabComm.UseVisualStyleBackColor = True
        '
        'txtParidade
        '
        Me.txtParidade.Location = New System.Drawing.Point(152, 148)
        Me.txtParidade.Name = "txtParidade"
        Me.txtParidade.ReadOnly = True
        Me.txtParidade.Size = New System.Drawing.Size(62, 20)
        Me.txtParidade.TabIndex = 5
        Me.txtParidade.Text = "None"
        '
        'lblParidade
        '
        Me.lblParidade.AutoSize = True
        Me.lblParidade.Location = New System.Drawing.Point(51, 151)
        Me.lblParidade.Name = "lblParidade"
        Me.lblParidade.Size = New System.Drawing.Size(49, 13)
        Me.lblParidade.TabIndex = 4
        Me.lblParidade.Text = "Paridade"
        '
        'txtBR
        '
        Me.txtBR.Location = New System.Drawing.Point(152, 104)
        Me.txtBR.Name = "txtBR"
        Me.txtBR.ReadOnly = True
        Me.txtBR.Size = New System.Drawing.Size(62, 20)
        Me.txtBR.TabIndex = 3
        '
        'lblBaudRate
        '
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(51, 107)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(58, 13)
        Me.lblBaudRate.TabIndex = 2
        Me.lblBaudRate.Text = "Baud Rate"
        '
        'txtId
        '
        Me.txtId.Location = New System.Drawing.Point(152, 60)
        Me.txtId.Name = "txtId"
        Me.txtId.ReadOnly = True
        Me.txtId.Size = New System.Drawing.Size(62, 20)
        Me.txtId.TabIndex = 1
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(51, 63)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(56, 13)
        Me.lblAddress.TabIndex = 0
        Me.lblAddress.Text = "Endereço:"
        '
        'tabAlarmes
        '
        Me.tabAlarmes.Controls.Add(Me.gdbAlarme2)
        Me.tabAlarmes.Controls.Add(Me.gdbAlarme1)
        Me.tabAlarmes.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarmes.Name = "tabAlarmes"
        Me.tabAlarmes.Size = New System.Drawing.Size(572, 398)
        Me.tabAlarmes.TabIndex = 3
        Me.tabAlarmes.Text = "Alarmes"
        Me.tabAlarmes.UseVisualStyleBackColor = True
        '
        'gdbAlarme2
        '
        Me.gdbAlarme2.Controls.Add(Me.Label18)
        Me.gdbAlarme2.Controls.Add(Me.Label17)
        Me.gdbAlarme2.Controls.Add(Me.txtHistereseAlarme2)
        Me.gdbAlarme2.Controls.Add(Me.lblAlarme2histerese)
        Me.gdbAlarme2.Controls.Add(Me.txtAlarme2SP)
        Me.gdbAlarme2.Controls.Add(Me.lblSPAlarme2)
        Me.gdbAlarme2.Controls.Add(Me.gbTipoAlarme2)
        Me.gdbAlarme2.Location = New System.Drawing.Point(54, 196)
        Me.gdbAlarme2.Name = "gdbAlarme2"
        Me.gdbAlarme2.Size = New System.Drawing.Size(319, 149)
        Me.gdbAlarme2.TabIndex = 1
        Me.gdbAlarme2.TabStop = False
        Me.gdbAlarme2.Text = "Alarme 2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(274, 98)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "RPM"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(274, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "RPM"
        '
        'txtHistereseAlarme2
        '
        Me.txtHistereseAlarme2.Location = New System.Drawing.Point(209, 95)
        Me.txtHistereseAlarme2.Name = "txtHistereseAlarme2"
        Me.txtHistereseAlarme2.Size = New System.Drawing.Size(59, 20)
        Me.txtHistereseAlarme2.TabIndex = 8
        '
        'lblAlarme2histerese
        '
        Me.lblAlarme2histerese.AutoSize = True
        Me.lblAlarme2histerese.Location = New System.Drawing.Point(152, 98)
        Me.lblAlarme2histerese.Name = "lblAlarme2histerese"
        Me.lblAlarme2histerese.Size = New System.Drawing.Size(51, 13)
        Me.lblAlarme2histerese.TabIndex = 7
        Me.lblAlarme2histerese.Text = "Histerese"
        '
        'txtAlarme2SP
        '
        Me.txtAlarme2SP.Location = New System.Drawing.Point(209, 48)
        Me.txtAlarme2SP.Name = "txtAlarme2SP"
        Me.txtAlarme2SP.Size = New System.Drawing.Size(59, 20)
        Me.txtAlarme2SP.TabIndex = 6
        '
        'lblSPAlarme2
        '
        Me.lblSPAlarme2.AutoSize = True
        Me.lblSPAlarme2.Location = New System.Drawing.Point(152, 51)
        Me.lblSPAlarme2.Name = "lblSPAlarme2"
        Me.lblSPAlarme2.Size = New System.Drawing.Size(50, 13)
        Me.lblSPAlarme2.TabIndex = 5
        Me.lblSPAlarme2.Text = "Set Point"
        '
        'gbTipoAlarme2
        '
        Me.gbTipoAlarme2.Controls.Add(Me.optAlarme2_High)
        Me.gbTipoAlarme2.Controls.Add(Me.optAlarme2_Low)
        Me.gbTipoAlarme2.Controls.Add(Me.optAlarme2_Off)
        Me.gbTipoAlarme2.Location = New System.Drawing.Point(24, 28)
        Me.gbTipoAlarme2.Name = "gbTipoAlarme2"
        Me.gbTipoAlarme2.Size = New System.Drawing.Size(116, 103)
        Me.gbTipoAlarme2.TabIndex = 1
        Me.gbTipoAlarme2.TabStop = False
        Me.gbTipoAlarme2.Text = "Tipo"
        '
        'optAlarme2_High
        '
        Me.optAlarme2_High.AutoSize = True
        Me.optAlarme2_High.Location = New System.Drawing.Point(13, 66)
        Me.optAlarme2_High.Name = "optAlarme2_High"
        Me.optAlarme2_High.Size = New System.Drawing.Size(47, 17)
        Me.optAlarme2_High.TabIndex = 2
        Me.optAlarme2_High.TabStop = True
        Me.optAlarme2_High.Text = "High"
        Me.optAlarme2_High.UseVisualStyleBackColor = True
        '
        'optAlarme2_Low
        '
        Me.optAlarme2_Low.AutoSize = True
        Me.optAlarme2_Low.Location = New System.Drawing.Point(13, 43)
        Me.optAlarme2_Low.Name = "optAlarme2_Low"
        Me.optAlarme2_Low.Size = New System.Drawing.Size(45, 17)
        Me.optAlarme2_Low.TabIndex = 1
        Me.optAlarme2_Low.TabStop = True
        Me.optAlarme2_Low.Text = "Low"
        Me.optAlarme2_Low.UseVisualStyleBackColor = True
        '
        'optAlarme2_Off
        '
        Me.optAlarme2_Off.AutoSize = True
        Me.optAlarme2_Off.Location = New System.Drawing.Point(13, 19)
        Me.optAlarme2_Off.Name = "optAlarme2_Off"
        Me.optAlarme2_Off.Size = New System.Drawing.Size(39, 17)
        Me.optAlarme2_Off.TabIndex = 0
        Me.optAlarme2_Off.TabStop = True
        Me.optAlarme2_Off.Text = "Off"
        Me.optAlarme2_Off.UseVisualStyleBackColor = True
        '
        'gdbAlarme1
        '
        Me.gdbAlarme1.Controls.Add(Me.Label16)
        Me.gdbAlarme1.Controls.Add(Me.Label15)
        Me.gdbAlarme1.Controls.Add(Me.txtHistereseAlarme1)
        Me.gdbAlarme1.Controls.Add(Me.lblAlarme1histerese)
        Me.gdbAlarme1.Controls.Add(Me.txtAlarme1SP)
        Me.gdbAlarme1.Controls.Add(Me.lblSPAlarme1)
        Me.gdbAlarme1.Controls.Add(Me.gbTipoAlarme1)
        Me.gdbAlarme1.Location = New System.Drawing.Point(54, 26)
        Me.gdbAlarme1.Name = "gdbAlarme1"
        Me.gdbAlarme1.Size = New System.Drawing.Size(319, 144)
        Me.gdbAlarme1.TabIndex = 0
        Me.gdbAlarme1.TabStop = False
        Me.gdbAlarme1.Text = "Alarme 1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(274, 85)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "RPM"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(274, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "RPM"
        '
        'txtHistereseAlarme1
        '
        Me.txtHistereseAlarme1.Location = New System.Drawing.Point(209, 82)
        Me.txtHistereseAlarme1.Name = "txtHistereseAlarme1"
        Me.txtHistereseAlarme1.Size = New System.Drawing.Size(59, 20)
        Me.txtHistereseAlarme1.TabIndex = 4
        '
        'lblAlarme1histerese
        '
        Me.lblAlarme1histerese.AutoSize = True
        Me.lblAlarme1histerese.Location = New System.Drawing.Point(152, 85)
        Me.lblAlarme1histerese.Name = "lblAlarme1histerese"
        Me.lblAlarme1histerese.Size = New System.Drawing.Size(51, 13)
        Me.lblAlarme1histerese.TabIndex = 3
        Me.lblAlarme1histerese.Text = "Histerese"
        '
        'txtAlarme1SP
        '
        Me.txtAlarme1SP.Location = New System.Drawing.Point(209, 35)
        Me.txtAlarme1SP.Name = "txtAlarme1SP"
        Me.txtAlarme1SP.Size = New System.Drawing.Size(59, 20)
        Me.txtAlarme1SP.TabIndex = 2
        '
        'lblSPAlarme1
        '
        Me.lblSPAlarme1.AutoSize = True
        Me.lblSPAlarme1.Location = New System.Drawing.Point(152, 38)
        Me.lblSPAlarme1.Name = "lblSPAlarme1"
        Me.lblSPAlarme1.Size = New System.Drawing.Size(50, 13)
        Me.lblSPAlarme1.TabIndex = 1
        Me.lblSPAlarme1.Text = "Set Point"
        '
        'gbTipoAlarme1
        '
        Me.gbTipoAlarme1.Controls.Add(Me.optAlarme1_High)
        Me.gbTipoAlarme1.Controls.Add(Me.optAlarme1_Low)
        Me.gbTipoAlarme1.Controls.Add(Me.optAlarme1_Off)
        Me.gbTipoAlarme1.Location = New System.Drawing.Point(24, 19)
        Me.gbTipoAlarme1.Name = "gbTipoAlarme1"
        Me.gbTipoAlarme1.Size = New System.Drawing.Size(116, 103)
        Me.gbTipoAlarme1.TabIndex = 0
        Me.gbTipoAlarme1.TabStop = False
        Me.gbTipoAlarme1.Text = "Tipo"
        '
        'optAlarme1_High
        '
        Me.optAlarme1_High.AutoSize = True
        Me.optAlarme1_High.Location = New System.Drawing.Point(13, 66)
        Me.optAlarme1_High.Name = "optAlarme1_High"
        Me.optAlarme1_High.Size = New System.Drawing.Size(47, 17)
        Me.optAlarme1_High.TabIndex = 2
        Me.optAlarme1_High.TabStop = True
        Me.optAlarme1_High.Text = "High"
        Me.optAlarme1_High.UseVisualStyleBackColor = True
        '
        'optAlarme1_Low
        '
        Me.optAlarme1_Low.AutoSize = True
        Me.optAlarme1_Low.Location = New System.Drawing.Point(13, 43)
        Me.optAlarme1_Low.Name = "optAlarme1_Low"
        Me.optAlarme1_Low.Size = New System.Drawing.Size(45, 17)
        Me.optAlarme1_Low.TabIndex = 1
        Me.optAlarme1_Low.TabStop = True
        Me.optAlarme1_Low.Text = "Low"
        Me.optAlarme1_Low.UseVisualStyleBackColor = True
        '
        'optAlarme1_Off
        '
        Me.optAlarme1_Off.AutoSize = True
        Me.optAlarme1_Off.Location = New System.Drawing.Point(13, 19)
        Me.optAlarme1_Off.Name = "optAlarme1_Off"
        Me.optAlarme1_Off.Size = New System.Drawing.Size(39, 17)
        Me.optAlarme1_Off.TabIndex = 0
        Me.optAlarme1_Off.TabStop = True
        Me.optAlarme1_Off.Text = "Off"
        Me.optAlarme1_Off.UseVisualStyleBackColor = True
        '
        'tabAtuadorSP
        '
        Me.tabAtuadorSP.Controls.Add(Me.GroupBox2)
        Me.tabAtuadorSP.Location = New System.Drawing.Point(4, 22)
        Me.tabAtuadorSP.Name = "tabAtuadorSP"
        Me.tabAtuadorSP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAtuadorSP.Size = New System.Drawing.Size(572, 398)
        Me.tabAtuadorSP.TabIndex = 1
        Me.tabAtuadorSP.Text = "Atuador/SP"
        Me.tabAtuadorSP.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtRotFechaAtuador)
        Me.GroupBox2.Controls.Add(Me.lblRotFechaAtuador)
        Me.GroupBox2.Controls.Add(Me.txtRotProt)
        Me.GroupBox2.Controls.Add(Me.LblRotProt)
        Me.GroupBox2.Controls.Add(Me.txtZonaMorta)
        Me.GroupBox2.Controls.Add(Me.lblZonaMorta)
        Me.GroupBox2.Controls.Add(Me.txtTempReleDeslig)
        Me.GroupBox2.Controls.Add(Me.lblTempReleDeslig)
        Me.GroupBox2.Controls.Add(Me.txtTempReleLig)
        Me.GroupBox2.Controls.Add(Me.lblTempReleLig)
        Me.GroupBox2.Controls.Add(Me.txtTempExcursaoValSP)
        Me.GroupBox2.Controls.Add(Me.lblTempExcursaoValSP)
        Me.GroupBox2.Controls.Add(Me.txtRotMaxAtuadorAbertoSP)
        Me.GroupBox2.Controls.Add(Me.lblRotMaxAtuadoAbertoSP)
        Me.GroupBox2.Controls.Add(Me.txtRotMinAtuadorFechaSP)
        Me.GroupBox2.Controls.Add(Me.lblRotMinAtuadorFechaSP)
        Me.GroupBox2.Controls.Add(Me.gdbSelSP)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(547, 339)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(502, 180)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "RPM"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(502, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "RPM"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(502, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "RPM"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(225, 264)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "x 0,1s"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(225, 223)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "x 0,1s"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(225, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "x 0,1s"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(225, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "RPM"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(225, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "RPM"
        '
        'txtRotFechaAtuador
        '
        Me.txtRotFechaAtuador.Location = New System.Drawing.Point(425, 176)
        Me.txtRotFechaAtuador.Name = "txtRotFechaAtuador"
        Me.txtRotFechaAtuador.Size = New System.Drawing.Size(71, 20)
        Me.txtRotFechaAtuador.TabIndex = 16
        '
        'lblRotFechaAtuador
        '
        Me.lblRotFechaAtuador.AutoSize = True
        Me.lblRotFechaAtuador.Location = New System.Drawing.Point(298, 179)
        Me.lblRotFechaAtuador.Name = "lblRotFechaAtuador"
        Me.lblRotFechaAtuador.Size = New System.Drawing.Size(121, 13)
        Me.lblRotFechaAtuador.TabIndex = 15
        Me.lblRotFechaAtuador.Text = "Rotação Fecha Atuador"
        '
        'txtRotProt
        '
        Me.txtRotProt.Location = New System.Drawing.Point(425, 140)
        Me.txtRotProt.Name = "txtRotProt"
        Me.txtRotProt.Size = New System.Drawing.Size(71, 20)
        Me.txtRotProt.TabIndex = 14
        '
        'LblRotProt
        '
        Me.LblRotProt.AutoSize = True
        Me.LblRotProt.Location = New System.Drawing.Point(298, 143)
        Me.LblRotProt.Name = "LblRotProt"
        Me.LblRotProt.Size = New System.Drawing.Size(94, 13)
        Me.LblRotProt.TabIndex = 13
        Me.LblRotProt.Text = "Rotação Proteção"
        '
        'txtZonaMorta
        '
        Me.txtZonaMorta.Location = New System.Drawing.Point(425, 103)
        Me.txtZonaMorta.Name = "txtZonaMorta"
        Me.txtZonaMorta.Size = New System.Drawing.Size(71, 20)
        Me.txtZonaMorta.TabIndex = 12
        '
        'lblZonaMorta
        '
        Me.lblZonaMorta.AutoSize = True
        Me.lblZonaMorta.Location = New System.Drawing.Point(298, 106)
        Me.lblZonaMorta.Name = "lblZonaMorta"
        Me.lblZonaMorta.Size = New System.Drawing.Size(62, 13)
        Me.lblZonaMorta.TabIndex = 11
        Me.lblZonaMorta.Text = "Zona Morta"
        '
        'txtTempReleDeslig
        '
        Me.txtTempReleDeslig.Location = New System.Drawing.Point(138, 261)
        Me.txtTempReleDeslig.Name = "txtTempReleDeslig"
        Me.txtTempReleDeslig.Size = New System.Drawing.Size(81, 20)
        Me.txtTempReleDeslig.TabIndex = 10
        '
        'lblTempReleDeslig
        '
        Me.lblTempReleDeslig.AutoSize = True
        Me.lblTempReleDeslig.Location = New System.Drawing.Point(3, 264)
        Me.lblTempReleDeslig.Name = "lblTempReleDeslig"
        Me.lblTempReleDeslig.Size = New System.Drawing.Size(115, 13)
        Me.lblTempReleDeslig.TabIndex = 9
        Me.lblTempReleDeslig.Text = "Tempo Rele Desligado"
        '
        'txtTempReleLig
        '
        Me.txtTempReleLig.Location = New System.Drawing.Point(138, 220)
        Me.txtTempReleLig.Name = "txtTempReleLig"
        Me.txtTempReleLig.Size = New System.Drawing.Size(81, 20)
        Me.txtTempReleLig.TabIndex = 8
        '
        'lblTempReleLig
        '
        Me.lblTempReleLig.AutoSize = True
        Me.lblTempReleLig.Location = New System.Drawing.Point(3, 223)
        Me.lblTempReleLig.Name = "lblTempReleLig"
        Me.lblTempReleLig.Size = New System.Drawing.Size(100, 13)
        Me.lblTempReleLig.TabIndex = 7
        Me.lblTempReleLig.Text = "Tempo Rele Ligado"
        '
        'txtTempExcursaoValSP
        '
        Me.txtTempExcursaoValSP.Location = New System.Drawing.Point(138, 180)
        Me.txtTempExcursaoValSP.Name = "txtTempExcursaoValSP"
        Me.txtTempExcursaoValSP.Size = New System.Drawing.Size(81, 20)
        Me.txtTempExcursaoValSP.TabIndex = 6
        '
        'lblTempExcursaoValSP
        '
        Me.lblTempExcursaoValSP.AutoSize = True
        Me.lblTempExcursaoValSP.Location = New System.Drawing.Point(3, 183)
        Me.lblTempExcursaoValSP.Name = "lblTempExcursaoValSP"
        Me.lblTempExcursaoValSP.Size = New System.Drawing.Size(125, 13)
        Me.lblTempExcursaoValSP.TabIndex = 5
        Me.lblTempExcursaoValSP.Text = "Tempo Excursão Válvula"
        '
        'txtRotMaxAtuadorAbertoSP
        '
        Me.txtRotMaxAtuadorAbertoSP.Location = New System.Drawing.Point(138, 140)
        Me.txtRotMaxAtuadorAbertoSP.Name = "txtRotMaxAtuadorAbertoSP"
        Me.txtRotMaxAtuadorAbertoSP.Size = New System.Drawing.Size(81, 20)
        Me.txtRotMaxAtuadorAbertoSP.TabIndex = 4
        '
        'lblRotMaxAtuadoAbertoSP
        '
        Me.lblRotMaxAtuadoAbertoSP.AutoSize = True
        Me.lblRotMaxAtuadoAbertoSP.Location = New System.Drawing.Point(3, 143)
        Me.lblRotMaxAtuadoAbertoSP.Name = "lblRotMaxAtuadoAbertoSP"
        Me.lblRotMaxAtuadoAbertoSP.Size = New System.Drawing.Size(118, 13)
        Me.lblRotMaxAtuadoAbertoSP.TabIndex = 3
        Me.lblRotMaxAtuadoAbertoSP.Text = "Rot Max Auador Aberto"
        '
        'txtRotMinAtuadorFechaSP
        '
        Me.txtRotMinAtuadorFechaSP.Location = New System.Drawing.Point(138, 103)
        Me.txtRotMinAtuadorFechaSP.Name = "txtRotMinAtuadorFechaSP"
        Me.txtRotMinAtuadorFechaSP.Size = New System.Drawing.Size(81, 20)
        Me.txtRotMinAtuadorFechaSP.TabIndex = 2
        '
        'lblRotMinAtuadorFechaSP
        '
        Me.lblRotMinAtuadorFechaSP.AutoSize = True
        Me.lblRotMinAtuadorFechaSP.Location = New System.Drawing.Point(3, 106)
        Me.lblRotMinAtuadorFechaSP.Name = "lblRotMinAtuadorFechaSP"
        Me.lblRotMinAtuadorFechaSP.Size = New System.Drawing.Size(129, 13)
        Me.lblRotMinAtuadorFechaSP.TabIndex = 1
        Me.lblRotMinAtuadorFechaSP.Text = "Rot Min Atuador Fechado"
        '
        'gdbSelSP
        '
        Me.gdbSelSP.Controls.Add(Me.optManualSP)
        Me.gdbSelSP.Controls.Add(Me.optRemotoSP)
        Me.gdbSelSP.Location = New System.Drawing.Point(6, 19)
        Me.gdbSelSP.Name = "gdbSelSP"
        Me.gdbSelSP.Size = New System.Drawing.Size(213, 61)
        Me.gdbSelSP.TabIndex = 0
        Me.gdbSelSP.TabStop = False
        Me.gdbSelSP.Text = "Tipo de Entrada Set Point"
        '
        'optManualSP
        '
        Me.optManualSP.AutoSize = True
        Me.optManualSP.Location = New System.Drawing.Point(99, 28)
        Me.optManualSP.Name = "optManualSP"
        Me.optManualSP.Size = New System.Drawing.Size(91, 17)
        Me.optManualSP.TabIndex = 1
        Me.optManualSP.TabStop = True
        Me.optManualSP.Text = "Manual/Local"
        Me.optManualSP.UseVisualStyleBackColor = True
        '
        'optRemotoSP
        '
        Me.optRemotoSP.AutoSize = True
        Me.optRemotoSP.Location = New System.Drawing.Point(6, 28)
        Me.optRemotoSP.Name = "optRemotoSP"
        Me.optRemotoSP.Size = New System.Drawing.Size(62, 17)
        Me.optRemotoSP.TabIndex = 0
        Me.optRemotoSP.TabStop = True
        Me.optRemotoSP.Text = "Remoto"
        Me.optRemotoSP.UseVisualStyleBackColor = True
        '
        'tabEntradaPV
        '
        Me.tabEntradaPV.Controls.Add(Me.gbEntradaPV)
        Me.tabEntradaPV.Location = New System.Drawing.Point(4, 22)
        Me.tabEntradaPV.Name = "tabEntradaPV"
        Me.tabEntradaPV.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntradaPV.Size = New System.Drawing.Size(572, 398)
        Me.tabEntradaPV.TabIndex = 0
        Me.tabEntradaPV.Text = "Entrada PV"
        Me.tabEntradaPV.UseVisualStyleBackColor = True
        '
        'gbEntradaPV
        '
        Me.gbEntradaPV.Controls.Add(Me.Label14)
        Me.gbEntradaPV.Controls.Add(Me.Label13)
        Me.gbEntradaPV.Controls.Add(Me.Label12)
        Me.gbEntradaPV.Controls.Add(Me.Label11)
        Me.gbEntradaPV.Controls.Add(Me.Label10)
        Me.gbEntradaPV.Controls.Add(Me.Label9)
        Me.gbEntradaPV.Controls.Add(Me.txtSpan_retrans)
        Me.gbEntradaPV.Controls.Add(Me.lblSpan_retrans)
        Me.gbEntradaPV.Controls.Add(Me.txtZero_retrans)
        Me.gbEntradaPV.Controls.Add(Me.lblZero_retrans)
        Me.gbEntradaPV.Controls.Add(Me.PictureBox1)
        Me.gbEntradaPV.Controls.Add(Me.txtRotMax)
        Me.gbEntradaPV.Controls.Add(Me.lblRotMax)
        Me.gbEntradaPV.Controls.Add(Me.txtRotMin)
        Me.gbEntradaPV.Controls.Add(Me.lblRotMin)
        Me.gbEntradaPV.Controls.Add(Me.txtFrequenciaPV)
        Me.gbEntradaPV.Controls.Add(Me.lblFrequenciaPV)
        Me.gbEntradaPV.Controls.Add(Me.txtFiltroPV)
        Me.gbEntradaPV.Controls.Add(Me.gbEnPV)
        Me.gbEntradaPV.Controls.Add(Me.lblFiltroFreq)
        Me.gbEntradaPV.Location = New System.Drawing.Point(6, 6)
        Me.gbEntradaPV.Name = "gbEntradaPV"
        Me.gbEntradaPV.Size = New System.Drawing.Size(549, 334)
        Me.gbEntradaPV.TabIndex = 0
        Me.gbEntradaPV.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(191, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "RPM"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(191, 267)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "RPM"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(191, 238)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "RPM"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(191, 209)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "RPM"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(191, 180)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "RPM"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(191, 151)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Hz"
        '
        'txtSpan_retrans
        '
        Me.txtSpan_retrans.Location = New System.Drawing.Point(102, 264)
        Me.txtSpan_retrans.Name = "txtSpan_retrans"
        Me.txtSpan_retrans.Size = New System.Drawing.Size(83, 20)
        Me.txtSpan_retrans.TabIndex = 7
        '
        'lblSpan_retrans
        '
        Me.lblSpan_retrans.AutoSize = True
        Me.lblSpan_retrans.Location = New System.Drawing.Point(11, 267)
        Me.lblSpan_retrans.Name = "lblSpan_retrans"
        Me.lblSpan_retrans.Size = New System.Drawing.Size(67, 13)
        Me.lblSpan_retrans.TabIndex = 23
        Me.lblSpan_retrans.Text = "Span retrans"
        '
        'txtZero_retrans
        '
        Me.txtZero_retrans.Location = New System.Drawing.Point(102, 235)
        Me.txtZero_retrans.Name = "txtZero_retrans"
        Me.txtZero_retrans.Size = New System.Drawing.Size(83, 20)
        Me.txtZero_retrans.TabIndex = 6
        '
        'lblZero_retrans
        '
        Me.lblZero_retrans.AutoSize = True
        Me.lblZero_retrans.Location = New System.Drawing.Point(13, 238)
        Me.lblZero_retrans.Name = "lblZero_retrans"
        Me.lblZero_retrans.Size = New System.Drawing.Size(64, 13)
        Me.lblZero_retrans.TabIndex = 21
        Me.lblZero_retrans.Text = "Zero retrans"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.PSM_750A2
        Me.PictureBox1.Location = New System.Drawing.Point(247, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(296, 244)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'txtRotMax
        '
        Me.txtRotMax.Location = New System.Drawing.Point(102, 206)
        Me.txtRotMax.Name = "txtRotMax"
        Me.txtRotMax.Size = New System.Drawing.Size(83, 20)
        Me.txtRotMax.TabIndex = 5
        '
        'lblRotMax
        '
        Me.lblRotMax.AutoSize = True
        Me.lblRotMax.Location = New System.Drawing.Point(10, 209)
        Me.lblRotMax.Name = "lblRotMax"
        Me.lblRotMax.Size = New System.Drawing.Size(87, 13)
        Me.lblRotMax.TabIndex = 9
        Me.lblRotMax.Text = "Rotação Máxima"
        '
        'txtRotMin
        '
        Me.txtRotMin.Location = New System.Drawing.Point(102, 177)
        Me.txtRotMin.Name = "txtRotMin"
        Me.txtRotMin.Size = New System.Drawing.Size(83, 20)
        Me.txtRotMin.TabIndex = 4
        '
        'lblRotMin
        '
        Me.lblRotMin.AutoSize = True
        Me.lblRotMin.Location = New System.Drawing.Point(10, 180)
        Me.lblRotMin.Name = "lblRotMin"
        Me.lblRotMin.Size = New System.Drawing.Size(86, 13)
        Me.lblRotMin.TabIndex = 7
        Me.lblRotMin.Text = "Rotação Mínima"
        '
        'txtFrequenciaPV
        '
        Me.txtFrequenciaPV.Location = New System.Drawing.Point(102, 148)
        Me.txtFrequenciaPV.Name = "txtFrequenciaPV"
        Me.txtFrequenciaPV.Size = New System.Drawing.Size(83, 20)
        Me.txtFrequenciaPV.TabIndex = 3
        '
        'lblFrequenciaPV
        '
        Me.lblFrequenciaPV.AutoSize = True
        Me.lblFrequenciaPV.Location = New System.Drawing.Point(11, 151)
        Me.lblFrequenciaPV.Name = "lblFrequenciaPV"
        Me.lblFrequenciaPV.Size = New System.Drawing.Size(63, 13)
        Me.lblFrequenciaPV.TabIndex = 5
        Me.lblFrequenciaPV.Text = "Freqüência "
        '
        'txtFiltroPV
        '
        Me.txtFiltroPV.Location = New System.Drawing.Point(102, 119)
        Me.txtFiltroPV.Name = "txtFiltroPV"
        Me.txtFiltroPV.Size = New System.Drawing.Size(83, 20)
        Me.txtFiltroPV.TabIndex = 2
        '
        'gbEnPV
        '
        Me.gbEnPV.Controls.Add(Me.optInputPVAna)
        Me.gbEnPV.Controls.Add(Me.optInputPVFreq)
        Me.gbEnPV.Location = New System.Drawing.Point(13, 19)
        Me.gbEnPV.Name = "gbEnPV"
        Me.gbEnPV.Size = New System.Drawing.Size(172, 85)
        Me.gbEnPV.TabIndex = 1
        Me.gbEnPV.TabStop = False
        Me.gbEnPV.Text = "Entrada PV"
        '
        'optInputPVAna
        '
        Me.optInputPVAna.AutoSize = True
        Me.optInputPVAna.Location = New System.Drawing.Point(18, 51)
        Me.optInputPVAna.Name = "optInputPVAna"
        Me.optInputPVAna.Size = New System.Drawing.Size(72, 17)
        Me.optInputPVAna.TabIndex = 1
        Me.optInputPVAna.TabStop = True
        Me.optInputPVAna.Text = "Analógico"
        Me.optInputPVAna.UseVisualStyleBackColor = True
        '
        'optInputPVFreq
        '
        Me.optInputPVFreq.AutoSize = True
        Me.optInputPVFreq.Location = New System.Drawing.Point(18, 28)
        Me.optInputPVFreq.Name = "optInputPVFreq"
        Me.optInputPVFreq.Size = New System.Drawing.Size(78, 17)
        Me.optInputPVFreq.TabIndex = 0
        Me.optInputPVFreq.TabStop = True
        Me.optInputPVFreq.Text = "Freqüência"
        Me.optInputPVFreq.UseVisualStyleBackColor = True
        '
        'lblFiltroFreq
        '
        Me.lblFiltroFreq.AutoSize = True
        Me.lblFiltroFreq.Location = New System.Drawing.Point(10, 122)
        Me.lblFiltroFreq.Name = "lblFiltroFreq"
        Me.lblFiltroFreq.Size = New System.Drawing.Size(29, 13)
        Me.lblFiltroFreq.TabIndex = 1
        Me.lblFiltroFreq.Text = "Filtro"
        '
        'tabPSM750Config
        '
        Me.tabPSM750Config.Controls.Add(Me.tabEntradaPV)
        Me.tabPSM750Config.Controls.Add(Me.tabAtuadorSP)
        Me.tabPSM750Config.Controls.Add(Me.tabAlarmes)
        Me.tabPSM750Config.Controls.Add(Me.tabComm)
        Me.tabPSM750Config.Controls.Add(Me.tabMonitoracao)
        Me.tabPSM750Config.Controls.Add(Me.tabCalibracao)
        Me.tabPSM750Config.Location = New System.Drawing.Point(3, 3)
        Me.tabPSM750Config.Name = "tabPSM750Config"
        Me.tabPSM750Config.SelectedIndex = 0
        Me.tabPSM750Config.Size = New System.Drawing.Size(580, 424)
        Me.tabPSM750Config.TabIndex = 1
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.infoButton)
        Me.tabCalibracao.Controls.Add(Me.gdbSerial)
        Me.tabCalibracao.Controls.Add(Me.gbCalibracao)
        Me.tabCalibracao.Controls.Add(Me.gbSenha)
        Me.tabCalibracao.Location = New System.Drawing.Point(4, 22)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.Size = New System.Drawing.Size(572, 398)
        Me.tabCalibracao.TabIndex = 6
        Me.tabCalibracao.Text = "Calibração"
        Me.tabCalibracao.UseVisualStyleBackColor = True
        '
        'infoButton
        '
        Me.infoButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.infoButton.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.infoButton.Location = New System.Drawing.Point(469, 19)
        Me.infoButton.Name = "infoButton"
        Me.infoButton.Size = New System.Drawing.Size(21, 23)
        Me.infoButton.TabIndex = 5
        Me.infoButton.Text = "?"
        Me.infoButton.UseVisualStyleBackColor = False
        Me.infoButton.Visible = False
        '
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(254, 14)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(209, 104)
        Me.gdbSerial.TabIndex = 4
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        Me.gdbSerial.Visible = False
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(31, 67)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(83, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(31, 27)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(83, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(129, 27)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(129, 67)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.nUDSpansAna)
        Me.gbCalibracao.Controls.Add(Me.nUDZerosAna)
        Me.gbCalibracao.Controls.Add(Me.cmdSendSpanAD1)
        Me.gbCalibracao.Controls.Add(Me.cmdSendZeroAD1)
        Me.gbCalibracao.Controls.Add(Me.cmdSendSpanAD)
        Me.gbCalibracao.Controls.Add(Me.cmdSendZeroAD)
        Me.gbCalibracao.Controls.Add(Me.lblPV1)
        Me.gbCalibracao.Controls.Add(Me.lblPV)
        Me.gbCalibracao.Controls.Add(Me.lblSetPoint1)
        Me.gbCalibracao.Controls.Add(Me.lblSetPoint)
        Me.gbCalibracao.Controls.Add(Me.txtPV1)
        Me.gbCalibracao.Controls.Add(Me.txtPV)
        Me.gbCalibracao.Controls.Add(Me.txtSetPoint1)
        Me.gbCalibracao.Controls.Add(Me.txtSetPoint)
        Me.gbCalibracao.Controls.Add(Me.txtSpan_pwm)
        Me.gbCalibracao.Controls.Add(Me.lblSpan_pwm)
        Me.gbCalibracao.Controls.Add(Me.txtZero_pwm)
        Me.gbCalibracao.Controls.Add(Me.lblZero_pwm)
        Me.gbCalibracao.Controls.Add(Me.txtSpan_do_AD1)
        Me.gbCalibracao.Controls.Add(Me.lblSpan_do_AD1)
        Me.gbCalibracao.Controls.Add(Me.txtZero_do_AD1)
        Me.gbCalibracao.Controls.Add(Me.lblZero_do_AD1)
        Me.gbCalibracao.Controls.Add(Me.txtSpan_do_AD)
        Me.gbCalibracao.Controls.Add(Me.lblSpan_do_AD)
        Me.gbCalibracao.Controls.Add(Me.txtZero_do_AD)
        Me.gbCalibracao.Controls.Add(Me.lblZero_do_AD)
        Me.gbCalibracao.Location = New System.Drawing.Point(27, 137)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(512, 233)
        Me.gbCalibracao.TabIndex = 3
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'nUDSpansAna
        '
        Me.nUDSpansAna.Location = New System.Drawing.Point(103, 191)
        Me.nUDSpansAna.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSpansAna.Name = "nUDSpansAna"
        Me.nUDSpansAna.Size = New System.Drawing.Size(90, 20)
        Me.nUDSpansAna.TabIndex = 25
        '
        'nUDZerosAna
        '
        Me.nUDZerosAna.Location = New System.Drawing.Point(103, 155)
        Me.nUDZerosAna.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDZerosAna.Name = "nUDZerosAna"
        Me.nUDZerosAna.Size = New System.Drawing.Size(90, 20)
        Me.nUDZerosAna.TabIndex = 24
        '
        'cmdSendSpanAD1
        '
        Me.cmdSendSpanAD1.Location = New System.Drawing.Point(432, 122)
        Me.cmdSendSpanAD1.Name = "cmdSendSpanAD1"
        Me.cmdSendSpanAD1.Size = New System.Drawing.Size(45, 19)
        Me.cmdSendSpanAD1.TabIndex = 23
        Me.cmdSendSpanAD1.Text = "Enviar"
        Me.cmdSendSpanAD1.UseVisualStyleBackColor = True
        '
        'cmdSendZeroAD1
        '
        Me.cmdSendZeroAD1.Location = New System.Drawing.Point(432, 88)
        Me.cmdSendZeroAD1.Name = "cmdSendZeroAD1"
        Me.cmdSendZeroAD1.Size = New System.Drawing.Size(45, 19)
        Me.cmdSendZeroAD1.TabIndex = 22
        Me.cmdSendZeroAD1.Text = "Enviar"
        Me.cmdSendZeroAD1.UseVisualStyleBackColor = True
        '
        'cmdSendSpanAD
        '
        Me.cmdSendSpanAD.Location = New System.Drawing.Point(432, 53)
        Me.cmdSendSpanAD.Name = "cmdSendSpanAD"
        Me.cmdSendSpanAD.Size = New System.Drawing.Size(45, 19)
        Me.cmdSendSpanAD.TabIndex = 21
        Me.cmdSendSpanAD.Text = "Enviar"
        Me.cmdSendSpanAD.UseVisualStyleBackColor = True
        '
        'cmdSendZeroAD
        '
        Me.cmdSendZeroAD.Location = New System.Drawing.Point(432, 19)
        Me.cmdSendZeroAD.Name = "cmdSendZeroAD"
        Me.cmdSendZeroAD.Size = New System.Drawing.Size(45, 19)
        Me.cmdSendZeroAD.TabIndex = 20
        Me.cmdSendZeroAD.Text = "Enviar"
        Me.cmdSendZeroAD.UseVisualStyleBackColor = True
        '
        'lblPV1
        '
        Me.lblPV1.AutoSize = True
        Me.lblPV1.Location = New System.Drawing.Point(289, 124)
        Me.lblPV1.Name = "lblPV1"
        Me.lblPV1.Size = New System.Drawing.Size(21, 13)
        Me.lblPV1.TabIndex = 19
        Me.lblPV1.Text = "PV"
        '
        'lblPV
        '
        Me.lblPV.AutoSize = True
        Me.lblPV.Location = New System.Drawing.Point(289, 91)
        Me.lblPV.Name = "lblPV"
        Me.lblPV.Size = New System.Drawing.Size(21, 13)
        Me.lblPV.TabIndex = 18
        Me.lblPV.Text = "PV"
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(289, 56)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(50, 13)
        Me.lblSetPoint1.TabIndex = 17
        Me.lblSetPoint1.Text = "Set Point"
        '
        'lblSetPoint
        '
        Me.lblSetPoint.AutoSize = True
        Me.lblSetPoint.Location = New System.Drawing.Point(289, 22)
        Me.lblSetPoint.Name = "lblSetPoint"
        Me.lblSetPoint.Size = New System.Drawing.Size(50, 13)
        Me.lblSetPoint.TabIndex = 16
        Me.lblSetPoint.Text = "Set Point"
        '
        'txtPV1
        '
        Me.txtPV1.Location = New System.Drawing.Point(345, 121)
        Me.txtPV1.Name = "txtPV1"
        Me.txtPV1.ReadOnly = True
        Me.txtPV1.Size = New System.Drawing.Size(72, 20)
        Me.txtPV1.TabIndex = 15
        '
        'txtPV
        '
        Me.txtPV.Location = New System.Drawing.Point(345, 87)
        Me.txtPV.Name = "txtPV"
        Me.txtPV.ReadOnly = True
        Me.txtPV.Size = New System.Drawing.Size(72, 20)
        Me.txtPV.TabIndex = 14
        '
        'txtSetPoint1
        '
        Me.txtSetPoint1.Location = New System.Drawing.Point(345, 53)
        Me.txtSetPoint1.Name = "txtSetPoint1"
        Me.txtSetPoint1.ReadOnly = True
        Me.txtSetPoint1.Size = New System.Drawing.Size(72, 20)
        Me.txtSetPoint1.TabIndex = 13
        '
        'txtSetPoint
        '
        Me.txtSetPoint.Location = New System.Drawing.Point(345, 19)
        Me.txtSetPoint.Name = "txtSetPoint"
        Me.txtSetPoint.ReadOnly = True
        Me.txtSetPoint.Size = New System.Drawing.Size(72, 20)
        Me.txtSetPoint.TabIndex = 12
        '
        'txtSpan_pwm
        '
        Me.txtSpan_pwm.Location = New System.Drawing.Point(345, 191)
        Me.txtSpan_pwm.Name = "txtSpan_pwm"
        Me.txtSpan_pwm.ReadOnly = True
        Me.txtSpan_pwm.Size = New System.Drawing.Size(72, 20)
        Me.txtSpan_pwm.TabIndex = 11
        '
        'lblSpan_pwm
        '
        Me.lblSpan_pwm.AutoSize = True
        Me.lblSpan_pwm.Location = New System.Drawing.Point(8, 193)
        Me.lblSpan_pwm.Name = "lblSpan_pwm"
        Me.lblSpan_pwm.Size = New System.Drawing.Size(89, 13)
        Me.lblSpan_pwm.TabIndex = 10
        Me.lblSpan_pwm.Text = "Span s analógica"
        '
        'txtZero_pwm
        '
        Me.txtZero_pwm.Location = New System.Drawing.Point(345, 157)
        Me.txtZero_pwm.Name = "txtZero_pwm"
        Me.txtZero_pwm.ReadOnly = True
        Me.txtZero_pwm.Size = New System.Drawing.Size(72, 20)
        Me.txtZero_pwm.TabIndex = 9
        '
        'lblZero_pwm
        '
        Me.lblZero_pwm.AutoSize = True
        Me.lblZero_pwm.Location = New System.Drawing.Point(8, 157)
        Me.lblZero_pwm.Name = "lblZero_pwm"
        Me.lblZero_pwm.Size = New System.Drawing.Size(86, 13)
        Me.lblZero_pwm.TabIndex = 8
        Me.lblZero_pwm.Text = "Zero s analógica"
        '
        'txtSpan_do_AD1
        '
        Me.txtSpan_do_AD1.Location = New System.Drawing.Point(103, 121)
        Me.txtSpan_do_AD1.Name = "txtSpan_do_AD1"
        Me.txtSpan_do_AD1.ReadOnly = True
        Me.txtSpan_do_AD1.Size = New System.Drawing.Size(90, 20)
        Me.txtSpan_do_AD1.TabIndex = 7
        '
        'lblSpan_do_AD1
        '
        Me.lblSpan_do_AD1.AutoSize = True
        Me.lblSpan_do_AD1.Location = New System.Drawing.Point(8, 124)
        Me.lblSpan_do_AD1.Name = "lblSpan_do_AD1"
        Me.lblSpan_do_AD1.Size = New System.Drawing.Size(49, 13)
        Me.lblSpan_do_AD1.TabIndex = 6
        Me.lblSpan_do_AD1.Text = "Span PV"
        '
        'txtZero_do_AD1
        '
        Me.txtZero_do_AD1.Location = New System.Drawing.Point(103, 87)
        Me.txtZero_do_AD1.Name = "txtZero_do_AD1"
        Me.txtZero_do_AD1.ReadOnly = True
        Me.txtZero_do_AD1.Size = New System.Drawing.Size(90, 20)
        Me.txtZero_do_AD1.TabIndex = 5
        '
        'lblZero_do_AD1
        '
        Me.lblZero_do_AD1.AutoSize = True
        Me.lblZero_do_AD1.Location = New System.Drawing.Point(8, 90)
        Me.lblZero_do_AD1.Name = "lblZero_do_AD1"
        Me.lblZero_do_AD1.Size = New System.Drawing.Size(46, 13)
        Me.lblZero_do_AD1.TabIndex = 4
        Me.lblZero_do_AD1.Text = "Zero PV"
        '
        'txtSpan_do_AD
        '
        Me.txtSpan_do_AD.Location = New System.Drawing.Point(103, 53)
        Me.txtSpan_do_AD.Name = "txtSpan_do_AD"
        Me.txtSpan_do_AD.ReadOnly = True
        Me.txtSpan_do_AD.Size = New System.Drawing.Size(90, 20)
        Me.txtSpan_do_AD.TabIndex = 3
        '
        'lblSpan_do_AD
        '
        Me.lblSpan_do_AD.AutoSize = True
        Me.lblSpan_do_AD.Location = New System.Drawing.Point(8, 56)
        Me.lblSpan_do_AD.Name = "lblSpan_do_AD"
        Me.lblSpan_do_AD.Size = New System.Drawing.Size(49, 13)
        Me.lblSpan_do_AD.TabIndex = 2
        Me.lblSpan_do_AD.Text = "Span SP"
        '
        'txtZero_do_AD
        '
        Me.txtZero_do_AD.Location = New System.Drawing.Point(103, 19)
        Me.txtZero_do_AD.Name = "txtZero_do_AD"
        Me.txtZero_do_AD.ReadOnly = True
        Me.txtZero_do_AD.Size = New System.Drawing.Size(90, 20)
        Me.txtZero_do_AD.TabIndex = 1
        '
        'lblZero_do_AD
        '
        Me.lblZero_do_AD.AutoSize = True
        Me.lblZero_do_AD.Location = New System.Drawing.Point(8, 22)
        Me.lblZero_do_AD.Name = "lblZero_do_AD"
        Me.lblZero_do_AD.Size = New System.Drawing.Size(46, 13)
        Me.lblZero_do_AD.TabIndex = 0
        Me.lblZero_do_AD.Text = "Zero SP"
        '
        'gbSenha
        '
        Me.gbSenha.Controls.Add(Me.cmdConfSenha)
        Me.gbSenha.Controls.Add(Me.txtSenha)
        Me.gbSenha.Controls.Add(Me.lblSenha)
        Me.gbSenha.Location = New System.Drawing.Point(27, 14)
        Me.gbSenha.Name = "gbSenha"
        Me.gbSenha.Size = New System.Drawing.Size(209, 105)
        Me.gbSenha.TabIndex = 2
        Me.gbSenha.TabStop = False
        Me.gbSenha.Text = "Verifica Senha"
        '
        'cmdConfSenha
        '
        Me.cmdConfSenha.Location = New System.Drawing.Point(82, 62)
        Me.cmdConfSenha.Name = "cmdConfSenha"
        Me.cmdConfSenha.Size = New System.Drawing.Size(93, 25)
        Me.cmdConfSenha.TabIndex = 2
        Me.cmdConfSenha.Text = "Confirmar"
        Me.cmdConfSenha.UseVisualStyleBackColor = True
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(82, 27)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(93, 20)
        Me.txtSenha.TabIndex = 1
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Location = New System.Drawing.Point(15, 30)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(38, 13)
        Me.lblSenha.TabIndex = 0
        Me.lblSenha.Text = "Senha"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(488, 442)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(95, 25)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Enabled = False
        Me.cmdCancelar.Location = New System.Drawing.Point(110, 442)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(95, 25)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdEnviar
        '
        Me.cmdEnviar.Enabled = False
        Me.cmdEnviar.Location = New System.Drawing.Point(9, 442)
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Size = New System.Drawing.Size(95, 25)
        Me.cmdEnviar.TabIndex = 3
        Me.cmdEnviar.Text = "Enviar"
        Me.cmdEnviar.UseVisualStyleBackColor = True
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(288, 442)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 9
        Me.btnADLogger.Text = "AD Logger"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'frmPSM750
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(595, 478)
        Me.Controls.Add(Me.btnADLogger)
        Me.Controls.Add(Me.cmdEnviar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.tabPSM750Config)
        Me.Controls.Add(Me.cmdLeitura)
        Me.Name = "frmPSM750"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração [PSM750A]"
        Me.tabMonitoracao.ResumeLayout(False)
        Me.gbReles.ResumeLayout(False)
        Me.gbAutManual.ResumeLayout(False)
        Me.gbAlterarSP.ResumeLayout(False)
        Me.gbAlterarSP.PerformLayout()
        Me.gbPVAna.ResumeLayout(False)
        CType(Me.VbWidgetPVAna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPVFreq.ResumeLayout(False)
        CType(Me.VbWidgetPVFreq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSPRemoto.ResumeLayout(False)
        CType(Me.VbWidgetSPRemoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSPLocal.ResumeLayout(False)
        CType(Me.VbWidgetSPLocal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2.ResumeLayout(False)
        CType(Me.VbWidgetAlarme2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        CType(Me.VbWidgetAlarme1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDown.ResumeLayout(False)
        CType(Me.VbWidgetDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbUp.ResumeLayout(False)
        CType(Me.VbWidgetUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetPVSP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabComm.ResumeLayout(False)
        Me.tabComm.PerformLayout()
        Me.tabAlarmes.ResumeLayout(False)
        Me.gdbAlarme2.ResumeLayout(False)
        Me.gdbAlarme2.PerformLayout()
        Me.gbTipoAlarme2.ResumeLayout(False)
        Me.gbTipoAlarme2.PerformLayout()
        Me.gdbAlarme1.ResumeLayout(False)
        Me.gdbAlarme1.PerformLayout()
        Me.gbTipoAlarme1.ResumeLayout(False)
        Me.gbTipoAlarme1.PerformLayout()
        Me.tabAtuadorSP.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gdbSelSP.ResumeLayout(False)
        Me.gdbSelSP.PerformLayout()
        Me.tabEntradaPV.ResumeLayout(False)
        Me.gbEntradaPV.ResumeLayout(False)
        Me.gbEntradaPV.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEnPV.ResumeLayout(False)
        Me.gbEnPV.PerformLayout()
        Me.tabPSM750Config.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCalibracao.ResumeLayout(False)
        Me.gbCalibracao.PerformLayout()
        CType(Me.nUDSpansAna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDZerosAna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSenha.ResumeLayout(False)
        Me.gbSenha.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
