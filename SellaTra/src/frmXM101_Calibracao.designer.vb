Partial Class frmXM101_Calibracao
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbCalibButtons = New System.Windows.Forms.GroupBox()
        Me.btnADLogger = New System.Windows.Forms.Button()
        Me.cmdSalvar = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.tabArquivo = New System.Windows.Forms.TabPage()
        Me.gbArquivo = New System.Windows.Forms.GroupBox()
        Me.txtPathArquivoCal = New System.Windows.Forms.TextBox()
        Me.lblAcessadoEm = New System.Windows.Forms.Label()
        Me.lblModificadoEm = New System.Windows.Forms.Label()
        Me.lblCriadoEm = New System.Windows.Forms.Label()
        Me.lblTamanho = New System.Windows.Forms.Label()
        Me.lblArquiAcess = New System.Windows.Forms.Label()
        Me.lblArquivoMod = New System.Windows.Forms.Label()
        Me.lblArquivoCriado = New System.Windows.Forms.Label()
        Me.lblTam = New System.Windows.Forms.Label()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdAbrir = New System.Windows.Forms.Button()
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.cmdLerSerial = New System.Windows.Forms.Button()
        Me.cmdEnviarSerial = New System.Windows.Forms.Button()
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage()
        Me.gbInfo = New System.Windows.Forms.GroupBox()
        Me.lbInfoSerial = New System.Windows.Forms.Label()
        Me.lbl10V = New System.Windows.Forms.Label()
        Me.gbEscala = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtZero5Aca = New System.Windows.Forms.TextBox()
        Me.lbl_35mV = New System.Windows.Forms.Label()
        Me.txtCorr20mA = New System.Windows.Forms.TextBox()
        Me.txtZero250Vcc = New System.Windows.Forms.TextBox()
        Me.txtZero35mV = New System.Windows.Forms.TextBox()
        Me.lbl5V = New System.Windows.Forms.Label()
        Me.lbl88_75mV = New System.Windows.Forms.Label()
        Me.lbl44_75mV = New System.Windows.Forms.Label()
        Me.txtZero10V = New System.Windows.Forms.TextBox()
        Me.txtZero5V = New System.Windows.Forms.TextBox()
        Me.txtZero150mV = New System.Windows.Forms.TextBox()
        Me.txtZero75mV = New System.Windows.Forms.TextBox()
        Me.cmdZero = New System.Windows.Forms.Button()
        Me.gbEscala150mV = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSpanAD150mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan44mV = New System.Windows.Forms.Button()
        Me.txtSpan150mV = New System.Windows.Forms.TextBox()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.tabCalibracao = New System.Windows.Forms.TabControl()
        Me.tabGeral = New System.Windows.Forms.TabPage()
        Me.dgCalibSaidas = New System.Windows.Forms.DataGridView()
        Me.colEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbTemp = New System.Windows.Forms.GroupBox()
        Me.txtPT100_1Temp_In = New System.Windows.Forms.TextBox()
        Me.cmdPT100_1Temp = New System.Windows.Forms.Button()
        Me.txtPT100_1Temp_Out = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSpanS2AnaCorrenteAD = New System.Windows.Forms.TextBox()
        Me.txtSpanS2AnaTensaoAD = New System.Windows.Forms.TextBox()
        Me.txtSpanS2AnaTensao = New System.Windows.Forms.TextBox()
        Me.txtSpanS2AnaCorrente = New System.Windows.Forms.TextBox()
        Me.cmdSpanS2AnaTensao = New System.Windows.Forms.Button()
        Me.cmdSpanS2AnaCorrente = New System.Windows.Forms.Button()
        Me.gbSaidaAnalogica = New System.Windows.Forms.GroupBox()
        Me.txtSpanS1AnaCorrenteAD = New System.Windows.Forms.TextBox()
        Me.txtSpanS1AnaCorrente = New System.Windows.Forms.TextBox()
        Me.txtSpanS1AnaTensaoAD = New System.Windows.Forms.TextBox()
        Me.cmdSpanS1AnaCorrente = New System.Windows.Forms.Button()
        Me.cmdSpanS1AnaTensao = New System.Windows.Forms.Button()
        Me.txtSpanS1AnaTensao = New System.Windows.Forms.TextBox()
        Me.gbCorrentePT100_800C = New System.Windows.Forms.GroupBox()
        Me.cmdCorrPT100_800C = New System.Windows.Forms.Button()
        Me.txtPT100_800C = New System.Windows.Forms.TextBox()
        Me.gbZeroPT100Linha = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtZeroPT100_AD35mA = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_1_Linha = New System.Windows.Forms.Button()
        Me.txtZeroPT100_35mA = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSpan5Aca_AD = New System.Windows.Forms.TextBox()
        Me.cmdSpan5Aca = New System.Windows.Forms.Button()
        Me.txtSpan5Aca = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSpan250Vcc_AD = New System.Windows.Forms.TextBox()
        Me.cmdSpan250Vcc = New System.Windows.Forms.Button()
        Me.txtSpan250Vcc = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSpan250Vca_AD = New System.Windows.Forms.TextBox()
        Me.cmdSpan250Vca = New System.Windows.Forms.Button()
        Me.txtSpan250Vca = New System.Windows.Forms.TextBox()
        Me.gbZeroEscalaPot = New System.Windows.Forms.GroupBox()
        Me.cmdZeroXM101_250Vca = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtZero250Vca = New System.Windows.Forms.TextBox()
        Me.gbCorrPT100mAC1 = New System.Windows.Forms.GroupBox()
        Me.cmdCorrPT100mAC1 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_20mA = New System.Windows.Forms.TextBox()
        Me.gbEscalaPT620mV = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSpanPT100_AD75mV = New System.Windows.Forms.TextBox()
        Me.cmdSpanPT100_620mV = New System.Windows.Forms.Button()
        Me.txtSpanPT100_75mV = New System.Windows.Forms.TextBox()
        Me.gbSpanPT100Linha = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtSpanPT100_AD35mV = New System.Windows.Forms.TextBox()
        Me.cmdSpanPT100_1_Linha = New System.Windows.Forms.Button()
        Me.txtSpanPT100_35mV = New System.Windows.Forms.TextBox()
        Me.gbZeroPT100_75mA = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_75mA = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100_75mA = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C1 = New System.Windows.Forms.Button()
        Me.gbEscala35mV = New System.Windows.Forms.GroupBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtSpanAD35mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan35mV = New System.Windows.Forms.Button()
        Me.txtSpan35mV = New System.Windows.Forms.TextBox()
        Me.gbEscala10V = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSpanAD10V = New System.Windows.Forms.TextBox()
        Me.cmdSpan10V = New System.Windows.Forms.Button()
        Me.txtSpan10V = New System.Windows.Forms.TextBox()
        Me.gbEscala75mV = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSpanAD75mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan75mV = New System.Windows.Forms.Button()
        Me.txtSpan75mV = New System.Windows.Forms.TextBox()
        Me.gbEscala5V = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSpanAD5V = New System.Windows.Forms.TextBox()
        Me.cmdSpan5V = New System.Windows.Forms.Button()
        Me.txtSpan5V = New System.Windows.Forms.TextBox()
        Me.tabMudarXM101 = New System.Windows.Forms.TabPage()
        Me.gbTrocaXM101 = New System.Windows.Forms.GroupBox()
        Me.optXM101_BV = New System.Windows.Forms.RadioButton()
        Me.optXM101_BI = New System.Windows.Forms.RadioButton()
        Me.optXM101_AV = New System.Windows.Forms.RadioButton()
        Me.optXM101_AI = New System.Windows.Forms.RadioButton()
        Me.txtXM101_Atual = New System.Windows.Forms.TextBox()
        Me.cmdSendCmdTrocaXM101 = New System.Windows.Forms.Button()
        Me.gbLogin = New System.Windows.Forms.GroupBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.gbAcesso = New System.Windows.Forms.GroupBox()
        Me.lblnomeCompleto = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.gbCalibButtons.SuspendLayout()
        Me.tabArquivo.SuspendLayout()
        Me.gbArquivo.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabTrocaSerial.SuspendLayout()
        Me.gbInfo.SuspendLayout()
        Me.gbEscala.SuspendLayout()
        Me.gbEscala150mV.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.tabGeral.SuspendLayout()
        CType(Me.dgCalibSaidas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTemp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbSaidaAnalogica.SuspendLayout()
        Me.gbCorrentePT100_800C.SuspendLayout()
        Me.gbZeroPT100Linha.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbZeroEscalaPot.SuspendLayout()
        Me.gbCorrPT100mAC1.SuspendLayout()
        Me.gbEscalaPT620mV.SuspendLayout()
        Me.gbSpanPT100Linha.SuspendLayout()
        Me.gbZeroPT100_75mA.SuspendLayout()
        Me.gbEscala35mV.SuspendLayout()
        Me.gbEscala10V.SuspendLayout()
        Me.gbEscala75mV.SuspendLayout()
        Me.gbEscala5V.SuspendLayout()
        Me.tabMudarXM101.SuspendLayout()
        Me.gbTrocaXM101.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        Me.gbAcesso.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbCalibButtons
        '
        Me.gbCalibButtons.Controls.Add(Me.btnADLogger)
        Me.gbCalibButtons.Controls.Add(Me.cmdSalvar)
        Me.gbCalibButtons.Controls.Add(Me.cmdOk)
        Me.gbCalibButtons.Location = New System.Drawing.Point(539, 4)
        Me.gbCalibButtons.Name = "gbCalibButtons"
        Me.gbCalibButtons.Size = New System.Drawing.Size(331, 55)
        Me.gbCalibButtons.TabIndex = 13
        Me.gbCalibButtons.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(121, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 8
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(22, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(220, 19)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(93, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(832, 433)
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
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(15, 19)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(158, 104)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(18, 69)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(65, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(18, 29)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(65, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(93, 29)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(93, 69)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.gbInfo)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(832, 433)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'gbInfo
        '
        Me.gbInfo.Controls.Add(Me.lbInfoSerial)
        Me.gbInfo.Location = New System.Drawing.Point(368, 19)
        Me.gbInfo.Name = "gbInfo"
        Me.gbInfo.Size = New System.Drawing.Size(365, 358)
        Me.gbInfo.TabIndex = 11
        Me.gbInfo.TabStop = False
        Me.gbInfo.Text = "Informações"
        '
        'lbInfoSerial
        '
        Me.lbInfoSerial.AutoSize = True
        Me.lbInfoSerial.Location = New System.Drawing.Point(15, 31)
        Me.lbInfoSerial.Name = "lbInfoSerial"
        Me.lbInfoSerial.Size = New System.Drawing.Size(0, 13)
        Me.lbInfoSerial.TabIndex = 9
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
        'gbEscala
        '
        Me.gbEscala.Controls.Add(Me.Label1)
        Me.gbEscala.Controls.Add(Me.Label90)
        Me.gbEscala.Controls.Add(Me.Label3)
        Me.gbEscala.Controls.Add(Me.txtZero5Aca)
        Me.gbEscala.Controls.Add(Me.lbl_35mV)
        Me.gbEscala.Controls.Add(Me.txtCorr20mA)
        Me.gbEscala.Controls.Add(Me.txtZero250Vcc)
        Me.gbEscala.Controls.Add(Me.txtZero35mV)
        Me.gbEscala.Controls.Add(Me.lbl10V)
        Me.gbEscala.Controls.Add(Me.lbl5V)
        Me.gbEscala.Controls.Add(Me.lbl88_75mV)
        Me.gbEscala.Controls.Add(Me.lbl44_75mV)
        Me.gbEscala.Controls.Add(Me.txtZero10V)
        Me.gbEscala.Controls.Add(Me.txtZero5V)
        Me.gbEscala.Controls.Add(Me.txtZero150mV)
        Me.gbEscala.Controls.Add(Me.txtZero75mV)
        Me.gbEscala.Controls.Add(Me.cmdZero)
        Me.gbEscala.Location = New System.Drawing.Point(6, 6)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Size = New System.Drawing.Size(190, 315)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = False
        Me.gbEscala.Text = "Zero de todos os canais (curto)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(143, 266)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "5Aca"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(143, 196)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(34, 13)
        Me.Label90.TabIndex = 34
        Me.Label90.Text = "20mA"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(143, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "250Vcc"
        '
        'txtZero5Aca
        '
        Me.txtZero5Aca.Location = New System.Drawing.Point(62, 263)
        Me.txtZero5Aca.Name = "txtZero5Aca"
        Me.txtZero5Aca.ReadOnly = True
        Me.txtZero5Aca.Size = New System.Drawing.Size(75, 20)
        Me.txtZero5Aca.TabIndex = 33
        '
        'lbl_35mV
        '
        Me.lbl_35mV.AutoSize = True
        Me.lbl_35mV.Location = New System.Drawing.Point(143, 162)
        Me.lbl_35mV.Name = "lbl_35mV"
        Me.lbl_35mV.Size = New System.Drawing.Size(34, 13)
        Me.lbl_35mV.TabIndex = 32
        Me.lbl_35mV.Text = "35mV"
        '
        'txtCorr20mA
        '
        Me.txtCorr20mA.Location = New System.Drawing.Point(62, 193)
        Me.txtCorr20mA.Name = "txtCorr20mA"
        Me.txtCorr20mA.ReadOnly = True
        Me.txtCorr20mA.Size = New System.Drawing.Size(75, 20)
        Me.txtCorr20mA.TabIndex = 33
        '
        'txtZero250Vcc
        '
        Me.txtZero250Vcc.Location = New System.Drawing.Point(62, 228)
        Me.txtZero250Vcc.Name = "txtZero250Vcc"
        Me.txtZero250Vcc.ReadOnly = True
        Me.txtZero250Vcc.Size = New System.Drawing.Size(75, 20)
        Me.txtZero250Vcc.TabIndex = 25
        '
        'txtZero35mV
        '
        Me.txtZero35mV.Location = New System.Drawing.Point(62, 159)
        Me.txtZero35mV.Name = "txtZero35mV"
        Me.txtZero35mV.ReadOnly = True
        Me.txtZero35mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero35mV.TabIndex = 31
        '
        'lbl5V
        '
        Me.lbl5V.AutoSize = True
        Me.lbl5V.Location = New System.Drawing.Point(143, 61)
        Me.lbl5V.Name = "lbl5V"
        Me.lbl5V.Size = New System.Drawing.Size(20, 13)
        Me.lbl5V.TabIndex = 29
        Me.lbl5V.Text = "5V"
        '
        'lbl88_75mV
        '
        Me.lbl88_75mV.AutoSize = True
        Me.lbl88_75mV.Location = New System.Drawing.Point(143, 95)
        Me.lbl88_75mV.Name = "lbl88_75mV"
        Me.lbl88_75mV.Size = New System.Drawing.Size(40, 13)
        Me.lbl88_75mV.TabIndex = 27
        Me.lbl88_75mV.Text = "150mV"
        '
        'lbl44_75mV
        '
        Me.lbl44_75mV.AutoSize = True
        Me.lbl44_75mV.Location = New System.Drawing.Point(143, 128)
        Me.lbl44_75mV.Name = "lbl44_75mV"
        Me.lbl44_75mV.Size = New System.Drawing.Size(34, 13)
        Me.lbl44_75mV.TabIndex = 26
        Me.lbl44_75mV.Text = "75mV"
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
        Me.txtZero5V.Location = New System.Drawing.Point(62, 58)
        Me.txtZero5V.Name = "txtZero5V"
        Me.txtZero5V.ReadOnly = True
        Me.txtZero5V.Size = New System.Drawing.Size(75, 20)
        Me.txtZero5V.TabIndex = 24
        '
        'txtZero150mV
        '
        Me.txtZero150mV.Location = New System.Drawing.Point(62, 92)
        Me.txtZero150mV.Name = "txtZero150mV"
        Me.txtZero150mV.ReadOnly = True
        Me.txtZero150mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero150mV.TabIndex = 22
        '
        'txtZero75mV
        '
        Me.txtZero75mV.Location = New System.Drawing.Point(62, 125)
        Me.txtZero75mV.Name = "txtZero75mV"
        Me.txtZero75mV.ReadOnly = True
        Me.txtZero75mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero75mV.TabIndex = 21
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
        'gbEscala150mV
        '
        Me.gbEscala150mV.Controls.Add(Me.Label4)
        Me.gbEscala150mV.Controls.Add(Me.txtSpanAD150mV)
        Me.gbEscala150mV.Controls.Add(Me.cmdSpan44mV)
        Me.gbEscala150mV.Controls.Add(Me.txtSpan150mV)
        Me.gbEscala150mV.ForeColor = System.Drawing.Color.Red
        Me.gbEscala150mV.Location = New System.Drawing.Point(0, 502)
        Me.gbEscala150mV.Name = "gbEscala150mV"
        Me.gbEscala150mV.Size = New System.Drawing.Size(190, 74)
        Me.gbEscala150mV.TabIndex = 63
        Me.gbEscala150mV.TabStop = False
        Me.gbEscala150mV.Text = "Escala 150mV"
        Me.gbEscala150mV.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "A/D"
        '
        'txtSpanAD150mV
        '
        Me.txtSpanAD150mV.Location = New System.Drawing.Point(66, 44)
        Me.txtSpanAD150mV.Name = "txtSpanAD150mV"
        Me.txtSpanAD150mV.ReadOnly = True
        Me.txtSpanAD150mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD150mV.TabIndex = 48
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
        'txtSpan150mV
        '
        Me.txtSpan150mV.Location = New System.Drawing.Point(66, 18)
        Me.txtSpan150mV.Name = "txtSpan150mV"
        Me.txtSpan150mV.ReadOnly = True
        Me.txtSpan150mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan150mV.TabIndex = 13
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(12, 65)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(858, 493)
        Me.gbCalibracao.TabIndex = 12
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabGeral)
        Me.tabCalibracao.Controls.Add(Me.tabMudarXM101)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 24)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(840, 459)
        Me.tabCalibracao.TabIndex = 0
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.dgCalibSaidas)
        Me.tabGeral.Controls.Add(Me.gbTemp)
        Me.tabGeral.Controls.Add(Me.GroupBox2)
        Me.tabGeral.Controls.Add(Me.gbSaidaAnalogica)
        Me.tabGeral.Controls.Add(Me.gbCorrentePT100_800C)
        Me.tabGeral.Controls.Add(Me.gbZeroPT100Linha)
        Me.tabGeral.Controls.Add(Me.GroupBox6)
        Me.tabGeral.Controls.Add(Me.GroupBox4)
        Me.tabGeral.Controls.Add(Me.GroupBox5)
        Me.tabGeral.Controls.Add(Me.gbZeroEscalaPot)
        Me.tabGeral.Controls.Add(Me.gbCorrPT100mAC1)
        Me.tabGeral.Controls.Add(Me.gbEscalaPT620mV)
        Me.tabGeral.Controls.Add(Me.gbSpanPT100Linha)
        Me.tabGeral.Controls.Add(Me.gbZeroPT100_75mA)
        Me.tabGeral.Controls.Add(Me.gbEscala35mV)
        Me.tabGeral.Controls.Add(Me.gbEscala)
        Me.tabGeral.Controls.Add(Me.gbEscala150mV)
        Me.tabGeral.Controls.Add(Me.gbEscala10V)
        Me.tabGeral.Controls.Add(Me.gbEscala75mV)
        Me.tabGeral.Controls.Add(Me.gbEscala5V)
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(832, 433)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'dgCalibSaidas
        '
        Me.dgCalibSaidas.AllowUserToAddRows = False
        Me.dgCalibSaidas.AllowUserToDeleteRows = False
        Me.dgCalibSaidas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCalibSaidas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEnd, Me.colValor, Me.colSaida})
        Me.dgCalibSaidas.Location = New System.Drawing.Point(15, 332)
        Me.dgCalibSaidas.Name = "dgCalibSaidas"
        Me.dgCalibSaidas.ReadOnly = True
        Me.dgCalibSaidas.Size = New System.Drawing.Size(392, 85)
        Me.dgCalibSaidas.TabIndex = 99
        '
        'colEnd
        '
        Me.colEnd.HeaderText = "End"
        Me.colEnd.Name = "colEnd"
        Me.colEnd.ReadOnly = True
        '
        'colValor
        '
        Me.colValor.HeaderText = "Valor"
        Me.colValor.Name = "colValor"
        Me.colValor.ReadOnly = True
        '
        'colSaida
        '
        Me.colSaida.HeaderText = "Saída"
        Me.colSaida.Name = "colSaida"
        Me.colSaida.ReadOnly = True
        '
        'gbTemp
        '
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_In)
        Me.gbTemp.Controls.Add(Me.cmdPT100_1Temp)
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_Out)
        Me.gbTemp.ForeColor = System.Drawing.Color.Red
        Me.gbTemp.Location = New System.Drawing.Point(3, 418)
        Me.gbTemp.Name = "gbTemp"
        Me.gbTemp.Size = New System.Drawing.Size(196, 78)
        Me.gbTemp.TabIndex = 98
        Me.gbTemp.TabStop = False
        Me.gbTemp.Text = "Temperatura ºC"
        Me.gbTemp.Visible = False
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSpanS2AnaCorrenteAD)
        Me.GroupBox2.Controls.Add(Me.txtSpanS2AnaTensaoAD)
        Me.GroupBox2.Controls.Add(Me.txtSpanS2AnaTensao)
        Me.GroupBox2.Controls.Add(Me.txtSpanS2AnaCorrente)
        Me.GroupBox2.Controls.Add(Me.cmdSpanS2AnaTensao)
        Me.GroupBox2.Controls.Add(Me.cmdSpanS2AnaCorrente)
        Me.GroupBox2.Location = New System.Drawing.Point(628, 272)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(191, 145)
        Me.GroupBox2.TabIndex = 97
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Saída Analógica S2"
        '
        'txtSpanS2AnaCorrenteAD
        '
        Me.txtSpanS2AnaCorrenteAD.AcceptsReturn = True
        Me.txtSpanS2AnaCorrenteAD.Location = New System.Drawing.Point(79, 49)
        Me.txtSpanS2AnaCorrenteAD.Name = "txtSpanS2AnaCorrenteAD"
        Me.txtSpanS2AnaCorrenteAD.ReadOnly = True
        Me.txtSpanS2AnaCorrenteAD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanS2AnaCorrenteAD.TabIndex = 71
        '
        'txtSpanS2AnaTensaoAD
        '
        Me.txtSpanS2AnaTensaoAD.Location = New System.Drawing.Point(79, 106)
        Me.txtSpanS2AnaTensaoAD.Name = "txtSpanS2AnaTensaoAD"
        Me.txtSpanS2AnaTensaoAD.ReadOnly = True
        Me.txtSpanS2AnaTensaoAD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanS2AnaTensaoAD.TabIndex = 70
        Me.txtSpanS2AnaTensaoAD.Visible = False
        '
        'txtSpanS2AnaTensao
        '
        Me.txtSpanS2AnaTensao.Location = New System.Drawing.Point(79, 80)
        Me.txtSpanS2AnaTensao.Name = "txtSpanS2AnaTensao"
        Me.txtSpanS2AnaTensao.ReadOnly = True
        Me.txtSpanS2AnaTensao.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanS2AnaTensao.TabIndex = 37
        Me.txtSpanS2AnaTensao.Visible = False
        '
        'txtSpanS2AnaCorrente
        '
        Me.txtSpanS2AnaCorrente.AcceptsReturn = True
        Me.txtSpanS2AnaCorrente.Location = New System.Drawing.Point(79, 23)
        Me.txtSpanS2AnaCorrente.Name = "txtSpanS2AnaCorrente"
        Me.txtSpanS2AnaCorrente.ReadOnly = True
        Me.txtSpanS2AnaCorrente.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanS2AnaCorrente.TabIndex = 31
        '
        'cmdSpanS2AnaTensao
        '
        Me.cmdSpanS2AnaTensao.Location = New System.Drawing.Point(6, 77)
        Me.cmdSpanS2AnaTensao.Name = "cmdSpanS2AnaTensao"
        Me.cmdSpanS2AnaTensao.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanS2AnaTensao.TabIndex = 55
        Me.cmdSpanS2AnaTensao.Text = "Tensão"
        Me.cmdSpanS2AnaTensao.UseVisualStyleBackColor = True
        Me.cmdSpanS2AnaTensao.Visible = False
        '
        'cmdSpanS2AnaCorrente
        '
        Me.cmdSpanS2AnaCorrente.Location = New System.Drawing.Point(6, 21)
        Me.cmdSpanS2AnaCorrente.Name = "cmdSpanS2AnaCorrente"
        Me.cmdSpanS2AnaCorrente.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanS2AnaCorrente.TabIndex = 57
        Me.cmdSpanS2AnaCorrente.Text = "Corrente"
        Me.cmdSpanS2AnaCorrente.UseVisualStyleBackColor = True
        '
        'gbSaidaAnalogica
        '
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanS1AnaCorrenteAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanS1AnaCorrente)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanS1AnaTensaoAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdSpanS1AnaCorrente)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdSpanS1AnaTensao)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanS1AnaTensao)
        Me.gbSaidaAnalogica.Location = New System.Drawing.Point(423, 267)
        Me.gbSaidaAnalogica.Name = "gbSaidaAnalogica"
        Me.gbSaidaAnalogica.Size = New System.Drawing.Size(196, 150)
        Me.gbSaidaAnalogica.TabIndex = 96
        Me.gbSaidaAnalogica.TabStop = False
        Me.gbSaidaAnalogica.Text = " Saída Analógica S1"
        '
        'txtSpanS1AnaCorrenteAD
        '
        Me.txtSpanS1AnaCorrenteAD.AcceptsReturn = True
        Me.txtSpanS1AnaCorrenteAD.Location = New System.Drawing.Point(79, 49)
        Me.txtSpanS1AnaCorrenteAD.Name = "txtSpanS1AnaCorrenteAD"
        Me.txtSpanS1AnaCorrenteAD.ReadOnly = True
        Me.txtSpanS1AnaCorrenteAD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanS1AnaCorrenteAD.TabIndex = 71
        '
        'txtSpanS1AnaCorrente
        '
        Me.txtSpanS1AnaCorrente.AcceptsReturn = True
        Me.txtSpanS1AnaCorrente.Location = New System.Drawing.Point(79, 23)
        Me.txtSpanS1AnaCorrente.Name = "txtSpanS1AnaCorrente"
        Me.txtSpanS1AnaCorrente.ReadOnly = True
        Me.txtSpanS1AnaCorrente.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanS1AnaCorrente.TabIndex = 31
        '
        'txtSpanS1AnaTensaoAD
        '
        Me.txtSpanS1AnaTensaoAD.Location = New System.Drawing.Point(79, 105)
        Me.txtSpanS1AnaTensaoAD.Name = "txtSpanS1AnaTensaoAD"
        Me.txtSpanS1AnaTensaoAD.ReadOnly = True
        Me.txtSpanS1AnaTensaoAD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanS1AnaTensaoAD.TabIndex = 70
        Me.txtSpanS1AnaTensaoAD.Visible = False
        '
        'cmdSpanS1AnaCorrente
        '
        Me.cmdSpanS1AnaCorrente.Location = New System.Drawing.Point(6, 21)
        Me.cmdSpanS1AnaCorrente.Name = "cmdSpanS1AnaCorrente"
        Me.cmdSpanS1AnaCorrente.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanS1AnaCorrente.TabIndex = 57
        Me.cmdSpanS1AnaCorrente.Text = "Corrente"
        Me.cmdSpanS1AnaCorrente.UseVisualStyleBackColor = True
        '
        'cmdSpanS1AnaTensao
        '
        Me.cmdSpanS1AnaTensao.Location = New System.Drawing.Point(6, 76)
        Me.cmdSpanS1AnaTensao.Name = "cmdSpanS1AnaTensao"
        Me.cmdSpanS1AnaTensao.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanS1AnaTensao.TabIndex = 55
        Me.cmdSpanS1AnaTensao.Text = "Tensão"
        Me.cmdSpanS1AnaTensao.UseVisualStyleBackColor = True
        Me.cmdSpanS1AnaTensao.Visible = False
        '
        'txtSpanS1AnaTensao
        '
        Me.txtSpanS1AnaTensao.Location = New System.Drawing.Point(79, 79)
        Me.txtSpanS1AnaTensao.Name = "txtSpanS1AnaTensao"
        Me.txtSpanS1AnaTensao.ReadOnly = True
        Me.txtSpanS1AnaTensao.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanS1AnaTensao.TabIndex = 37
        Me.txtSpanS1AnaTensao.Visible = False
        '
        'gbCorrentePT100_800C
        '
        Me.gbCorrentePT100_800C.Controls.Add(Me.cmdCorrPT100_800C)
        Me.gbCorrentePT100_800C.Controls.Add(Me.txtPT100_800C)
        Me.gbCorrentePT100_800C.ForeColor = System.Drawing.Color.Red
        Me.gbCorrentePT100_800C.Location = New System.Drawing.Point(388, 481)
        Me.gbCorrentePT100_800C.Name = "gbCorrentePT100_800C"
        Me.gbCorrentePT100_800C.Size = New System.Drawing.Size(193, 50)
        Me.gbCorrentePT100_800C.TabIndex = 93
        Me.gbCorrentePT100_800C.TabStop = False
        Me.gbCorrentePT100_800C.Text = "Corrente PT100 800ºC"
        Me.gbCorrentePT100_800C.Visible = False
        '
        'cmdCorrPT100_800C
        '
        Me.cmdCorrPT100_800C.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100_800C.Name = "cmdCorrPT100_800C"
        Me.cmdCorrPT100_800C.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100_800C.TabIndex = 54
        Me.cmdCorrPT100_800C.Text = "Send"
        Me.cmdCorrPT100_800C.UseVisualStyleBackColor = True
        '
        'txtPT100_800C
        '
        Me.txtPT100_800C.Location = New System.Drawing.Point(66, 19)
        Me.txtPT100_800C.Name = "txtPT100_800C"
        Me.txtPT100_800C.ReadOnly = True
        Me.txtPT100_800C.Size = New System.Drawing.Size(77, 20)
        Me.txtPT100_800C.TabIndex = 38
        '
        'gbZeroPT100Linha
        '
        Me.gbZeroPT100Linha.Controls.Add(Me.Label9)
        Me.gbZeroPT100Linha.Controls.Add(Me.Label10)
        Me.gbZeroPT100Linha.Controls.Add(Me.txtZeroPT100_AD35mA)
        Me.gbZeroPT100Linha.Controls.Add(Me.cmdZeroPT100_1_Linha)
        Me.gbZeroPT100Linha.Controls.Add(Me.txtZeroPT100_35mA)
        Me.gbZeroPT100Linha.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100Linha.Location = New System.Drawing.Point(807, 502)
        Me.gbZeroPT100Linha.Name = "gbZeroPT100Linha"
        Me.gbZeroPT100Linha.Size = New System.Drawing.Size(197, 78)
        Me.gbZeroPT100Linha.TabIndex = 92
        Me.gbZeroPT100Linha.TabStop = False
        Me.gbZeroPT100Linha.Text = " Escala PT-100 35 mV - Linha"
        Me.gbZeroPT100Linha.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(155, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "AD"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(155, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "mV"
        '
        'txtZeroPT100_AD35mA
        '
        Me.txtZeroPT100_AD35mA.AcceptsReturn = True
        Me.txtZeroPT100_AD35mA.Location = New System.Drawing.Point(65, 48)
        Me.txtZeroPT100_AD35mA.Name = "txtZeroPT100_AD35mA"
        Me.txtZeroPT100_AD35mA.ReadOnly = True
        Me.txtZeroPT100_AD35mA.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100_AD35mA.TabIndex = 28
        '
        'cmdZeroPT100_1_Linha
        '
        Me.cmdZeroPT100_1_Linha.Location = New System.Drawing.Point(6, 22)
        Me.cmdZeroPT100_1_Linha.Name = "cmdZeroPT100_1_Linha"
        Me.cmdZeroPT100_1_Linha.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_1_Linha.TabIndex = 22
        Me.cmdZeroPT100_1_Linha.Text = "Zero"
        Me.cmdZeroPT100_1_Linha.UseVisualStyleBackColor = True
        '
        'txtZeroPT100_35mA
        '
        Me.txtZeroPT100_35mA.AcceptsReturn = True
        Me.txtZeroPT100_35mA.Location = New System.Drawing.Point(65, 22)
        Me.txtZeroPT100_35mA.Name = "txtZeroPT100_35mA"
        Me.txtZeroPT100_35mA.ReadOnly = True
        Me.txtZeroPT100_35mA.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100_35mA.TabIndex = 27
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.txtSpan5Aca_AD)
        Me.GroupBox6.Controls.Add(Me.cmdSpan5Aca)
        Me.GroupBox6.Controls.Add(Me.txtSpan5Aca)
        Me.GroupBox6.Location = New System.Drawing.Point(628, 168)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(191, 86)
        Me.GroupBox6.TabIndex = 95
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Span 5 Aca"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(149, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "A/D"
        '
        'txtSpan5Aca_AD
        '
        Me.txtSpan5Aca_AD.Location = New System.Drawing.Point(66, 48)
        Me.txtSpan5Aca_AD.Name = "txtSpan5Aca_AD"
        Me.txtSpan5Aca_AD.ReadOnly = True
        Me.txtSpan5Aca_AD.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan5Aca_AD.TabIndex = 46
        '
        'cmdSpan5Aca
        '
        Me.cmdSpan5Aca.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan5Aca.Name = "cmdSpan5Aca"
        Me.cmdSpan5Aca.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan5Aca.TabIndex = 45
        Me.cmdSpan5Aca.Text = "Span"
        Me.cmdSpan5Aca.UseVisualStyleBackColor = True
        '
        'txtSpan5Aca
        '
        Me.txtSpan5Aca.Location = New System.Drawing.Point(66, 22)
        Me.txtSpan5Aca.Name = "txtSpan5Aca"
        Me.txtSpan5Aca.ReadOnly = True
        Me.txtSpan5Aca.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan5Aca.TabIndex = 15
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.txtSpan250Vcc_AD)
        Me.GroupBox4.Controls.Add(Me.cmdSpan250Vcc)
        Me.GroupBox4.Controls.Add(Me.txtSpan250Vcc)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Red
        Me.GroupBox4.Location = New System.Drawing.Point(191, 502)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(191, 74)
        Me.GroupBox4.TabIndex = 82
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Span 250 Vcc"
        Me.GroupBox4.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(149, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "A/D"
        '
        'txtSpan250Vcc_AD
        '
        Me.txtSpan250Vcc_AD.Location = New System.Drawing.Point(66, 48)
        Me.txtSpan250Vcc_AD.Name = "txtSpan250Vcc_AD"
        Me.txtSpan250Vcc_AD.ReadOnly = True
        Me.txtSpan250Vcc_AD.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan250Vcc_AD.TabIndex = 52
        '
        'cmdSpan250Vcc
        '
        Me.cmdSpan250Vcc.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan250Vcc.Name = "cmdSpan250Vcc"
        Me.cmdSpan250Vcc.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan250Vcc.TabIndex = 51
        Me.cmdSpan250Vcc.Text = "Span"
        Me.cmdSpan250Vcc.UseVisualStyleBackColor = True
        '
        'txtSpan250Vcc
        '
        Me.txtSpan250Vcc.Location = New System.Drawing.Point(65, 22)
        Me.txtSpan250Vcc.Name = "txtSpan250Vcc"
        Me.txtSpan250Vcc.ReadOnly = True
        Me.txtSpan250Vcc.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan250Vcc.TabIndex = 3
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtSpan250Vca_AD)
        Me.GroupBox5.Controls.Add(Me.cmdSpan250Vca)
        Me.GroupBox5.Controls.Add(Me.txtSpan250Vca)
        Me.GroupBox5.Location = New System.Drawing.Point(628, 88)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(191, 74)
        Me.GroupBox5.TabIndex = 81
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Span 250 Vca"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(149, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "A/D"
        '
        'txtSpan250Vca_AD
        '
        Me.txtSpan250Vca_AD.Location = New System.Drawing.Point(66, 48)
        Me.txtSpan250Vca_AD.Name = "txtSpan250Vca_AD"
        Me.txtSpan250Vca_AD.ReadOnly = True
        Me.txtSpan250Vca_AD.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan250Vca_AD.TabIndex = 46
        '
        'cmdSpan250Vca
        '
        Me.cmdSpan250Vca.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan250Vca.Name = "cmdSpan250Vca"
        Me.cmdSpan250Vca.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan250Vca.TabIndex = 45
        Me.cmdSpan250Vca.Text = "Span"
        Me.cmdSpan250Vca.UseVisualStyleBackColor = True
        '
        'txtSpan250Vca
        '
        Me.txtSpan250Vca.Location = New System.Drawing.Point(66, 22)
        Me.txtSpan250Vca.Name = "txtSpan250Vca"
        Me.txtSpan250Vca.ReadOnly = True
        Me.txtSpan250Vca.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan250Vca.TabIndex = 15
        '
        'gbZeroEscalaPot
        '
        Me.gbZeroEscalaPot.Controls.Add(Me.cmdZeroXM101_250Vca)
        Me.gbZeroEscalaPot.Controls.Add(Me.Label5)
        Me.gbZeroEscalaPot.Controls.Add(Me.txtZero250Vca)
        Me.gbZeroEscalaPot.Location = New System.Drawing.Point(624, 6)
        Me.gbZeroEscalaPot.Name = "gbZeroEscalaPot"
        Me.gbZeroEscalaPot.Size = New System.Drawing.Size(195, 74)
        Me.gbZeroEscalaPot.TabIndex = 61
        Me.gbZeroEscalaPot.TabStop = False
        Me.gbZeroEscalaPot.Text = "Zero Escala Vac"
        '
        'cmdZeroXM101_250Vca
        '
        Me.cmdZeroXM101_250Vca.Location = New System.Drawing.Point(10, 29)
        Me.cmdZeroXM101_250Vca.Name = "cmdZeroXM101_250Vca"
        Me.cmdZeroXM101_250Vca.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroXM101_250Vca.TabIndex = 30
        Me.cmdZeroXM101_250Vca.Text = "Zero"
        Me.cmdZeroXM101_250Vca.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(148, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "250Vca"
        '
        'txtZero250Vca
        '
        Me.txtZero250Vca.Location = New System.Drawing.Point(67, 30)
        Me.txtZero250Vca.Name = "txtZero250Vca"
        Me.txtZero250Vca.ReadOnly = True
        Me.txtZero250Vca.Size = New System.Drawing.Size(75, 20)
        Me.txtZero250Vca.TabIndex = 24
        '
        'gbCorrPT100mAC1
        '
        Me.gbCorrPT100mAC1.Controls.Add(Me.cmdCorrPT100mAC1)
        Me.gbCorrPT100mAC1.Controls.Add(Me.txtCorrPT100_20mA)
        Me.gbCorrPT100mAC1.Location = New System.Drawing.Point(423, 6)
        Me.gbCorrPT100mAC1.Name = "gbCorrPT100mAC1"
        Me.gbCorrPT100mAC1.Size = New System.Drawing.Size(193, 74)
        Me.gbCorrPT100mAC1.TabIndex = 92
        Me.gbCorrPT100mAC1.TabStop = False
        Me.gbCorrPT100mAC1.Text = "Escala Corrente  20 mA"
        '
        'cmdCorrPT100mAC1
        '
        Me.cmdCorrPT100mAC1.Location = New System.Drawing.Point(6, 29)
        Me.cmdCorrPT100mAC1.Name = "cmdCorrPT100mAC1"
        Me.cmdCorrPT100mAC1.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC1.TabIndex = 54
        Me.cmdCorrPT100mAC1.Text = "Span"
        Me.cmdCorrPT100mAC1.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_20mA
        '
        Me.txtCorrPT100_20mA.Location = New System.Drawing.Point(66, 29)
        Me.txtCorrPT100_20mA.Name = "txtCorrPT100_20mA"
        Me.txtCorrPT100_20mA.ReadOnly = True
        Me.txtCorrPT100_20mA.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_20mA.TabIndex = 38
        '
        'gbEscalaPT620mV
        '
        Me.gbEscalaPT620mV.Controls.Add(Me.Label12)
        Me.gbEscalaPT620mV.Controls.Add(Me.Label11)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_AD75mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.cmdSpanPT100_620mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_75mV)
        Me.gbEscalaPT620mV.Location = New System.Drawing.Point(422, 168)
        Me.gbEscalaPT620mV.Name = "gbEscalaPT620mV"
        Me.gbEscalaPT620mV.Size = New System.Drawing.Size(197, 86)
        Me.gbEscalaPT620mV.TabIndex = 90
        Me.gbEscalaPT620mV.TabStop = False
        Me.gbEscalaPT620mV.Text = "Span PT-100 (700ºC)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(155, 51)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "AD"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(155, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "mV"
        '
        'txtSpanPT100_AD75mV
        '
        Me.txtSpanPT100_AD75mV.AcceptsReturn = True
        Me.txtSpanPT100_AD75mV.Location = New System.Drawing.Point(65, 48)
        Me.txtSpanPT100_AD75mV.Name = "txtSpanPT100_AD75mV"
        Me.txtSpanPT100_AD75mV.ReadOnly = True
        Me.txtSpanPT100_AD75mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD75mV.TabIndex = 28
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
        'txtSpanPT100_75mV
        '
        Me.txtSpanPT100_75mV.AcceptsReturn = True
        Me.txtSpanPT100_75mV.Location = New System.Drawing.Point(65, 22)
        Me.txtSpanPT100_75mV.Name = "txtSpanPT100_75mV"
        Me.txtSpanPT100_75mV.ReadOnly = True
        Me.txtSpanPT100_75mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_75mV.TabIndex = 27
        '
        'gbSpanPT100Linha
        '
        Me.gbSpanPT100Linha.Controls.Add(Me.Label38)
        Me.gbSpanPT100Linha.Controls.Add(Me.Label39)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_AD35mV)
        Me.gbSpanPT100Linha.Controls.Add(Me.cmdSpanPT100_1_Linha)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_35mV)
        Me.gbSpanPT100Linha.ForeColor = System.Drawing.Color.Red
        Me.gbSpanPT100Linha.Location = New System.Drawing.Point(602, 502)
        Me.gbSpanPT100Linha.Name = "gbSpanPT100Linha"
        Me.gbSpanPT100Linha.Size = New System.Drawing.Size(197, 78)
        Me.gbSpanPT100Linha.TabIndex = 91
        Me.gbSpanPT100Linha.TabStop = False
        Me.gbSpanPT100Linha.Text = " Escala PT-100 35 mV - Linha"
        Me.gbSpanPT100Linha.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(155, 51)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(22, 13)
        Me.Label38.TabIndex = 59
        Me.Label38.Text = "AD"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(155, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(22, 13)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "mV"
        '
        'txtSpanPT100_AD35mV
        '
        Me.txtSpanPT100_AD35mV.AcceptsReturn = True
        Me.txtSpanPT100_AD35mV.Location = New System.Drawing.Point(65, 48)
        Me.txtSpanPT100_AD35mV.Name = "txtSpanPT100_AD35mV"
        Me.txtSpanPT100_AD35mV.ReadOnly = True
        Me.txtSpanPT100_AD35mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD35mV.TabIndex = 28
        '
        'cmdSpanPT100_1_Linha
        '
        Me.cmdSpanPT100_1_Linha.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanPT100_1_Linha.Name = "cmdSpanPT100_1_Linha"
        Me.cmdSpanPT100_1_Linha.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanPT100_1_Linha.TabIndex = 22
        Me.cmdSpanPT100_1_Linha.Text = "Span"
        Me.cmdSpanPT100_1_Linha.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_35mV
        '
        Me.txtSpanPT100_35mV.AcceptsReturn = True
        Me.txtSpanPT100_35mV.Location = New System.Drawing.Point(65, 22)
        Me.txtSpanPT100_35mV.Name = "txtSpanPT100_35mV"
        Me.txtSpanPT100_35mV.ReadOnly = True
        Me.txtSpanPT100_35mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_35mV.TabIndex = 27
        '
        'gbZeroPT100_75mA
        '
        Me.gbZeroPT100_75mA.Controls.Add(Me.Label16)
        Me.gbZeroPT100_75mA.Controls.Add(Me.Label13)
        Me.gbZeroPT100_75mA.Controls.Add(Me.txtZeroPT100AD_75mA)
        Me.gbZeroPT100_75mA.Controls.Add(Me.txtZeroPT100_75mA)
        Me.gbZeroPT100_75mA.Controls.Add(Me.cmdZeroPT100_C1)
        Me.gbZeroPT100_75mA.Location = New System.Drawing.Point(422, 87)
        Me.gbZeroPT100_75mA.Name = "gbZeroPT100_75mA"
        Me.gbZeroPT100_75mA.Size = New System.Drawing.Size(194, 75)
        Me.gbZeroPT100_75mA.TabIndex = 89
        Me.gbZeroPT100_75mA.TabStop = False
        Me.gbZeroPT100_75mA.Text = "Zero PT-100 (-190ºC)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(154, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 13)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "mV"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(155, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 61
        Me.Label13.Text = "AD"
        '
        'txtZeroPT100AD_75mA
        '
        Me.txtZeroPT100AD_75mA.AcceptsReturn = True
        Me.txtZeroPT100AD_75mA.Location = New System.Drawing.Point(65, 45)
        Me.txtZeroPT100AD_75mA.Name = "txtZeroPT100AD_75mA"
        Me.txtZeroPT100AD_75mA.ReadOnly = True
        Me.txtZeroPT100AD_75mA.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_75mA.TabIndex = 45
        '
        'txtZeroPT100_75mA
        '
        Me.txtZeroPT100_75mA.AcceptsReturn = True
        Me.txtZeroPT100_75mA.Location = New System.Drawing.Point(65, 22)
        Me.txtZeroPT100_75mA.Name = "txtZeroPT100_75mA"
        Me.txtZeroPT100_75mA.ReadOnly = True
        Me.txtZeroPT100_75mA.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100_75mA.TabIndex = 45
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
        'gbEscala35mV
        '
        Me.gbEscala35mV.Controls.Add(Me.Label91)
        Me.gbEscala35mV.Controls.Add(Me.txtSpanAD35mV)
        Me.gbEscala35mV.Controls.Add(Me.cmdSpan35mV)
        Me.gbEscala35mV.Controls.Add(Me.txtSpan35mV)
        Me.gbEscala35mV.Location = New System.Drawing.Point(217, 168)
        Me.gbEscala35mV.Name = "gbEscala35mV"
        Me.gbEscala35mV.Size = New System.Drawing.Size(190, 73)
        Me.gbEscala35mV.TabIndex = 88
        Me.gbEscala35mV.TabStop = False
        Me.gbEscala35mV.Text = "Escala 35mV"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(151, 51)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(27, 13)
        Me.Label91.TabIndex = 49
        Me.Label91.Text = "A/D"
        '
        'txtSpanAD35mV
        '
        Me.txtSpanAD35mV.Location = New System.Drawing.Point(66, 45)
        Me.txtSpanAD35mV.Name = "txtSpanAD35mV"
        Me.txtSpanAD35mV.ReadOnly = True
        Me.txtSpanAD35mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD35mV.TabIndex = 50
        '
        'cmdSpan35mV
        '
        Me.cmdSpan35mV.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan35mV.Name = "cmdSpan35mV"
        Me.cmdSpan35mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan35mV.TabIndex = 49
        Me.cmdSpan35mV.Text = "Span"
        Me.cmdSpan35mV.UseVisualStyleBackColor = True
        '
        'txtSpan35mV
        '
        Me.txtSpan35mV.Location = New System.Drawing.Point(66, 19)
        Me.txtSpan35mV.Name = "txtSpan35mV"
        Me.txtSpan35mV.ReadOnly = True
        Me.txtSpan35mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan35mV.TabIndex = 11
        '
        'gbEscala10V
        '
        Me.gbEscala10V.Controls.Add(Me.Label15)
        Me.gbEscala10V.Controls.Add(Me.txtSpanAD10V)
        Me.gbEscala10V.Controls.Add(Me.cmdSpan10V)
        Me.gbEscala10V.Controls.Add(Me.txtSpan10V)
        Me.gbEscala10V.Location = New System.Drawing.Point(217, 6)
        Me.gbEscala10V.Name = "gbEscala10V"
        Me.gbEscala10V.Size = New System.Drawing.Size(191, 74)
        Me.gbEscala10V.TabIndex = 80
        Me.gbEscala10V.TabStop = False
        Me.gbEscala10V.Text = " Escala 10 V"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(149, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "A/D"
        '
        'txtSpanAD10V
        '
        Me.txtSpanAD10V.Location = New System.Drawing.Point(66, 48)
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
        Me.txtSpan10V.Location = New System.Drawing.Point(65, 22)
        Me.txtSpan10V.Name = "txtSpan10V"
        Me.txtSpan10V.ReadOnly = True
        Me.txtSpan10V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan10V.TabIndex = 3
        '
        'gbEscala75mV
        '
        Me.gbEscala75mV.Controls.Add(Me.Label7)
        Me.gbEscala75mV.Controls.Add(Me.txtSpanAD75mV)
        Me.gbEscala75mV.Controls.Add(Me.cmdSpan75mV)
        Me.gbEscala75mV.Controls.Add(Me.txtSpan75mV)
        Me.gbEscala75mV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbEscala75mV.Location = New System.Drawing.Point(217, 248)
        Me.gbEscala75mV.Name = "gbEscala75mV"
        Me.gbEscala75mV.Size = New System.Drawing.Size(190, 73)
        Me.gbEscala75mV.TabIndex = 62
        Me.gbEscala75mV.TabStop = False
        Me.gbEscala75mV.Text = "Escala 75mV"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(151, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "A/D"
        '
        'txtSpanAD75mV
        '
        Me.txtSpanAD75mV.Location = New System.Drawing.Point(66, 45)
        Me.txtSpanAD75mV.Name = "txtSpanAD75mV"
        Me.txtSpanAD75mV.ReadOnly = True
        Me.txtSpanAD75mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD75mV.TabIndex = 50
        '
        'cmdSpan75mV
        '
        Me.cmdSpan75mV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpan75mV.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan75mV.Name = "cmdSpan75mV"
        Me.cmdSpan75mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan75mV.TabIndex = 49
        Me.cmdSpan75mV.Text = "Span"
        Me.cmdSpan75mV.UseVisualStyleBackColor = True
        '
        'txtSpan75mV
        '
        Me.txtSpan75mV.Location = New System.Drawing.Point(66, 19)
        Me.txtSpan75mV.Name = "txtSpan75mV"
        Me.txtSpan75mV.ReadOnly = True
        Me.txtSpan75mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan75mV.TabIndex = 11
        '
        'gbEscala5V
        '
        Me.gbEscala5V.Controls.Add(Me.Label14)
        Me.gbEscala5V.Controls.Add(Me.txtSpanAD5V)
        Me.gbEscala5V.Controls.Add(Me.cmdSpan5V)
        Me.gbEscala5V.Controls.Add(Me.txtSpan5V)
        Me.gbEscala5V.Location = New System.Drawing.Point(217, 88)
        Me.gbEscala5V.Name = "gbEscala5V"
        Me.gbEscala5V.Size = New System.Drawing.Size(191, 74)
        Me.gbEscala5V.TabIndex = 64
        Me.gbEscala5V.TabStop = False
        Me.gbEscala5V.Text = "Escala 5V"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(149, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 61
        Me.Label14.Text = "A/D"
        '
        'txtSpanAD5V
        '
        Me.txtSpanAD5V.Location = New System.Drawing.Point(66, 48)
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
        Me.txtSpan5V.Location = New System.Drawing.Point(66, 22)
        Me.txtSpan5V.Name = "txtSpan5V"
        Me.txtSpan5V.ReadOnly = True
        Me.txtSpan5V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan5V.TabIndex = 15
        '
        'tabMudarXM101
        '
        Me.tabMudarXM101.Controls.Add(Me.gbTrocaXM101)
        Me.tabMudarXM101.Location = New System.Drawing.Point(4, 22)
        Me.tabMudarXM101.Name = "tabMudarXM101"
        Me.tabMudarXM101.Size = New System.Drawing.Size(832, 433)
        Me.tabMudarXM101.TabIndex = 6
        Me.tabMudarXM101.Text = "Mudar XM101"
        Me.tabMudarXM101.UseVisualStyleBackColor = True
        '
        'gbTrocaXM101
        '
        Me.gbTrocaXM101.Controls.Add(Me.optXM101_BV)
        Me.gbTrocaXM101.Controls.Add(Me.optXM101_BI)
        Me.gbTrocaXM101.Controls.Add(Me.optXM101_AV)
        Me.gbTrocaXM101.Controls.Add(Me.optXM101_AI)
        Me.gbTrocaXM101.Controls.Add(Me.txtXM101_Atual)
        Me.gbTrocaXM101.Controls.Add(Me.cmdSendCmdTrocaXM101)
        Me.gbTrocaXM101.Location = New System.Drawing.Point(34, 27)
        Me.gbTrocaXM101.Name = "gbTrocaXM101"
        Me.gbTrocaXM101.Size = New System.Drawing.Size(226, 157)
        Me.gbTrocaXM101.TabIndex = 10
        Me.gbTrocaXM101.TabStop = False
        Me.gbTrocaXM101.Text = "Trocar tipo XM101"
        '
        'optXM101_BV
        '
        Me.optXM101_BV.AutoSize = True
        Me.optXM101_BV.Location = New System.Drawing.Point(17, 124)
        Me.optXM101_BV.Name = "optXM101_BV"
        Me.optXM101_BV.Size = New System.Drawing.Size(79, 17)
        Me.optXM101_BV.TabIndex = 34
        Me.optXM101_BV.TabStop = True
        Me.optXM101_BV.Text = "XM101_BV"
        Me.optXM101_BV.UseVisualStyleBackColor = True
        '
        'optXM101_BI
        '
        Me.optXM101_BI.AutoSize = True
        Me.optXM101_BI.Location = New System.Drawing.Point(17, 90)
        Me.optXM101_BI.Name = "optXM101_BI"
        Me.optXM101_BI.Size = New System.Drawing.Size(75, 17)
        Me.optXM101_BI.TabIndex = 33
        Me.optXM101_BI.TabStop = True
        Me.optXM101_BI.Text = "XM101_BI"
        Me.optXM101_BI.UseVisualStyleBackColor = True
        '
        'optXM101_AV
        '
        Me.optXM101_AV.AutoSize = True
        Me.optXM101_AV.Location = New System.Drawing.Point(17, 58)
        Me.optXM101_AV.Name = "optXM101_AV"
        Me.optXM101_AV.Size = New System.Drawing.Size(79, 17)
        Me.optXM101_AV.TabIndex = 32
        Me.optXM101_AV.TabStop = True
        Me.optXM101_AV.Text = "XM101_AV"
        Me.optXM101_AV.UseVisualStyleBackColor = True
        '
        'optXM101_AI
        '
        Me.optXM101_AI.AutoSize = True
        Me.optXM101_AI.Location = New System.Drawing.Point(17, 25)
        Me.optXM101_AI.Name = "optXM101_AI"
        Me.optXM101_AI.Size = New System.Drawing.Size(75, 17)
        Me.optXM101_AI.TabIndex = 31
        Me.optXM101_AI.TabStop = True
        Me.optXM101_AI.Text = "XM101_AI"
        Me.optXM101_AI.UseVisualStyleBackColor = True
        '
        'txtXM101_Atual
        '
        Me.txtXM101_Atual.Location = New System.Drawing.Point(111, 24)
        Me.txtXM101_Atual.Name = "txtXM101_Atual"
        Me.txtXM101_Atual.ReadOnly = True
        Me.txtXM101_Atual.Size = New System.Drawing.Size(98, 20)
        Me.txtXM101_Atual.TabIndex = 30
        '
        'cmdSendCmdTrocaXM101
        '
        Me.cmdSendCmdTrocaXM101.Location = New System.Drawing.Point(122, 55)
        Me.cmdSendCmdTrocaXM101.Name = "cmdSendCmdTrocaXM101"
        Me.cmdSendCmdTrocaXM101.Size = New System.Drawing.Size(65, 20)
        Me.cmdSendCmdTrocaXM101.TabIndex = 28
        Me.cmdSendCmdTrocaXM101.Text = "Enviar"
        Me.cmdSendCmdTrocaXM101.UseVisualStyleBackColor = True
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnLogin)
        Me.gbLogin.Controls.Add(Me.lblSenha)
        Me.gbLogin.Controls.Add(Me.lblUsuario)
        Me.gbLogin.Controls.Add(Me.txtSenha)
        Me.gbLogin.Controls.Add(Me.txtUsuario)
        Me.gbLogin.Location = New System.Drawing.Point(12, 4)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(521, 55)
        Me.gbLogin.TabIndex = 14
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(423, 19)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(76, 25)
        Me.btnLogin.TabIndex = 8
        Me.btnLogin.Text = "Confirmar"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Location = New System.Drawing.Point(181, 25)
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
        Me.txtSenha.Location = New System.Drawing.Point(228, 22)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(102, 20)
        Me.txtSenha.TabIndex = 3
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(60, 22)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(102, 20)
        Me.txtUsuario.TabIndex = 1
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label18)
        Me.gbAcesso.Location = New System.Drawing.Point(12, 4)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(521, 55)
        Me.gbAcesso.TabIndex = 15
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
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Nome:"
        '
        'frmXM101_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 566)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibButtons)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.gbAcesso)
        Me.Name = "frmXM101_Calibracao"
        Me.Text = "XM101 - Calibração"
        Me.gbCalibButtons.ResumeLayout(False)
        Me.tabArquivo.ResumeLayout(False)
        Me.gbArquivo.ResumeLayout(False)
        Me.gbArquivo.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.gbInfo.ResumeLayout(False)
        Me.gbInfo.PerformLayout()
        Me.gbEscala.ResumeLayout(False)
        Me.gbEscala.PerformLayout()
        Me.gbEscala150mV.ResumeLayout(False)
        Me.gbEscala150mV.PerformLayout()
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.tabGeral.ResumeLayout(False)
        CType(Me.dgCalibSaidas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTemp.ResumeLayout(False)
        Me.gbTemp.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbSaidaAnalogica.ResumeLayout(False)
        Me.gbSaidaAnalogica.PerformLayout()
        Me.gbCorrentePT100_800C.ResumeLayout(False)
        Me.gbCorrentePT100_800C.PerformLayout()
        Me.gbZeroPT100Linha.ResumeLayout(False)
        Me.gbZeroPT100Linha.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.gbZeroEscalaPot.ResumeLayout(False)
        Me.gbZeroEscalaPot.PerformLayout()
        Me.gbCorrPT100mAC1.ResumeLayout(False)
        Me.gbCorrPT100mAC1.PerformLayout()
        Me.gbEscalaPT620mV.ResumeLayout(False)
        Me.gbEscalaPT620mV.PerformLayout()
        Me.gbSpanPT100Linha.ResumeLayout(False)
        Me.gbSpanPT100Linha.PerformLayout()
        Me.gbZeroPT100_75mA.ResumeLayout(False)
        Me.gbZeroPT100_75mA.PerformLayout()
        Me.gbEscala35mV.ResumeLayout(False)
        Me.gbEscala35mV.PerformLayout()
        Me.gbEscala10V.ResumeLayout(False)
        Me.gbEscala10V.PerformLayout()
        Me.gbEscala75mV.ResumeLayout(False)
        Me.gbEscala75mV.PerformLayout()
        Me.gbEscala5V.ResumeLayout(False)
        Me.gbEscala5V.PerformLayout()
        Me.tabMudarXM101.ResumeLayout(False)
        Me.gbTrocaXM101.ResumeLayout(False)
        Me.gbTrocaXM101.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.gbAcesso.ResumeLayout(False)
        Me.gbAcesso.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
