Partial Class frmI200_Calibracao
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnADLogger = New System.Windows.Forms.Button
        Me.cmdSalvar = New System.Windows.Forms.Button
        Me.cmdResetCalib = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.gbCalibracao = New System.Windows.Forms.GroupBox
        Me.tabCalibracao = New System.Windows.Forms.TabControl
        Me.tabGeral = New System.Windows.Forms.TabPage
        Me.gbEscalaCorrente20mV_C1 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C1 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C1 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C1 = New System.Windows.Forms.TextBox
        Me.gbSaidaAnalogicaTensao = New System.Windows.Forms.GroupBox
        Me.txtSpanSAnalogADTensao = New System.Windows.Forms.TextBox
        Me.txtZeroSaidaAnaADTensao = New System.Windows.Forms.TextBox
        Me.txtZeroSaidaAnatensao = New System.Windows.Forms.TextBox
        Me.txtSpanSAnalogiTensao = New System.Windows.Forms.TextBox
        Me.cmdZeroSaidaAnalogicaTensao = New System.Windows.Forms.Button
        Me.cmdSpanSAnalogicaTensao = New System.Windows.Forms.Button
        Me.gbTemp = New System.Windows.Forms.GroupBox
        Me.txtPT100_1Temp_In = New System.Windows.Forms.TextBox
        Me.cmdPT100_1Temp = New System.Windows.Forms.Button
        Me.txtPT100_1Temp_Out = New System.Windows.Forms.TextBox
        Me.gbEscala = New System.Windows.Forms.GroupBox
        Me.txtZeroCorrenteAD_20mA_C1 = New System.Windows.Forms.TextBox
        Me.txtZero20mA = New System.Windows.Forms.Label
        Me.lbl35mVB = New System.Windows.Forms.Label
        Me.txtZero35mVB = New System.Windows.Forms.TextBox
        Me.lbl10V = New System.Windows.Forms.Label
        Me.lbl5V = New System.Windows.Forms.Label
        Me.lbl75mV = New System.Windows.Forms.Label
        Me.lbl75mVB = New System.Windows.Forms.Label
        Me.txtZero10V = New System.Windows.Forms.TextBox
        Me.txtZero5V = New System.Windows.Forms.TextBox
        Me.txtZero75mV = New System.Windows.Forms.TextBox
        Me.txtZero75mVB = New System.Windows.Forms.TextBox
        Me.cmdZero = New System.Windows.Forms.Button
        Me.gbEscala35mV = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSpanAD44mV = New System.Windows.Forms.TextBox
        Me.cmdSpan44mV = New System.Windows.Forms.Button
        Me.txtSpan44mV = New System.Windows.Forms.TextBox
        Me.gbEscala10V = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSpanAD10V = New System.Windows.Forms.TextBox
        Me.cmdSpan10V = New System.Windows.Forms.Button
        Me.txtSpan10V = New System.Windows.Forms.TextBox
        Me.gbEscala88mV = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSpanAD88mV = New System.Windows.Forms.TextBox
        Me.cmdSpan88mV = New System.Windows.Forms.Button
        Me.txtSpan88mV = New System.Windows.Forms.TextBox
        Me.gbSaidaAnalogicaCorrente = New System.Windows.Forms.GroupBox
        Me.txtSpanSAnaCorrenteAD = New System.Windows.Forms.TextBox
        Me.txtZeroSaidaAnaAD = New System.Windows.Forms.TextBox
        Me.txtZeroSaidaAna = New System.Windows.Forms.TextBox
        Me.txtSpanSAnaCorrente = New System.Windows.Forms.TextBox
        Me.cmdZeroSaidaAnalogica = New System.Windows.Forms.Button
        Me.cmdSpanSAnaCorrente = New System.Windows.Forms.Button
        Me.gbEscala5V = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtSpanAD5V = New System.Windows.Forms.TextBox
        Me.cmdSpan5V = New System.Windows.Forms.Button
        Me.txtSpan5V = New System.Windows.Forms.TextBox
        Me.gbSpan75mV_Bipolar = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSpan75mV_AD_Bipolar = New System.Windows.Forms.TextBox
        Me.cmdSpanEscala_75mV_Bipolar = New System.Windows.Forms.Button
        Me.txtSpan75mV_Bipolar = New System.Windows.Forms.TextBox
        Me.tabPT100_1 = New System.Windows.Forms.TabPage
        Me.gbEscalaPT100 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSpanPT100_AD700mV = New System.Windows.Forms.TextBox
        Me.cmdSpanPT100_620mV = New System.Windows.Forms.Button
        Me.txtSpanPT100_700mV = New System.Windows.Forms.TextBox
        Me.gbZeroPT100_C1 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtZeroPT100AD_C1_Linha = New System.Windows.Forms.TextBox
        Me.txtZeroPT100AD_C1 = New System.Windows.Forms.TextBox
        Me.cmdZeroPT100_C1 = New System.Windows.Forms.Button
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage
        Me.gdbSerial = New System.Windows.Forms.GroupBox
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.cmdLerSerial = New System.Windows.Forms.Button
        Me.cmdEnviarSerial = New System.Windows.Forms.Button
        Me.tabArquivo = New System.Windows.Forms.TabPage
        Me.gbArquivo = New System.Windows.Forms.GroupBox
        Me.txtPathArquivoCal = New System.Windows.Forms.TextBox
        Me.lblAcessadoEm = New System.Windows.Forms.Label
        Me.lblModificadoEm = New System.Windows.Forms.Label
        Me.lblCriadoEm = New System.Windows.Forms.Label
        Me.lblTamanho = New System.Windows.Forms.Label
        Me.lblArquiAcess = New System.Windows.Forms.Label
        Me.lblArquivoMod = New System.Windows.Forms.Label
        Me.lblArquivoCriado = New System.Windows.Forms.Label
        Me.lblTam = New System.Windows.Forms.Label
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdAbrir = New System.Windows.Forms.Button
        Me.gbAcesso = New System.Windows.Forms.GroupBox
        Me.lblnomeCompleto = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbLogin = New System.Windows.Forms.GroupBox
        Me.btnLogin = New System.Windows.Forms.Button
        Me.lblSenha = New System.Windows.Forms.Label
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.txtSenha = New System.Windows.Forms.TextBox
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.tabGeral.SuspendLayout()
        Me.gbEscalaCorrente20mV_C1.SuspendLayout()
        Me.gbSaidaAnalogicaTensao.SuspendLayout()
        Me.gbTemp.SuspendLayout()
        Me.gbEscala.SuspendLayout()
        Me.gbEscala35mV.SuspendLayout()
        Me.gbEscala10V.SuspendLayout()
        Me.gbEscala88mV.SuspendLayout()
        Me.gbSaidaAnalogicaCorrente.SuspendLayout()
        Me.gbEscala5V.SuspendLayout()
        Me.gbSpan75mV_Bipolar.SuspendLayout()
        Me.tabPT100_1.SuspendLayout()
        Me.gbEscalaPT100.SuspendLayout()
        Me.gbZeroPT100_C1.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabArquivo.SuspendLayout()
        Me.gbArquivo.SuspendLayout()
        Me.gbAcesso.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnADLogger)
        Me.GroupBox1.Controls.Add(Me.cmdSalvar)
        Me.GroupBox1.Controls.Add(Me.cmdResetCalib)
        Me.GroupBox1.Controls.Add(Me.cmdOk)
        Me.GroupBox1.Location = New System.Drawing.Point(381, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(417, 55)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(213, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 9
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(15, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Location = New System.Drawing.Point(114, 19)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(93, 25)
        Me.cmdResetCalib.TabIndex = 6
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(312, 19)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(93, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(12, 65)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(784, 528)
        Me.gbCalibracao.TabIndex = 10
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.tabGeral)
        Me.tabCalibracao.Controls.Add(Me.tabPT100_1)
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 21)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(763, 501)
        Me.tabCalibracao.TabIndex = 0
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.gbEscalaCorrente20mV_C1)
        Me.tabGeral.Controls.Add(Me.gbSaidaAnalogicaTensao)
        Me.tabGeral.Controls.Add(Me.gbTemp)
        Me.tabGeral.Controls.Add(Me.gbEscala)
        Me.tabGeral.Controls.Add(Me.gbEscala35mV)
        Me.tabGeral.Controls.Add(Me.gbEscala10V)
        Me.tabGeral.Controls.Add(Me.gbEscala88mV)
        Me.tabGeral.Controls.Add(Me.gbSaidaAnalogicaCorrente)
        Me.tabGeral.Controls.Add(Me.gbEscala5V)
        Me.tabGeral.Controls.Add(Me.gbSpan75mV_Bipolar)
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(755, 475)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'gbEscalaCorrente20mV_C1
        '
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.Label17)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrenteAD_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.cmdSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Location = New System.Drawing.Point(6, 355)
        Me.gbEscalaCorrente20mV_C1.Name = "gbEscalaCorrente20mV_C1"
        Me.gbEscalaCorrente20mV_C1.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C1.TabIndex = 88
        Me.gbEscalaCorrente20mV_C1.TabStop = False
        Me.gbEscalaCorrente20mV_C1.Text = "Span Escala Corrente 20mA"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(149, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C1
        '
        Me.txtSpanCorrenteAD_20mA_C1.Location = New System.Drawing.Point(66, 21)
        Me.txtSpanCorrenteAD_20mA_C1.Name = "txtSpanCorrenteAD_20mA_C1"
        Me.txtSpanCorrenteAD_20mA_C1.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C1.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanCorrenteAD_20mA_C1.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C1
        '
        Me.cmdSpanCorrente_20mA_C1.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C1.Name = "cmdSpanCorrente_20mA_C1"
        Me.cmdSpanCorrente_20mA_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C1.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C1.Text = "Span"
        Me.cmdSpanCorrente_20mA_C1.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C1
        '
        Me.txtSpanCorrente_20mA_C1.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrente_20mA_C1.Name = "txtSpanCorrente_20mA_C1"
        Me.txtSpanCorrente_20mA_C1.ReadOnly = True
        Me.txtSpanCorrente_20mA_C1.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanCorrente_20mA_C1.TabIndex = 29
        Me.txtSpanCorrente_20mA_C1.Visible = False
        '
        'gbSaidaAnalogicaTensao
        '
        Me.gbSaidaAnalogicaTensao.Controls.Add(Me.txtSpanSAnalogADTensao)
        Me.gbSaidaAnalogicaTensao.Controls.Add(Me.txtZeroSaidaAnaADTensao)
        Me.gbSaidaAnalogicaTensao.Controls.Add(Me.txtZeroSaidaAnatensao)
        Me.gbSaidaAnalogicaTensao.Controls.Add(Me.txtSpanSAnalogiTensao)
        Me.gbSaidaAnalogicaTensao.Controls.Add(Me.cmdZeroSaidaAnalogicaTensao)
        Me.gbSaidaAnalogicaTensao.Controls.Add(Me.cmdSpanSAnalogicaTensao)
        Me.gbSaidaAnalogicaTensao.Location = New System.Drawing.Point(406, 6)
        Me.gbSaidaAnalogicaTensao.Name = "gbSaidaAnalogicaTensao"
        Me.gbSaidaAnalogicaTensao.Size = New System.Drawing.Size(194, 179)
        Me.gbSaidaAnalogicaTensao.TabIndex = 72
        Me.gbSaidaAnalogicaTensao.TabStop = False
        Me.gbSaidaAnalogicaTensao.Text = " Saída Analógica Tensão"
        '
        'txtSpanSAnalogADTensao
        '
        Me.txtSpanSAnalogADTensao.AcceptsReturn = True
        Me.txtSpanSAnalogADTensao.Location = New System.Drawing.Point(79, 107)
        Me.txtSpanSAnalogADTensao.Name = "txtSpanSAnalogADTensao"
        Me.txtSpanSAnalogADTensao.ReadOnly = True
        Me.txtSpanSAnalogADTensao.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnalogADTensao.TabIndex = 71
        '
        'txtZeroSaidaAnaADTensao
        '
        Me.txtZeroSaidaAnaADTensao.BackColor = System.Drawing.SystemColors.Control
        Me.txtZeroSaidaAnaADTensao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZeroSaidaAnaADTensao.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeroSaidaAnaADTensao.Location = New System.Drawing.Point(79, 45)
        Me.txtZeroSaidaAnaADTensao.Name = "txtZeroSaidaAnaADTensao"
        Me.txtZeroSaidaAnaADTensao.ReadOnly = True
        Me.txtZeroSaidaAnaADTensao.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroSaidaAnaADTensao.TabIndex = 69
        '
        'txtZeroSaidaAnatensao
        '
        Me.txtZeroSaidaAnatensao.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeroSaidaAnatensao.Location = New System.Drawing.Point(79, 19)
        Me.txtZeroSaidaAnatensao.Name = "txtZeroSaidaAnatensao"
        Me.txtZeroSaidaAnatensao.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroSaidaAnatensao.TabIndex = 68
        '
        'txtSpanSAnalogiTensao
        '
        Me.txtSpanSAnalogiTensao.AcceptsReturn = True
        Me.txtSpanSAnalogiTensao.Location = New System.Drawing.Point(79, 81)
        Me.txtSpanSAnalogiTensao.Name = "txtSpanSAnalogiTensao"
        Me.txtSpanSAnalogiTensao.ReadOnly = True
        Me.txtSpanSAnalogiTensao.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnalogiTensao.TabIndex = 31
        '
        'cmdZeroSaidaAnalogicaTensao
        '
        Me.cmdZeroSaidaAnalogicaTensao.Location = New System.Drawing.Point(6, 16)
        Me.cmdZeroSaidaAnalogicaTensao.Name = "cmdZeroSaidaAnalogicaTensao"
        Me.cmdZeroSaidaAnalogicaTensao.Size = New System.Drawing.Size(63, 23)
        Me.cmdZeroSaidaAnalogicaTensao.TabIndex = 58
        Me.cmdZeroSaidaAnalogicaTensao.Text = "Zero"
        Me.cmdZeroSaidaAnalogicaTensao.UseVisualStyleBackColor = True
        '
        'cmdSpanSAnalogicaTensao
        '
        Me.cmdSpanSAnalogicaTensao.Location = New System.Drawing.Point(6, 79)
        Me.cmdSpanSAnalogicaTensao.Name = "cmdSpanSAnalogicaTensao"
        Me.cmdSpanSAnalogicaTensao.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanSAnalogicaTensao.TabIndex = 57
        Me.cmdSpanSAnalogicaTensao.Text = "Span"
        Me.cmdSpanSAnalogicaTensao.UseVisualStyleBackColor = True
        '
        'gbTemp
        '
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_In)
        Me.gbTemp.Controls.Add(Me.cmdPT100_1Temp)
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_Out)
        Me.gbTemp.Location = New System.Drawing.Point(406, 191)
        Me.gbTemp.Name = "gbTemp"
        Me.gbTemp.Size = New System.Drawing.Size(194, 74)
        Me.gbTemp.TabIndex = 87
        Me.gbTemp.TabStop = False
        Me.gbTemp.Text = "Temperatura ºC"
        '
        'txtPT100_1Temp_In
        '
        Me.txtPT100_1Temp_In.Location = New System.Drawing.Point(109, 19)
        Me.txtPT100_1Temp_In.Name = "txtPT100_1Temp_In"
        Me.txtPT100_1Temp_In.Size = New System.Drawing.Size(77, 20)
        Me.txtPT100_1Temp_In.TabIndex = 55
        '
        'cmdPT100_1Temp
        '
        Me.cmdPT100_1Temp.Location = New System.Drawing.Point(6, 19)
        Me.cmdPT100_1Temp.Name = "cmdPT100_1Temp"
        Me.cmdPT100_1Temp.Size = New System.Drawing.Size(50, 23)
        Me.cmdPT100_1Temp.TabIndex = 54
        Me.cmdPT100_1Temp.Text = "Enviar"
        Me.cmdPT100_1Temp.UseVisualStyleBackColor = True
        '
        'txtPT100_1Temp_Out
        '
        Me.txtPT100_1Temp_Out.Location = New System.Drawing.Point(109, 48)
        Me.txtPT100_1Temp_Out.Name = "txtPT100_1Temp_Out"
        Me.txtPT100_1Temp_Out.ReadOnly = True
        Me.txtPT100_1Temp_Out.Size = New System.Drawing.Size(77, 20)
        Me.txtPT100_1Temp_Out.TabIndex = 38
        '
        'gbEscala
        '
        Me.gbEscala.Controls.Add(Me.txtZeroCorrenteAD_20mA_C1)
        Me.gbEscala.Controls.Add(Me.txtZero20mA)
        Me.gbEscala.Controls.Add(Me.lbl35mVB)
        Me.gbEscala.Controls.Add(Me.txtZero35mVB)
        Me.gbEscala.Controls.Add(Me.lbl10V)
        Me.gbEscala.Controls.Add(Me.lbl5V)
        Me.gbEscala.Controls.Add(Me.lbl75mV)
        Me.gbEscala.Controls.Add(Me.lbl75mVB)
        Me.gbEscala.Controls.Add(Me.txtZero10V)
        Me.gbEscala.Controls.Add(Me.txtZero5V)
        Me.gbEscala.Controls.Add(Me.txtZero75mV)
        Me.gbEscala.Controls.Add(Me.txtZero75mVB)
        Me.gbEscala.Controls.Add(Me.cmdZero)
        Me.gbEscala.Location = New System.Drawing.Point(6, 6)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Size = New System.Drawing.Size(190, 179)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = False
        Me.gbEscala.Text = "Zero de todos os canais"
        '
        'txtZeroCorrenteAD_20mA_C1
        '
        Me.txtZeroCorrenteAD_20mA_C1.Location = New System.Drawing.Point(62, 153)
        Me.txtZeroCorrenteAD_20mA_C1.Name = "txtZeroCorrenteAD_20mA_C1"
        Me.txtZeroCorrenteAD_20mA_C1.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C1.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroCorrenteAD_20mA_C1.TabIndex = 61
        '
        'txtZero20mA
        '
        Me.txtZero20mA.AutoSize = True
        Me.txtZero20mA.Location = New System.Drawing.Point(143, 156)
        Me.txtZero20mA.Name = "txtZero20mA"
        Me.txtZero20mA.Size = New System.Drawing.Size(34, 13)
        Me.txtZero20mA.TabIndex = 34
        Me.txtZero20mA.Text = "20mA"
        '
        'lbl35mVB
        '
        Me.lbl35mVB.AutoSize = True
        Me.lbl35mVB.Location = New System.Drawing.Point(143, 131)
        Me.lbl35mVB.Name = "lbl35mVB"
        Me.lbl35mVB.Size = New System.Drawing.Size(44, 13)
        Me.lbl35mVB.TabIndex = 32
        Me.lbl35mVB.Text = "35mV B"
        '
        'txtZero35mVB
        '
        Me.txtZero35mVB.Location = New System.Drawing.Point(62, 128)
        Me.txtZero35mVB.Name = "txtZero35mVB"
        Me.txtZero35mVB.ReadOnly = True
        Me.txtZero35mVB.Size = New System.Drawing.Size(75, 20)
        Me.txtZero35mVB.TabIndex = 31
        '
        'lbl10V
        '
        Me.lbl10V.AutoSize = True
        Me.lbl10V.Location = New System.Drawing.Point(143, 27)
        Me.lbl10V.Name = "lbl10V"
        Me.lbl10V.Size = New System.Drawing.Size(26, 13)
        Me.lbl10V.TabIndex = 30
        Me.lbl10V.Text = "10V"
        '
        'lbl5V
        '
        Me.lbl5V.AutoSize = True
        Me.lbl5V.Location = New System.Drawing.Point(143, 53)
        Me.lbl5V.Name = "lbl5V"
        Me.lbl5V.Size = New System.Drawing.Size(20, 13)
        Me.lbl5V.TabIndex = 29
        Me.lbl5V.Text = "5V"
        '
        'lbl75mV
        '
        Me.lbl75mV.AutoSize = True
        Me.lbl75mV.Location = New System.Drawing.Point(143, 79)
        Me.lbl75mV.Name = "lbl75mV"
        Me.lbl75mV.Size = New System.Drawing.Size(34, 13)
        Me.lbl75mV.TabIndex = 27
        Me.lbl75mV.Text = "75mV"
        '
        'lbl75mVB
        '
        Me.lbl75mVB.AutoSize = True
        Me.lbl75mVB.Location = New System.Drawing.Point(143, 105)
        Me.lbl75mVB.Name = "lbl75mVB"
        Me.lbl75mVB.Size = New System.Drawing.Size(44, 13)
        Me.lbl75mVB.TabIndex = 26
        Me.lbl75mVB.Text = "75mV B"
        '
        'txtZero10V
        '
        Me.txtZero10V.Location = New System.Drawing.Point(62, 24)
        Me.txtZero10V.Name = "txtZero10V"
        Me.txtZero10V.ReadOnly = True
        Me.txtZero10V.Size = New System.Drawing.Size(75, 20)
        Me.txtZero10V.TabIndex = 25
        '
        'txtZero5V
        '
        Me.txtZero5V.Location = New System.Drawing.Point(62, 50)
        Me.txtZero5V.Name = "txtZero5V"
        Me.txtZero5V.ReadOnly = True
        Me.txtZero5V.Size = New System.Drawing.Size(75, 20)
        Me.txtZero5V.TabIndex = 24
        '
        'txtZero75mV
        '
        Me.txtZero75mV.Location = New System.Drawing.Point(62, 76)
        Me.txtZero75mV.Name = "txtZero75mV"
        Me.txtZero75mV.ReadOnly = True
        Me.txtZero75mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero75mV.TabIndex = 22
        '
        'txtZero75mVB
        '
        Me.txtZero75mVB.Location = New System.Drawing.Point(62, 102)
        Me.txtZero75mVB.Name = "txtZero75mVB"
        Me.txtZero75mVB.ReadOnly = True
        Me.txtZero75mVB.Size = New System.Drawing.Size(75, 20)
        Me.txtZero75mVB.TabIndex = 21
        '
        'cmdZero
        '
        Me.cmdZero.Location = New System.Drawing.Point(6, 22)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(50, 23)
        Me.cmdZero.TabIndex = 20
        Me.cmdZero.Text = "Zero"
        Me.cmdZero.UseVisualStyleBackColor = True
        '
        'gbEscala35mV
        '
        Me.gbEscala35mV.Controls.Add(Me.Label4)
        Me.gbEscala35mV.Controls.Add(Me.txtSpanAD44mV)
        Me.gbEscala35mV.Controls.Add(Me.cmdSpan44mV)
        Me.gbEscala35mV.Controls.Add(Me.txtSpan44mV)
        Me.gbEscala35mV.Location = New System.Drawing.Point(6, 191)
        Me.gbEscala35mV.Name = "gbEscala35mV"
        Me.gbEscala35mV.Size = New System.Drawing.Size(190, 74)
        Me.gbEscala35mV.TabIndex = 63
        Me.gbEscala35mV.TabStop = False
        Me.gbEscala35mV.Text = "Escala 35mV Bipolar"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "A/D"
        '
        'txtSpanAD44mV
        '
        Me.txtSpanAD44mV.Location = New System.Drawing.Point(66, 18)
        Me.txtSpanAD44mV.Name = "txtSpanAD44mV"
        Me.txtSpanAD44mV.ReadOnly = True
        Me.txtSpanAD44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD44mV.TabIndex = 48
        '
        'cmdSpan44mV
        '
        Me.cmdSpan44mV.Location = New System.Drawing.Point(6, 16)
        Me.cmdSpan44mV.Name = "cmdSpan44mV"
        Me.cmdSpan44mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan44mV.TabIndex = 47
        Me.cmdSpan44mV.Text = "Span"
        Me.cmdSpan44mV.UseVisualStyleBackColor = True
        '
        'txtSpan44mV
        '
        Me.txtSpan44mV.Location = New System.Drawing.Point(66, 44)
        Me.txtSpan44mV.Name = "txtSpan44mV"
        Me.txtSpan44mV.ReadOnly = True
        Me.txtSpan44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan44mV.TabIndex = 13
        Me.txtSpan44mV.Visible = False
        '
        'gbEscala10V
        '
        Me.gbEscala10V.Controls.Add(Me.Label15)
        Me.gbEscala10V.Controls.Add(Me.txtSpanAD10V)
        Me.gbEscala10V.Controls.Add(Me.cmdSpan10V)
        Me.gbEscala10V.Controls.Add(Me.txtSpan10V)
        Me.gbEscala10V.Location = New System.Drawing.Point(202, 273)
        Me.gbEscala10V.Name = "gbEscala10V"
        Me.gbEscala10V.Size = New System.Drawing.Size(191, 71)
        Me.gbEscala10V.TabIndex = 80
        Me.gbEscala10V.TabStop = False
        Me.gbEscala10V.Text = " Escala 10 V"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(149, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "A/D"
        '
        'txtSpanAD10V
        '
        Me.txtSpanAD10V.Location = New System.Drawing.Point(66, 21)
        Me.txtSpanAD10V.Name = "txtSpanAD10V"
        Me.txtSpanAD10V.ReadOnly = True
        Me.txtSpanAD10V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD10V.TabIndex = 52
        '
        'cmdSpan10V
        '
        Me.cmdSpan10V.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan10V.Name = "cmdSpan10V"
        Me.cmdSpan10V.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan10V.TabIndex = 51
        Me.cmdSpan10V.Text = "Span"
        Me.cmdSpan10V.UseVisualStyleBackColor = True
        '
        'txtSpan10V
        '
        Me.txtSpan10V.Location = New System.Drawing.Point(66, 47)
        Me.txtSpan10V.Name = "txtSpan10V"
        Me.txtSpan10V.ReadOnly = True
        Me.txtSpan10V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan10V.TabIndex = 3
        Me.txtSpan10V.Visible = False
        '
        'gbEscala88mV
        '
        Me.gbEscala88mV.Controls.Add(Me.Label7)
        Me.gbEscala88mV.Controls.Add(Me.txtSpanAD88mV)
        Me.gbEscala88mV.Controls.Add(Me.cmdSpan88mV)
        Me.gbEscala88mV.Controls.Add(Me.txtSpan88mV)
        Me.gbEscala88mV.Location = New System.Drawing.Point(6, 271)
        Me.gbEscala88mV.Name = "gbEscala88mV"
        Me.gbEscala88mV.Size = New System.Drawing.Size(190, 73)
        Me.gbEscala88mV.TabIndex = 62
        Me.gbEscala88mV.TabStop = False
        Me.gbEscala88mV.Text = "Escala 75mV"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(151, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "A/D"
        '
        'txtSpanAD88mV
        '
        Me.txtSpanAD88mV.Location = New System.Drawing.Point(66, 21)
        Me.txtSpanAD88mV.Name = "txtSpanAD88mV"
        Me.txtSpanAD88mV.ReadOnly = True
        Me.txtSpanAD88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD88mV.TabIndex = 50
        '
        'cmdSpan88mV
        '
        Me.cmdSpan88mV.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan88mV.Name = "cmdSpan88mV"
        Me.cmdSpan88mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan88mV.TabIndex = 49
        Me.cmdSpan88mV.Text = "Span"
        Me.cmdSpan88mV.UseVisualStyleBackColor = True
        '
        'txtSpan88mV
        '
        Me.txtSpan88mV.Location = New System.Drawing.Point(66, 45)
        Me.txtSpan88mV.Name = "txtSpan88mV"
        Me.txtSpan88mV.ReadOnly = True
        Me.txtSpan88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan88mV.TabIndex = 11
        Me.txtSpan88mV.Visible = False
        '
        'gbSaidaAnalogicaCorrente
        '
        Me.gbSaidaAnalogicaCorrente.Controls.Add(Me.txtSpanSAnaCorrenteAD)
        Me.gbSaidaAnalogicaCorrente.Controls.Add(Me.txtZeroSaidaAnaAD)
        Me.gbSaidaAnalogicaCorrente.Controls.Add(Me.txtZeroSaidaAna)
        Me.gbSaidaAnalogicaCorrente.Controls.Add(Me.txtSpanSAnaCorrente)
        Me.gbSaidaAnalogicaCorrente.Controls.Add(Me.cmdZeroSaidaAnalogica)
        Me.gbSaidaAnalogicaCorrente.Controls.Add(Me.cmdSpanSAnaCorrente)
        Me.gbSaidaAnalogicaCorrente.Location = New System.Drawing.Point(202, 6)
        Me.gbSaidaAnalogicaCorrente.Name = "gbSaidaAnalogicaCorrente"
        Me.gbSaidaAnalogicaCorrente.Size = New System.Drawing.Size(194, 179)
        Me.gbSaidaAnalogicaCorrente.TabIndex = 67
        Me.gbSaidaAnalogicaCorrente.TabStop = False
        Me.gbSaidaAnalogicaCorrente.Text = " Saída Analógica Corrente"
        '
        'txtSpanSAnaCorrenteAD
        '
        Me.txtSpanSAnaCorrenteAD.AcceptsReturn = True
        Me.txtSpanSAnaCorrenteAD.Location = New System.Drawing.Point(79, 107)
        Me.txtSpanSAnaCorrenteAD.Name = "txtSpanSAnaCorrenteAD"
        Me.txtSpanSAnaCorrenteAD.ReadOnly = True
        Me.txtSpanSAnaCorrenteAD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnaCorrenteAD.TabIndex = 71
        '
        'txtZeroSaidaAnaAD
        '
        Me.txtZeroSaidaAnaAD.BackColor = System.Drawing.SystemColors.Control
        Me.txtZeroSaidaAnaAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZeroSaidaAnaAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeroSaidaAnaAD.Location = New System.Drawing.Point(79, 45)
        Me.txtZeroSaidaAnaAD.Name = "txtZeroSaidaAnaAD"
        Me.txtZeroSaidaAnaAD.ReadOnly = True
        Me.txtZeroSaidaAnaAD.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroSaidaAnaAD.TabIndex = 69
        '
        'txtZeroSaidaAna
        '
        Me.txtZeroSaidaAna.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeroSaidaAna.Location = New System.Drawing.Point(79, 19)
        Me.txtZeroSaidaAna.Name = "txtZeroSaidaAna"
        Me.txtZeroSaidaAna.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroSaidaAna.TabIndex = 68
        '
        'txtSpanSAnaCorrente
        '
        Me.txtSpanSAnaCorrente.AcceptsReturn = True
        Me.txtSpanSAnaCorrente.Location = New System.Drawing.Point(79, 81)
        Me.txtSpanSAnaCorrente.Name = "txtSpanSAnaCorrente"
        Me.txtSpanSAnaCorrente.ReadOnly = True
        Me.txtSpanSAnaCorrente.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnaCorrente.TabIndex = 31
        '
        'cmdZeroSaidaAnalogica
        '
        Me.cmdZeroSaidaAnalogica.Location = New System.Drawing.Point(6, 16)
        Me.cmdZeroSaidaAnalogica.Name = "cmdZeroSaidaAnalogica"
        Me.cmdZeroSaidaAnalogica.Size = New System.Drawing.Size(63, 23)
        Me.cmdZeroSaidaAnalogica.TabIndex = 58
        Me.cmdZeroSaidaAnalogica.Text = "Zero"
        Me.cmdZeroSaidaAnalogica.UseVisualStyleBackColor = True
        '
        'cmdSpanSAnaCorrente
        '
        Me.cmdSpanSAnaCorrente.Location = New System.Drawing.Point(6, 79)
        Me.cmdSpanSAnaCorrente.Name = "cmdSpanSAnaCorrente"
        Me.cmdSpanSAnaCorrente.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanSAnaCorrente.TabIndex = 57
        Me.cmdSpanSAnaCorrente.Text = "Span"
        Me.cmdSpanSAnaCorrente.UseVisualStyleBackColor = True
        '
        'gbEscala5V
        '
        Me.gbEscala5V.Controls.Add(Me.Label14)
        Me.gbEscala5V.Controls.Add(Me.txtSpanAD5V)
        Me.gbEscala5V.Controls.Add(Me.cmdSpan5V)
        Me.gbEscala5V.Controls.Add(Me.txtSpan5V)
        Me.gbEscala5V.Location = New System.Drawing.Point(202, 191)
        Me.gbEscala5V.Name = "gbEscala5V"
        Me.gbEscala5V.Size = New System.Drawing.Size(194, 74)
        Me.gbEscala5V.TabIndex = 64
        Me.gbEscala5V.TabStop = False
        Me.gbEscala5V.Text = "Escala 5V"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(149, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 61
        Me.Label14.Text = "A/D"
        '
        'txtSpanAD5V
        '
        Me.txtSpanAD5V.Location = New System.Drawing.Point(66, 21)
        Me.txtSpanAD5V.Name = "txtSpanAD5V"
        Me.txtSpanAD5V.ReadOnly = True
        Me.txtSpanAD5V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD5V.TabIndex = 46
        '
        'cmdSpan5V
        '
        Me.cmdSpan5V.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan5V.Name = "cmdSpan5V"
        Me.cmdSpan5V.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan5V.TabIndex = 45
        Me.cmdSpan5V.Text = "Span"
        Me.cmdSpan5V.UseVisualStyleBackColor = True
        '
        'txtSpan5V
        '
        Me.txtSpan5V.Location = New System.Drawing.Point(66, 48)
        Me.txtSpan5V.Name = "txtSpan5V"
        Me.txtSpan5V.ReadOnly = True
        Me.txtSpan5V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan5V.TabIndex = 15
        Me.txtSpan5V.Visible = False
        '
        'gbSpan75mV_Bipolar
        '
        Me.gbSpan75mV_Bipolar.Controls.Add(Me.Label9)
        Me.gbSpan75mV_Bipolar.Controls.Add(Me.txtSpan75mV_AD_Bipolar)
        Me.gbSpan75mV_Bipolar.Controls.Add(Me.cmdSpanEscala_75mV_Bipolar)
        Me.gbSpan75mV_Bipolar.Controls.Add(Me.txtSpan75mV_Bipolar)
        Me.gbSpan75mV_Bipolar.Location = New System.Drawing.Point(202, 354)
        Me.gbSpan75mV_Bipolar.Name = "gbSpan75mV_Bipolar"
        Me.gbSpan75mV_Bipolar.Size = New System.Drawing.Size(191, 73)
        Me.gbSpan75mV_Bipolar.TabIndex = 66
        Me.gbSpan75mV_Bipolar.TabStop = False
        Me.gbSpan75mV_Bipolar.Text = "Escala 75 mV Bipolar"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(149, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "A/D"
        '
        'txtSpan75mV_AD_Bipolar
        '
        Me.txtSpan75mV_AD_Bipolar.Location = New System.Drawing.Point(66, 23)
        Me.txtSpan75mV_AD_Bipolar.Name = "txtSpan75mV_AD_Bipolar"
        Me.txtSpan75mV_AD_Bipolar.ReadOnly = True
        Me.txtSpan75mV_AD_Bipolar.Size = New System.Drawing.Size(77, 20)
        Me.txtSpan75mV_AD_Bipolar.TabIndex = 60
        '
        'cmdSpanEscala_75mV_Bipolar
        '
        Me.cmdSpanEscala_75mV_Bipolar.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanEscala_75mV_Bipolar.Name = "cmdSpanEscala_75mV_Bipolar"
        Me.cmdSpanEscala_75mV_Bipolar.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanEscala_75mV_Bipolar.TabIndex = 59
        Me.cmdSpanEscala_75mV_Bipolar.Text = "Span"
        Me.cmdSpanEscala_75mV_Bipolar.UseVisualStyleBackColor = True
        '
        'txtSpan75mV_Bipolar
        '
        Me.txtSpan75mV_Bipolar.Location = New System.Drawing.Point(66, 48)
        Me.txtSpan75mV_Bipolar.Name = "txtSpan75mV_Bipolar"
        Me.txtSpan75mV_Bipolar.ReadOnly = True
        Me.txtSpan75mV_Bipolar.Size = New System.Drawing.Size(77, 20)
        Me.txtSpan75mV_Bipolar.TabIndex = 29
        Me.txtSpan75mV_Bipolar.Visible = False
        '
        'tabPT100_1
        '
        Me.tabPT100_1.Controls.Add(Me.gbEscalaPT100)
        Me.tabPT100_1.Controls.Add(Me.gbZeroPT100_C1)
        Me.tabPT100_1.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100_1.Name = "tabPT100_1"
        Me.tabPT100_1.Size = New System.Drawing.Size(755, 475)
        Me.tabPT100_1.TabIndex = 4
        Me.tabPT100_1.Text = "PT100"
        Me.tabPT100_1.UseVisualStyleBackColor = True
        '
        'gbEscalaPT100
        '
        Me.gbEscalaPT100.Controls.Add(Me.Label12)
        Me.gbEscalaPT100.Controls.Add(Me.Label11)
        Me.gbEscalaPT100.Controls.Add(Me.txtSpanPT100_AD700mV)
        Me.gbEscalaPT100.Controls.Add(Me.cmdSpanPT100_620mV)
        Me.gbEscalaPT100.Controls.Add(Me.txtSpanPT100_700mV)
        Me.gbEscalaPT100.Location = New System.Drawing.Point(17, 103)
        Me.gbEscalaPT100.Name = "gbEscalaPT100"
        Me.gbEscalaPT100.Size = New System.Drawing.Size(209, 78)
        Me.gbEscalaPT100.TabIndex = 82
        Me.gbEscalaPT100.TabStop = False
        Me.gbEscalaPT100.Text = " Escala PT-100  (700ºC)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(167, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "AD"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(167, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "mV"
        Me.Label11.Visible = False
        '
        'txtSpanPT100_AD700mV
        '
        Me.txtSpanPT100_AD700mV.AcceptsReturn = True
        Me.txtSpanPT100_AD700mV.Location = New System.Drawing.Point(84, 25)
        Me.txtSpanPT100_AD700mV.Name = "txtSpanPT100_AD700mV"
        Me.txtSpanPT100_AD700mV.ReadOnly = True
        Me.txtSpanPT100_AD700mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD700mV.TabIndex = 28
        '
        'cmdSpanPT100_620mV
        '
        Me.cmdSpanPT100_620mV.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanPT100_620mV.Name = "cmdSpanPT100_620mV"
        Me.cmdSpanPT100_620mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanPT100_620mV.TabIndex = 22
        Me.cmdSpanPT100_620mV.Text = "Span"
        Me.cmdSpanPT100_620mV.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_700mV
        '
        Me.txtSpanPT100_700mV.AcceptsReturn = True
        Me.txtSpanPT100_700mV.Location = New System.Drawing.Point(84, 51)
        Me.txtSpanPT100_700mV.Name = "txtSpanPT100_700mV"
        Me.txtSpanPT100_700mV.ReadOnly = True
        Me.txtSpanPT100_700mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_700mV.TabIndex = 27
        Me.txtSpanPT100_700mV.Visible = False
        '
        'gbZeroPT100_C1
        '
        Me.gbZeroPT100_C1.Controls.Add(Me.Label42)
        Me.gbZeroPT100_C1.Controls.Add(Me.Label41)
        Me.gbZeroPT100_C1.Controls.Add(Me.txtZeroPT100AD_C1_Linha)
        Me.gbZeroPT100_C1.Controls.Add(Me.txtZeroPT100AD_C1)
        Me.gbZeroPT100_C1.Controls.Add(Me.cmdZeroPT100_C1)
        Me.gbZeroPT100_C1.Location = New System.Drawing.Point(17, 29)
        Me.gbZeroPT100_C1.Name = "gbZeroPT100_C1"
        Me.gbZeroPT100_C1.Size = New System.Drawing.Size(209, 68)
        Me.gbZeroPT100_C1.TabIndex = 84
        Me.gbZeroPT100_C1.TabStop = False
        Me.gbZeroPT100_C1.Text = " Escala PT-100 (0ºC)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(155, 48)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 13)
        Me.Label42.TabIndex = 61
        Me.Label42.Text = "Linha"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(154, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 13)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "Normal"
        '
        'txtZeroPT100AD_C1_Linha
        '
        Me.txtZeroPT100AD_C1_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C1_Linha.Location = New System.Drawing.Point(71, 45)
        Me.txtZeroPT100AD_C1_Linha.Name = "txtZeroPT100AD_C1_Linha"
        Me.txtZeroPT100AD_C1_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C1_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C1_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C1
        '
        Me.txtZeroPT100AD_C1.AcceptsReturn = True
        Me.txtZeroPT100AD_C1.Location = New System.Drawing.Point(71, 22)
        Me.txtZeroPT100AD_C1.Name = "txtZeroPT100AD_C1"
        Me.txtZeroPT100AD_C1.ReadOnly = True
        Me.txtZeroPT100AD_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C1.TabIndex = 45
        '
        'cmdZeroPT100_C1
        '
        Me.cmdZeroPT100_C1.Location = New System.Drawing.Point(6, 20)
        Me.cmdZeroPT100_C1.Name = "cmdZeroPT100_C1"
        Me.cmdZeroPT100_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C1.TabIndex = 44
        Me.cmdZeroPT100_C1.Text = "Zero"
        Me.cmdZeroPT100_C1.UseVisualStyleBackColor = True
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(755, 475)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(16, 17)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(138, 104)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(6, 67)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(65, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(6, 27)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(65, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(81, 27)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(81, 65)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(755, 475)
        Me.tabArquivo.TabIndex = 2
        Me.tabArquivo.Text = "Arquivo"
        Me.tabArquivo.UseVisualStyleBackColor = True
        '
        'gbArquivo
        '
        Me.gbArquivo.Controls.Add(Me.txtPathArquivoCal)
        Me.gbArquivo.Controls.Add(Me.lblAcessadoEm)
        Me.gbArquivo.Controls.Add(Me.lblModificadoEm)
        Me.gbArquivo.Controls.Add(Me.lblCriadoEm)
        Me.gbArquivo.Controls.Add(Me.lblTamanho)
        Me.gbArquivo.Controls.Add(Me.lblArquiAcess)
        Me.gbArquivo.Controls.Add(Me.lblArquivoMod)
        Me.gbArquivo.Controls.Add(Me.lblArquivoCriado)
        Me.gbArquivo.Controls.Add(Me.lblTam)
        Me.gbArquivo.Controls.Add(Me.cmdDownload)
        Me.gbArquivo.Controls.Add(Me.cmdAbrir)
        Me.gbArquivo.Location = New System.Drawing.Point(15, 24)
        Me.gbArquivo.Name = "gbArquivo"
        Me.gbArquivo.Size = New System.Drawing.Size(518, 208)
        Me.gbArquivo.TabIndex = 4
        Me.gbArquivo.TabStop = False
        Me.gbArquivo.Text = "Download arquivo configuração"
        '
        'txtPathArquivoCal
        '
        Me.txtPathArquivoCal.AcceptsReturn = True
        Me.txtPathArquivoCal.Location = New System.Drawing.Point(10, 35)
        Me.txtPathArquivoCal.Name = "txtPathArquivoCal"
        Me.txtPathArquivoCal.ReadOnly = True
        Me.txtPathArquivoCal.Size = New System.Drawing.Size(409, 20)
        Me.txtPathArquivoCal.TabIndex = 13
        '
        'lblAcessadoEm
        '
        Me.lblAcessadoEm.AutoSize = True
        Me.lblAcessadoEm.Location = New System.Drawing.Point(114, 172)
        Me.lblAcessadoEm.Name = "lblAcessadoEm"
        Me.lblAcessadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblAcessadoEm.TabIndex = 12
        '
        'lblModificadoEm
        '
        Me.lblModificadoEm.AutoSize = True
        Me.lblModificadoEm.Location = New System.Drawing.Point(114, 148)
        Me.lblModificadoEm.Name = "lblModificadoEm"
        Me.lblModificadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblModificadoEm.TabIndex = 11
        '
        'lblCriadoEm
        '
        Me.lblCriadoEm.AutoSize = True
        Me.lblCriadoEm.Location = New System.Drawing.Point(114, 124)
        Me.lblCriadoEm.Name = "lblCriadoEm"
        Me.lblCriadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblCriadoEm.TabIndex = 10
        '
        'lblTamanho
        '
        Me.lblTamanho.AutoSize = True
        Me.lblTamanho.Location = New System.Drawing.Point(114, 102)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(0, 13)
        Me.lblTamanho.TabIndex = 9
        '
        'lblArquiAcess
        '
        Me.lblArquiAcess.AutoSize = True
        Me.lblArquiAcess.Location = New System.Drawing.Point(7, 172)
        Me.lblArquiAcess.Name = "lblArquiAcess"
        Me.lblArquiAcess.Size = New System.Drawing.Size(74, 13)
        Me.lblArquiAcess.TabIndex = 8
        Me.lblArquiAcess.Text = "Acessado em:"
        '
        'lblArquivoMod
        '
        Me.lblArquivoMod.AutoSize = True
        Me.lblArquivoMod.Location = New System.Drawing.Point(7, 148)
        Me.lblArquivoMod.Name = "lblArquivoMod"
        Me.lblArquivoMod.Size = New System.Drawing.Size(79, 13)
        Me.lblArquivoMod.TabIndex = 7
        Me.lblArquivoMod.Text = "Modificado em:"
        '
        'lblArquivoCriado
        '
        Me.lblArquivoCriado.AutoSize = True
        Me.lblArquivoCriado.Location = New System.Drawing.Point(7, 124)
        Me.lblArquivoCriado.Name = "lblArquivoCriado"
        Me.lblArquivoCriado.Size = New System.Drawing.Size(57, 13)
        Me.lblArquivoCriado.TabIndex = 6
        Me.lblArquivoCriado.Text = "Criado em:"
        '
        'lblTam
        '
        Me.lblTam.AutoSize = True
        Me.lblTam.Location = New System.Drawing.Point(7, 102)
        Me.lblTam.Name = "lblTam"
        Me.lblTam.Size = New System.Drawing.Size(90, 13)
        Me.lblTam.TabIndex = 5
        Me.lblTam.Text = "Tamanho (Bytes):"
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(425, 64)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(72, 20)
        Me.cmdDownload.TabIndex = 4
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdAbrir
        '
        Me.cmdAbrir.Location = New System.Drawing.Point(425, 34)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(72, 20)
        Me.cmdAbrir.TabIndex = 3
        Me.cmdAbrir.Text = "Abrir"
        Me.cmdAbrir.UseVisualStyleBackColor = True
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label1)
        Me.gbAcesso.Location = New System.Drawing.Point(12, 4)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(363, 55)
        Me.gbAcesso.TabIndex = 19
        Me.gbAcesso.TabStop = False
        Me.gbAcesso.Text = "Logged in"
        Me.gbAcesso.Visible = False
        '
        'lblnomeCompleto
        '
        Me.lblnomeCompleto.AutoSize = True
        Me.lblnomeCompleto.Location = New System.Drawing.Point(45, 25)
        Me.lblnomeCompleto.Name = "lblnomeCompleto"
        Me.lblnomeCompleto.Size = New System.Drawing.Size(0, 13)
        Me.lblnomeCompleto.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nome:"
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnLogin)
        Me.gbLogin.Controls.Add(Me.lblSenha)
        Me.gbLogin.Controls.Add(Me.lblUsuario)
        Me.gbLogin.Controls.Add(Me.txtSenha)
        Me.gbLogin.Controls.Add(Me.txtUsuario)
        Me.gbLogin.Location = New System.Drawing.Point(13, 4)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(362, 55)
        Me.gbLogin.TabIndex = 18
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(282, 19)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(59, 25)
        Me.btnLogin.TabIndex = 8
        Me.btnLogin.Text = "Confirmar"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Location = New System.Drawing.Point(147, 25)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(41, 13)
        Me.lblSenha.TabIndex = 7
        Me.lblSenha.Text = "Senha:"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(8, 25)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(46, 13)
        Me.lblUsuario.TabIndex = 6
        Me.lblUsuario.Text = "Usuário:"
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(189, 22)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(80, 20)
        Me.txtSenha.TabIndex = 3
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(54, 22)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(85, 20)
        Me.txtUsuario.TabIndex = 1
        '
        'frmI200_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 601)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbAcesso)
        Me.Name = "frmI200_Calibracao"
        Me.Text = "Calibração I-200"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.tabGeral.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C1.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C1.PerformLayout()
        Me.gbSaidaAnalogicaTensao.ResumeLayout(False)
        Me.gbSaidaAnalogicaTensao.PerformLayout()
        Me.gbTemp.ResumeLayout(False)
        Me.gbTemp.PerformLayout()
        Me.gbEscala.ResumeLayout(False)
        Me.gbEscala.PerformLayout()
        Me.gbEscala35mV.ResumeLayout(False)
        Me.gbEscala35mV.PerformLayout()
        Me.gbEscala10V.ResumeLayout(False)
        Me.gbEscala10V.PerformLayout()
        Me.gbEscala88mV.ResumeLayout(False)
        Me.gbEscala88mV.PerformLayout()
        Me.gbSaidaAnalogicaCorrente.ResumeLayout(False)
        Me.gbSaidaAnalogicaCorrente.PerformLayout()
        Me.gbEscala5V.ResumeLayout(False)
        Me.gbEscala5V.PerformLayout()
        Me.gbSpan75mV_Bipolar.ResumeLayout(False)
        Me.gbSpan75mV_Bipolar.PerformLayout()
        Me.tabPT100_1.ResumeLayout(False)
        Me.gbEscalaPT100.ResumeLayout(False)
        Me.gbEscalaPT100.PerformLayout()
        Me.gbZeroPT100_C1.ResumeLayout(False)
        Me.gbZeroPT100_C1.PerformLayout()
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabArquivo.ResumeLayout(False)
        Me.gbArquivo.ResumeLayout(False)
        Me.gbArquivo.PerformLayout()
        Me.gbAcesso.ResumeLayout(False)
        Me.gbAcesso.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
