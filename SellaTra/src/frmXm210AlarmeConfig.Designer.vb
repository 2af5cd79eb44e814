<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXm210AlarmeConfig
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
        Me.panelAlarm = New System.Windows.Forms.Panel
        Me.gbSaida = New System.Windows.Forms.GroupBox
        Me.dgViewSaida = New System.Windows.Forms.DataGridView
        Me.Canal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Alarme_1 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Alarme_2 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.panelConfigCanal = New System.Windows.Forms.Panel
        Me.lblMark = New System.Windows.Forms.Label
        Me.fraInput = New System.Windows.Forms.GroupBox
        Me.nUpDowIndMin = New System.Windows.Forms.NumericUpDown
        Me.nUpDowOffSet = New System.Windows.Forms.NumericUpDown
        Me.lblIndicacaoMin = New System.Windows.Forms.Label
        Me.lblIndicMax = New System.Windows.Forms.Label
        Me.nUpDowIndMax = New System.Windows.Forms.NumericUpDown
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox
        Me.lblPontoDecimal = New System.Windows.Forms.Label
        Me.lblOffset = New System.Windows.Forms.Label
        Me.lblTipoSensor = New System.Windows.Forms.Label
        Me.cmbTipoSensor = New System.Windows.Forms.ComboBox
        Me.gbTipoFreq = New System.Windows.Forms.GroupBox
        Me.gbFreqMax = New System.Windows.Forms.GroupBox
        Me.nUDEntradaFreq = New System.Windows.Forms.NumericUpDown
        Me.lblHz = New System.Windows.Forms.Label
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.nUpDowSetPoint2 = New System.Windows.Forms.NumericUpDown
        Me.lblSetPoint2 = New System.Windows.Forms.Label
        Me.nUpDowTEspera2 = New System.Windows.Forms.NumericUpDown
        Me.lblTempoEspera2 = New System.Windows.Forms.Label
        Me.nUpDowHisterese2 = New System.Windows.Forms.NumericUpDown
        Me.lblHisterese2 = New System.Windows.Forms.Label
        Me.cmbAlarme2 = New System.Windows.Forms.ComboBox
        Me.lblCondAlarme2 = New System.Windows.Forms.Label
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.picAlarm = New System.Windows.Forms.Panel
        Me.nUpDowSetPoint1 = New System.Windows.Forms.NumericUpDown
        Me.lblSetPoint1 = New System.Windows.Forms.Label
        Me.nUpDowTEspera1 = New System.Windows.Forms.NumericUpDown
        Me.lblTempoEspera1 = New System.Windows.Forms.Label
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown
        Me.lblHisterese1 = New System.Windows.Forms.Label
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox
        Me.lblCondAlarme1 = New System.Windows.Forms.Label
        Me.gbBurnOut = New System.Windows.Forms.GroupBox
        Me.gbBurnOutUnico = New System.Windows.Forms.GroupBox
        Me.nBurnOutUnico = New System.Windows.Forms.NumericUpDown
        Me.panelAlarm.SuspendLayout()
        Me.gbSaida.SuspendLayout()
        CType(Me.dgViewSaida, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelConfigCanal.SuspendLayout()
        Me.fraInput.SuspendLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.gbBurnOut.SuspendLayout()
        Me.gbBurnOutUnico.SuspendLayout()
        CType(Me.nBurnOutUnico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelAlarm
        '
        Me.panelAlarm.Controls.Add(Me.gbSaida)
        Me.panelAlarm.Location = New System.Drawing.Point(598, 5)
        Me.panelAlarm.Name = "panelAlarm"
        Me.panelAlarm.Size = New System.Drawing.Size(442, 426)
        Me.panelAlarm.TabIndex = 38
        '
        'gbSaida
        '
        Me.gbSaida.Controls.Add(Me.dgViewSaida)
        Me.gbSaida.Location = New System.Drawing.Point(3, 6)
        Me.gbSaida.Name = "gbSaida"
        Me.gbSaida.Size = New System.Drawing.Size(419, 420)
        Me.gbSaida.TabIndex = 30
        Me.gbSaida.TabStop = False
        Me.gbSaida.Text = "Funções de Saída"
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
        Me.dgViewSaida.Size = New System.Drawing.Size(413, 401)
        Me.dgViewSaida.TabIndex = 0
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
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.SystemColors.Control
        Me.panelConfigCanal.Controls.Add(Me.gbBurnOut)
        Me.panelConfigCanal.Controls.Add(Me.lblMark)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Controls.Add(Me.gbTipoFreq)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme2)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme1)
        Me.panelConfigCanal.Location = New System.Drawing.Point(1, 2)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(440, 378)
        Me.panelConfigCanal.TabIndex = 37
        '
        'lblMark
        '
        Me.lblMark.AutoSize = True
        Me.lblMark.BackColor = System.Drawing.Color.Red
        Me.lblMark.Location = New System.Drawing.Point(2, 1)
        Me.lblMark.Name = "lblMark"
        Me.lblMark.Size = New System.Drawing.Size(31, 13)
        Me.lblMark.TabIndex = 33
        Me.lblMark.Text = "Mark"
        Me.lblMark.Visible = False
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.SystemColors.Control
        Me.fraInput.Controls.Add(Me.nUpDowIndMin)
        Me.fraInput.Controls.Add(Me.nUpDowOffSet)
        Me.fraInput.Controls.Add(Me.lblIndicacaoMin)
        Me.fraInput.Controls.Add(Me.lblIndicMax)
        Me.fraInput.Controls.Add(Me.nUpDowIndMax)
        Me.fraInput.Controls.Add(Me.cmbPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblOffset)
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
        Me.nUpDowIndMin.Location = New System.Drawing.Point(97, 139)
        Me.nUpDowIndMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin.Name = "nUpDowIndMin"
        Me.nUpDowIndMin.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowIndMin.TabIndex = 25
        '
        'nUpDowOffSet
        '
        Me.nUpDowOffSet.Location = New System.Drawing.Point(97, 87)
        Me.nUpDowOffSet.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet.Name = "nUpDowOffSet"
        Me.nUpDowOffSet.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOffSet.TabIndex = 30
        '
        'lblIndicacaoMin
        '
        Me.lblIndicacaoMin.AutoSize = True
        Me.lblIndicacaoMin.Location = New System.Drawing.Point(15, 141)
        Me.lblIndicacaoMin.Name = "lblIndicacaoMin"
        Me.lblIndicacaoMin.Size = New System.Drawing.Size(66, 13)
        Me.lblIndicacaoMin.TabIndex = 34
        Me.lblIndicacaoMin.Text = "Un Eng Min:"
        '
        'lblIndicMax
        '
        Me.lblIndicMax.AutoSize = True
        Me.lblIndicMax.Location = New System.Drawing.Point(15, 115)
        Me.lblIndicMax.Name = "lblIndicMax"
        Me.lblIndicMax.Size = New System.Drawing.Size(69, 13)
        Me.lblIndicMax.TabIndex = 33
        Me.lblIndicMax.Text = "Un Eng Max:"
        '
        'nUpDowIndMax
        '
        Me.nUpDowIndMax.Location = New System.Drawing.Point(97, 113)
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
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(97, 60)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(93, 21)
        Me.cmbPontoDecimal.TabIndex = 3
        '
        'lblPontoDecimal
        '
        Me.lblPontoDecimal.AutoSize = True
        Me.lblPontoDecimal.Location = New System.Drawing.Point(15, 64)
        Me.lblPontoDecimal.Name = "lblPontoDecimal"
        Me.lblPontoDecimal.Size = New System.Drawing.Size(79, 13)
        Me.lblPontoDecimal.TabIndex = 32
        Me.lblPontoDecimal.Text = "Ponto Decimal:"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(15, 89)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(38, 13)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Offset:"
        '
        'lblTipoSensor
        '
        Me.lblTipoSensor.AutoSize = True
        Me.lblTipoSensor.Location = New System.Drawing.Point(15, 36)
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
        Me.cmbTipoSensor.Location = New System.Drawing.Point(97, 33)
        Me.cmbTipoSensor.Name = "cmbTipoSensor"
        Me.cmbTipoSensor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor.TabIndex = 1
        '
        'gbTipoFreq
        '
        Me.gbTipoFreq.Controls.Add(Me.gbFreqMax)
        Me.gbTipoFreq.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoFreq.Location = New System.Drawing.Point(229, 3)
        Me.gbTipoFreq.Name = "gbTipoFreq"
        Me.gbTipoFreq.Size = New System.Drawing.Size(203, 91)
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
        Me.gbFreqMax.Size = New System.Drawing.Size(175, 63)
        Me.gbFreqMax.TabIndex = 0
        Me.gbFreqMax.TabStop = False
        Me.gbFreqMax.Text = "Freq Max Unidade Engenharia"
        '
        'nUDEntradaFreq
        '
        Me.nUDEntradaFreq.Location = New System.Drawing.Point(13, 27)
        Me.nUDEntradaFreq.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nUDEntradaFreq.Name = "nUDEntradaFreq"
        Me.nUDEntradaFreq.Size = New System.Drawing.Size(93, 20)
        Me.nUDEntradaFreq.TabIndex = 25
        '
        'lblHz
        '
        Me.lblHz.AutoSize = True
        Me.lblHz.Location = New System.Drawing.Point(112, 31)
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
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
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
        Me.picAlarm.BackColor = System.Drawing.SystemColors.Control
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
        'gbBurnOut
        '
        Me.gbBurnOut.Controls.Add(Me.gbBurnOutUnico)
        Me.gbBurnOut.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbBurnOut.Location = New System.Drawing.Point(229, 102)
        Me.gbBurnOut.Name = "gbBurnOut"
        Me.gbBurnOut.Size = New System.Drawing.Size(203, 91)
        Me.gbBurnOut.TabIndex = 34
        Me.gbBurnOut.TabStop = False
        Me.gbBurnOut.Text = "Burn Out para PT-100"
        '
        'gbBurnOutUnico
        '
        Me.gbBurnOutUnico.Controls.Add(Me.nBurnOutUnico)
        Me.gbBurnOutUnico.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbBurnOutUnico.Location = New System.Drawing.Point(15, 19)
        Me.gbBurnOutUnico.Name = "gbBurnOutUnico"
        Me.gbBurnOutUnico.Size = New System.Drawing.Size(175, 63)
        Me.gbBurnOutUnico.TabIndex = 0
        Me.gbBurnOutUnico.TabStop = False
        Me.gbBurnOutUnico.Text = "Burn Out para todos os Canais"
        '
        'nBurnOutUnico
        '
        Me.nBurnOutUnico.Location = New System.Drawing.Point(13, 28)
        Me.nBurnOutUnico.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nBurnOutUnico.Name = "nBurnOutUnico"
        Me.nBurnOutUnico.Size = New System.Drawing.Size(93, 20)
        Me.nBurnOutUnico.TabIndex = 25
        '
        'frmXm210AlarmeConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 389)
        Me.Controls.Add(Me.panelAlarm)
        Me.Controls.Add(Me.panelConfigCanal)
        Me.Name = "frmXm210AlarmeConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XM-210"
        Me.panelAlarm.ResumeLayout(False)
        Me.gbSaida.ResumeLayout(False)
        CType(Me.dgViewSaida, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelConfigCanal.ResumeLayout(False)
        Me.panelConfigCanal.PerformLayout()
        Me.fraInput.ResumeLayout(False)
        Me.fraInput.PerformLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.gbBurnOut.ResumeLayout(False)
        Me.gbBurnOutUnico.ResumeLayout(False)
        CType(Me.nBurnOutUnico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelAlarm As System.Windows.Forms.Panel
    Friend WithEvents gbSaida As System.Windows.Forms.GroupBox
    Friend WithEvents dgViewSaida As System.Windows.Forms.DataGridView
    Friend WithEvents panelConfigCanal As System.Windows.Forms.Panel
    Friend WithEvents lblMark As System.Windows.Forms.Label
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
    Friend WithEvents nUDEntradaFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Alarme_1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Alarme_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents gbBurnOut As System.Windows.Forms.GroupBox
    Friend WithEvents gbBurnOutUnico As System.Windows.Forms.GroupBox
    Friend WithEvents nBurnOutUnico As System.Windows.Forms.NumericUpDown

End Class
