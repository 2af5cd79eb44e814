Partial Class frmXM112_Chart
    Inherits System.Windows.Forms.Form

#Region " Design Time Generated Code "
	'NOTE: The following procedure is required by the Windows Form Designer
	'Do not modify it via the code editor. This code is generated
	'by the Windows Form Designer.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXM112_Chart))
		Me.dtpDataInicial = New System.Windows.Forms.DateTimePicker()
		Me.dtpTimeInicial = New System.Windows.Forms.DateTimePicker()
		Me.dtpTimeFinal = New System.Windows.Forms.DateTimePicker()
		Me.dtpDataFinal = New System.Windows.Forms.DateTimePicker()
		Me.lblTimeInicial = New System.Windows.Forms.Label()
		Me.lblTimeFinal = New System.Windows.Forms.Label()
		Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
		Me.lblDuracao = New System.Windows.Forms.Label()
		Me.cmdHistorico = New System.Windows.Forms.Button()
		Me.cmdParar = New System.Windows.Forms.Button()
		Me.cmdIniciar = New System.Windows.Forms.Button()
		Me.optMinutos = New System.Windows.Forms.RadioButton()
		Me.optHoras = New System.Windows.Forms.RadioButton()
		Me.optDias = New System.Windows.Forms.RadioButton()
		Me.nUDMinutos = New System.Windows.Forms.NumericUpDown()
		Me.nUDHoras = New System.Windows.Forms.NumericUpDown()
		Me.nUDDias = New System.Windows.Forms.NumericUpDown()
		Me.chartControl = New Nevron.Chart.WinForm.NChartControl()
		Me.chkShowScale = New System.Windows.Forms.CheckBox()
		Me.txtSaida1 = New System.Windows.Forms.TextBox()
		Me.txtEntrada = New System.Windows.Forms.TextBox()
		Me.chkEntrada = New System.Windows.Forms.CheckBox()
		Me.chkSaida1 = New System.Windows.Forms.CheckBox()
		Me.YAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox()
		Me.XAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox()
		Me.label6 = New System.Windows.Forms.Label()
		Me.label5 = New System.Windows.Forms.Label()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.NButton1 = New Nevron.UI.WinForm.Controls.NButton()
		Me.cmdSaveChart = New Nevron.UI.WinForm.Controls.NButton()
		Me.ResetAxesButton = New Nevron.UI.WinForm.Controls.NButton()
		Me.label4 = New System.Windows.Forms.Label()
		Me.NGroupBox1 = New Nevron.UI.WinForm.Controls.NGroupBox()
		Me.MouseMoveCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
		Me.MouseUpCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
		Me.MouseDownCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
		Me.VerticalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
		Me.label3 = New System.Windows.Forms.Label()
		Me.label7 = New System.Windows.Forms.Label()
		Me.HorizontalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
		Me.InteractivityToolComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
		Me.label8 = New System.Windows.Forms.Label()
		Me.CursorPen = New Nevron.UI.WinForm.Controls.NComboBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.chkSaida2 = New System.Windows.Forms.CheckBox()
		Me.txtSaida2 = New System.Windows.Forms.TextBox()
		Me.chkTemp = New System.Windows.Forms.CheckBox()
		Me.txtTemp = New System.Windows.Forms.TextBox()
		Me.txtAxisX = New Nevron.UI.WinForm.Controls.NTextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.NGroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'dtpDataInicial
		'
		Me.dtpDataInicial.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpDataInicial.Location = New System.Drawing.Point(198, 484)
		Me.dtpDataInicial.Name = "dtpDataInicial"
		Me.dtpDataInicial.Size = New System.Drawing.Size(88, 20)
		Me.dtpDataInicial.TabIndex = 16
		'
		'dtpTimeInicial
		'
		Me.dtpTimeInicial.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.dtpTimeInicial.Format = System.Windows.Forms.DateTimePickerFormat.Time
		Me.dtpTimeInicial.Location = New System.Drawing.Point(292, 484)
		Me.dtpTimeInicial.Name = "dtpTimeInicial"
		Me.dtpTimeInicial.ShowUpDown = True
		Me.dtpTimeInicial.Size = New System.Drawing.Size(88, 20)
		Me.dtpTimeInicial.TabIndex = 17
		'
		'dtpTimeFinal
		'
		Me.dtpTimeFinal.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.dtpTimeFinal.Format = System.Windows.Forms.DateTimePickerFormat.Time
		Me.dtpTimeFinal.Location = New System.Drawing.Point(528, 484)
		Me.dtpTimeFinal.Name = "dtpTimeFinal"
		Me.dtpTimeFinal.ShowUpDown = True
		Me.dtpTimeFinal.Size = New System.Drawing.Size(88, 20)
		Me.dtpTimeFinal.TabIndex = 19
		'
		'dtpDataFinal
		'
		Me.dtpDataFinal.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpDataFinal.Location = New System.Drawing.Point(622, 484)
		Me.dtpDataFinal.Name = "dtpDataFinal"
		Me.dtpDataFinal.Size = New System.Drawing.Size(88, 20)
		Me.dtpDataFinal.TabIndex = 18
		'
		'lblTimeInicial
		'
		Me.lblTimeInicial.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles))
		Me.lblTimeInicial.AutoSize = True
		Me.lblTimeInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTimeInicial.Location = New System.Drawing.Point(7, 450)
		Me.lblTimeInicial.Name = "lblTimeInicial"
		Me.lblTimeInicial.Size = New System.Drawing.Size(57, 13)
		Me.lblTimeInicial.TabIndex = 20
		Me.lblTimeInicial.Text = "10:24:02"
		'
		'lblTimeFinal
		'
		Me.lblTimeFinal.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.lblTimeFinal.AutoSize = True
		Me.lblTimeFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTimeFinal.Location = New System.Drawing.Point(653, 450)
		Me.lblTimeFinal.Name = "lblTimeFinal"
		Me.lblTimeFinal.Size = New System.Drawing.Size(57, 13)
		Me.lblTimeFinal.TabIndex = 21
		Me.lblTimeFinal.Text = "10:34:02"
		'
		'MaskedTextBox1
		'
		Me.MaskedTextBox1.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.MaskedTextBox1.Location = New System.Drawing.Point(451, 485)
		Me.MaskedTextBox1.Mask = "00:00"
		Me.MaskedTextBox1.Name = "MaskedTextBox1"
		Me.MaskedTextBox1.Size = New System.Drawing.Size(62, 20)
		Me.MaskedTextBox1.TabIndex = 22
		Me.MaskedTextBox1.ValidatingType = GetType(Date)
		'
		'lblDuracao
		'
		Me.lblDuracao.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.lblDuracao.AutoSize = True
		Me.lblDuracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDuracao.Location = New System.Drawing.Point(386, 488)
		Me.lblDuracao.Name = "lblDuracao"
		Me.lblDuracao.Size = New System.Drawing.Size(59, 13)
		Me.lblDuracao.TabIndex = 23
		Me.lblDuracao.Text = "Duração:"
		'
		'cmdHistorico
		'
		Me.cmdHistorico.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.cmdHistorico.Location = New System.Drawing.Point(649, 532)
		Me.cmdHistorico.Name = "cmdHistorico"
		Me.cmdHistorico.Size = New System.Drawing.Size(62, 27)
		Me.cmdHistorico.TabIndex = 37
		Me.cmdHistorico.Text = "Histórico"
		Me.cmdHistorico.UseVisualStyleBackColor = True
		'
		'cmdParar
		'
		Me.cmdParar.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.cmdParar.Location = New System.Drawing.Point(581, 532)
		Me.cmdParar.Name = "cmdParar"
		Me.cmdParar.Size = New System.Drawing.Size(62, 27)
		Me.cmdParar.TabIndex = 36
		Me.cmdParar.Text = "Parar"
		Me.cmdParar.UseVisualStyleBackColor = True
		'
		'cmdIniciar
		'
		Me.cmdIniciar.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.cmdIniciar.Location = New System.Drawing.Point(513, 532)
		Me.cmdIniciar.Name = "cmdIniciar"
		Me.cmdIniciar.Size = New System.Drawing.Size(62, 27)
		Me.cmdIniciar.TabIndex = 35
		Me.cmdIniciar.Text = "Iniciar"
		Me.cmdIniciar.UseVisualStyleBackColor = True
		'
		'optMinutos
		'
		Me.optMinutos.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles))
		Me.optMinutos.AutoSize = True
		Me.optMinutos.Checked = True
		Me.optMinutos.Location = New System.Drawing.Point(11, 482)
		Me.optMinutos.Name = "optMinutos"
		Me.optMinutos.Size = New System.Drawing.Size(62, 17)
		Me.optMinutos.TabIndex = 38
		Me.optMinutos.TabStop = True
		Me.optMinutos.Text = "Minutos"
		Me.optMinutos.UseVisualStyleBackColor = True
		'
		'optHoras
		'
		Me.optHoras.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles))
		Me.optHoras.AutoSize = True
		Me.optHoras.Location = New System.Drawing.Point(11, 510)
		Me.optHoras.Name = "optHoras"
		Me.optHoras.Size = New System.Drawing.Size(53, 17)
		Me.optHoras.TabIndex = 39
		Me.optHoras.Text = "Horas"
		Me.optHoras.UseVisualStyleBackColor = True
		'
		'optDias
		'
		Me.optDias.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles))
		Me.optDias.AutoSize = True
		Me.optDias.Location = New System.Drawing.Point(11, 540)
		Me.optDias.Name = "optDias"
		Me.optDias.Size = New System.Drawing.Size(46, 17)
		Me.optDias.TabIndex = 40
		Me.optDias.Text = "Dias"
		Me.optDias.UseVisualStyleBackColor = True
		'
		'nUDMinutos
		'
		Me.nUDMinutos.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles))
		Me.nUDMinutos.Location = New System.Drawing.Point(89, 484)
		Me.nUDMinutos.Name = "nUDMinutos"
		Me.nUDMinutos.Size = New System.Drawing.Size(104, 20)
		Me.nUDMinutos.TabIndex = 41
		Me.nUDMinutos.Value = New Decimal(New Integer() {3, 0, 0, 0})
		'
		'nUDHoras
		'
		Me.nUDHoras.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles))
		Me.nUDHoras.Location = New System.Drawing.Point(89, 511)
		Me.nUDHoras.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nUDHoras.Name = "nUDHoras"
		Me.nUDHoras.Size = New System.Drawing.Size(104, 20)
		Me.nUDHoras.TabIndex = 42
		Me.nUDHoras.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'nUDDias
		'
		Me.nUDDias.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles))
		Me.nUDDias.Location = New System.Drawing.Point(89, 537)
		Me.nUDDias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nUDDias.Name = "nUDDias"
		Me.nUDDias.Size = New System.Drawing.Size(104, 20)
		Me.nUDDias.TabIndex = 43
		Me.nUDDias.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'chartControl
		'
		Me.chartControl.Anchor = (CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.chartControl.AutoRefresh = False
		Me.chartControl.BackColor = System.Drawing.SystemColors.Control
		Me.chartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
		Me.chartControl.Location = New System.Drawing.Point(4, 3)
		Me.chartControl.Name = "chartControl"
		Me.chartControl.Size = New System.Drawing.Size(700, 435)
		Me.chartControl.State = CType(resources.GetObject("chartControl.State"), Nevron.Chart.WinForm.NState)
		Me.chartControl.TabIndex = 44
		Me.chartControl.Text = "NChartControl1"
		'
		'chkShowScale
		'
		Me.chkShowScale.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.chkShowScale.AutoSize = True
		Me.chkShowScale.Location = New System.Drawing.Point(16, 19)
		Me.chkShowScale.Name = "chkShowScale"
		Me.chkShowScale.Size = New System.Drawing.Size(101, 17)
		Me.chkShowScale.TabIndex = 71
		Me.chkShowScale.Text = "Mostrar Escalas"
		Me.chkShowScale.UseVisualStyleBackColor = True
		'
		'txtSaida1
		'
		Me.txtSaida1.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.txtSaida1.Location = New System.Drawing.Point(114, 44)
		Me.txtSaida1.Name = "txtSaida1"
		Me.txtSaida1.ReadOnly = True
		Me.txtSaida1.Size = New System.Drawing.Size(64, 20)
		Me.txtSaida1.TabIndex = 103
		'
		'txtEntrada
		'
		Me.txtEntrada.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.txtEntrada.Location = New System.Drawing.Point(114, 18)
		Me.txtEntrada.Name = "txtEntrada"
		Me.txtEntrada.ReadOnly = True
		Me.txtEntrada.Size = New System.Drawing.Size(64, 20)
		Me.txtEntrada.TabIndex = 101
		'
		'chkEntrada
		'
		Me.chkEntrada.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.chkEntrada.AutoSize = True
		Me.chkEntrada.Checked = True
		Me.chkEntrada.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkEntrada.Location = New System.Drawing.Point(11, 21)
		Me.chkEntrada.Name = "chkEntrada"
		Me.chkEntrada.Size = New System.Drawing.Size(95, 17)
		Me.chkEntrada.TabIndex = 104
		Me.chkEntrada.Text = "Entrada - EAI1"
		Me.chkEntrada.UseVisualStyleBackColor = True
		'
		'chkSaida1
		'
		Me.chkSaida1.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.chkSaida1.AutoSize = True
		Me.chkSaida1.Checked = True
		Me.chkSaida1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSaida1.Location = New System.Drawing.Point(11, 46)
		Me.chkSaida1.Name = "chkSaida1"
		Me.chkSaida1.Size = New System.Drawing.Size(101, 17)
		Me.chkSaida1.TabIndex = 105
		Me.chkSaida1.Text = "Saída 1 - Vout1"
		Me.chkSaida1.UseVisualStyleBackColor = True
		'
		'YAxisTextBox
		'
		Me.YAxisTextBox.Location = New System.Drawing.Point(63, 384)
		Me.YAxisTextBox.Name = "YAxisTextBox"
		Me.YAxisTextBox.ReadOnly = True
		Me.YAxisTextBox.Size = New System.Drawing.Size(125, 18)
		Me.YAxisTextBox.TabIndex = 109
		'
		'XAxisTextBox
		'
		Me.XAxisTextBox.Location = New System.Drawing.Point(63, 356)
		Me.XAxisTextBox.Name = "XAxisTextBox"
		Me.XAxisTextBox.ReadOnly = True
		Me.XAxisTextBox.Size = New System.Drawing.Size(125, 18)
		Me.XAxisTextBox.TabIndex = 107
		'
		'label6
		'
		Me.label6.Location = New System.Drawing.Point(18, 386)
		Me.label6.Name = "label6"
		Me.label6.Size = New System.Drawing.Size(56, 16)
		Me.label6.TabIndex = 108
		Me.label6.Text = "Eixo Y:"
		Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'label5
		'
		Me.label5.Location = New System.Drawing.Point(17, 358)
		Me.label5.Name = "label5"
		Me.label5.Size = New System.Drawing.Size(56, 16)
		Me.label5.TabIndex = 106
		Me.label5.Text = "Eixo X:"
		Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.GroupBox1.Controls.Add(Me.NButton1)
		Me.GroupBox1.Controls.Add(Me.cmdSaveChart)
		Me.GroupBox1.Controls.Add(Me.ResetAxesButton)
		Me.GroupBox1.Controls.Add(Me.label4)
		Me.GroupBox1.Controls.Add(Me.NGroupBox1)
		Me.GroupBox1.Controls.Add(Me.YAxisTextBox)
		Me.GroupBox1.Controls.Add(Me.VerticalAxisSnapModeComboBox)
		Me.GroupBox1.Controls.Add(Me.chkShowScale)
		Me.GroupBox1.Controls.Add(Me.XAxisTextBox)
		Me.GroupBox1.Controls.Add(Me.label6)
		Me.GroupBox1.Controls.Add(Me.label3)
		Me.GroupBox1.Controls.Add(Me.label5)
		Me.GroupBox1.Controls.Add(Me.label7)
		Me.GroupBox1.Controls.Add(Me.HorizontalAxisSnapModeComboBox)
		Me.GroupBox1.Controls.Add(Me.InteractivityToolComboBox)
		Me.GroupBox1.Controls.Add(Me.label8)
		Me.GroupBox1.Controls.Add(Me.CursorPen)
		Me.GroupBox1.Controls.Add(Me.Label9)
		Me.GroupBox1.Location = New System.Drawing.Point(717, 128)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(191, 467)
		Me.GroupBox1.TabIndex = 110
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Feramentas"
		'
		'NButton1
		'
		Me.NButton1.Image = CType(resources.GetObject("NButton1.Image"), System.Drawing.Image)
		Me.NButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.NButton1.Location = New System.Drawing.Point(16, 436)
		Me.NButton1.Name = "NButton1"
		Me.NButton1.Size = New System.Drawing.Size(170, 23)
		Me.NButton1.TabIndex = 112
		Me.NButton1.Text = "Imprimir figura"
		'
		'cmdSaveChart
		'
		Me.cmdSaveChart.Image = CType(resources.GetObject("cmdSaveChart.Image"), System.Drawing.Image)
		Me.cmdSaveChart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdSaveChart.Location = New System.Drawing.Point(16, 408)
		Me.cmdSaveChart.Name = "cmdSaveChart"
		Me.cmdSaveChart.Size = New System.Drawing.Size(170, 23)
		Me.cmdSaveChart.TabIndex = 111
		Me.cmdSaveChart.Text = "Salvar figura"
		'
		'ResetAxesButton
		'
		Me.ResetAxesButton.Location = New System.Drawing.Point(18, 45)
		Me.ResetAxesButton.Name = "ResetAxesButton"
		Me.ResetAxesButton.Size = New System.Drawing.Size(160, 23)
		Me.ResetAxesButton.TabIndex = 110
		Me.ResetAxesButton.Text = "Resetar eixos"
		'
		'label4
		'
		Me.label4.Location = New System.Drawing.Point(18, 337)
		Me.label4.Name = "label4"
		Me.label4.Size = New System.Drawing.Size(100, 16)
		Me.label4.TabIndex = 43
		Me.label4.Text = "Coordenadas:"
		'
		'NGroupBox1
		'
		Me.NGroupBox1.Controls.Add(Me.MouseMoveCheckBox)
		Me.NGroupBox1.Controls.Add(Me.MouseUpCheckBox)
		Me.NGroupBox1.Controls.Add(Me.MouseDownCheckBox)
		Me.NGroupBox1.ImageIndex = 0
		Me.NGroupBox1.Location = New System.Drawing.Point(15, 255)
		Me.NGroupBox1.Name = "NGroupBox1"
		Me.NGroupBox1.Size = New System.Drawing.Size(168, 87)
		Me.NGroupBox1.TabIndex = 42
		Me.NGroupBox1.TabStop = False
		Me.NGroupBox1.Text = "Sincronizado com:"
		'
		'MouseMoveCheckBox
		'
		Me.MouseMoveCheckBox.ButtonProperties.BorderOffset = 2
		Me.MouseMoveCheckBox.Location = New System.Drawing.Point(8, 57)
		Me.MouseMoveCheckBox.Name = "MouseMoveCheckBox"
		Me.MouseMoveCheckBox.Size = New System.Drawing.Size(104, 24)
		Me.MouseMoveCheckBox.TabIndex = 2
		Me.MouseMoveCheckBox.Text = "MouseMove"
		'
		'MouseUpCheckBox
		'
		Me.MouseUpCheckBox.ButtonProperties.BorderOffset = 2
		Me.MouseUpCheckBox.Location = New System.Drawing.Point(8, 35)
		Me.MouseUpCheckBox.Name = "MouseUpCheckBox"
		Me.MouseUpCheckBox.Size = New System.Drawing.Size(104, 24)
		Me.MouseUpCheckBox.TabIndex = 1
		Me.MouseUpCheckBox.Text = "Mouse Up"
		'
		'MouseDownCheckBox
		'
		Me.MouseDownCheckBox.ButtonProperties.BorderOffset = 2
		Me.MouseDownCheckBox.Location = New System.Drawing.Point(8, 15)
		Me.MouseDownCheckBox.Name = "MouseDownCheckBox"
		Me.MouseDownCheckBox.Size = New System.Drawing.Size(104, 24)
		Me.MouseDownCheckBox.TabIndex = 0
		Me.MouseDownCheckBox.Text = "Mouse down"
		'
		'VerticalAxisSnapModeComboBox
		'
		Me.VerticalAxisSnapModeComboBox.Location = New System.Drawing.Point(18, 229)
		Me.VerticalAxisSnapModeComboBox.Name = "VerticalAxisSnapModeComboBox"
		Me.VerticalAxisSnapModeComboBox.Size = New System.Drawing.Size(160, 21)
		Me.VerticalAxisSnapModeComboBox.TabIndex = 41
		'
		'label3
		'
		Me.label3.Location = New System.Drawing.Point(18, 205)
		Me.label3.Name = "label3"
		Me.label3.Size = New System.Drawing.Size(128, 21)
		Me.label3.TabIndex = 40
		Me.label3.Text = "Modo do eixo vertical:"
		Me.label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'label7
		'
		Me.label7.Location = New System.Drawing.Point(18, 161)
		Me.label7.Name = "label7"
		Me.label7.Size = New System.Drawing.Size(152, 19)
		Me.label7.TabIndex = 38
		Me.label7.Text = "Modo do eixo horizontal:"
		Me.label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'HorizontalAxisSnapModeComboBox
		'
		Me.HorizontalAxisSnapModeComboBox.Location = New System.Drawing.Point(18, 181)
		Me.HorizontalAxisSnapModeComboBox.Name = "HorizontalAxisSnapModeComboBox"
		Me.HorizontalAxisSnapModeComboBox.Size = New System.Drawing.Size(160, 21)
		Me.HorizontalAxisSnapModeComboBox.TabIndex = 39
		'
		'InteractivityToolComboBox
		'
		Me.InteractivityToolComboBox.Location = New System.Drawing.Point(18, 92)
		Me.InteractivityToolComboBox.Name = "InteractivityToolComboBox"
		Me.InteractivityToolComboBox.Size = New System.Drawing.Size(160, 21)
		Me.InteractivityToolComboBox.TabIndex = 33
		'
		'label8
		'
		Me.label8.Location = New System.Drawing.Point(18, 73)
		Me.label8.Name = "label8"
		Me.label8.Size = New System.Drawing.Size(144, 16)
		Me.label8.TabIndex = 32
		Me.label8.Text = "ferramenta de interatividade:"
		'
		'CursorPen
		'
		Me.CursorPen.Location = New System.Drawing.Point(18, 137)
		Me.CursorPen.Name = "CursorPen"
		Me.CursorPen.Size = New System.Drawing.Size(160, 21)
		Me.CursorPen.TabIndex = 37
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(18, 119)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(144, 16)
		Me.Label9.TabIndex = 36
		Me.Label9.Text = "Selecionar pena:"
		'
		'GroupBox2
		'
		Me.GroupBox2.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.GroupBox2.Controls.Add(Me.chkSaida2)
		Me.GroupBox2.Controls.Add(Me.txtSaida2)
		Me.GroupBox2.Controls.Add(Me.chkTemp)
		Me.GroupBox2.Controls.Add(Me.chkEntrada)
		Me.GroupBox2.Controls.Add(Me.txtEntrada)
		Me.GroupBox2.Controls.Add(Me.txtTemp)
		Me.GroupBox2.Controls.Add(Me.chkSaida1)
		Me.GroupBox2.Controls.Add(Me.txtSaida1)
		Me.GroupBox2.Location = New System.Drawing.Point(717, 3)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(191, 119)
		Me.GroupBox2.TabIndex = 111
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Último valor registrado"
		'
		'chkSaida2
		'
		Me.chkSaida2.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.chkSaida2.AutoSize = True
		Me.chkSaida2.Checked = True
		Me.chkSaida2.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSaida2.Location = New System.Drawing.Point(11, 95)
		Me.chkSaida2.Name = "chkSaida2"
		Me.chkSaida2.Size = New System.Drawing.Size(101, 17)
		Me.chkSaida2.TabIndex = 113
		Me.chkSaida2.Text = "Saída 2 - Vout2"
		Me.chkSaida2.UseVisualStyleBackColor = True
		Me.chkSaida2.Visible = False
		'
		'txtSaida2
		'
		Me.txtSaida2.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.txtSaida2.Location = New System.Drawing.Point(114, 93)
		Me.txtSaida2.Name = "txtSaida2"
		Me.txtSaida2.ReadOnly = True
		Me.txtSaida2.Size = New System.Drawing.Size(64, 20)
		Me.txtSaida2.TabIndex = 112
		Me.txtSaida2.Visible = False
		'
		'chkTemp
		'
		Me.chkTemp.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.chkTemp.AutoSize = True
		Me.chkTemp.Checked = True
		Me.chkTemp.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkTemp.Location = New System.Drawing.Point(11, 70)
		Me.chkTemp.Name = "chkTemp"
		Me.chkTemp.Size = New System.Drawing.Size(76, 17)
		Me.chkTemp.TabIndex = 111
		Me.chkTemp.Text = "Temp amb"
		Me.chkTemp.UseVisualStyleBackColor = True
		'
		'txtTemp
		'
		Me.txtTemp.Anchor = (CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.txtTemp.Location = New System.Drawing.Point(114, 69)
		Me.txtTemp.Name = "txtTemp"
		Me.txtTemp.ReadOnly = True
		Me.txtTemp.Size = New System.Drawing.Size(64, 20)
		Me.txtTemp.TabIndex = 110
		'
		'txtAxisX
		'
		Me.txtAxisX.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.txtAxisX.Location = New System.Drawing.Point(352, 532)
		Me.txtAxisX.Name = "txtAxisX"
		Me.txtAxisX.ReadOnly = True
		Me.txtAxisX.Size = New System.Drawing.Size(135, 18)
		Me.txtAxisX.TabIndex = 109
		'
		'Label1
		'
		Me.Label1.Anchor = (CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
		Me.Label1.Location = New System.Drawing.Point(306, 534)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(40, 19)
		Me.Label1.TabIndex = 108
		Me.Label1.Text = "Eixo X:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmXM112_Chart
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(912, 595)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.txtAxisX)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.nUDDias)
		Me.Controls.Add(Me.nUDHoras)
		Me.Controls.Add(Me.nUDMinutos)
		Me.Controls.Add(Me.optDias)
		Me.Controls.Add(Me.optHoras)
		Me.Controls.Add(Me.optMinutos)
		Me.Controls.Add(Me.cmdHistorico)
		Me.Controls.Add(Me.cmdParar)
		Me.Controls.Add(Me.cmdIniciar)
		Me.Controls.Add(Me.lblDuracao)
		Me.Controls.Add(Me.lblTimeInicial)
		Me.Controls.Add(Me.lblTimeFinal)
		Me.Controls.Add(Me.dtpDataFinal)
		Me.Controls.Add(Me.MaskedTextBox1)
		Me.Controls.Add(Me.dtpDataInicial)
		Me.Controls.Add(Me.dtpTimeFinal)
		Me.Controls.Add(Me.dtpTimeInicial)
		Me.Controls.Add(Me.chartControl)
		Me.Name = "frmXM112_Chart"
		Me.Text = "XM112 - Trend"
		CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.NGroupBox1.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region

End Class
