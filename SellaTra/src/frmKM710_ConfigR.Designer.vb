<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKM710_ConfigR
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabEntrada = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nUpDowEnIndMin = New System.Windows.Forms.NumericUpDown()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.lblIndicacaoMin = New System.Windows.Forms.Label()
        Me.nUpDowEnOffSet = New System.Windows.Forms.NumericUpDown()
        Me.lblIndicMax = New System.Windows.Forms.Label()
        Me.lblPontoDecimal = New System.Windows.Forms.Label()
        Me.nUpDowEnIndMax = New System.Windows.Forms.NumericUpDown()
        Me.cmbEnPontoDecimal = New System.Windows.Forms.ComboBox()
        Me.gbEntradaDigital = New System.Windows.Forms.GroupBox()
        Me.optDigInPNP = New System.Windows.Forms.RadioButton()
        Me.chkInvLogicInDig = New System.Windows.Forms.CheckBox()
        Me.optDigInNPN = New System.Windows.Forms.RadioButton()
        Me.fraInput = New System.Windows.Forms.GroupBox()
        Me.lblTipoSensor = New System.Windows.Forms.Label()
        Me.cmbEnTipoSensor = New System.Windows.Forms.ComboBox()
        Me.tabConfigAlarme = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optValorEntrada = New System.Windows.Forms.RadioButton()
        Me.optValorModoManual = New System.Windows.Forms.RadioButton()
        Me.lblAssociacao = New System.Windows.Forms.Label()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCondAlarme1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox()
        Me.nUpDowSetPoint1 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese1 = New System.Windows.Forms.Label()
        Me.lblSetPoint1 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowTEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera1 = New System.Windows.Forms.Label()
        Me.tabSaidaAlarmeRele = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optAssCmdModbus = New System.Windows.Forms.RadioButton()
        Me.gbReleSaida_FunOU = New System.Windows.Forms.GroupBox()
        Me.chkReleSaida_VSetPoint = New System.Windows.Forms.CheckBox()
        Me.chkReleSaida_ModManual = New System.Windows.Forms.CheckBox()
        Me.chkReleSaida_ValSeg = New System.Windows.Forms.CheckBox()
        Me.chkSaidaRele_EntDig = New System.Windows.Forms.CheckBox()
        Me.optReleSaidaOU = New System.Windows.Forms.RadioButton()
        Me.tabVSeg = New System.Windows.Forms.TabPage()
        Me.gbVSVRampa = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nUDVSegComRampa = New System.Windows.Forms.NumericUpDown()
        Me.optVSegComRampa = New System.Windows.Forms.RadioButton()
        Me.optVSegSemRampa = New System.Windows.Forms.RadioButton()
        Me.gbValorSeg = New System.Windows.Forms.GroupBox()
        Me.nUDValorSeg = New System.Windows.Forms.NumericUpDown()
        Me.gbConfigValorSeg = New System.Windows.Forms.GroupBox()
        Me.optVSAssEntradaOuValForaFaixa = New System.Windows.Forms.RadioButton()
        Me.optVSAssValForaFaixa = New System.Windows.Forms.RadioButton()
        Me.optVSAssEntDig = New System.Windows.Forms.RadioButton()
        Me.tabConfigAutoManual = New System.Windows.Forms.TabPage()
        Me.gbAM = New System.Windows.Forms.GroupBox()
        Me.optVEntradaAnalogica = New System.Windows.Forms.RadioButton()
        Me.optVSeguranca = New System.Windows.Forms.RadioButton()
        Me.gbConfigAutoManual = New System.Windows.Forms.GroupBox()
        Me.gbAjustaSaidaAnalogica = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarVSaiAna = New System.Windows.Forms.Button()
        Me.nUDValorSaidaAnalogica = New System.Windows.Forms.NumericUpDown()
        Me.lblStatusAutoManual = New System.Windows.Forms.Label()
        Me.cmdSendCmdAutoManual = New System.Windows.Forms.Button()
        Me.optManual = New System.Windows.Forms.RadioButton()
        Me.optAuto = New System.Windows.Forms.RadioButton()
        Me.tabConfigSaida = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nUpDowOutIndMin = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowOutIndMax = New System.Windows.Forms.NumericUpDown()
        Me.cmbOutPontoDecimal = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbSaida = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbOutTipoSensor = New System.Windows.Forms.ComboBox()
        Me.tabAjusKnob = New System.Windows.Forms.TabPage()
        Me.lblSensEncorder = New System.Windows.Forms.Label()
        Me.trkSensEncorder = New System.Windows.Forms.TrackBar()
        Me.cmdSair = New System.Windows.Forms.Button()
        Me.cmdAtualizaConfig = New System.Windows.Forms.Button()
        Me.optAssSetPointManual = New System.Windows.Forms.RadioButton()
        Me.TabControl1.SuspendLayout()
        Me.tabEntrada.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUpDowEnIndMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowEnOffSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowEnIndMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEntradaDigital.SuspendLayout()
        Me.fraInput.SuspendLayout()
        Me.tabConfigAlarme.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbAlarme1.SuspendLayout()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowTEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSaidaAlarmeRele.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbReleSaida_FunOU.SuspendLayout()
        Me.tabVSeg.SuspendLayout()
        Me.gbVSVRampa.SuspendLayout()
        CType(Me.nUDVSegComRampa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbValorSeg.SuspendLayout()
        CType(Me.nUDValorSeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbConfigValorSeg.SuspendLayout()
        Me.tabConfigAutoManual.SuspendLayout()
        Me.gbAM.SuspendLayout()
        Me.gbConfigAutoManual.SuspendLayout()
        Me.gbAjustaSaidaAnalogica.SuspendLayout()
        CType(Me.nUDValorSaidaAnalogica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConfigSaida.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nUpDowOutIndMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOutIndMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSaida.SuspendLayout()
        Me.tabAjusKnob.SuspendLayout()
        CType(Me.trkSensEncorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabEntrada)
        Me.TabControl1.Controls.Add(Me.tabConfigAlarme)
        Me.TabControl1.Controls.Add(Me.tabSaidaAlarmeRele)
        Me.TabControl1.Controls.Add(Me.tabVSeg)
        Me.TabControl1.Controls.Add(Me.tabConfigAutoManual)
        Me.TabControl1.Controls.Add(Me.tabConfigSaida)
        Me.TabControl1.Controls.Add(Me.tabAjusKnob)
        Me.TabControl1.Location = New System.Drawing.Point(9, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(534, 439)
        Me.TabControl1.TabIndex = 0
        '
        'tabEntrada
        '
        Me.tabEntrada.BackColor = System.Drawing.Color.White
        Me.tabEntrada.Controls.Add(Me.GroupBox2)
        Me.tabEntrada.Controls.Add(Me.gbEntradaDigital)
        Me.tabEntrada.Controls.Add(Me.fraInput)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 22)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntrada.Size = New System.Drawing.Size(526, 413)
        Me.tabEntrada.TabIndex = 0
        Me.tabEntrada.Text = "Config Entrada"
        Me.tabEntrada.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nUpDowEnIndMin)
        Me.GroupBox2.Controls.Add(Me.lblOffset)
        Me.GroupBox2.Controls.Add(Me.lblIndicacaoMin)
        Me.GroupBox2.Controls.Add(Me.nUpDowEnOffSet)
        Me.GroupBox2.Controls.Add(Me.lblIndicMax)
        Me.GroupBox2.Controls.Add(Me.lblPontoDecimal)
        Me.GroupBox2.Controls.Add(Me.nUpDowEnIndMax)
        Me.GroupBox2.Controls.Add(Me.cmbEnPontoDecimal)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(205, 172)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Escala Eng Tabela Modbus"
        '
        'nUpDowEnIndMin
        '
        Me.nUpDowEnIndMin.Location = New System.Drawing.Point(90, 94)
        Me.nUpDowEnIndMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowEnIndMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowEnIndMin.Name = "nUpDowEnIndMin"
        Me.nUpDowEnIndMin.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowEnIndMin.TabIndex = 25
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.BackColor = System.Drawing.Color.Red
        Me.lblOffset.Location = New System.Drawing.Point(6, 149)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(38, 13)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Offset:"
        Me.lblOffset.Visible = False
        '
        'lblIndicacaoMin
        '
        Me.lblIndicacaoMin.AutoSize = True
        Me.lblIndicacaoMin.Location = New System.Drawing.Point(6, 96)
        Me.lblIndicacaoMin.Name = "lblIndicacaoMin"
        Me.lblIndicacaoMin.Size = New System.Drawing.Size(66, 13)
        Me.lblIndicacaoMin.TabIndex = 34
        Me.lblIndicacaoMin.Text = "Un Eng Min:"
        '
        'nUpDowEnOffSet
        '
        Me.nUpDowEnOffSet.BackColor = System.Drawing.Color.Red
        Me.nUpDowEnOffSet.Location = New System.Drawing.Point(90, 146)
        Me.nUpDowEnOffSet.Name = "nUpDowEnOffSet"
        Me.nUpDowEnOffSet.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowEnOffSet.TabIndex = 30
        Me.nUpDowEnOffSet.Visible = False
        '
        'lblIndicMax
        '
        Me.lblIndicMax.AutoSize = True
        Me.lblIndicMax.Location = New System.Drawing.Point(6, 64)
        Me.lblIndicMax.Name = "lblIndicMax"
        Me.lblIndicMax.Size = New System.Drawing.Size(69, 13)
        Me.lblIndicMax.TabIndex = 33
        Me.lblIndicMax.Text = "Un Eng Max:"
        '
        'lblPontoDecimal
        '
        Me.lblPontoDecimal.AutoSize = True
        Me.lblPontoDecimal.Location = New System.Drawing.Point(6, 33)
        Me.lblPontoDecimal.Name = "lblPontoDecimal"
        Me.lblPontoDecimal.Size = New System.Drawing.Size(79, 13)
        Me.lblPontoDecimal.TabIndex = 32
        Me.lblPontoDecimal.Text = "Ponto Decimal:"
        '
        'nUpDowEnIndMax
        '
        Me.nUpDowEnIndMax.Location = New System.Drawing.Point(90, 62)
        Me.nUpDowEnIndMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowEnIndMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowEnIndMax.Name = "nUpDowEnIndMax"
        Me.nUpDowEnIndMax.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowEnIndMax.TabIndex = 24
        '
        'cmbEnPontoDecimal
        '
        Me.cmbEnPontoDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbEnPontoDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEnPontoDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbEnPontoDecimal.Location = New System.Drawing.Point(90, 30)
        Me.cmbEnPontoDecimal.Name = "cmbEnPontoDecimal"
        Me.cmbEnPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEnPontoDecimal.Size = New System.Drawing.Size(93, 21)
        Me.cmbEnPontoDecimal.TabIndex = 3
        '
        'gbEntradaDigital
        '
        Me.gbEntradaDigital.Controls.Add(Me.optDigInPNP)
        Me.gbEntradaDigital.Controls.Add(Me.chkInvLogicInDig)
        Me.gbEntradaDigital.Controls.Add(Me.optDigInNPN)
        Me.gbEntradaDigital.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbEntradaDigital.Location = New System.Drawing.Point(226, 6)
        Me.gbEntradaDigital.Name = "gbEntradaDigital"
        Me.gbEntradaDigital.Size = New System.Drawing.Size(227, 106)
        Me.gbEntradaDigital.TabIndex = 33
        Me.gbEntradaDigital.TabStop = False
        Me.gbEntradaDigital.Text = "Entrada Digital"
        '
        'optDigInPNP
        '
        Me.optDigInPNP.AutoSize = True
        Me.optDigInPNP.Location = New System.Drawing.Point(12, 69)
        Me.optDigInPNP.Name = "optDigInPNP"
        Me.optDigInPNP.Size = New System.Drawing.Size(47, 17)
        Me.optDigInPNP.TabIndex = 1
        Me.optDigInPNP.TabStop = True
        Me.optDigInPNP.Text = "PNP"
        Me.optDigInPNP.UseVisualStyleBackColor = True
        '
        'chkInvLogicInDig
        '
        Me.chkInvLogicInDig.AutoSize = True
        Me.chkInvLogicInDig.Location = New System.Drawing.Point(66, 29)
        Me.chkInvLogicInDig.Name = "chkInvLogicInDig"
        Me.chkInvLogicInDig.Size = New System.Drawing.Size(97, 17)
        Me.chkInvLogicInDig.TabIndex = 2
        Me.chkInvLogicInDig.Text = "Inverter Lógica"
        Me.chkInvLogicInDig.UseVisualStyleBackColor = True
        '
        'optDigInNPN
        '
        Me.optDigInNPN.AutoSize = True
        Me.optDigInNPN.Location = New System.Drawing.Point(12, 28)
        Me.optDigInNPN.Name = "optDigInNPN"
        Me.optDigInNPN.Size = New System.Drawing.Size(48, 17)
        Me.optDigInNPN.TabIndex = 0
        Me.optDigInNPN.TabStop = True
        Me.optDigInNPN.Text = "NPN"
        Me.optDigInNPN.UseVisualStyleBackColor = True
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.Color.White
        Me.fraInput.Controls.Add(Me.lblTipoSensor)
        Me.fraInput.Controls.Add(Me.cmbEnTipoSensor)
        Me.fraInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInput.Location = New System.Drawing.Point(6, 6)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(205, 106)
        Me.fraInput.TabIndex = 16
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Entradas"
        '
        'lblTipoSensor
        '
        Me.lblTipoSensor.AutoSize = True
        Me.lblTipoSensor.Location = New System.Drawing.Point(6, 33)
        Me.lblTipoSensor.Name = "lblTipoSensor"
        Me.lblTipoSensor.Size = New System.Drawing.Size(71, 13)
        Me.lblTipoSensor.TabIndex = 22
        Me.lblTipoSensor.Text = "Tipo Entrada:"
        '
        'cmbEnTipoSensor
        '
        Me.cmbEnTipoSensor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbEnTipoSensor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEnTipoSensor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbEnTipoSensor.Items.AddRange(New Object() {"0 - 10 V", "0 - 20 mA", "0 - 5 V", "1 - 5 V", "4 - 20 mA", "Desabilitar"})
        Me.cmbEnTipoSensor.Location = New System.Drawing.Point(90, 33)
        Me.cmbEnTipoSensor.Name = "cmbEnTipoSensor"
        Me.cmbEnTipoSensor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEnTipoSensor.Size = New System.Drawing.Size(93, 21)
        Me.cmbEnTipoSensor.TabIndex = 1
        '
        'tabConfigAlarme
        '
        Me.tabConfigAlarme.Controls.Add(Me.GroupBox4)
        Me.tabConfigAlarme.Location = New System.Drawing.Point(4, 22)
        Me.tabConfigAlarme.Name = "tabConfigAlarme"
        Me.tabConfigAlarme.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfigAlarme.Size = New System.Drawing.Size(526, 413)
        Me.tabConfigAlarme.TabIndex = 6
        Me.tabConfigAlarme.Text = "Cond Alarme"
        Me.tabConfigAlarme.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optValorEntrada)
        Me.GroupBox4.Controls.Add(Me.optValorModoManual)
        Me.GroupBox4.Controls.Add(Me.lblAssociacao)
        Me.GroupBox4.Controls.Add(Me.gbAlarme1)
        Me.GroupBox4.Location = New System.Drawing.Point(22, 20)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(316, 292)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        '
        'optValorEntrada
        '
        Me.optValorEntrada.AutoSize = True
        Me.optValorEntrada.Location = New System.Drawing.Point(106, 34)
        Me.optValorEntrada.Name = "optValorEntrada"
        Me.optValorEntrada.Size = New System.Drawing.Size(89, 17)
        Me.optValorEntrada.TabIndex = 36
        Me.optValorEntrada.TabStop = True
        Me.optValorEntrada.Text = "Valor Entrada"
        Me.optValorEntrada.UseVisualStyleBackColor = True
        '
        'optValorModoManual
        '
        Me.optValorModoManual.AutoSize = True
        Me.optValorModoManual.Location = New System.Drawing.Point(106, 57)
        Me.optValorModoManual.Name = "optValorModoManual"
        Me.optValorModoManual.Size = New System.Drawing.Size(117, 17)
        Me.optValorModoManual.TabIndex = 35
        Me.optValorModoManual.TabStop = True
        Me.optValorModoManual.Text = "Valor Modo Manual"
        Me.optValorModoManual.UseVisualStyleBackColor = True
        '
        'lblAssociacao
        '
        Me.lblAssociacao.AutoSize = True
        Me.lblAssociacao.Location = New System.Drawing.Point(18, 36)
        Me.lblAssociacao.Name = "lblAssociacao"
        Me.lblAssociacao.Size = New System.Drawing.Size(65, 13)
        Me.lblAssociacao.TabIndex = 34
        Me.lblAssociacao.Text = "Associação:"
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.Label7)
        Me.gbAlarme1.Controls.Add(Me.lblCondAlarme1)
        Me.gbAlarme1.Controls.Add(Me.Label5)
        Me.gbAlarme1.Controls.Add(Me.cmbAlarme1)
        Me.gbAlarme1.Controls.Add(Me.nUpDowSetPoint1)
        Me.gbAlarme1.Controls.Add(Me.lblHisterese1)
        Me.gbAlarme1.Controls.Add(Me.lblSetPoint1)
        Me.gbAlarme1.Controls.Add(Me.nUpDowHisterese1)
        Me.gbAlarme1.Controls.Add(Me.nUpDowTEspera1)
        Me.gbAlarme1.Controls.Add(Me.lblTempoEspera1)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(21, 103)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(227, 172)
        Me.gbAlarme1.TabIndex = 33
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "%"
        '
        'lblCondAlarme1
        '
        Me.lblCondAlarme1.AutoSize = True
        Me.lblCondAlarme1.Location = New System.Drawing.Point(6, 33)
        Me.lblCondAlarme1.Name = "lblCondAlarme1"
        Me.lblCondAlarme1.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme1.TabIndex = 19
        Me.lblCondAlarme1.Text = "Cond Alarme:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(194, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "%"
        '
        'cmbAlarme1
        '
        Me.cmbAlarme1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1.Location = New System.Drawing.Point(85, 30)
        Me.cmbAlarme1.Name = "cmbAlarme1"
        Me.cmbAlarme1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1.Size = New System.Drawing.Size(103, 21)
        Me.cmbAlarme1.TabIndex = 8
        '
        'nUpDowSetPoint1
        '
        Me.nUpDowSetPoint1.DecimalPlaces = 1
        Me.nUpDowSetPoint1.Location = New System.Drawing.Point(85, 125)
        Me.nUpDowSetPoint1.Name = "nUpDowSetPoint1"
        Me.nUpDowSetPoint1.Size = New System.Drawing.Size(103, 20)
        Me.nUpDowSetPoint1.TabIndex = 11
        '
        'lblHisterese1
        '
        Me.lblHisterese1.AutoSize = True
        Me.lblHisterese1.Location = New System.Drawing.Point(6, 64)
        Me.lblHisterese1.Name = "lblHisterese1"
        Me.lblHisterese1.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese1.TabIndex = 20
        Me.lblHisterese1.Text = "Histerese:"
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(6, 127)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint1.TabIndex = 22
        Me.lblSetPoint1.Text = "Set Point:"
        '
        'nUpDowHisterese1
        '
        Me.nUpDowHisterese1.DecimalPlaces = 1
        Me.nUpDowHisterese1.Location = New System.Drawing.Point(85, 62)
        Me.nUpDowHisterese1.Name = "nUpDowHisterese1"
        Me.nUpDowHisterese1.Size = New System.Drawing.Size(103, 20)
        Me.nUpDowHisterese1.TabIndex = 8
        '
        'nUpDowTEspera1
        '
        Me.nUpDowTEspera1.Location = New System.Drawing.Point(85, 93)
        Me.nUpDowTEspera1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUpDowTEspera1.Name = "nUpDowTEspera1"
        Me.nUpDowTEspera1.Size = New System.Drawing.Size(103, 20)
        Me.nUpDowTEspera1.TabIndex = 10
        '
        'lblTempoEspera1
        '
        Me.lblTempoEspera1.AutoSize = True
        Me.lblTempoEspera1.Location = New System.Drawing.Point(6, 95)
        Me.lblTempoEspera1.Name = "lblTempoEspera1"
        Me.lblTempoEspera1.Size = New System.Drawing.Size(79, 13)
        Me.lblTempoEspera1.TabIndex = 21
        Me.lblTempoEspera1.Text = "Tempo Espera:"
        '
        'tabSaidaAlarmeRele
        '
        Me.tabSaidaAlarmeRele.Controls.Add(Me.GroupBox3)
        Me.tabSaidaAlarmeRele.Location = New System.Drawing.Point(4, 22)
        Me.tabSaidaAlarmeRele.Name = "tabSaidaAlarmeRele"
        Me.tabSaidaAlarmeRele.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSaidaAlarmeRele.Size = New System.Drawing.Size(526, 413)
        Me.tabSaidaAlarmeRele.TabIndex = 1
        Me.tabSaidaAlarmeRele.Text = "Rele de Saída"
        Me.tabSaidaAlarmeRele.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optAssSetPointManual)
        Me.GroupBox3.Controls.Add(Me.optAssCmdModbus)
        Me.GroupBox3.Controls.Add(Me.gbReleSaida_FunOU)
        Me.GroupBox3.Controls.Add(Me.optReleSaidaOU)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(228, 309)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ajuste Rele de Saída"
        '
        'optAssCmdModbus
        '
        Me.optAssCmdModbus.AutoSize = True
        Me.optAssCmdModbus.Location = New System.Drawing.Point(22, 236)
        Me.optAssCmdModbus.Name = "optAssCmdModbus"
        Me.optAssCmdModbus.Size = New System.Drawing.Size(166, 17)
        Me.optAssCmdModbus.TabIndex = 2
        Me.optAssCmdModbus.TabStop = True
        Me.optAssCmdModbus.Text = "Associar a comandos modbus"
        Me.optAssCmdModbus.UseVisualStyleBackColor = True
        '
        'gbReleSaida_FunOU
        '
        Me.gbReleSaida_FunOU.Controls.Add(Me.chkReleSaida_VSetPoint)
        Me.gbReleSaida_FunOU.Controls.Add(Me.chkReleSaida_ModManual)
        Me.gbReleSaida_FunOU.Controls.Add(Me.chkReleSaida_ValSeg)
        Me.gbReleSaida_FunOU.Controls.Add(Me.chkSaidaRele_EntDig)
        Me.gbReleSaida_FunOU.Location = New System.Drawing.Point(40, 70)
        Me.gbReleSaida_FunOU.Name = "gbReleSaida_FunOU"
        Me.gbReleSaida_FunOU.Size = New System.Drawing.Size(166, 140)
        Me.gbReleSaida_FunOU.TabIndex = 1
        Me.gbReleSaida_FunOU.TabStop = False
        '
        'chkReleSaida_VSetPoint
        '
        Me.chkReleSaida_VSetPoint.AutoSize = True
        Me.chkReleSaida_VSetPoint.Location = New System.Drawing.Point(15, 100)
        Me.chkReleSaida_VSetPoint.Name = "chkReleSaida_VSetPoint"
        Me.chkReleSaida_VSetPoint.Size = New System.Drawing.Size(126, 17)
        Me.chkReleSaida_VSetPoint.TabIndex = 3
        Me.chkReleSaida_VSetPoint.Text = "Valor Set Point (ASP)"
        Me.chkReleSaida_VSetPoint.UseVisualStyleBackColor = True
        '
        'chkReleSaida_ModManual
        '
        Me.chkReleSaida_ModManual.AutoSize = True
        Me.chkReleSaida_ModManual.Location = New System.Drawing.Point(15, 77)
        Me.chkReleSaida_ModManual.Name = "chkReleSaida_ModManual"
        Me.chkReleSaida_ModManual.Size = New System.Drawing.Size(121, 17)
        Me.chkReleSaida_ModManual.TabIndex = 2
        Me.chkReleSaida_ModManual.Text = "Modo Manual (AnU)"
        Me.chkReleSaida_ModManual.UseVisualStyleBackColor = True
        '
        'chkReleSaida_ValSeg
        '
        Me.chkReleSaida_ValSeg.AutoSize = True
        Me.chkReleSaida_ValSeg.Location = New System.Drawing.Point(15, 54)
        Me.chkReleSaida_ValSeg.Name = "chkReleSaida_ValSeg"
        Me.chkReleSaida_ValSeg.Size = New System.Drawing.Size(150, 17)
        Me.chkReleSaida_ValSeg.TabIndex = 1
        Me.chkReleSaida_ValSeg.Text = "Valor de Segurança (ASE)"
        Me.chkReleSaida_ValSeg.UseVisualStyleBackColor = True
        '
        'chkSaidaRele_EntDig
        '
        Me.chkSaidaRele_EntDig.AutoSize = True
        Me.chkSaidaRele_EntDig.Location = New System.Drawing.Point(15, 31)
        Me.chkSaidaRele_EntDig.Name = "chkSaidaRele_EntDig"
        Me.chkSaidaRele_EntDig.Size = New System.Drawing.Size(124, 17)
        Me.chkSaidaRele_EntDig.TabIndex = 0
        Me.chkSaidaRele_EntDig.Text = "Entrada Digital (AEd)"
        Me.chkSaidaRele_EntDig.UseVisualStyleBackColor = True
        '
        'optReleSaidaOU
        '
        Me.optReleSaidaOU.AutoSize = True
        Me.optReleSaidaOU.Location = New System.Drawing.Point(22, 41)
        Me.optReleSaidaOU.Name = "optReleSaidaOU"
        Me.optReleSaidaOU.Size = New System.Drawing.Size(80, 17)
        Me.optReleSaidaOU.TabIndex = 0
        Me.optReleSaidaOU.TabStop = True
        Me.optReleSaidaOU.Text = "Função OU"
        Me.optReleSaidaOU.UseVisualStyleBackColor = True
        '
        'tabVSeg
        '
        Me.tabVSeg.Controls.Add(Me.gbVSVRampa)
        Me.tabVSeg.Controls.Add(Me.gbValorSeg)
        Me.tabVSeg.Controls.Add(Me.gbConfigValorSeg)
        Me.tabVSeg.Location = New System.Drawing.Point(4, 22)
        Me.tabVSeg.Name = "tabVSeg"
        Me.tabVSeg.Size = New System.Drawing.Size(526, 413)
        Me.tabVSeg.TabIndex = 2
        Me.tabVSeg.Text = "Valor Segurança"
        Me.tabVSeg.UseVisualStyleBackColor = True
        '
        'gbVSVRampa
        '
        Me.gbVSVRampa.Controls.Add(Me.Label1)
        Me.gbVSVRampa.Controls.Add(Me.nUDVSegComRampa)
        Me.gbVSVRampa.Controls.Add(Me.optVSegComRampa)
        Me.gbVSVRampa.Controls.Add(Me.optVSegSemRampa)
        Me.gbVSVRampa.Location = New System.Drawing.Point(6, 199)
        Me.gbVSVRampa.Name = "gbVSVRampa"
        Me.gbVSVRampa.Size = New System.Drawing.Size(280, 94)
        Me.gbVSVRampa.TabIndex = 2
        Me.gbVSVRampa.TabStop = False
        Me.gbVSVRampa.Text = "Valor da Rampa inc/miliSeg"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(220, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "miliSeg"
        '
        'nUDVSegComRampa
        '
        Me.nUDVSegComRampa.DecimalPlaces = 2
        Me.nUDVSegComRampa.Location = New System.Drawing.Point(125, 57)
        Me.nUDVSegComRampa.Name = "nUDVSegComRampa"
        Me.nUDVSegComRampa.Size = New System.Drawing.Size(89, 20)
        Me.nUDVSegComRampa.TabIndex = 1
        Me.nUDVSegComRampa.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'optVSegComRampa
        '
        Me.optVSegComRampa.AutoSize = True
        Me.optVSegComRampa.Location = New System.Drawing.Point(11, 60)
        Me.optVSegComRampa.Name = "optVSegComRampa"
        Me.optVSegComRampa.Size = New System.Drawing.Size(83, 17)
        Me.optVSegComRampa.TabIndex = 1
        Me.optVSegComRampa.TabStop = True
        Me.optVSegComRampa.Text = "Com Rampa"
        Me.optVSegComRampa.UseVisualStyleBackColor = True
        '
        'optVSegSemRampa
        '
        Me.optVSegSemRampa.AutoSize = True
        Me.optVSegSemRampa.Location = New System.Drawing.Point(11, 26)
        Me.optVSegSemRampa.Name = "optVSegSemRampa"
        Me.optVSegSemRampa.Size = New System.Drawing.Size(83, 17)
        Me.optVSegSemRampa.TabIndex = 0
        Me.optVSegSemRampa.TabStop = True
        Me.optVSegSemRampa.Text = "Sem Rampa"
        Me.optVSegSemRampa.UseVisualStyleBackColor = True
        '
        'gbValorSeg
        '
        Me.gbValorSeg.Controls.Add(Me.nUDValorSeg)
        Me.gbValorSeg.Location = New System.Drawing.Point(5, 129)
        Me.gbValorSeg.Name = "gbValorSeg"
        Me.gbValorSeg.Size = New System.Drawing.Size(281, 64)
        Me.gbValorSeg.TabIndex = 1
        Me.gbValorSeg.TabStop = False
        Me.gbValorSeg.Text = "Valor de Segurança %"
        '
        'nUDValorSeg
        '
        Me.nUDValorSeg.Location = New System.Drawing.Point(9, 30)
        Me.nUDValorSeg.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDValorSeg.Name = "nUDValorSeg"
        Me.nUDValorSeg.Size = New System.Drawing.Size(121, 20)
        Me.nUDValorSeg.TabIndex = 0
        '
        'gbConfigValorSeg
        '
        Me.gbConfigValorSeg.Controls.Add(Me.optVSAssEntradaOuValForaFaixa)
        Me.gbConfigValorSeg.Controls.Add(Me.optVSAssValForaFaixa)
        Me.gbConfigValorSeg.Controls.Add(Me.optVSAssEntDig)
        Me.gbConfigValorSeg.Location = New System.Drawing.Point(3, 16)
        Me.gbConfigValorSeg.Name = "gbConfigValorSeg"
        Me.gbConfigValorSeg.Size = New System.Drawing.Size(284, 102)
        Me.gbConfigValorSeg.TabIndex = 0
        Me.gbConfigValorSeg.TabStop = False
        Me.gbConfigValorSeg.Text = "Configuração Valor de Segurança"
        '
        'optVSAssEntradaOuValForaFaixa
        '
        Me.optVSAssEntradaOuValForaFaixa.AutoSize = True
        Me.optVSAssEntradaOuValForaFaixa.Location = New System.Drawing.Point(11, 68)
        Me.optVSAssEntradaOuValForaFaixa.Name = "optVSAssEntradaOuValForaFaixa"
        Me.optVSAssEntradaOuValForaFaixa.Size = New System.Drawing.Size(265, 17)
        Me.optVSAssEntradaOuValForaFaixa.TabIndex = 2
        Me.optVSAssEntradaOuValForaFaixa.TabStop = True
        Me.optVSAssEntradaOuValForaFaixa.Text = "Associar a entrada digital ou a valores fora da faixa"
        Me.optVSAssEntradaOuValForaFaixa.UseVisualStyleBackColor = True
        '
        'optVSAssValForaFaixa
        '
        Me.optVSAssValForaFaixa.AutoSize = True
        Me.optVSAssValForaFaixa.Location = New System.Drawing.Point(11, 45)
        Me.optVSAssValForaFaixa.Name = "optVSAssValForaFaixa"
        Me.optVSAssValForaFaixa.Size = New System.Drawing.Size(235, 17)
        Me.optVSAssValForaFaixa.TabIndex = 1
        Me.optVSAssValForaFaixa.TabStop = True
        Me.optVSAssValForaFaixa.Text = "Associar a valores fora da faixa de operação"
        Me.optVSAssValForaFaixa.UseVisualStyleBackColor = True
        '
        'optVSAssEntDig
        '
        Me.optVSAssEntDig.AutoSize = True
        Me.optVSAssEntDig.Location = New System.Drawing.Point(11, 22)
        Me.optVSAssEntDig.Name = "optVSAssEntDig"
        Me.optVSAssEntDig.Size = New System.Drawing.Size(143, 17)
        Me.optVSAssEntDig.TabIndex = 0
        Me.optVSAssEntDig.TabStop = True
        Me.optVSAssEntDig.Text = "Associar a entrada digital"
        Me.optVSAssEntDig.UseVisualStyleBackColor = True
        '
        'tabConfigAutoManual
        '
        Me.tabConfigAutoManual.Controls.Add(Me.gbAM)
        Me.tabConfigAutoManual.Controls.Add(Me.gbConfigAutoManual)
        Me.tabConfigAutoManual.Location = New System.Drawing.Point(4, 22)
        Me.tabConfigAutoManual.Name = "tabConfigAutoManual"
        Me.tabConfigAutoManual.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfigAutoManual.Size = New System.Drawing.Size(526, 413)
        Me.tabConfigAutoManual.TabIndex = 5
        Me.tabConfigAutoManual.Text = "Config Auto/Manual"
        Me.tabConfigAutoManual.UseVisualStyleBackColor = True
        '
        'gbAM
        '
        Me.gbAM.Controls.Add(Me.optVEntradaAnalogica)
        Me.gbAM.Controls.Add(Me.optVSeguranca)
        Me.gbAM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbAM.Location = New System.Drawing.Point(20, 250)
        Me.gbAM.Name = "gbAM"
        Me.gbAM.Size = New System.Drawing.Size(221, 114)
        Me.gbAM.TabIndex = 35
        Me.gbAM.TabStop = False
        Me.gbAM.Text = "Mudança de modo Auto para Manual"
        '
        'optVEntradaAnalogica
        '
        Me.optVEntradaAnalogica.AutoSize = True
        Me.optVEntradaAnalogica.Location = New System.Drawing.Point(13, 72)
        Me.optVEntradaAnalogica.Name = "optVEntradaAnalogica"
        Me.optVEntradaAnalogica.Size = New System.Drawing.Size(154, 17)
        Me.optVEntradaAnalogica.TabIndex = 3
        Me.optVEntradaAnalogica.TabStop = True
        Me.optVEntradaAnalogica.Text = "Valor da Entrada Analógica"
        Me.optVEntradaAnalogica.UseVisualStyleBackColor = True
        '
        'optVSeguranca
        '
        Me.optVSeguranca.AutoSize = True
        Me.optVSeguranca.Location = New System.Drawing.Point(13, 36)
        Me.optVSeguranca.Name = "optVSeguranca"
        Me.optVSeguranca.Size = New System.Drawing.Size(119, 17)
        Me.optVSeguranca.TabIndex = 2
        Me.optVSeguranca.TabStop = True
        Me.optVSeguranca.Text = "Valor de Segurança"
        Me.optVSeguranca.UseVisualStyleBackColor = True
        '
        'gbConfigAutoManual
        '
        Me.gbConfigAutoManual.Controls.Add(Me.gbAjustaSaidaAnalogica)
        Me.gbConfigAutoManual.Controls.Add(Me.lblStatusAutoManual)
        Me.gbConfigAutoManual.Controls.Add(Me.cmdSendCmdAutoManual)
        Me.gbConfigAutoManual.Controls.Add(Me.optManual)
        Me.gbConfigAutoManual.Controls.Add(Me.optAuto)
        Me.gbConfigAutoManual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbConfigAutoManual.Location = New System.Drawing.Point(17, 26)
        Me.gbConfigAutoManual.Name = "gbConfigAutoManual"
        Me.gbConfigAutoManual.Size = New System.Drawing.Size(224, 218)
        Me.gbConfigAutoManual.TabIndex = 34
        Me.gbConfigAutoManual.TabStop = False
        Me.gbConfigAutoManual.Text = "Configuração Auto/Manual"
        '
        'gbAjustaSaidaAnalogica
        '
        Me.gbAjustaSaidaAnalogica.Controls.Add(Me.cmdEnviarVSaiAna)
        Me.gbAjustaSaidaAnalogica.Controls.Add(Me.nUDValorSaidaAnalogica)
        Me.gbAjustaSaidaAnalogica.Location = New System.Drawing.Point(6, 114)
        Me.gbAjustaSaidaAnalogica.Name = "gbAjustaSaidaAnalogica"
        Me.gbAjustaSaidaAnalogica.Size = New System.Drawing.Size(212, 92)
        Me.gbAjustaSaidaAnalogica.TabIndex = 4
        Me.gbAjustaSaidaAnalogica.TabStop = False
        Me.gbAjustaSaidaAnalogica.Text = "Valor Saída Analógica"
        '
        'cmdEnviarVSaiAna
        '
        Me.cmdEnviarVSaiAna.Location = New System.Drawing.Point(116, 36)
        Me.cmdEnviarVSaiAna.Name = "cmdEnviarVSaiAna"
        Me.cmdEnviarVSaiAna.Size = New System.Drawing.Size(84, 25)
        Me.cmdEnviarVSaiAna.TabIndex = 5
        Me.cmdEnviarVSaiAna.Text = "Enviar"
        Me.cmdEnviarVSaiAna.UseVisualStyleBackColor = True
        '
        'nUDValorSaidaAnalogica
        '
        Me.nUDValorSaidaAnalogica.Location = New System.Drawing.Point(6, 38)
        Me.nUDValorSaidaAnalogica.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDValorSaidaAnalogica.Name = "nUDValorSaidaAnalogica"
        Me.nUDValorSaidaAnalogica.Size = New System.Drawing.Size(92, 20)
        Me.nUDValorSaidaAnalogica.TabIndex = 0
        '
        'lblStatusAutoManual
        '
        Me.lblStatusAutoManual.AutoSize = True
        Me.lblStatusAutoManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusAutoManual.ForeColor = System.Drawing.Color.Red
        Me.lblStatusAutoManual.Location = New System.Drawing.Point(13, 83)
        Me.lblStatusAutoManual.Name = "lblStatusAutoManual"
        Me.lblStatusAutoManual.Size = New System.Drawing.Size(149, 16)
        Me.lblStatusAutoManual.TabIndex = 3
        Me.lblStatusAutoManual.Text = "lblStatusAutoManual"
        '
        'cmdSendCmdAutoManual
        '
        Me.cmdSendCmdAutoManual.Location = New System.Drawing.Point(104, 49)
        Me.cmdSendCmdAutoManual.Name = "cmdSendCmdAutoManual"
        Me.cmdSendCmdAutoManual.Size = New System.Drawing.Size(87, 25)
        Me.cmdSendCmdAutoManual.TabIndex = 2
        Me.cmdSendCmdAutoManual.Text = "Enviar"
        Me.cmdSendCmdAutoManual.UseVisualStyleBackColor = True
        '
        'optManual
        '
        Me.optManual.AutoSize = True
        Me.optManual.Location = New System.Drawing.Point(12, 57)
        Me.optManual.Name = "optManual"
        Me.optManual.Size = New System.Drawing.Size(70, 17)
        Me.optManual.TabIndex = 1
        Me.optManual.TabStop = True
        Me.optManual.Text = "MANUAL"
        Me.optManual.UseVisualStyleBackColor = True
        '
        'optAuto
        '
        Me.optAuto.AutoSize = True
        Me.optAuto.Location = New System.Drawing.Point(12, 21)
        Me.optAuto.Name = "optAuto"
        Me.optAuto.Size = New System.Drawing.Size(55, 17)
        Me.optAuto.TabIndex = 0
        Me.optAuto.TabStop = True
        Me.optAuto.Text = "AUTO"
        Me.optAuto.UseVisualStyleBackColor = True
        '
        'tabConfigSaida
        '
        Me.tabConfigSaida.Controls.Add(Me.GroupBox1)
        Me.tabConfigSaida.Controls.Add(Me.gbSaida)
        Me.tabConfigSaida.Location = New System.Drawing.Point(4, 22)
        Me.tabConfigSaida.Name = "tabConfigSaida"
        Me.tabConfigSaida.Size = New System.Drawing.Size(526, 413)
        Me.tabConfigSaida.TabIndex = 3
        Me.tabConfigSaida.Text = "Config Saída"
        Me.tabConfigSaida.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nUpDowOutIndMin)
        Me.GroupBox1.Controls.Add(Me.nUpDowOutIndMax)
        Me.GroupBox1.Controls.Add(Me.cmbOutPontoDecimal)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(14, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 120)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Escala Eng Tabela Modbus"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Ponto Decimal:"
        '
        'nUpDowOutIndMin
        '
        Me.nUpDowOutIndMin.Location = New System.Drawing.Point(90, 81)
        Me.nUpDowOutIndMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOutIndMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOutIndMin.Name = "nUpDowOutIndMin"
        Me.nUpDowOutIndMin.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOutIndMin.TabIndex = 25
        '
        'nUpDowOutIndMax
        '
        Me.nUpDowOutIndMax.Location = New System.Drawing.Point(90, 55)
        Me.nUpDowOutIndMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOutIndMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOutIndMax.Name = "nUpDowOutIndMax"
        Me.nUpDowOutIndMax.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOutIndMax.TabIndex = 24
        '
        'cmbOutPontoDecimal
        '
        Me.cmbOutPontoDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOutPontoDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOutPontoDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOutPontoDecimal.Location = New System.Drawing.Point(90, 27)
        Me.cmbOutPontoDecimal.Name = "cmbOutPontoDecimal"
        Me.cmbOutPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOutPontoDecimal.Size = New System.Drawing.Size(93, 21)
        Me.cmbOutPontoDecimal.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Un Eng Min:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Un Eng Max:"
        '
        'gbSaida
        '
        Me.gbSaida.BackColor = System.Drawing.Color.White
        Me.gbSaida.Controls.Add(Me.Label6)
        Me.gbSaida.Controls.Add(Me.cmbOutTipoSensor)
        Me.gbSaida.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbSaida.Location = New System.Drawing.Point(12, 14)
        Me.gbSaida.Name = "gbSaida"
        Me.gbSaida.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbSaida.Size = New System.Drawing.Size(205, 70)
        Me.gbSaida.TabIndex = 17
        Me.gbSaida.TabStop = False
        Me.gbSaida.Text = "Saída"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Tipo Saída:"
        '
        'cmbOutTipoSensor
        '
        Me.cmbOutTipoSensor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOutTipoSensor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOutTipoSensor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOutTipoSensor.Items.AddRange(New Object() {"0 - 10 V", "0 - 20 mA", "0 - 5 V", "1 - 5 V", "4 - 20 mA", "Desabilitar"})
        Me.cmbOutTipoSensor.Location = New System.Drawing.Point(90, 28)
        Me.cmbOutTipoSensor.Name = "cmbOutTipoSensor"
        Me.cmbOutTipoSensor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOutTipoSensor.Size = New System.Drawing.Size(93, 21)
        Me.cmbOutTipoSensor.TabIndex = 1
        '
        'tabAjusKnob
        '
        Me.tabAjusKnob.Controls.Add(Me.lblSensEncorder)
        Me.tabAjusKnob.Controls.Add(Me.trkSensEncorder)
        Me.tabAjusKnob.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAjusKnob.Location = New System.Drawing.Point(4, 22)
        Me.tabAjusKnob.Name = "tabAjusKnob"
        Me.tabAjusKnob.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAjusKnob.Size = New System.Drawing.Size(526, 413)
        Me.tabAjusKnob.TabIndex = 4
        Me.tabAjusKnob.Text = "Ajuste Knob"
        Me.tabAjusKnob.UseVisualStyleBackColor = True
        '
        'lblSensEncorder
        '
        Me.lblSensEncorder.AutoSize = True
        Me.lblSensEncorder.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSensEncorder.Location = New System.Drawing.Point(48, 148)
        Me.lblSensEncorder.Name = "lblSensEncorder"
        Me.lblSensEncorder.Size = New System.Drawing.Size(92, 18)
        Me.lblSensEncorder.TabIndex = 1
        Me.lblSensEncorder.Text = "SensEncorder"
        '
        'trkSensEncorder
        '
        Me.trkSensEncorder.Location = New System.Drawing.Point(41, 82)
        Me.trkSensEncorder.Maximum = 1000
        Me.trkSensEncorder.Name = "trkSensEncorder"
        Me.trkSensEncorder.Size = New System.Drawing.Size(381, 45)
        Me.trkSensEncorder.TabIndex = 0
        Me.trkSensEncorder.TickFrequency = 5
        Me.trkSensEncorder.Value = 1
        '
        'cmdSair
        '
        Me.cmdSair.Location = New System.Drawing.Point(433, 465)
        Me.cmdSair.Name = "cmdSair"
        Me.cmdSair.Size = New System.Drawing.Size(87, 25)
        Me.cmdSair.TabIndex = 1
        Me.cmdSair.Text = "Sair"
        Me.cmdSair.UseVisualStyleBackColor = True
        '
        'cmdAtualizaConfig
        '
        Me.cmdAtualizaConfig.Location = New System.Drawing.Point(340, 465)
        Me.cmdAtualizaConfig.Name = "cmdAtualizaConfig"
        Me.cmdAtualizaConfig.Size = New System.Drawing.Size(87, 25)
        Me.cmdAtualizaConfig.TabIndex = 2
        Me.cmdAtualizaConfig.Text = "Upload"
        Me.cmdAtualizaConfig.UseVisualStyleBackColor = True
        '
        'optAssSetPointManual
        '
        Me.optAssSetPointManual.AutoSize = True
        Me.optAssSetPointManual.Location = New System.Drawing.Point(22, 270)
        Me.optAssSetPointManual.Name = "optAssSetPointManual"
        Me.optAssSetPointManual.Size = New System.Drawing.Size(203, 17)
        Me.optAssSetPointManual.TabIndex = 3
        Me.optAssSetPointManual.TabStop = True
        Me.optAssSetPointManual.Text = "Associar ao setpoint em modo manual"
        Me.optAssSetPointManual.UseVisualStyleBackColor = True
        '
        'frmKM710_ConfigR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 516)
        Me.Controls.Add(Me.cmdAtualizaConfig)
        Me.Controls.Add(Me.cmdSair)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmKM710_ConfigR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "KM710 Configuração"
        Me.TabControl1.ResumeLayout(False)
        Me.tabEntrada.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nUpDowEnIndMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowEnOffSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowEnIndMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEntradaDigital.ResumeLayout(False)
        Me.gbEntradaDigital.PerformLayout()
        Me.fraInput.ResumeLayout(False)
        Me.fraInput.PerformLayout()
        Me.tabConfigAlarme.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1.PerformLayout()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowTEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSaidaAlarmeRele.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbReleSaida_FunOU.ResumeLayout(False)
        Me.gbReleSaida_FunOU.PerformLayout()
        Me.tabVSeg.ResumeLayout(False)
        Me.gbVSVRampa.ResumeLayout(False)
        Me.gbVSVRampa.PerformLayout()
        CType(Me.nUDVSegComRampa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbValorSeg.ResumeLayout(False)
        CType(Me.nUDValorSeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbConfigValorSeg.ResumeLayout(False)
        Me.gbConfigValorSeg.PerformLayout()
        Me.tabConfigAutoManual.ResumeLayout(False)
        Me.gbAM.ResumeLayout(False)
        Me.gbAM.PerformLayout()
        Me.gbConfigAutoManual.ResumeLayout(False)
        Me.gbConfigAutoManual.PerformLayout()
        Me.gbAjustaSaidaAnalogica.ResumeLayout(False)
        CType(Me.nUDValorSaidaAnalogica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConfigSaida.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nUpDowOutIndMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOutIndMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSaida.ResumeLayout(False)
        Me.gbSaida.PerformLayout()
        Me.tabAjusKnob.ResumeLayout(False)
        Me.tabAjusKnob.PerformLayout()
        CType(Me.trkSensEncorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabEntrada As System.Windows.Forms.TabPage
    Friend WithEvents tabSaidaAlarmeRele As System.Windows.Forms.TabPage
    Friend WithEvents cmdSair As System.Windows.Forms.Button
    Public WithEvents fraInput As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDowEnIndMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIndicacaoMin As System.Windows.Forms.Label
    Friend WithEvents lblIndicMax As System.Windows.Forms.Label
    Friend WithEvents nUpDowEnIndMax As System.Windows.Forms.NumericUpDown
    Public WithEvents cmbEnPontoDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents lblPontoDecimal As System.Windows.Forms.Label
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents nUpDowEnOffSet As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTipoSensor As System.Windows.Forms.Label
    Public WithEvents cmbEnTipoSensor As System.Windows.Forms.ComboBox
    Friend WithEvents gbEntradaDigital As System.Windows.Forms.GroupBox
    Friend WithEvents optDigInPNP As System.Windows.Forms.RadioButton
    Friend WithEvents optDigInNPN As System.Windows.Forms.RadioButton
    Friend WithEvents tabVSeg As System.Windows.Forms.TabPage
    Friend WithEvents gbConfigValorSeg As System.Windows.Forms.GroupBox
    Friend WithEvents optVSAssEntradaOuValForaFaixa As System.Windows.Forms.RadioButton
    Friend WithEvents optVSAssValForaFaixa As System.Windows.Forms.RadioButton
    Friend WithEvents optVSAssEntDig As System.Windows.Forms.RadioButton
    Friend WithEvents gbValorSeg As System.Windows.Forms.GroupBox
    Friend WithEvents nUDValorSeg As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbVSVRampa As System.Windows.Forms.GroupBox
    Friend WithEvents optVSegComRampa As System.Windows.Forms.RadioButton
    Friend WithEvents optVSegSemRampa As System.Windows.Forms.RadioButton
    Friend WithEvents nUDVSegComRampa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabConfigSaida As System.Windows.Forms.TabPage
    Public WithEvents gbSaida As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDowOutIndMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nUpDowOutIndMax As System.Windows.Forms.NumericUpDown
    Public WithEvents cmbOutPontoDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cmbOutTipoSensor As System.Windows.Forms.ComboBox
    Friend WithEvents tabAjusKnob As System.Windows.Forms.TabPage
    Friend WithEvents trkSensEncorder As System.Windows.Forms.TrackBar
    Friend WithEvents lblSensEncorder As System.Windows.Forms.Label
    Friend WithEvents gbConfigAutoManual As System.Windows.Forms.GroupBox
    Friend WithEvents optManual As System.Windows.Forms.RadioButton
    Friend WithEvents optAuto As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSendCmdAutoManual As System.Windows.Forms.Button
    Friend WithEvents lblStatusAutoManual As System.Windows.Forms.Label
    Friend WithEvents tabConfigAutoManual As System.Windows.Forms.TabPage
    Friend WithEvents gbAM As System.Windows.Forms.GroupBox
    Friend WithEvents optVEntradaAnalogica As System.Windows.Forms.RadioButton
    Friend WithEvents optVSeguranca As System.Windows.Forms.RadioButton
    Friend WithEvents chkInvLogicInDig As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAjustaSaidaAnalogica As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEnviarVSaiAna As System.Windows.Forms.Button
    Friend WithEvents nUDValorSaidaAnalogica As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdAtualizaConfig As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optAssCmdModbus As System.Windows.Forms.RadioButton
    Friend WithEvents gbReleSaida_FunOU As System.Windows.Forms.GroupBox
    Friend WithEvents chkReleSaida_VSetPoint As System.Windows.Forms.CheckBox
    Friend WithEvents chkReleSaida_ModManual As System.Windows.Forms.CheckBox
    Friend WithEvents chkReleSaida_ValSeg As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaidaRele_EntDig As System.Windows.Forms.CheckBox
    Friend WithEvents optReleSaidaOU As System.Windows.Forms.RadioButton
    Friend WithEvents tabConfigAlarme As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAssociacao As System.Windows.Forms.Label
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCondAlarme1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cmbAlarme1 As System.Windows.Forms.ComboBox
    Friend WithEvents nUpDowSetPoint1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHisterese1 As System.Windows.Forms.Label
    Friend WithEvents lblSetPoint1 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowTEspera1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTempoEspera1 As System.Windows.Forms.Label
    Friend WithEvents optValorEntrada As System.Windows.Forms.RadioButton
    Friend WithEvents optValorModoManual As System.Windows.Forms.RadioButton
    Friend WithEvents optAssSetPointManual As System.Windows.Forms.RadioButton
End Class
