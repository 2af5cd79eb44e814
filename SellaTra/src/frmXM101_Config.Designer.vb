<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXM101_Config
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabXm101 = New System.Windows.Forms.TabControl()
        Me.tabEntrada = New System.Windows.Forms.TabPage()
        Me.panelConfigCanal = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.nUDFiltroEntrada = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fraInput = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin = New System.Windows.Forms.NumericUpDown()
        Me.lblIndicacaoMin = New System.Windows.Forms.Label()
        Me.lblIndicMax = New System.Windows.Forms.Label()
        Me.nUpDowIndMax = New System.Windows.Forms.NumericUpDown()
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nUpDwnLLowS2 = New System.Windows.Forms.NumericUpDown()
        Me.nUpDwnLHighS2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbTRReferenciaS2 = New System.Windows.Forms.ComboBox()
        Me.cmbTRFaixaS2 = New System.Windows.Forms.ComboBox()
        Me.gbTipoRetransmissaoC1 = New System.Windows.Forms.GroupBox()
        Me.nUpDwnLLowS1 = New System.Windows.Forms.NumericUpDown()
        Me.nUpDwnLHighS1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTRLow = New System.Windows.Forms.Label()
        Me.lblTRHigh = New System.Windows.Forms.Label()
        Me.cmbTRReferenciaS1 = New System.Windows.Forms.ComboBox()
        Me.cmbTRFaixaS1 = New System.Windows.Forms.ComboBox()
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.chkHabilitaLin = New System.Windows.Forms.CheckBox()
        Me.ColMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColParam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabXm101.SuspendLayout()
        Me.tabEntrada.SuspendLayout()
        Me.panelConfigCanal.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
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
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUpDwnLLowS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnLHighS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoRetransmissaoC1.SuspendLayout()
        CType(Me.nUpDwnLLowS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnLHighS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabXm101
        '
        Me.tabXm101.Controls.Add(Me.tabEntrada)
        Me.tabXm101.Controls.Add(Me.tabAlarmSaida)
        Me.tabXm101.Controls.Add(Me.tabRetrans)
        Me.tabXm101.Location = New System.Drawing.Point(2, 3)
        Me.tabXm101.Name = "tabXm101"
        Me.tabXm101.SelectedIndex = 0
        Me.tabXm101.Size = New System.Drawing.Size(505, 435)
        Me.tabXm101.TabIndex = 0
        '
        'tabEntrada
        '
        Me.tabEntrada.Controls.Add(Me.panelConfigCanal)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 22)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntrada.Size = New System.Drawing.Size(497, 409)
        Me.tabEntrada.TabIndex = 0
        Me.tabEntrada.Text = "Config Entrada"
        Me.tabEntrada.UseVisualStyleBackColor = True
        '
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.Color.White
        Me.panelConfigCanal.Controls.Add(Me.GroupBox4)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Controls.Add(Me.gbTipoFreq)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme2)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme1)
        Me.panelConfigCanal.Location = New System.Drawing.Point(21, 6)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(440, 378)
        Me.panelConfigCanal.TabIndex = 38
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nUDFiltroEntrada)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox4.Location = New System.Drawing.Point(229, 114)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(208, 79)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Filtro damping entrada"
        '
        'nUDFiltroEntrada
        '
        Me.nUDFiltroEntrada.Location = New System.Drawing.Point(28, 31)
        Me.nUDFiltroEntrada.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDFiltroEntrada.Name = "nUDFiltroEntrada"
        Me.nUDFiltroEntrada.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(127, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "segundos"
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.Color.White
        Me.fraInput.Controls.Add(Me.nUpDowIndMin)
        Me.fraInput.Controls.Add(Me.lblIndicacaoMin)
        Me.fraInput.Controls.Add(Me.lblIndicMax)
        Me.fraInput.Controls.Add(Me.nUpDowIndMax)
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
        Me.nUpDowIndMin.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowIndMin.TabIndex = 25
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
        'nUpDowIndMax
        '
        Me.nUpDowIndMax.Location = New System.Drawing.Point(90, 116)
        Me.nUpDowIndMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax.Name = "nUpDowIndMax"
        Me.nUpDowIndMax.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowIndMax.TabIndex = 24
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
        Me.lblTipoSensor.Size = New System.Drawing.Size(67, 13)
        Me.lblTipoSensor.TabIndex = 22
        Me.lblTipoSensor.Text = "Tipo Sensor:"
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
        Me.gbTipoFreq.Size = New System.Drawing.Size(203, 103)
        Me.gbTipoFreq.TabIndex = 16
        Me.gbTipoFreq.TabStop = False
        Me.gbTipoFreq.Text = "Entrada de Freqüência"
        '
        'gbFreqMax
        '
        Me.gbFreqMax.Controls.Add(Me.nUDEntradaFreq)
        Me.gbFreqMax.Controls.Add(Me.lblHz)
        Me.gbFreqMax.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbFreqMax.Location = New System.Drawing.Point(15, 17)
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
        Me.tabAlarmSaida.Size = New System.Drawing.Size(497, 409)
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
        Me.Alarme_1.Items.AddRange(New Object() {"Nenhum", "Rele 1"})
        Me.Alarme_1.Name = "Alarme_1"
        '
        'Alarme_2
        '
        Me.Alarme_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Alarme_2.HeaderText = "Alarme 2"
        Me.Alarme_2.Items.AddRange(New Object() {"Nenhum", "Rele 1"})
        Me.Alarme_2.Name = "Alarme_2"
        '
        'tabRetrans
        '
        Me.tabRetrans.Controls.Add(Me.GroupBox2)
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissaoC1)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 22)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRetrans.Size = New System.Drawing.Size(497, 409)
        Me.tabRetrans.TabIndex = 3
        Me.tabRetrans.Text = "Retransmissão"
        Me.tabRetrans.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nUpDwnLLowS2)
        Me.GroupBox2.Controls.Add(Me.nUpDwnLHighS2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmbTRReferenciaS2)
        Me.GroupBox2.Controls.Add(Me.cmbTRFaixaS2)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox2.Location = New System.Drawing.Point(202, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(154, 190)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Retransmissão Saída  2"
        '
        'nUpDwnLLowS2
        '
        Me.nUpDwnLLowS2.Location = New System.Drawing.Point(54, 148)
        Me.nUpDwnLLowS2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLLowS2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLLowS2.Name = "nUpDwnLLowS2"
        Me.nUpDwnLLowS2.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLLowS2.TabIndex = 10
        '
        'nUpDwnLHighS2
        '
        Me.nUpDwnLHighS2.Location = New System.Drawing.Point(55, 116)
        Me.nUpDwnLHighS2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLHighS2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLHighS2.Name = "nUpDwnLHighS2"
        Me.nUpDwnLHighS2.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLHighS2.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "L Low"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "L High"
        '
        'cmbTRReferenciaS2
        '
        Me.cmbTRReferenciaS2.FormattingEnabled = True
        Me.cmbTRReferenciaS2.Location = New System.Drawing.Point(15, 74)
        Me.cmbTRReferenciaS2.Name = "cmbTRReferenciaS2"
        Me.cmbTRReferenciaS2.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRReferenciaS2.TabIndex = 1
        '
        'cmbTRFaixaS2
        '
        Me.cmbTRFaixaS2.FormattingEnabled = True
        Me.cmbTRFaixaS2.Location = New System.Drawing.Point(15, 34)
        Me.cmbTRFaixaS2.Name = "cmbTRFaixaS2"
        Me.cmbTRFaixaS2.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRFaixaS2.TabIndex = 0
        '
        'gbTipoRetransmissaoC1
        '
        Me.gbTipoRetransmissaoC1.Controls.Add(Me.nUpDwnLLowS1)
        Me.gbTipoRetransmissaoC1.Controls.Add(Me.nUpDwnLHighS1)
        Me.gbTipoRetransmissaoC1.Controls.Add(Me.lblTRLow)
        Me.gbTipoRetransmissaoC1.Controls.Add(Me.lblTRHigh)
        Me.gbTipoRetransmissaoC1.Controls.Add(Me.cmbTRReferenciaS1)
        Me.gbTipoRetransmissaoC1.Controls.Add(Me.cmbTRFaixaS1)
        Me.gbTipoRetransmissaoC1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissaoC1.Location = New System.Drawing.Point(6, 6)
        Me.gbTipoRetransmissaoC1.Name = "gbTipoRetransmissaoC1"
        Me.gbTipoRetransmissaoC1.Size = New System.Drawing.Size(154, 190)
        Me.gbTipoRetransmissaoC1.TabIndex = 15
        Me.gbTipoRetransmissaoC1.TabStop = False
        Me.gbTipoRetransmissaoC1.Text = "Retransmissão Saída 1"
        '
        'nUpDwnLLowS1
        '
        Me.nUpDwnLLowS1.Location = New System.Drawing.Point(54, 148)
        Me.nUpDwnLLowS1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLLowS1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLLowS1.Name = "nUpDwnLLowS1"
        Me.nUpDwnLLowS1.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLLowS1.TabIndex = 10
        '
        'nUpDwnLHighS1
        '
        Me.nUpDwnLHighS1.Location = New System.Drawing.Point(55, 116)
        Me.nUpDwnLHighS1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLHighS1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLHighS1.Name = "nUpDwnLHighS1"
        Me.nUpDwnLHighS1.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLHighS1.TabIndex = 9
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
        'cmbTRReferenciaS1
        '
        Me.cmbTRReferenciaS1.FormattingEnabled = True
        Me.cmbTRReferenciaS1.Location = New System.Drawing.Point(15, 74)
        Me.cmbTRReferenciaS1.Name = "cmbTRReferenciaS1"
        Me.cmbTRReferenciaS1.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRReferenciaS1.TabIndex = 1
        '
        'cmbTRFaixaS1
        '
        Me.cmbTRFaixaS1.FormattingEnabled = True
        Me.cmbTRFaixaS1.Location = New System.Drawing.Point(15, 34)
        Me.cmbTRFaixaS1.Name = "cmbTRFaixaS1"
        Me.cmbTRFaixaS1.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRFaixaS1.TabIndex = 0
        '
        'cmdfechar
        '
        Me.cmdfechar.Location = New System.Drawing.Point(423, 455)
        Me.cmdfechar.Name = "cmdfechar"
        Me.cmdfechar.Size = New System.Drawing.Size(84, 23)
        Me.cmdfechar.TabIndex = 1
        Me.cmdfechar.Text = "Fechar"
        Me.cmdfechar.UseVisualStyleBackColor = True
        '
        'chkHabilitaLin
        '
        Me.chkHabilitaLin.AutoSize = True
        Me.chkHabilitaLin.Location = New System.Drawing.Point(9, 28)
        Me.chkHabilitaLin.Name = "chkHabilitaLin"
        Me.chkHabilitaLin.Size = New System.Drawing.Size(64, 17)
        Me.chkHabilitaLin.TabIndex = 0
        Me.chkHabilitaLin.Text = "Habilitar"
        Me.chkHabilitaLin.UseVisualStyleBackColor = True
        '
        'ColMax
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.ColMax.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColMax.HeaderText = "Max"
        Me.ColMax.Name = "ColMax"
        Me.ColMax.Width = 80
        '
        'ColMin
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.ColMin.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColMin.HeaderText = "Min"
        Me.ColMin.Name = "ColMin"
        Me.ColMin.Width = 80
        '
        'ColValor
        '
        Me.ColValor.HeaderText = "Valor"
        Me.ColValor.Name = "ColValor"
        Me.ColValor.Width = 80
        '
        'ColTipo
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.ColTipo.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColTipo.HeaderText = "Tipo"
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 70
        '
        'ColParam
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.ColParam.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColParam.HeaderText = "Parâmetros"
        Me.ColParam.Name = "ColParam"
        Me.ColParam.Width = 80
        '
        'frmXM101_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 490)
        Me.Controls.Add(Me.cmdfechar)
        Me.Controls.Add(Me.tabXm101)
        Me.Name = "frmXM101_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XM101"
        Me.tabXm101.ResumeLayout(False)
        Me.tabEntrada.ResumeLayout(False)
        Me.panelConfigCanal.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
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
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nUpDwnLLowS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnLHighS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoRetransmissaoC1.ResumeLayout(False)
        Me.gbTipoRetransmissaoC1.PerformLayout()
        CType(Me.nUpDwnLLowS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnLHighS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabXm101 As System.Windows.Forms.TabControl
    Friend WithEvents tabEntrada As System.Windows.Forms.TabPage
    Friend WithEvents tabAlarmSaida As System.Windows.Forms.TabPage
    Friend WithEvents panelConfigCanal As System.Windows.Forms.Panel
    Public WithEvents fraInput As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDowIndMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIndicacaoMin As System.Windows.Forms.Label
    Friend WithEvents lblIndicMax As System.Windows.Forms.Label
    Friend WithEvents nUpDowIndMax As System.Windows.Forms.NumericUpDown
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
    Friend WithEvents dgViewSaida As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Alarme_1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Alarme_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents cmdfechar As System.Windows.Forms.Button
    Friend WithEvents tabRetrans As System.Windows.Forms.TabPage
    Friend WithEvents gbTipoRetransmissaoC1 As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDwnLLowS1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDwnLHighS1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTRLow As System.Windows.Forms.Label
    Friend WithEvents lblTRHigh As System.Windows.Forms.Label
    Friend WithEvents cmbTRReferenciaS1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTRFaixaS1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDwnLLowS2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDwnLHighS2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTRReferenciaS2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTRFaixaS2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nUDFiltroEntrada As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkHabilitaLin As System.Windows.Forms.CheckBox
    Friend WithEvents ColMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColParam As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
