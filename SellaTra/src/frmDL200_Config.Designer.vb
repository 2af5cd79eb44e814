<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDL200_Config
#Region "Código gerado pelo Windows Form Designer "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblR1EndFinal As System.Windows.Forms.Label
    Friend WithEvents nUDREndFinal As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblR1EndIni As System.Windows.Forms.Label
    Friend WithEvents nUDREndIni As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblR1Id As System.Windows.Forms.Label
    Friend WithEvents nUDRID As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblR1Intervalo As System.Windows.Forms.Label
    Friend WithEvents nUDRIntervalo As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbR1Data As System.Windows.Forms.GroupBox
    Friend WithEvents dtpRDataTermino As System.Windows.Forms.DateTimePicker
    Public WithEvents txtRNomeArquivo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpRTimeTermino As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbFuncao As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optFormEncript As System.Windows.Forms.RadioButton
    Friend WithEvents optFormNormal As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optFifoPararTermArq As System.Windows.Forms.RadioButton
    Friend WithEvents optFifoFilaCircular As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTamArq As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optAmostragem As System.Windows.Forms.RadioButton
    Friend WithEvents optMedia As System.Windows.Forms.RadioButton
    Friend WithEvents nUDQtdeMedia As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbMaxMin As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpRTimeInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRDataInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents cmdAgoraIni As System.Windows.Forms.Button
    Friend WithEvents cmdAgoraFin As System.Windows.Forms.Button
    Friend WithEvents lblEndFinal As System.Windows.Forms.Label
    Friend WithEvents lblEndIni As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim superToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim toolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblEndFinal = New System.Windows.Forms.Label
        Me.lblEndIni = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmdAgoraIni = New System.Windows.Forms.Button
        Me.dtpRTimeInicio = New System.Windows.Forms.DateTimePicker
        Me.dtpRDataInicio = New System.Windows.Forms.DateTimePicker
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbMaxMin = New System.Windows.Forms.ComboBox
        Me.optMedia = New System.Windows.Forms.RadioButton
        Me.nUDQtdeMedia = New System.Windows.Forms.NumericUpDown
        Me.optAmostragem = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTamArq = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optFifoPararTermArq = New System.Windows.Forms.RadioButton
        Me.optFifoFilaCircular = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optFormEncript = New System.Windows.Forms.RadioButton
        Me.optFormNormal = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbFuncao = New System.Windows.Forms.ComboBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtRNomeArquivo = New System.Windows.Forms.TextBox
        Me.gbR1Data = New System.Windows.Forms.GroupBox
        Me.cmdAgoraFin = New System.Windows.Forms.Button
        Me.dtpRTimeTermino = New System.Windows.Forms.DateTimePicker
        Me.dtpRDataTermino = New System.Windows.Forms.DateTimePicker
        Me.lblR1Id = New System.Windows.Forms.Label
        Me.lblR1Intervalo = New System.Windows.Forms.Label
        Me.nUDRID = New System.Windows.Forms.NumericUpDown
        Me.nUDRIntervalo = New System.Windows.Forms.NumericUpDown
        Me.nUDREndIni = New System.Windows.Forms.NumericUpDown
        Me.lblR1EndFinal = New System.Windows.Forms.Label
        Me.lblR1EndIni = New System.Windows.Forms.Label
        Me.nUDREndFinal = New System.Windows.Forms.NumericUpDown
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nUDQtdeMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.gbR1Data.SuspendLayout()
        CType(Me.nUDRID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDRIntervalo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDREndIni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDREndFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(105, 100)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(131, 20)
        Me.TextBox1.TabIndex = 26
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Location = New System.Drawing.Point(105, 60)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(136, 21)
        Me.ComboBox1.TabIndex = 24
        Me.ComboBox1.Text = "cmbParidade"
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(105, 25)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(136, 21)
        Me.ComboBox2.TabIndex = 22
        Me.ComboBox2.Text = "19200"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(61, 21)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Time Out:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(51, 16)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Parity:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(20, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(66, 26)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Baud Rate:"
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(105, 100)
        Me.TextBox3.MaxLength = 0
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3.Size = New System.Drawing.Size(131, 20)
        Me.TextBox3.TabIndex = 26
        '
        'ComboBox5
        '
        Me.ComboBox5.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox5.Location = New System.Drawing.Point(105, 60)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox5.Size = New System.Drawing.Size(136, 21)
        Me.ComboBox5.TabIndex = 24
        Me.ComboBox5.Text = "cmbParidade"
        '
        'ComboBox6
        '
        Me.ComboBox6.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox6.Location = New System.Drawing.Point(105, 25)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox6.Size = New System.Drawing.Size(136, 21)
        Me.ComboBox6.TabIndex = 22
        Me.ComboBox6.Text = "19200"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(20, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(61, 21)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Time Out:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(20, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(51, 16)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Parity:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(20, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(66, 26)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Baud Rate:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblEndFinal)
        Me.GroupBox1.Controls.Add(Me.lblEndIni)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtTamArq)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbFuncao)
        Me.GroupBox1.Controls.Add(Me.GroupBox8)
        Me.GroupBox1.Controls.Add(Me.gbR1Data)
        Me.GroupBox1.Controls.Add(Me.lblR1Id)
        Me.GroupBox1.Controls.Add(Me.lblR1Intervalo)
        Me.GroupBox1.Controls.Add(Me.nUDRID)
        Me.GroupBox1.Controls.Add(Me.nUDRIntervalo)
        Me.GroupBox1.Controls.Add(Me.nUDREndIni)
        Me.GroupBox1.Controls.Add(Me.lblR1EndFinal)
        Me.GroupBox1.Controls.Add(Me.lblR1EndIni)
        Me.GroupBox1.Controls.Add(Me.nUDREndFinal)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(401, 541)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        '
        'lblEndFinal
        '
        Me.lblEndFinal.AutoSize = True
        Me.lblEndFinal.Location = New System.Drawing.Point(203, 114)
        Me.lblEndFinal.Name = "lblEndFinal"
        Me.lblEndFinal.Size = New System.Drawing.Size(37, 13)
        Me.lblEndFinal.TabIndex = 52
        Me.lblEndFinal.Text = "40001"
        '
        'lblEndIni
        '
        Me.lblEndIni.AutoSize = True
        Me.lblEndIni.Location = New System.Drawing.Point(203, 85)
        Me.lblEndIni.Name = "lblEndIni"
        Me.lblEndIni.Size = New System.Drawing.Size(37, 13)
        Me.lblEndIni.TabIndex = 51
        Me.lblEndIni.Text = "40001"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdAgoraIni)
        Me.GroupBox5.Controls.Add(Me.dtpRTimeInicio)
        Me.GroupBox5.Controls.Add(Me.dtpRDataInicio)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 342)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(361, 64)
        Me.GroupBox5.TabIndex = 50
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Data/hora Início:"
        '
        'cmdAgoraIni
        '
        Me.cmdAgoraIni.Location = New System.Drawing.Point(279, 25)
        Me.cmdAgoraIni.Name = "cmdAgoraIni"
        Me.cmdAgoraIni.Size = New System.Drawing.Size(56, 23)
        Me.cmdAgoraIni.TabIndex = 76
        Me.cmdAgoraIni.Text = "Agora"
        Me.cmdAgoraIni.UseVisualStyleBackColor = True
        '
        'dtpRTimeInicio
        '
        Me.dtpRTimeInicio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpRTimeInicio.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpRTimeInicio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dtpRTimeInicio.Location = New System.Drawing.Point(194, 28)
        Me.dtpRTimeInicio.Name = "dtpRTimeInicio"
        Me.dtpRTimeInicio.ShowUpDown = True
        Me.dtpRTimeInicio.Size = New System.Drawing.Size(78, 20)
        Me.dtpRTimeInicio.TabIndex = 75
        '
        'dtpRDataInicio
        '
        Me.dtpRDataInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRDataInicio.Location = New System.Drawing.Point(17, 28)
        Me.dtpRDataInicio.Name = "dtpRDataInicio"
        Me.dtpRDataInicio.Size = New System.Drawing.Size(171, 20)
        Me.dtpRDataInicio.TabIndex = 39
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbMaxMin)
        Me.GroupBox4.Controls.Add(Me.optMedia)
        Me.GroupBox4.Controls.Add(Me.nUDQtdeMedia)
        Me.GroupBox4.Controls.Add(Me.optAmostragem)
        Me.GroupBox4.Location = New System.Drawing.Point(20, 265)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(361, 71)
        Me.GroupBox4.TabIndex = 49
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Estatística"
        '
        'cmbMaxMin
        '
        Me.cmbMaxMin.FormattingEnabled = True
        Me.cmbMaxMin.Items.AddRange(New Object() {"Nenhum", "Máximo/Mínimo"})
        Me.cmbMaxMin.Location = New System.Drawing.Point(186, 17)
        Me.cmbMaxMin.Name = "cmbMaxMin"
        Me.cmbMaxMin.Size = New System.Drawing.Size(146, 21)
        Me.cmbMaxMin.TabIndex = 51
        '
        'optMedia
        '
        Me.optMedia.AutoSize = True
        Me.optMedia.Location = New System.Drawing.Point(17, 19)
        Me.optMedia.Name = "optMedia"
        Me.optMedia.Size = New System.Drawing.Size(54, 17)
        Me.optMedia.TabIndex = 0
        Me.optMedia.TabStop = True
        Me.optMedia.Text = "Média"
        Me.optMedia.UseVisualStyleBackColor = True
        '
        'nUDQtdeMedia
        '
        Me.nUDQtdeMedia.Location = New System.Drawing.Point(86, 17)
        Me.nUDQtdeMedia.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nUDQtdeMedia.Name = "nUDQtdeMedia"
        Me.nUDQtdeMedia.Size = New System.Drawing.Size(62, 20)
        Me.nUDQtdeMedia.TabIndex = 50
        Me.nUDQtdeMedia.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'optAmostragem
        '
        Me.optAmostragem.AutoSize = True
        Me.optAmostragem.Location = New System.Drawing.Point(17, 43)
        Me.optAmostragem.Name = "optAmostragem"
        Me.optAmostragem.Size = New System.Drawing.Size(83, 17)
        Me.optAmostragem.TabIndex = 1
        Me.optAmostragem.TabStop = True
        Me.optAmostragem.Text = "Amostragem"
        Me.optAmostragem.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(188, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 13)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Kbytes/hora (Estimativa)"
        '
        'txtTamArq
        '
        Me.txtTamArq.Location = New System.Drawing.Point(120, 169)
        Me.txtTamArq.Name = "txtTamArq"
        Me.txtTamArq.ReadOnly = True
        Me.txtTamArq.Size = New System.Drawing.Size(62, 20)
        Me.txtTamArq.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Tamanho arquivo:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optFifoPararTermArq)
        Me.GroupBox3.Controls.Add(Me.optFifoFilaCircular)
        Me.GroupBox3.Location = New System.Drawing.Point(206, 195)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(175, 64)
        Me.GroupBox3.TabIndex = 45
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Gravação FIFO"
        Me.GroupBox3.Visible = False
        '
        'optFifoPararTermArq
        '
        Me.optFifoPararTermArq.AutoSize = True
        Me.optFifoPararTermArq.Location = New System.Drawing.Point(20, 41)
        Me.optFifoPararTermArq.Name = "optFifoPararTermArq"
        Me.optFifoPararTermArq.Size = New System.Drawing.Size(104, 17)
        Me.optFifoPararTermArq.TabIndex = 1
        Me.optFifoPararTermArq.TabStop = True
        Me.optFifoPararTermArq.Text = "Parar fim arquivo"
        Me.optFifoPararTermArq.UseVisualStyleBackColor = True
        '
        'optFifoFilaCircular
        '
        Me.optFifoFilaCircular.AutoSize = True
        Me.optFifoFilaCircular.Location = New System.Drawing.Point(20, 17)
        Me.optFifoFilaCircular.Name = "optFifoFilaCircular"
        Me.optFifoFilaCircular.Size = New System.Drawing.Size(78, 17)
        Me.optFifoFilaCircular.TabIndex = 0
        Me.optFifoFilaCircular.TabStop = True
        Me.optFifoFilaCircular.Text = "Fila circular"
        Me.optFifoFilaCircular.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optFormEncript)
        Me.GroupBox2.Controls.Add(Me.optFormNormal)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 195)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(162, 64)
        Me.GroupBox2.TabIndex = 44
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Formatação"
        '
        'optFormEncript
        '
        Me.optFormEncript.AutoSize = True
        Me.optFormEncript.Location = New System.Drawing.Point(20, 41)
        Me.optFormEncript.Name = "optFormEncript"
        Me.optFormEncript.Size = New System.Drawing.Size(76, 17)
        Me.optFormEncript.TabIndex = 1
        Me.optFormEncript.TabStop = True
        Me.optFormEncript.Text = "Encriptado"
        Me.optFormEncript.UseVisualStyleBackColor = True
        '
        'optFormNormal
        '
        Me.optFormNormal.AutoSize = True
        Me.optFormNormal.Location = New System.Drawing.Point(20, 17)
        Me.optFormNormal.Name = "optFormNormal"
        Me.optFormNormal.Size = New System.Drawing.Size(58, 17)
        Me.optFormNormal.TabIndex = 0
        Me.optFormNormal.TabStop = True
        Me.optFormNormal.Text = "Normal"
        Me.optFormNormal.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Função:"
        '
        'cmbFuncao
        '
        Me.cmbFuncao.FormattingEnabled = True
        Me.cmbFuncao.Items.AddRange(New Object() {"01 Read Coil", "02 Read Discrete Inputs", "03 Read Holding Registers", "04 Read Input Registers"})
        Me.cmbFuncao.Location = New System.Drawing.Point(120, 56)
        Me.cmbFuncao.Name = "cmbFuncao"
        Me.cmbFuncao.Size = New System.Drawing.Size(161, 21)
        Me.cmbFuncao.TabIndex = 42
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtRNomeArquivo)
        Me.GroupBox8.Location = New System.Drawing.Point(20, 482)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(361, 48)
        Me.GroupBox8.TabIndex = 41
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Nome do Arquivo (.txt) (7 char)"
        '
        'txtRNomeArquivo
        '
        Me.txtRNomeArquivo.AcceptsReturn = True
        Me.txtRNomeArquivo.BackColor = System.Drawing.SystemColors.Window
        Me.txtRNomeArquivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRNomeArquivo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRNomeArquivo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRNomeArquivo.Location = New System.Drawing.Point(17, 19)
        Me.txtRNomeArquivo.MaxLength = 7
        Me.txtRNomeArquivo.Name = "txtRNomeArquivo"
        Me.txtRNomeArquivo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRNomeArquivo.Size = New System.Drawing.Size(318, 20)
        toolTipTitleItem3.Text = "Arquivos"
        toolTipItem5.LeftIndent = 6
        toolTipItem5.Text = "Digitar no máximo 7 caracteres sem a extensão (.txt)"
        superToolTip3.Items.Add(toolTipTitleItem3)
        superToolTip3.Items.Add(toolTipItem5)
        Me.ToolTipController1.SetSuperTip(Me.txtRNomeArquivo, superToolTip3)
        Me.txtRNomeArquivo.TabIndex = 42
        '
        'gbR1Data
        '
        Me.gbR1Data.Controls.Add(Me.cmdAgoraFin)
        Me.gbR1Data.Controls.Add(Me.dtpRTimeTermino)
        Me.gbR1Data.Controls.Add(Me.dtpRDataTermino)
        Me.gbR1Data.Location = New System.Drawing.Point(20, 412)
        Me.gbR1Data.Name = "gbR1Data"
        Me.gbR1Data.Size = New System.Drawing.Size(361, 64)
        Me.gbR1Data.TabIndex = 40
        Me.gbR1Data.TabStop = False
        Me.gbR1Data.Text = "Data/hora término:"
        '
        'cmdAgoraFin
        '
        Me.cmdAgoraFin.Location = New System.Drawing.Point(279, 25)
        Me.cmdAgoraFin.Name = "cmdAgoraFin"
        Me.cmdAgoraFin.Size = New System.Drawing.Size(56, 23)
        Me.cmdAgoraFin.TabIndex = 77
        Me.cmdAgoraFin.Text = "Agora"
        Me.cmdAgoraFin.UseVisualStyleBackColor = True
        '
        'dtpRTimeTermino
        '
        Me.dtpRTimeTermino.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpRTimeTermino.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpRTimeTermino.Location = New System.Drawing.Point(194, 28)
        Me.dtpRTimeTermino.Name = "dtpRTimeTermino"
        Me.dtpRTimeTermino.ShowUpDown = True
        Me.dtpRTimeTermino.Size = New System.Drawing.Size(78, 20)
        Me.dtpRTimeTermino.TabIndex = 75
        '
        'dtpRDataTermino
        '
        Me.dtpRDataTermino.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRDataTermino.Location = New System.Drawing.Point(17, 28)
        Me.dtpRDataTermino.Name = "dtpRDataTermino"
        Me.dtpRDataTermino.Size = New System.Drawing.Size(171, 20)
        Me.dtpRDataTermino.TabIndex = 39
        '
        'lblR1Id
        '
        Me.lblR1Id.AutoSize = True
        Me.lblR1Id.Location = New System.Drawing.Point(17, 28)
        Me.lblR1Id.Name = "lblR1Id"
        Me.lblR1Id.Size = New System.Drawing.Size(21, 13)
        Me.lblR1Id.TabIndex = 31
        Me.lblR1Id.Text = "ID:"
        '
        'lblR1Intervalo
        '
        Me.lblR1Intervalo.AutoSize = True
        Me.lblR1Intervalo.Location = New System.Drawing.Point(17, 142)
        Me.lblR1Intervalo.Name = "lblR1Intervalo"
        Me.lblR1Intervalo.Size = New System.Drawing.Size(65, 13)
        Me.lblR1Intervalo.TabIndex = 37
        Me.lblR1Intervalo.Text = "Intervalo (s):"
        '
        'nUDRID
        '
        Me.nUDRID.Location = New System.Drawing.Point(120, 26)
        Me.nUDRID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDRID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDRID.Name = "nUDRID"
        Me.nUDRID.Size = New System.Drawing.Size(62, 20)
        Me.nUDRID.TabIndex = 30
        Me.nUDRID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUDRIntervalo
        '
        Me.nUDRIntervalo.Location = New System.Drawing.Point(120, 140)
        Me.nUDRIntervalo.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nUDRIntervalo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDRIntervalo.Name = "nUDRIntervalo"
        Me.nUDRIntervalo.Size = New System.Drawing.Size(62, 20)
        Me.nUDRIntervalo.TabIndex = 36
        Me.nUDRIntervalo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUDREndIni
        '
        Me.nUDREndIni.Location = New System.Drawing.Point(120, 83)
        Me.nUDREndIni.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nUDREndIni.Name = "nUDREndIni"
        Me.nUDREndIni.Size = New System.Drawing.Size(62, 20)
        Me.nUDREndIni.TabIndex = 32
        '
        'lblR1EndFinal
        '
        Me.lblR1EndFinal.AutoSize = True
        Me.lblR1EndFinal.Location = New System.Drawing.Point(17, 114)
        Me.lblR1EndFinal.Name = "lblR1EndFinal"
        Me.lblR1EndFinal.Size = New System.Drawing.Size(81, 13)
        Me.lblR1EndFinal.TabIndex = 35
        Me.lblR1EndFinal.Text = "Endereço Final:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblR1EndIni
        '
        Me.lblR1EndIni.AutoSize = True
        Me.lblR1EndIni.Location = New System.Drawing.Point(17, 85)
        Me.lblR1EndIni.Name = "lblR1EndIni"
        Me.lblR1EndIni.Size = New System.Drawing.Size(86, 13)
        Me.lblR1EndIni.TabIndex = 33
        Me.lblR1EndIni.Text = "Endereço Inicial:"
        '
        'nUDREndFinal
        '
        Me.nUDREndFinal.Location = New System.Drawing.Point(120, 112)
        Me.nUDREndFinal.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nUDREndFinal.Name = "nUDREndFinal"
        Me.nUDREndFinal.Size = New System.Drawing.Size(62, 20)
        Me.nUDREndFinal.TabIndex = 34
        '
        'frmDL200_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(422, 564)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmDL200_Config"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LANNETOR Data Logger"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nUDQtdeMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.gbR1Data.ResumeLayout(False)
        CType(Me.nUDRID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDRIntervalo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDREndIni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDREndFinal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
