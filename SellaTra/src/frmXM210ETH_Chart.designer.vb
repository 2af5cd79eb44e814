Partial Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtpDataInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTimeInicial As System.Windows.Forms.Label
    Friend WithEvents lblTimeFinal As System.Windows.Forms.Label
    Friend WithEvents lblDuracao As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
    Friend WithEvents optDias As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras As System.Windows.Forms.RadioButton
    Friend WithEvents optMinutos As System.Windows.Forms.RadioButton
    Friend WithEvents nUDMinutos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDHoras As System.Windows.Forms.NumericUpDown
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents chkShowScale As System.Windows.Forms.CheckBox
    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents NGroupBox1 As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents MouseMoveCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseUpCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseDownCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents VerticalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents HorizontalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents CursorPen As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents ResetAxesButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdSaveChart As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents gbTemAmb As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTempAmb As System.Windows.Forms.TextBox
    Friend WithEvents chkTempAmb As System.Windows.Forms.CheckBox
    Friend WithEvents gbSelectChannel As System.Windows.Forms.GroupBox
    Friend WithEvents lblUnit_12 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_16 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_15 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_14 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_13 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_11 As System.Windows.Forms.Label
    Friend WithEvents txtCanal_16 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_15 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_14 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_13 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_12 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_11 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal_16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_11 As System.Windows.Forms.CheckBox
    Friend WithEvents lblUnit_4 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_10 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_9 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_8 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_7 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_6 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_5 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_3 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_2 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_1 As System.Windows.Forms.Label
    Friend WithEvents txtCanal_10 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_9 As System.Windows.Forms.TextBox

    'Laid out like frmXM112_Chart: chart at left, time range and buttons below, channel values and chart tools at right.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chartControl = New Nevron.Chart.WinForm.NChartControl With {.Name = "chartControl", .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .AutoRefresh = False, .BackColor = SystemColors.Control, .Location = New Point(4, 3), .Size = New Size(700, 435), .TabIndex = 0, .Text = "NChartControl1"}
        Me.lblTimeInicial = New Label With {.Name = "lblTimeInicial", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .AutoSize = True, .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold), .Location = New Point(7, 450), .Text = "10:24:02"}
        Me.lblTimeFinal = New Label With {.Name = "lblTimeFinal", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .AutoSize = True, .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold), .Location = New Point(647, 450), .Text = "10:34:02"}
        Me.optMinutos = New RadioButton With {.Name = "optMinutos", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .AutoSize = True, .Checked = True, .Location = New Point(11, 482), .TabIndex = 1, .Text = "Minutos"}
        Me.optHoras = New RadioButton With {.Name = "optHoras", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .AutoSize = True, .Location = New Point(11, 510), .TabIndex = 2, .Text = "Horas"}
        Me.optDias = New RadioButton With {.Name = "optDias", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .AutoSize = True, .Location = New Point(11, 540), .TabIndex = 3, .Text = "Dias"}
        Me.nUDMinutos = New NumericUpDown With {.Name = "nUDMinutos", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .Location = New Point(89, 484), .Minimum = 0, .Size = New Size(104, 20), .TabIndex = 4, .Value = 3}
        Me.nUDHoras = New NumericUpDown With {.Name = "nUDHoras", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .Location = New Point(89, 511), .Minimum = 1, .Size = New Size(104, 20), .TabIndex = 5, .Value = 1}
        Me.nUDDias = New NumericUpDown With {.Name = "nUDDias", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left, .Location = New Point(89, 537), .Minimum = 1, .Size = New Size(104, 20), .TabIndex = 6, .Value = 1}
        Me.dtpDataInicial = New DateTimePicker With {.Name = "dtpDataInicial", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Format = DateTimePickerFormat.Custom, .Location = New Point(198, 484), .Size = New Size(88, 20), .TabIndex = 7}
        Me.dtpTimeInicial = New DateTimePicker With {.Name = "dtpTimeInicial", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Format = DateTimePickerFormat.Time, .ShowUpDown = True, .Location = New Point(292, 484), .Size = New Size(88, 20), .TabIndex = 8}
        Me.lblDuracao = New Label With {.Name = "lblDuracao", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .AutoSize = True, .Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold), .Location = New Point(386, 488), .Text = "Duração:"}
        Me.MaskedTextBox1 = New MaskedTextBox With {.Name = "MaskedTextBox1", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Location = New Point(451, 485), .Mask = "00:00", .Size = New Size(62, 20), .TabIndex = 9, .ValidatingType = GetType(Date)}
        Me.dtpTimeFinal = New DateTimePicker With {.Name = "dtpTimeFinal", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Format = DateTimePickerFormat.Time, .ShowUpDown = True, .Location = New Point(522, 484), .Size = New Size(88, 20), .TabIndex = 10}
        Me.dtpDataFinal = New DateTimePicker With {.Name = "dtpDataFinal", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Format = DateTimePickerFormat.Custom, .Location = New Point(616, 484), .Size = New Size(88, 20), .TabIndex = 11}
        Me.cmdIniciar = New Button With {.Name = "cmdIniciar", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Location = New Point(506, 532), .Size = New Size(62, 27), .TabIndex = 12, .Text = "Iniciar", .UseVisualStyleBackColor = True}
        Me.cmdParar = New Button With {.Name = "cmdParar", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Location = New Point(574, 532), .Size = New Size(62, 27), .TabIndex = 13, .Text = "Parar", .UseVisualStyleBackColor = True}
        Me.cmdHistorico = New Button With {.Name = "cmdHistorico", .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right, .Location = New Point(642, 532), .Size = New Size(62, 27), .TabIndex = 14, .Text = "Histórico", .UseVisualStyleBackColor = True}
        Me.gbSelectChannel = New GroupBox With {.Name = "gbSelectChannel", .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Location = New Point(710, 3), .Size = New Size(178, 393), .TabIndex = 15, .TabStop = False, .Text = "Seleciona Canais"}
        Me.chkCanal_1 = New CheckBox With {.Name = "chkCanal_1", .AutoSize = True, .Checked = True, .Location = New Point(6, 19), .TabIndex = 1, .Text = "Canal 1"}
        Me.txtCanal_1 = New TextBox With {.Name = "txtCanal_1", .Location = New Point(90, 16), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 2}
        Me.lblUnit_1 = New Label With {.Name = "lblUnit_1", .AutoSize = True, .Location = New Point(143, 19), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_1, Me.txtCanal_1, Me.lblUnit_1})
        Me.chkCanal_2 = New CheckBox With {.Name = "chkCanal_2", .AutoSize = True, .Checked = True, .Location = New Point(6, 42), .TabIndex = 4, .Text = "Canal 2"}
        Me.txtCanal_2 = New TextBox With {.Name = "txtCanal_2", .Location = New Point(90, 39), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 5}
        Me.lblUnit_2 = New Label With {.Name = "lblUnit_2", .AutoSize = True, .Location = New Point(143, 42), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_2, Me.txtCanal_2, Me.lblUnit_2})
        Me.chkCanal_3 = New CheckBox With {.Name = "chkCanal_3", .AutoSize = True, .Checked = True, .Location = New Point(6, 65), .TabIndex = 7, .Text = "Canal 3"}
        Me.txtCanal_3 = New TextBox With {.Name = "txtCanal_3", .Location = New Point(90, 62), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 8}
        Me.lblUnit_3 = New Label With {.Name = "lblUnit_3", .AutoSize = True, .Location = New Point(143, 65), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_3, Me.txtCanal_3, Me.lblUnit_3})
        Me.chkCanal_4 = New CheckBox With {.Name = "chkCanal_4", .AutoSize = True, .Checked = True, .Location = New Point(6, 88), .TabIndex = 10, .Text = "Canal 4"}
        Me.txtCanal_4 = New TextBox With {.Name = "txtCanal_4", .Location = New Point(90, 85), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 11}
        Me.lblUnit_4 = New Label With {.Name = "lblUnit_4", .AutoSize = True, .Location = New Point(143, 88), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_4, Me.txtCanal_4, Me.lblUnit_4})
        Me.chkCanal_5 = New CheckBox With {.Name = "chkCanal_5", .AutoSize = True, .Checked = True, .Location = New Point(6, 111), .TabIndex = 13, .Text = "Canal 5"}
        Me.txtCanal_5 = New TextBox With {.Name = "txtCanal_5", .Location = New Point(90, 108), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 14}
        Me.lblUnit_5 = New Label With {.Name = "lblUnit_5", .AutoSize = True, .Location = New Point(143, 111), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_5, Me.txtCanal_5, Me.lblUnit_5})
        Me.chkCanal_6 = New CheckBox With {.Name = "chkCanal_6", .AutoSize = True, .Checked = True, .Location = New Point(6, 134), .TabIndex = 16, .Text = "Canal 6"}
        Me.txtCanal_6 = New TextBox With {.Name = "txtCanal_6", .Location = New Point(90, 131), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 17}
        Me.lblUnit_6 = New Label With {.Name = "lblUnit_6", .AutoSize = True, .Location = New Point(143, 134), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_6, Me.txtCanal_6, Me.lblUnit_6})
        Me.chkCanal_7 = New CheckBox With {.Name = "chkCanal_7", .AutoSize = True, .Checked = True, .Location = New Point(6, 157), .TabIndex = 19, .Text = "Canal 7"}
        Me.txtCanal_7 = New TextBox With {.Name = "txtCanal_7", .Location = New Point(90, 154), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 20}
        Me.lblUnit_7 = New Label With {.Name = "lblUnit_7", .AutoSize = True, .Location = New Point(143, 157), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_7, Me.txtCanal_7, Me.lblUnit_7})
        Me.chkCanal_8 = New CheckBox With {.Name = "chkCanal_8", .AutoSize = True, .Checked = True, .Location = New Point(6, 180), .TabIndex = 22, .Text = "Canal 8"}
        Me.txtCanal_8 = New TextBox With {.Name = "txtCanal_8", .Location = New Point(90, 177), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 23}
        Me.lblUnit_8 = New Label With {.Name = "lblUnit_8", .AutoSize = True, .Location = New Point(143, 180), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_8, Me.txtCanal_8, Me.lblUnit_8})
        Me.chkCanal_9 = New CheckBox With {.Name = "chkCanal_9", .AutoSize = True, .Checked = True, .Location = New Point(6, 203), .TabIndex = 25, .Text = "Canal 9"}
        Me.txtCanal_9 = New TextBox With {.Name = "txtCanal_9", .Location = New Point(90, 200), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 26}
        Me.lblUnit_9 = New Label With {.Name = "lblUnit_9", .AutoSize = True, .Location = New Point(143, 203), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_9, Me.txtCanal_9, Me.lblUnit_9})
        Me.chkCanal_10 = New CheckBox With {.Name = "chkCanal_10", .AutoSize = True, .Checked = True, .Location = New Point(6, 226), .TabIndex = 28, .Text = "Canal 10"}
        Me.txtCanal_10 = New TextBox With {.Name = "txtCanal_10", .Location = New Point(90, 223), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 29}
        Me.lblUnit_10 = New Label With {.Name = "lblUnit_10", .AutoSize = True, .Location = New Point(143, 226), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_10, Me.txtCanal_10, Me.lblUnit_10})
        Me.chkCanal_11 = New CheckBox With {.Name = "chkCanal_11", .AutoSize = True, .Checked = True, .Location = New Point(6, 249), .TabIndex = 31, .Text = "Canal 11"}
        Me.txtCanal_11 = New TextBox With {.Name = "txtCanal_11", .Location = New Point(90, 246), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 32}
        Me.lblUnit_11 = New Label With {.Name = "lblUnit_11", .AutoSize = True, .Location = New Point(143, 249), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_11, Me.txtCanal_11, Me.lblUnit_11})
        Me.chkCanal_12 = New CheckBox With {.Name = "chkCanal_12", .AutoSize = True, .Checked = True, .Location = New Point(6, 272), .TabIndex = 34, .Text = "Canal 12"}
        Me.txtCanal_12 = New TextBox With {.Name = "txtCanal_12", .Location = New Point(90, 269), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 35}
        Me.lblUnit_12 = New Label With {.Name = "lblUnit_12", .AutoSize = True, .Location = New Point(143, 272), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_12, Me.txtCanal_12, Me.lblUnit_12})
        Me.chkCanal_13 = New CheckBox With {.Name = "chkCanal_13", .AutoSize = True, .Checked = True, .Location = New Point(6, 295), .TabIndex = 37, .Text = "Canal 13"}
        Me.txtCanal_13 = New TextBox With {.Name = "txtCanal_13", .Location = New Point(90, 292), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 38}
        Me.lblUnit_13 = New Label With {.Name = "lblUnit_13", .AutoSize = True, .Location = New Point(143, 295), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_13, Me.txtCanal_13, Me.lblUnit_13})
        Me.chkCanal_14 = New CheckBox With {.Name = "chkCanal_14", .AutoSize = True, .Checked = True, .Location = New Point(6, 318), .TabIndex = 40, .Text = "Canal 14"}
        Me.txtCanal_14 = New TextBox With {.Name = "txtCanal_14", .Location = New Point(90, 315), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 41}
        Me.lblUnit_14 = New Label With {.Name = "lblUnit_14", .AutoSize = True, .Location = New Point(143, 318), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_14, Me.txtCanal_14, Me.lblUnit_14})
        Me.chkCanal_15 = New CheckBox With {.Name = "chkCanal_15", .AutoSize = True, .Checked = True, .Location = New Point(6, 341), .TabIndex = 43, .Text = "Canal 15"}
        Me.txtCanal_15 = New TextBox With {.Name = "txtCanal_15", .Location = New Point(90, 338), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 44}
        Me.lblUnit_15 = New Label With {.Name = "lblUnit_15", .AutoSize = True, .Location = New Point(143, 341), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_15, Me.txtCanal_15, Me.lblUnit_15})
        Me.chkCanal_16 = New CheckBox With {.Name = "chkCanal_16", .AutoSize = True, .Checked = True, .Location = New Point(6, 364), .TabIndex = 46, .Text = "Canal 16"}
        Me.txtCanal_16 = New TextBox With {.Name = "txtCanal_16", .Location = New Point(90, 361), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 47}
        Me.lblUnit_16 = New Label With {.Name = "lblUnit_16", .AutoSize = True, .Location = New Point(143, 364), .Text = "Un"}
        Me.gbSelectChannel.Controls.AddRange(New Control() {Me.chkCanal_16, Me.txtCanal_16, Me.lblUnit_16})
        Me.gbTemAmb = New GroupBox With {.Name = "gbTemAmb", .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Location = New Point(710, 400), .Size = New Size(178, 48), .TabIndex = 16, .TabStop = False}
        Me.chkTempAmb = New CheckBox With {.Name = "chkTempAmb", .AutoSize = True, .Checked = True, .Location = New Point(6, 22), .TabIndex = 0, .Text = "Temp"}
        Me.txtTempAmb = New TextBox With {.Name = "txtTempAmb", .Location = New Point(90, 19), .ReadOnly = True, .Size = New Size(47, 20), .TabIndex = 1}
        Me.Label1 = New Label With {.Name = "Label1", .AutoSize = True, .Location = New Point(143, 23), .Text = "ºC"}
        Me.gbTemAmb.Controls.AddRange(New Control() {Me.chkTempAmb, Me.txtTempAmb, Me.Label1})
        Me.GroupBox1 = New GroupBox With {.Name = "GroupBox1", .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Location = New Point(893, 3), .Size = New Size(191, 467), .TabIndex = 17, .TabStop = False, .Text = "Feramentas"}
        Me.chkShowScale = New CheckBox With {.Name = "chkShowScale", .AutoSize = True, .Location = New Point(16, 19), .TabIndex = 0, .Text = "Mostrar Escalas"}
        Me.ResetAxesButton = New Nevron.UI.WinForm.Controls.NButton With {.Name = "ResetAxesButton", .Location = New Point(18, 45), .Size = New Size(160, 23), .TabIndex = 1, .Text = "Resetar eixos"}
        Me.label8 = New Label With {.Name = "label8", .Location = New Point(18, 73), .Size = New Size(160, 16), .Text = "ferramenta de interatividade:"}
        Me.InteractivityToolComboBox = New Nevron.UI.WinForm.Controls.NComboBox With {.Name = "InteractivityToolComboBox", .Location = New Point(18, 92), .Size = New Size(160, 21), .TabIndex = 2}
        Me.Label9 = New Label With {.Name = "Label9", .Location = New Point(18, 119), .Size = New Size(144, 16), .Text = "Selecionar pena:"}
        Me.CursorPen = New Nevron.UI.WinForm.Controls.NComboBox With {.Name = "CursorPen", .Location = New Point(18, 137), .Size = New Size(160, 21), .TabIndex = 3}
        Me.label7 = New Label With {.Name = "label7", .Location = New Point(18, 161), .Size = New Size(152, 19), .Text = "Modo do eixo horizontal:", .TextAlign = ContentAlignment.BottomLeft}
        Me.HorizontalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox With {.Name = "HorizontalAxisSnapModeComboBox", .Location = New Point(18, 181), .Size = New Size(160, 21), .TabIndex = 4}
        Me.label3 = New Label With {.Name = "label3", .Location = New Point(18, 205), .Size = New Size(152, 21), .Text = "Modo do eixo vertical:", .TextAlign = ContentAlignment.BottomLeft}
        Me.VerticalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox With {.Name = "VerticalAxisSnapModeComboBox", .Location = New Point(18, 229), .Size = New Size(160, 21), .TabIndex = 5}
        Me.NGroupBox1 = New Nevron.UI.WinForm.Controls.NGroupBox With {.Name = "NGroupBox1", .Location = New Point(15, 255), .Size = New Size(168, 87), .TabIndex = 6, .TabStop = False, .Text = "Sincronizado com:"}
        Me.MouseDownCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox With {.Name = "MouseDownCheckBox", .Location = New Point(8, 15), .Size = New Size(104, 24), .TabIndex = 0, .Text = "Mouse down"}
        Me.MouseUpCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox With {.Name = "MouseUpCheckBox", .Location = New Point(8, 35), .Size = New Size(104, 24), .TabIndex = 1, .Text = "Mouse Up"}
        Me.MouseMoveCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox With {.Name = "MouseMoveCheckBox", .Location = New Point(8, 57), .Size = New Size(104, 24), .TabIndex = 2, .Text = "MouseMove"}
        Me.NGroupBox1.Controls.AddRange(New Control() {Me.MouseDownCheckBox, Me.MouseUpCheckBox, Me.MouseMoveCheckBox})
        Me.label4 = New Label With {.Name = "label4", .Location = New Point(18, 345), .Size = New Size(100, 16), .Text = "Coordenadas:"}
        Me.label5 = New Label With {.Name = "label5", .Location = New Point(17, 364), .Size = New Size(46, 16), .Text = "Eixo X:", .TextAlign = ContentAlignment.MiddleLeft}
        Me.XAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox With {.Name = "XAxisTextBox", .Location = New Point(63, 362), .ReadOnly = True, .Size = New Size(125, 18), .TabIndex = 7}
        Me.label6 = New Label With {.Name = "label6", .Location = New Point(18, 388), .Size = New Size(45, 16), .Text = "Eixo Y:", .TextAlign = ContentAlignment.MiddleLeft}
        Me.YAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox With {.Name = "YAxisTextBox", .Location = New Point(63, 386), .ReadOnly = True, .Size = New Size(125, 18), .TabIndex = 8}
        Me.cmdSaveChart = New Nevron.UI.WinForm.Controls.NButton With {.Name = "cmdSaveChart", .Location = New Point(16, 410), .Size = New Size(170, 23), .TabIndex = 9, .Text = "Salvar figura"}
        Me.NButton1 = New Nevron.UI.WinForm.Controls.NButton With {.Name = "NButton1", .Location = New Point(16, 437), .Size = New Size(170, 23), .TabIndex = 10, .Text = "Imprimir figura"}
        Me.GroupBox1.Controls.AddRange(New Control() {Me.chkShowScale, Me.ResetAxesButton, Me.label8, Me.InteractivityToolComboBox, Me.Label9, Me.CursorPen, Me.label7, Me.HorizontalAxisSnapModeComboBox, Me.label3, Me.VerticalAxisSnapModeComboBox, Me.NGroupBox1, Me.label4, Me.label5, Me.XAxisTextBox, Me.label6, Me.YAxisTextBox, Me.cmdSaveChart, Me.NButton1})
        'frmXM210ETH_Chart
        Me.SuspendLayout()
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New Size(1090, 595)
        Me.Controls.AddRange(New Control() {Me.GroupBox1, Me.gbTemAmb, Me.gbSelectChannel, Me.nUDDias, Me.nUDHoras, Me.nUDMinutos, Me.optDias, Me.optHoras, Me.optMinutos, Me.cmdHistorico, Me.cmdParar, Me.cmdIniciar, Me.lblDuracao, Me.lblTimeInicial, Me.lblTimeFinal, Me.dtpDataFinal, Me.MaskedTextBox1, Me.dtpDataInicial, Me.dtpTimeFinal, Me.dtpTimeInicial, Me.chartControl})
        Me.Name = "frmXM210ETH_Chart"
        Me.Text = "XM210ETH - Trend"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
