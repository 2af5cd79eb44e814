<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmC200_Config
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
        Me.components = New System.ComponentModel.Container()
        Me.nUpDwnLLow = New System.Windows.Forms.NumericUpDown()
        Me.tabI200 = New System.Windows.Forms.TabControl()
        Me.tabEntrada = New System.Windows.Forms.TabPage()
        Me.panelConfigCanal = New System.Windows.Forms.Panel()
        Me.gbTempUnidades = New System.Windows.Forms.GroupBox()
        Me.optTempF = New System.Windows.Forms.RadioButton()
        Me.optTempC = New System.Windows.Forms.RadioButton()
        Me.gbFiltro = New System.Windows.Forms.GroupBox()
        Me.nUDFiltroEntrada = New System.Windows.Forms.NumericUpDown()
        Me.fraInput = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowIndMax = New System.Windows.Forms.NumericUpDown()
        Me.lblIndicacaoMin = New System.Windows.Forms.Label()
        Me.lblIndicMax = New System.Windows.Forms.Label()
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox()
        Me.lblPontoDecimal = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.nUpDowOffSet = New System.Windows.Forms.NumericUpDown()
        Me.lblTipoSensor = New System.Windows.Forms.Label()
        Me.cmbTipoSensor = New System.Windows.Forms.ComboBox()
        Me.gbTipoFreq = New System.Windows.Forms.GroupBox()
        Me.gbFreqMax = New System.Windows.Forms.GroupBox()
        Me.nUDEntradaFreq = New System.Windows.Forms.NumericUpDown()
        Me.lblHz = New System.Windows.Forms.Label()
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.nUpDowSetPoint2 = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint2 = New System.Windows.Forms.Label()
        Me.nUpDowTEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera2 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese2 = New System.Windows.Forms.Label()
        Me.cmbAlarme2 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme2 = New System.Windows.Forms.Label()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.picAlarm = New System.Windows.Forms.Panel()
        Me.nUpDowSetPoint1 = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint1 = New System.Windows.Forms.Label()
        Me.nUpDowTEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera1 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese1 = New System.Windows.Forms.Label()
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme1 = New System.Windows.Forms.Label()
        Me.tabAlarmSaida = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgViewSaida = New System.Windows.Forms.DataGridView()
        Me.Canal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alarme_1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Alarme_2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.tabRetrans = New System.Windows.Forms.TabPage()
        Me.gbTipoRetransmissao = New System.Windows.Forms.GroupBox()
        Me.nUpDwnLHigh = New System.Windows.Forms.NumericUpDown()
        Me.lblTRLow = New System.Windows.Forms.Label()
        Me.lblTRHigh = New System.Windows.Forms.Label()
        Me.cmbTRReferencia = New System.Windows.Forms.ComboBox()
        Me.cmbTRFaixa = New System.Windows.Forms.ComboBox()
        Me.tabTextoDisplay = New System.Windows.Forms.TabPage()
        Me.gbTextoIndicativo = New System.Windows.Forms.GroupBox()
        Me.txtTextoDisplay = New System.Windows.Forms.TextBox()
        Me.tabSQR = New System.Windows.Forms.TabPage()
        Me.gbSQL_Limites = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nUDLimiteLow = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nUDLimiteHi = New System.Windows.Forms.NumericUpDown()
        Me.gbSQR_Fator = New System.Windows.Forms.GroupBox()
        Me.nUD_SQR_Fator = New System.Windows.Forms.NumericUpDown()
        Me.gbSQR_Habilita = New System.Windows.Forms.GroupBox()
        Me.optSQR_Desabilita = New System.Windows.Forms.RadioButton()
        Me.optSQR_Habilita = New System.Windows.Forms.RadioButton()
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nUpDwnLLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabI200.SuspendLayout()
        Me.tabEntrada.SuspendLayout()
        Me.panelConfigCanal.SuspendLayout()
        Me.gbTempUnidades.SuspendLayout()
        Me.gbFiltro.SuspendLayout()
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInput.SuspendLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoFreq.SuspendLayout()
        Me.gbFreqMax.SuspendLayout()
        CType(Me.nUDEntradaFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nUpDowSetPoint2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowTEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.picAlarm.SuspendLayout()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowTEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarmSaida.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgViewSaida, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRetrans.SuspendLayout()
        Me.gbTipoRetransmissao.SuspendLayout()
        CType(Me.nUpDwnLHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTextoDisplay.SuspendLayout()
        Me.gbTextoIndicativo.SuspendLayout()
        Me.tabSQR.SuspendLayout()
        Me.gbSQL_Limites.SuspendLayout()
        CType(Me.nUDLimiteLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDLimiteHi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSQR_Fator.SuspendLayout()
        CType(Me.nUD_SQR_Fator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSQR_Habilita.SuspendLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nUpDwnLLow
        '
        Me.nUpDwnLLow.Location = New System.Drawing.Point(54, 148)
        Me.nUpDwnLLow.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDwnLLow.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDwnLLow.Name = "nUpDwnLLow"
        Me.nUpDwnLLow.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLLow.TabIndex = 10
        '
        'tabI200
        '
        Me.tabI200.Controls.Add(Me.tabEntrada)
        Me.tabI200.Controls.Add(Me.tabAlarmSaida)
        Me.tabI200.Controls.Add(Me.tabRetrans)
        Me.tabI200.Controls.Add(Me.tabTextoDisplay)
        Me.tabI200.Controls.Add(Me.tabSQR)
        Me.tabI200.Location = New System.Drawing.Point(3, 3)
        Me.tabI200.Name = "tabI200"
        Me.tabI200.SelectedIndex = 0
        Me.tabI200.Size = New System.Drawing.Size(590, 435)
        Me.tabI200.TabIndex = 4
        '
        'tabEntrada
        '
        Me.tabEntrada.Controls.Add(Me.panelConfigCanal)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 22)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntrada.Size = New System.Drawing.Size(582, 409)
        Me.tabEntrada.TabIndex = 0
        Me.tabEntrada.Text = "Config Entrada"
        Me.tabEntrada.UseVisualStyleBackColor = True
        '
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.Color.White
        Me.panelConfigCanal.Controls.Add(Me.gbTempUnidades)
        Me.panelConfigCanal.Controls.Add(Me.gbFiltro)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Controls.Add(Me.gbTipoFreq)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme2)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme1)
        Me.panelConfigCanal.Location = New System.Drawing.Point(3, 6)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(550, 378)
        Me.panelConfigCanal.TabIndex = 38
        '
        'gbTempUnidades
        '
        Me.gbTempUnidades.Controls.Add(Me.optTempF)
        Me.gbTempUnidades.Controls.Add(Me.optTempC)
        Me.gbTempUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempUnidades.Location = New System.Drawing.Point(438, 3)
        Me.gbTempUnidades.Name = "gbTempUnidades"
        Me.gbTempUnidades.Size = New System.Drawing.Size(109, 109)
        Me.gbTempUnidades.TabIndex = 35
        Me.gbTempUnidades.TabStop = False
        Me.gbTempUnidades.Text = "Temp Unidades"
        '
        'optTempF
        '
        Me.optTempF.AutoSize = True
        Me.optTempF.Location = New System.Drawing.Point(20, 60)
        Me.optTempF.Name = "optTempF"
        Me.optTempF.Size = New System.Drawing.Size(35, 17)
        Me.optTempF.TabIndex = 1
        Me.optTempF.TabStop = True
        Me.optTempF.Text = "ºF"
        Me.optTempF.UseVisualStyleBackColor = True
        '
        'optTempC
        '
        Me.optTempC.AutoSize = True
        Me.optTempC.Location = New System.Drawing.Point(20, 30)
        Me.optTempC.Name = "optTempC"
        Me.optTempC.Size = New System.Drawing.Size(36, 17)
        Me.optTempC.TabIndex = 0
        Me.optTempC.TabStop = True
        Me.optTempC.Text = "ºC"
        Me.optTempC.UseVisualStyleBackColor = True
        '
        'gbFiltro
        '
        Me.gbFiltro.Controls.Add(Me.nUDFiltroEntrada)
        Me.gbFiltro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbFiltro.Location = New System.Drawing.Point(231, 116)
        Me.gbFiltro.Name = "gbFiltro"
        Me.gbFiltro.Size = New System.Drawing.Size(200, 76)
        Me.gbFiltro.TabIndex = 34
        Me.gbFiltro.TabStop = False
        Me.gbFiltro.Text = "Filtro Entrada - nº Amostras"
        '
        'nUDFiltroEntrada
        '
        Me.nUDFiltroEntrada.Location = New System.Drawing.Point(26, 29)
        Me.nUDFiltroEntrada.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nUDFiltroEntrada.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDFiltroEntrada.Name = "nUDFiltroEntrada"
        Me.nUDFiltroEntrada.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada.TabIndex = 26
        Me.nUDFiltroEntrada.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.Color.White
        Me.fraInput.Controls.Add(Me.nUpDowIndMin)
        Me.fraInput.Controls.Add(Me.nUpDowIndMax)
        Me.fraInput.Controls.Add(Me.lblIndicacaoMin)
        Me.fraInput.Controls.Add(Me.lblIndicMax)
        Me.fraInput.Controls.Add(Me.cmbPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblOffset)
        Me.fraInput.Controls.Add(Me.nUpDowOffSet)
        Me.fraInput.Controls.Add(Me.lblTipoSensor)
        Me.fraInput.Controls.Add(Me.cmbTipoSensor)
        Me.fraInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInput.Location = New System.Drawing.Point(18, 3)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(205, 190)
        Me.fraInput.TabIndex = 15
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Entradas"
        '
        'nUpDowIndMin
        '
        Me.nUpDowIndMin.Location = New System.Drawing.Point(90, 144)
        Me.nUpDowIndMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin.Name = "nUpDowIndMin"
        Me.nUpDowIndMin.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMin.TabIndex = 36
        '
        'nUpDowIndMax
        '
        Me.nUpDowIndMax.Location = New System.Drawing.Point(90, 118)
        Me.nUpDowIndMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax.Name = "nUpDowIndMax"
        Me.nUpDowIndMax.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMax.TabIndex = 35
        '
        'lblIndicacaoMin
        '
        Me.lblIndicacaoMin.AutoSize = True
        Me.lblIndicacaoMin.Location = New System.Drawing.Point(6, 144)
        Me.lblIndicacaoMin.Name = "lblIndicacaoMin"
        Me.lblIndicacaoMin.Size = New System.Drawing.Size(66, 13)
        Me.lblIndicacaoMin.TabIndex = 34
        Me.lblIndicacaoMin.Text = "Un Eng Min:"
        '
        'lblIndicMax
        '
        Me.lblIndicMax.AutoSize = True
        Me.lblIndicMax.Location = New System.Drawing.Point(6, 118)
        Me.lblIndicMax.Name = "lblIndicMax"
        Me.lblIndicMax.Size = New System.Drawing.Size(69, 13)
        Me.lblIndicMax.TabIndex = 33
        Me.lblIndicMax.Text = "Un Eng Max:"
        '
        'cmbPontoDecimal
        '
        Me.cmbPontoDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(90, 88)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(93, 21)
        Me.cmbPontoDecimal.TabIndex = 3
        '
        'lblPontoDecimal
        '
        Me.lblPontoDecimal.AutoSize = True
        Me.lblPontoDecimal.Location = New System.Drawing.Point(6, 91)
        Me.lblPontoDecimal.Name = "lblPontoDecimal"
        Me.lblPontoDecimal.Size = New System.Drawing.Size(79, 13)
        Me.lblPontoDecimal.TabIndex = 32
        Me.lblPontoDecimal.Text = "Ponto Decimal:"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(6, 64)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(38, 13)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Offset:"
        '
        'nUpDowOffSet
        '
        Me.nUpDowOffSet.Location = New System.Drawing.Point(90, 61)
        Me.nUpDowOffSet.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet.Name = "nUpDowOffSet"
        Me.nUpDowOffSet.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOffSet.TabIndex = 30
        '
        'lblTipoSensor
        '
        Me.lblTipoSensor.AutoSize = True
        Me.lblTipoSensor.Location = New System.Drawing.Point(6, 34)
        Me.lblTipoSensor.Name = "lblTipoSensor"
        Me.lblTipoSensor.Size = New System.Drawing.Size(71, 13)
        Me.lblTipoSensor.TabIndex = 22
        Me.lblTipoSensor.Text = "Tipo Entrada:"
        '
        'cmbTipoSensor
        '
        Me.cmbTipoSensor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor.Location = New System.Drawing.Point(90, 34)
        Me.cmbTipoSensor.Name = "cmbTipoSensor"
        Me.cmbTipoSensor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor.TabIndex = 1
        '
        'gbTipoFreq
        '
        Me.gbTipoFreq.BackColor = System.Drawing.Color.White
        Me.gbTipoFreq.Controls.Add(Me.gbFreqMax)
        Me.gbTipoFreq.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoFreq.Location = New System.Drawing.Point(229, 3)
        Me.gbTipoFreq.Name = "gbTipoFreq"
        Me.gbTipoFreq.Size = New System.Drawing.Size(203, 109)
        Me.gbTipoFreq.TabIndex = 16
        Me.gbTipoFreq.TabStop = False
        Me.gbTipoFreq.Text = "Entrada de Freqüência"
        '
        'gbFreqMax
        '
        Me.gbFreqMax.Controls.Add(Me.nUDEntradaFreq)
        Me.gbFreqMax.Controls.Add(Me.lblHz)
        Me.gbFreqMax.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbFreqMax.Location = New System.Drawing.Point(15, 19)
        Me.gbFreqMax.Name = "gbFreqMax"
        Me.gbFreqMax.Size = New System.Drawing.Size(175, 79)
        Me.gbFreqMax.TabIndex = 0
        Me.gbFreqMax.TabStop = False
        Me.gbFreqMax.Text = "Freq Max Unidade Engenharia"
        '
        'nUDEntradaFreq
        '
        Me.nUDEntradaFreq.Location = New System.Drawing.Point(13, 31)
        Me.nUDEntradaFreq.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDEntradaFreq.Name = "nUDEntradaFreq"
        Me.nUDEntradaFreq.Size = New System.Drawing.Size(93, 20)
        Me.nUDEntradaFreq.TabIndex = 25
        '
        'lblHz
        '
        Me.lblHz.AutoSize = True
        Me.lblHz.Location = New System.Drawing.Point(112, 35)
        Me.lblHz.Name = "lblHz"
        Me.lblHz.Size = New System.Drawing.Size(20, 13)
        Me.lblHz.TabIndex = 1
        Me.lblHz.Text = "Hz"
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.Panel1)
        Me.gbAlarme2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme2.Location = New System.Drawing.Point(229, 199)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(203, 176)
        Me.gbAlarme2.TabIndex = 32
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.nUpDowSetPoint2)
        Me.Panel1.Controls.Add(Me.lblSetPoint2)
        Me.Panel1.Controls.Add(Me.nUpDowTEspera2)
        Me.Panel1.Controls.Add(Me.lblTempoEspera2)
        Me.Panel1.Controls.Add(Me.nUpDowHisterese2)
        Me.Panel1.Controls.Add(Me.lblHisterese2)
        Me.Panel1.Controls.Add(Me.cmbAlarme2)
        Me.Panel1.Controls.Add(Me.lblCondAlarme2)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(15, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(176, 145)
        Me.Panel1.TabIndex = 29
        Me.Panel1.TabStop = True
        '
        'nUpDowSetPoint2
        '
        Me.nUpDowSetPoint2.Location = New System.Drawing.Point(82, 104)
        Me.nUpDowSetPoint2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2.Name = "nUpDowSetPoint2"
        Me.nUpDowSetPoint2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2.TabIndex = 11
        '
        'lblSetPoint2
        '
        Me.lblSetPoint2.AutoSize = True
        Me.lblSetPoint2.Location = New System.Drawing.Point(3, 106)
        Me.lblSetPoint2.Name = "lblSetPoint2"
        Me.lblSetPoint2.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint2.TabIndex = 22
        Me.lblSetPoint2.Text = "Set Point:"
        '
        'nUpDowTEspera2
        '
        Me.nUpDowTEspera2.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowTEspera2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUpDowTEspera2.Name = "nUpDowTEspera2"
        Me.nUpDowTEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowTEspera2.TabIndex = 10
        '
        'lblTempoEspera2
        '
        Me.lblTempoEspera2.AutoSize = True
        Me.lblTempoEspera2.Location = New System.Drawing.Point(3, 74)
        Me.lblTempoEspera2.Name = "lblTempoEspera2"
        Me.lblTempoEspera2.Size = New System.Drawing.Size(79, 13)
        Me.lblTempoEspera2.TabIndex = 21
        Me.lblTempoEspera2.Text = "Tempo Espera:"
        '
        'nUpDowHisterese2
        '
        Me.nUpDowHisterese2.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2.Name = "nUpDowHisterese2"
        Me.nUpDowHisterese2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2.TabIndex = 8
        '
        'lblHisterese2
        '
        Me.lblHisterese2.AutoSize = True
        Me.lblHisterese2.Location = New System.Drawing.Point(3, 43)
        Me.lblHisterese2.Name = "lblHisterese2"
        Me.lblHisterese2.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese2.TabIndex = 20
        Me.lblHisterese2.Text = "Histerese:"
        '
        'cmbAlarme2
        '
        Me.cmbAlarme2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme2.Name = "cmbAlarme2"
        Me.cmbAlarme2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2.TabIndex = 8
        '
        'lblCondAlarme2
        '
        Me.lblCondAlarme2.AutoSize = True
        Me.lblCondAlarme2.Location = New System.Drawing.Point(3, 12)
        Me.lblCondAlarme2.Name = "lblCondAlarme2"
        Me.lblCondAlarme2.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme2.TabIndex = 19
        Me.lblCondAlarme2.Text = "Cond Alarme:"
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(18, 199)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(205, 176)
        Me.gbAlarme1.TabIndex = 31
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.Color.White
        Me.picAlarm.Controls.Add(Me.nUpDowSetPoint1)
        Me.picAlarm.Controls.Add(Me.lblSetPoint1)
        Me.picAlarm.Controls.Add(Me.nUpDowTEspera1)
        Me.picAlarm.Controls.Add(Me.lblTempoEspera1)
        Me.picAlarm.Controls.Add(Me.nUpDowHisterese1)
        Me.picAlarm.Controls.Add(Me.lblHisterese1)
        Me.picAlarm.Controls.Add(Me.cmbAlarme1)
        Me.picAlarm.Controls.Add(Me.lblCondAlarme1)
        Me.picAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAlarm.Location = New System.Drawing.Point(15, 19)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(181, 145)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'nUpDowSetPoint1
        '
        Me.nUpDowSetPoint1.Location = New System.Drawing.Point(82, 104)
        Me.nUpDowSetPoint1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1.Name = "nUpDowSetPoint1"
        Me.nUpDowSetPoint1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1.TabIndex = 11
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(3, 106)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint1.TabIndex = 22
        Me.lblSetPoint1.Text = "Set Point:"
        '
        'nUpDowTEspera1
        '
        Me.nUpDowTEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowTEspera1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUpDowTEspera1.Name = "nUpDowTEspera1"
        Me.nUpDowTEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowTEspera1.TabIndex = 10
        '
        'lblTempoEspera1
        '
        Me.lblTempoEspera1.AutoSize = True
        Me.lblTempoEspera1.Location = New System.Drawing.Point(3, 74)
        Me.lblTempoEspera1.Name = "lblTempoEspera1"
        Me.lblTempoEspera1.Size = New System.Drawing.Size(79, 13)
        Me.lblTempoEspera1.TabIndex = 21
        Me.lblTempoEspera1.Text = "Tempo Espera:"
        '
        'nUpDowHisterese1
        '
        Me.nUpDowHisterese1.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1.Name = "nUpDowHisterese1"
        Me.nUpDowHisterese1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1.TabIndex = 8
        '
        'lblHisterese1
        '
        Me.lblHisterese1.AutoSize = True
        Me.lblHisterese1.Location = New System.Drawing.Point(3, 43)
        Me.lblHisterese1.Name = "lblHisterese1"
        Me.lblHisterese1.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese1.TabIndex = 20
        Me.lblHisterese1.Text = "Histerese:"
        '
        'cmbAlarme1
        '
        Me.cmbAlarme1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme1.Name = "cmbAlarme1"
        Me.cmbAlarme1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1.TabIndex = 8
        '
        'lblCondAlarme1
        '
        Me.lblCondAlarme1.AutoSize = True
        Me.lblCondAlarme1.Location = New System.Drawing.Point(3, 12)
        Me.lblCondAlarme1.Name = "lblCondAlarme1"
        Me.lblCondAlarme1.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme1.TabIndex = 19
        Me.lblCondAlarme1.Text = "Cond Alarme:"
        '
        'tabAlarmSaida
        '
        Me.tabAlarmSaida.Controls.Add(Me.GroupBox1)
        Me.tabAlarmSaida.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarmSaida.Name = "tabAlarmSaida"
        Me.tabAlarmSaida.Size = New System.Drawing.Size(582, 409)
        Me.tabAlarmSaida.TabIndex = 2
        Me.tabAlarmSaida.Text = "Alarme Saída"
        Me.tabAlarmSaida.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgViewSaida)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(491, 174)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'dgViewSaida
        '
        Me.dgViewSaida.AllowUserToAddRows = False
        Me.dgViewSaida.AllowUserToDeleteRows = False
        Me.dgViewSaida.AllowUserToOrderColumns = True
        Me.dgViewSaida.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewSaida.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Canal, Me.Alarme_1, Me.Alarme_2})
        Me.dgViewSaida.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgViewSaida.Location = New System.Drawing.Point(3, 16)
        Me.dgViewSaida.Name = "dgViewSaida"
        Me.dgViewSaida.Size = New System.Drawing.Size(485, 155)
        Me.dgViewSaida.TabIndex = 1
        '
        'Canal
        '
        Me.Canal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Canal.HeaderText = "Canal"
        Me.Canal.Name = "Canal"
        '
        'Alarme_1
        '
        Me.Alarme_1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Alarme_1.HeaderText = "Alarme 1"
        Me.Alarme_1.Items.AddRange(New Object() {"Nenhum", "Rele 1", "Rele 2"})
        Me.Alarme_1.Name = "Alarme_1"
        '
        'Alarme_2
        '
        Me.Alarme_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Alarme_2.HeaderText = "Alarme 2"
        Me.Alarme_2.Items.AddRange(New Object() {"Nenhum", "Rele 1", "Rele 2"})
        Me.Alarme_2.Name = "Alarme_2"
        '
        'tabRetrans
        '
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 22)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRetrans.Size = New System.Drawing.Size(582, 409)
        Me.tabRetrans.TabIndex = 3
        Me.tabRetrans.Text = "Retransmissão"
        Me.tabRetrans.UseVisualStyleBackColor = True
        '
        'gbTipoRetransmissao
        '
        Me.gbTipoRetransmissao.Controls.Add(Me.nUpDwnLLow)
        Me.gbTipoRetransmissao.Controls.Add(Me.nUpDwnLHigh)
        Me.gbTipoRetransmissao.Controls.Add(Me.lblTRLow)
        Me.gbTipoRetransmissao.Controls.Add(Me.lblTRHigh)
        Me.gbTipoRetransmissao.Controls.Add(Me.cmbTRReferencia)
        Me.gbTipoRetransmissao.Controls.Add(Me.cmbTRFaixa)
        Me.gbTipoRetransmissao.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao.Location = New System.Drawing.Point(6, 6)
        Me.gbTipoRetransmissao.Name = "gbTipoRetransmissao"
        Me.gbTipoRetransmissao.Size = New System.Drawing.Size(154, 190)
        Me.gbTipoRetransmissao.TabIndex = 15
        Me.gbTipoRetransmissao.TabStop = False
        Me.gbTipoRetransmissao.Text = "Tipo Retransmissão PV"
        '
        'nUpDwnLHigh
        '
        Me.nUpDwnLHigh.Location = New System.Drawing.Point(55, 116)
        Me.nUpDwnLHigh.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLHigh.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLHigh.Name = "nUpDwnLHigh"
        Me.nUpDwnLHigh.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLHigh.TabIndex = 9
        '
        'lblTRLow
        '
        Me.lblTRLow.AutoSize = True
        Me.lblTRLow.Location = New System.Drawing.Point(12, 150)
        Me.lblTRLow.Name = "lblTRLow"
        Me.lblTRLow.Size = New System.Drawing.Size(36, 13)
        Me.lblTRLow.TabIndex = 5
        Me.lblTRLow.Text = "L Low"
        '
        'lblTRHigh
        '
        Me.lblTRHigh.AutoSize = True
        Me.lblTRHigh.Location = New System.Drawing.Point(12, 118)
        Me.lblTRHigh.Name = "lblTRHigh"
        Me.lblTRHigh.Size = New System.Drawing.Size(38, 13)
        Me.lblTRHigh.TabIndex = 4
        Me.lblTRHigh.Text = "L High"
        '
        'cmbTRReferencia
        '
        Me.cmbTRReferencia.FormattingEnabled = True
        Me.cmbTRReferencia.Location = New System.Drawing.Point(15, 74)
        Me.cmbTRReferencia.Name = "cmbTRReferencia"
        Me.cmbTRReferencia.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRReferencia.TabIndex = 1
        '
        'cmbTRFaixa
        '
        Me.cmbTRFaixa.FormattingEnabled = True
        Me.cmbTRFaixa.Location = New System.Drawing.Point(15, 34)
        Me.cmbTRFaixa.Name = "cmbTRFaixa"
        Me.cmbTRFaixa.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRFaixa.TabIndex = 0
        '
        'tabTextoDisplay
        '
        Me.tabTextoDisplay.Controls.Add(Me.gbTextoIndicativo)
        Me.tabTextoDisplay.Location = New System.Drawing.Point(4, 22)
        Me.tabTextoDisplay.Name = "tabTextoDisplay"
        Me.tabTextoDisplay.Size = New System.Drawing.Size(582, 409)
        Me.tabTextoDisplay.TabIndex = 6
        Me.tabTextoDisplay.Text = "Texto Display"
        Me.tabTextoDisplay.UseVisualStyleBackColor = True
        '
        'gbTextoIndicativo
        '
        Me.gbTextoIndicativo.Controls.Add(Me.txtTextoDisplay)
        Me.gbTextoIndicativo.Location = New System.Drawing.Point(25, 17)
        Me.gbTextoIndicativo.Name = "gbTextoIndicativo"
        Me.gbTextoIndicativo.Size = New System.Drawing.Size(186, 142)
        Me.gbTextoIndicativo.TabIndex = 0
        Me.gbTextoIndicativo.TabStop = False
        Me.gbTextoIndicativo.Text = "Texto Indicativo Display"
        '
        'txtTextoDisplay
        '
        Me.txtTextoDisplay.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTextoDisplay.Location = New System.Drawing.Point(26, 59)
        Me.txtTextoDisplay.MaxLength = 5
        Me.txtTextoDisplay.Name = "txtTextoDisplay"
        Me.txtTextoDisplay.Size = New System.Drawing.Size(93, 20)
        Me.txtTextoDisplay.TabIndex = 0
        '
        'tabSQR
        '
        Me.tabSQR.Controls.Add(Me.gbSQL_Limites)
        Me.tabSQR.Controls.Add(Me.gbSQR_Fator)
        Me.tabSQR.Controls.Add(Me.gbSQR_Habilita)
        Me.tabSQR.Location = New System.Drawing.Point(4, 22)
        Me.tabSQR.Name = "tabSQR"
        Me.tabSQR.Size = New System.Drawing.Size(582, 409)
        Me.tabSQR.TabIndex = 7
        Me.tabSQR.Text = "Raíz Quadrada"
        Me.tabSQR.UseVisualStyleBackColor = True
        '
        'gbSQL_Limites
        '
        Me.gbSQL_Limites.Controls.Add(Me.Label2)
        Me.gbSQL_Limites.Controls.Add(Me.nUDLimiteLow)
        Me.gbSQL_Limites.Controls.Add(Me.Label1)
        Me.gbSQL_Limites.Controls.Add(Me.nUDLimiteHi)
        Me.gbSQL_Limites.Location = New System.Drawing.Point(18, 95)
        Me.gbSQL_Limites.Name = "gbSQL_Limites"
        Me.gbSQL_Limites.Size = New System.Drawing.Size(258, 101)
        Me.gbSQL_Limites.TabIndex = 2
        Me.gbSQL_Limites.TabStop = False
        Me.gbSQL_Limites.Text = "Fator Multiplicativo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Limite Low"
        '
        'nUDLimiteLow
        '
        Me.nUDLimiteLow.Location = New System.Drawing.Point(103, 58)
        Me.nUDLimiteLow.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDLimiteLow.Name = "nUDLimiteLow"
        Me.nUDLimiteLow.Size = New System.Drawing.Size(91, 20)
        Me.nUDLimiteLow.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Limite High"
        '
        'nUDLimiteHi
        '
        Me.nUDLimiteHi.Location = New System.Drawing.Point(103, 33)
        Me.nUDLimiteHi.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDLimiteHi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDLimiteHi.Name = "nUDLimiteHi"
        Me.nUDLimiteHi.Size = New System.Drawing.Size(91, 20)
        Me.nUDLimiteHi.TabIndex = 1
        Me.nUDLimiteHi.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'gbSQR_Fator
        '
        Me.gbSQR_Fator.Controls.Add(Me.nUD_SQR_Fator)
        Me.gbSQR_Fator.Location = New System.Drawing.Point(158, 15)
        Me.gbSQR_Fator.Name = "gbSQR_Fator"
        Me.gbSQR_Fator.Size = New System.Drawing.Size(118, 74)
        Me.gbSQR_Fator.TabIndex = 1
        Me.gbSQR_Fator.TabStop = False
        Me.gbSQR_Fator.Text = "Fator Multiplicativo"
        '
        'nUD_SQR_Fator
        '
        Me.nUD_SQR_Fator.Location = New System.Drawing.Point(14, 30)
        Me.nUD_SQR_Fator.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUD_SQR_Fator.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUD_SQR_Fator.Name = "nUD_SQR_Fator"
        Me.nUD_SQR_Fator.Size = New System.Drawing.Size(91, 20)
        Me.nUD_SQR_Fator.TabIndex = 1
        Me.nUD_SQR_Fator.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'gbSQR_Habilita
        '
        Me.gbSQR_Habilita.Controls.Add(Me.optSQR_Desabilita)
        Me.gbSQR_Habilita.Controls.Add(Me.optSQR_Habilita)
        Me.gbSQR_Habilita.Location = New System.Drawing.Point(18, 15)
        Me.gbSQR_Habilita.Name = "gbSQR_Habilita"
        Me.gbSQR_Habilita.Size = New System.Drawing.Size(134, 74)
        Me.gbSQR_Habilita.TabIndex = 0
        Me.gbSQR_Habilita.TabStop = False
        Me.gbSQR_Habilita.Text = "Habilita Raíz Quadrada"
        '
        'optSQR_Desabilita
        '
        Me.optSQR_Desabilita.AutoSize = True
        Me.optSQR_Desabilita.Location = New System.Drawing.Point(16, 42)
        Me.optSQR_Desabilita.Name = "optSQR_Desabilita"
        Me.optSQR_Desabilita.Size = New System.Drawing.Size(71, 17)
        Me.optSQR_Desabilita.TabIndex = 1
        Me.optSQR_Desabilita.TabStop = True
        Me.optSQR_Desabilita.Text = "Desabilita"
        Me.optSQR_Desabilita.UseVisualStyleBackColor = True
        '
        'optSQR_Habilita
        '
        Me.optSQR_Habilita.AutoSize = True
        Me.optSQR_Habilita.Location = New System.Drawing.Point(16, 19)
        Me.optSQR_Habilita.Name = "optSQR_Habilita"
        Me.optSQR_Habilita.Size = New System.Drawing.Size(60, 17)
        Me.optSQR_Habilita.TabIndex = 0
        Me.optSQR_Habilita.TabStop = True
        Me.optSQR_Habilita.Text = "Habilita"
        Me.optSQR_Habilita.UseVisualStyleBackColor = True
        '
        'cmdfechar
        '
        Me.cmdfechar.Location = New System.Drawing.Point(509, 457)
        Me.cmdfechar.Name = "cmdfechar"
        Me.cmdfechar.Size = New System.Drawing.Size(84, 23)
        Me.cmdfechar.TabIndex = 5
        Me.cmdfechar.Text = "Fechar"
        Me.cmdfechar.UseVisualStyleBackColor = True
        '
        'errProvTextoIndicativo
        '
        Me.errProvTextoIndicativo.ContainerControl = Me
        '
        'frmC200_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 496)
        Me.Controls.Add(Me.tabI200)
        Me.Controls.Add(Me.cmdfechar)
        Me.Name = "frmC200_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "C200 Configuração"
        CType(Me.nUpDwnLLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabI200.ResumeLayout(False)
        Me.tabEntrada.ResumeLayout(False)
        Me.panelConfigCanal.ResumeLayout(False)
        Me.gbTempUnidades.ResumeLayout(False)
        Me.gbTempUnidades.PerformLayout()
        Me.gbFiltro.ResumeLayout(False)
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInput.ResumeLayout(False)
        Me.fraInput.PerformLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoFreq.ResumeLayout(False)
        Me.gbFreqMax.ResumeLayout(False)
        Me.gbFreqMax.PerformLayout()
        CType(Me.nUDEntradaFreq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nUpDowSetPoint2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowTEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowTEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarmSaida.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgViewSaida, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRetrans.ResumeLayout(False)
        Me.gbTipoRetransmissao.ResumeLayout(False)
        Me.gbTipoRetransmissao.PerformLayout()
        CType(Me.nUpDwnLHigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTextoDisplay.ResumeLayout(False)
        Me.gbTextoIndicativo.ResumeLayout(False)
        Me.gbTextoIndicativo.PerformLayout()
        Me.tabSQR.ResumeLayout(False)
        Me.gbSQL_Limites.ResumeLayout(False)
        Me.gbSQL_Limites.PerformLayout()
        CType(Me.nUDLimiteLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDLimiteHi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSQR_Fator.ResumeLayout(False)
        CType(Me.nUD_SQR_Fator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSQR_Habilita.ResumeLayout(False)
        Me.gbSQR_Habilita.PerformLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nUpDwnLLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabI200 As System.Windows.Forms.TabControl
    Friend WithEvents tabEntrada As System.Windows.Forms.TabPage
    Friend WithEvents panelConfigCanal As System.Windows.Forms.Panel
    Friend WithEvents gbFiltro As System.Windows.Forms.GroupBox
    Friend WithEvents nUDFiltroEntrada As System.Windows.Forms.NumericUpDown
    Public WithEvents fraInput As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDowIndMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowIndMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIndicacaoMin As System.Windows.Forms.Label
    Friend WithEvents lblIndicMax As System.Windows.Forms.Label
    Public WithEvents cmbPontoDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents lblPontoDecimal As System.Windows.Forms.Label
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents nUpDowOffSet As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTipoSensor As System.Windows.Forms.Label
    Public WithEvents cmbTipoSensor As System.Windows.Forms.ComboBox
    Friend WithEvents gbTipoFreq As System.Windows.Forms.GroupBox
    Friend WithEvents gbFreqMax As System.Windows.Forms.GroupBox
    Friend WithEvents nUDEntradaFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHz As System.Windows.Forms.Label
    Friend WithEvents gbAlarme2 As System.Windows.Forms.GroupBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents nUpDowSetPoint2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSetPoint2 As System.Windows.Forms.Label
    Friend WithEvents nUpDowTEspera2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTempoEspera2 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHisterese2 As System.Windows.Forms.Label
    Public WithEvents cmbAlarme2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCondAlarme2 As System.Windows.Forms.Label
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Public WithEvents picAlarm As System.Windows.Forms.Panel
    Friend WithEvents nUpDowSetPoint1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSetPoint1 As System.Windows.Forms.Label
    Friend WithEvents nUpDowTEspera1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTempoEspera1 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHisterese1 As System.Windows.Forms.Label
    Public WithEvents cmbAlarme1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCondAlarme1 As System.Windows.Forms.Label
    Friend WithEvents tabAlarmSaida As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgViewSaida As System.Windows.Forms.DataGridView
    Friend WithEvents Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Alarme_1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Alarme_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents tabRetrans As System.Windows.Forms.TabPage
    Friend WithEvents gbTipoRetransmissao As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDwnLHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTRLow As System.Windows.Forms.Label
    Friend WithEvents lblTRHigh As System.Windows.Forms.Label
    Friend WithEvents cmbTRReferencia As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTRFaixa As System.Windows.Forms.ComboBox
    Friend WithEvents cmdfechar As System.Windows.Forms.Button
    Friend WithEvents tabTextoDisplay As System.Windows.Forms.TabPage
    Friend WithEvents gbTextoIndicativo As System.Windows.Forms.GroupBox
    Friend WithEvents errProvTextoIndicativo As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtTextoDisplay As System.Windows.Forms.TextBox
    Friend WithEvents tabSQR As System.Windows.Forms.TabPage
    Friend WithEvents gbSQR_Habilita As System.Windows.Forms.GroupBox
    Friend WithEvents optSQR_Desabilita As System.Windows.Forms.RadioButton
    Friend WithEvents optSQR_Habilita As System.Windows.Forms.RadioButton
    Friend WithEvents gbSQR_Fator As System.Windows.Forms.GroupBox
    Friend WithEvents nUD_SQR_Fator As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbSQL_Limites As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nUDLimiteLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nUDLimiteHi As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbTempUnidades As System.Windows.Forms.GroupBox
    Friend WithEvents optTempF As System.Windows.Forms.RadioButton
    Friend WithEvents optTempC As System.Windows.Forms.RadioButton
End Class
