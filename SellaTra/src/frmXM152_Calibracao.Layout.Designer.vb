Partial Class frmXM152_Calibracao
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnADLogger = New System.Windows.Forms.Button
        Me.cmdSalvar = New System.Windows.Forms.Button
        Me.cmdResetCalib = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdDefaultCal = New System.Windows.Forms.Button
        Me.gbCalibracao = New System.Windows.Forms.GroupBox
        Me.tabCalibracao = New System.Windows.Forms.TabControl
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lbInfoSerial = New System.Windows.Forms.Label
        Me.gdbSerial = New System.Windows.Forms.GroupBox
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.cmdLerSerial = New System.Windows.Forms.Button
        Me.cmdEnviarSerial = New System.Windows.Forms.Button
        Me.tabPT100 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmdTesteLedFrontal = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSpanPT100C4 = New System.Windows.Forms.TextBox
        Me.cmdZeromVC4 = New System.Windows.Forms.Button
        Me.cmdZeromVC3 = New System.Windows.Forms.Button
        Me.cmdZeromVC2 = New System.Windows.Forms.Button
        Me.cmdZeromVC1 = New System.Windows.Forms.Button
        Me.txtSpanPT100C0 = New System.Windows.Forms.TextBox
        Me.txtSpanPT100C1 = New System.Windows.Forms.TextBox
        Me.txtSpanPT100C2 = New System.Windows.Forms.TextBox
        Me.txtSpanPT100C3 = New System.Windows.Forms.TextBox
        Me.cmdZeromVC0 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.gbEscala = New System.Windows.Forms.GroupBox
        Me.txtZeroC4 = New System.Windows.Forms.TextBox
        Me.cmdZeroC4 = New System.Windows.Forms.Button
        Me.cmdZeroC3 = New System.Windows.Forms.Button
        Me.cmdZeroC2 = New System.Windows.Forms.Button
        Me.cmdZeroC1 = New System.Windows.Forms.Button
        Me.txtZeroC0 = New System.Windows.Forms.TextBox
        Me.txtZeroC1 = New System.Windows.Forms.TextBox
        Me.txtZeroC2 = New System.Windows.Forms.TextBox
        Me.txtZeroC3 = New System.Windows.Forms.TextBox
        Me.cmdZeroC0 = New System.Windows.Forms.Button
        Me.tabmV = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtSpanMVC4 = New System.Windows.Forms.TextBox
        Me.cmdSpanMV_C4 = New System.Windows.Forms.Button
        Me.cmdSpanMV_C3 = New System.Windows.Forms.Button
        Me.cmdSpanMV_C2 = New System.Windows.Forms.Button
        Me.cmdSpanMV_C1 = New System.Windows.Forms.Button
        Me.txtSpanMVC0 = New System.Windows.Forms.TextBox
        Me.txtSpanMVC1 = New System.Windows.Forms.TextBox
        Me.txtSpanMVC2 = New System.Windows.Forms.TextBox
        Me.txtSpanMVC3 = New System.Windows.Forms.TextBox
        Me.cmdSpanMV_C0 = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtZeroMVC4 = New System.Windows.Forms.TextBox
        Me.cmdZeroMV_C4 = New System.Windows.Forms.Button
        Me.cmdZeroMV_C3 = New System.Windows.Forms.Button
        Me.cmdZeroMV_C2 = New System.Windows.Forms.Button
        Me.cmdZeroMV_C1 = New System.Windows.Forms.Button
        Me.txtZeroMVC0 = New System.Windows.Forms.TextBox
        Me.txtZeroMVC1 = New System.Windows.Forms.TextBox
        Me.txtZeroMVC2 = New System.Windows.Forms.TextBox
        Me.txtZeroMVC3 = New System.Windows.Forms.TextBox
        Me.cmdZeroMV_C0 = New System.Windows.Forms.Button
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbLogin = New System.Windows.Forms.GroupBox
        Me.btnLogin = New System.Windows.Forms.Button
        Me.lblSenha = New System.Windows.Forms.Label
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.txtSenha = New System.Windows.Forms.TextBox
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.txtDefaultCalSent = New System.Windows.Forms.TextBox
        Me.txtDefaultModSent = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPT100.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbEscala.SuspendLayout()
        Me.tabmV.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(379, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(418, 56)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(209, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 8
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(11, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Location = New System.Drawing.Point(110, 19)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(93, 25)
        Me.cmdResetCalib.TabIndex = 6
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(308, 19)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(93, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdDefaultCal
        '
        Me.cmdDefaultCal.Location = New System.Drawing.Point(38, 40)
        Me.cmdDefaultCal.Name = "cmdDefaultCal"
        Me.cmdDefaultCal.Size = New System.Drawing.Size(129, 24)
        Me.cmdDefaultCal.TabIndex = 7
        Me.cmdDefaultCal.Text = "Default Calibração"
        Me.cmdDefaultCal.UseVisualStyleBackColor = True
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(12, 65)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(785, 502)
        Me.gbCalibracao.TabIndex = 10
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabPT100)
        Me.tabCalibracao.Controls.Add(Me.tabmV)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 21)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(757, 473)
        Me.tabCalibracao.TabIndex = 0
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.GroupBox8)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(749, 447)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lbInfoSerial)
        Me.GroupBox8.Location = New System.Drawing.Point(203, 20)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(365, 358)
        Me.GroupBox8.TabIndex = 11
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Informações"
        '
        'lbInfoSerial
        '
        Me.lbInfoSerial.AutoSize = True
        Me.lbInfoSerial.Location = New System.Drawing.Point(15, 31)
        Me.lbInfoSerial.Name = "lbInfoSerial"
        Me.lbInfoSerial.Size = New System.Drawing.Size(0, 13)
        Me.lbInfoSerial.TabIndex = 9
        '
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(17, 20)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(156, 104)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(16, 68)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(65, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(16, 28)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(65, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(87, 28)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(87, 68)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'tabPT100
        '
        Me.tabPT100.Controls.Add(Me.GroupBox7)
        Me.tabPT100.Controls.Add(Me.GroupBox2)
        Me.tabPT100.Controls.Add(Me.GroupBox4)
        Me.tabPT100.Controls.Add(Me.GroupBox3)
        Me.tabPT100.Controls.Add(Me.gbEscala)
        Me.tabPT100.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100.Name = "tabPT100"
        Me.tabPT100.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPT100.Size = New System.Drawing.Size(749, 447)
        Me.tabPT100.TabIndex = 0
        Me.tabPT100.Text = "PT100"
        Me.tabPT100.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdTesteLedFrontal)
        Me.GroupBox7.Location = New System.Drawing.Point(250, 230)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(202, 92)
        Me.GroupBox7.TabIndex = 91
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Teste para Leds no Frontal"
        '
        'cmdTesteLedFrontal
        '
        Me.cmdTesteLedFrontal.Location = New System.Drawing.Point(38, 40)
        Me.cmdTesteLedFrontal.Name = "cmdTesteLedFrontal"
        Me.cmdTesteLedFrontal.Size = New System.Drawing.Size(129, 24)
        Me.cmdTesteLedFrontal.TabIndex = 7
        Me.cmdTesteLedFrontal.Text = "Teste Led Frontal"
        Me.cmdTesteLedFrontal.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C4)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC4)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC3)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC2)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC1)
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C0)
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C1)
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C2)
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C3)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC0)
        Me.GroupBox2.Location = New System.Drawing.Point(250, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(222, 181)
        Me.GroupBox2.TabIndex = 61
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Span Escala 100 PT100"
        '
        'txtSpanPT100C4
        '
        Me.txtSpanPT100C4.Location = New System.Drawing.Point(110, 141)
        Me.txtSpanPT100C4.Name = "txtSpanPT100C4"
        Me.txtSpanPT100C4.ReadOnly = True
        Me.txtSpanPT100C4.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanPT100C4.TabIndex = 35
        '
        'cmdZeromVC4
        '
        Me.cmdZeromVC4.Location = New System.Drawing.Point(6, 138)
        Me.cmdZeromVC4.Name = "cmdZeromVC4"
        Me.cmdZeromVC4.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeromVC4.TabIndex = 34
        Me.cmdZeromVC4.Text = "Canal 4"
        Me.cmdZeromVC4.UseVisualStyleBackColor = True
        '
        'cmdZeromVC3
        '
        Me.cmdZeromVC3.Location = New System.Drawing.Point(6, 109)
        Me.cmdZeromVC3.Name = "cmdZeromVC3"
        Me.cmdZeromVC3.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeromVC3.TabIndex = 33
        Me.cmdZeromVC3.Text = "Canal 3"
        Me.cmdZeromVC3.UseVisualStyleBackColor = True
        '
        'cmdZeromVC2
        '
        Me.cmdZeromVC2.Location = New System.Drawing.Point(6, 80)
        Me.cmdZeromVC2.Name = "cmdZeromVC2"
        Me.cmdZeromVC2.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeromVC2.TabIndex = 32
        Me.cmdZeromVC2.Text = "Canal 2"
        Me.cmdZeromVC2.UseVisualStyleBackColor = True
        '
        'cmdZeromVC1
        '
        Me.cmdZeromVC1.Location = New System.Drawing.Point(6, 51)
        Me.cmdZeromVC1.Name = "cmdZeromVC1"
        Me.cmdZeromVC1.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeromVC1.TabIndex = 31
        Me.cmdZeromVC1.Text = "Canal 1"
        Me.cmdZeromVC1.UseVisualStyleBackColor = True
        '
        'txtSpanPT100C0
        '
        Me.txtSpanPT100C0.Location = New System.Drawing.Point(110, 24)
        Me.txtSpanPT100C0.Name = "txtSpanPT100C0"
        Me.txtSpanPT100C0.ReadOnly = True
        Me.txtSpanPT100C0.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanPT100C0.TabIndex = 25
        '
        'txtSpanPT100C1
        '
        Me.txtSpanPT100C1.Location = New System.Drawing.Point(110, 54)
        Me.txtSpanPT100C1.Name = "txtSpanPT100C1"
        Me.txtSpanPT100C1.ReadOnly = True
        Me.txtSpanPT100C1.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanPT100C1.TabIndex = 24
        '
        'txtSpanPT100C2
        '
        Me.txtSpanPT100C2.Location = New System.Drawing.Point(110, 82)
        Me.txtSpanPT100C2.Name = "txtSpanPT100C2"
        Me.txtSpanPT100C2.ReadOnly = True
        Me.txtSpanPT100C2.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanPT100C2.TabIndex = 22
        '
        'txtSpanPT100C3
        '
        Me.txtSpanPT100C3.Location = New System.Drawing.Point(110, 111)
        Me.txtSpanPT100C3.Name = "txtSpanPT100C3"
        Me.txtSpanPT100C3.ReadOnly = True
        Me.txtSpanPT100C3.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanPT100C3.TabIndex = 21
        '
        'cmdZeromVC0
        '
        Me.cmdZeromVC0.Location = New System.Drawing.Point(6, 22)
        Me.cmdZeromVC0.Name = "cmdZeromVC0"
        Me.cmdZeromVC0.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeromVC0.TabIndex = 20
        Me.cmdZeromVC0.Text = "Canal 0"
        Me.cmdZeromVC0.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDefaultModSent)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 345)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(196, 92)
        Me.GroupBox4.TabIndex = 90
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Carregar valores default da tabela modbus"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(32, 39)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Default Modbus"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDefaultCalSent)
        Me.GroupBox3.Controls.Add(Me.cmdDefaultCal)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 230)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(196, 92)
        Me.GroupBox3.TabIndex = 89
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Carregar parâmetros default de calibração"
        '
        'gbEscala
        '
        Me.gbEscala.Controls.Add(Me.txtZeroC4)
        Me.gbEscala.Controls.Add(Me.cmdZeroC4)
        Me.gbEscala.Controls.Add(Me.cmdZeroC3)
        Me.gbEscala.Controls.Add(Me.cmdZeroC2)
        Me.gbEscala.Controls.Add(Me.cmdZeroC1)
        Me.gbEscala.Controls.Add(Me.txtZeroC0)
        Me.gbEscala.Controls.Add(Me.txtZeroC1)
        Me.gbEscala.Controls.Add(Me.txtZeroC2)
        Me.gbEscala.Controls.Add(Me.txtZeroC3)
        Me.gbEscala.Controls.Add(Me.cmdZeroC0)
        Me.gbEscala.Location = New System.Drawing.Point(6, 6)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Size = New System.Drawing.Size(222, 181)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = False
        Me.gbEscala.Text = "Zero Escala PT100"
        '
        'txtZeroC4
        '
        Me.txtZeroC4.Location = New System.Drawing.Point(110, 141)
        Me.txtZeroC4.Name = "txtZeroC4"
        Me.txtZeroC4.ReadOnly = True
        Me.txtZeroC4.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroC4.TabIndex = 35
        '
        'cmdZeroC4
        '
        Me.cmdZeroC4.Location = New System.Drawing.Point(6, 138)
        Me.cmdZeroC4.Name = "cmdZeroC4"
        Me.cmdZeroC4.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroC4.TabIndex = 34
        Me.cmdZeroC4.Text = "Canal 4"
        Me.cmdZeroC4.UseVisualStyleBackColor = True
        '
        'cmdZeroC3
        '
        Me.cmdZeroC3.Location = New System.Drawing.Point(6, 109)
        Me.cmdZeroC3.Name = "cmdZeroC3"
        Me.cmdZeroC3.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroC3.TabIndex = 33
        Me.cmdZeroC3.Text = "Canal 3"
        Me.cmdZeroC3.UseVisualStyleBackColor = True
        '
        'cmdZeroC2
        '
        Me.cmdZeroC2.Location = New System.Drawing.Point(6, 80)
        Me.cmdZeroC2.Name = "cmdZeroC2"
        Me.cmdZeroC2.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroC2.TabIndex = 32
        Me.cmdZeroC2.Text = "Canal 2"
        Me.cmdZeroC2.UseVisualStyleBackColor = True
        '
        'cmdZeroC1
        '
        Me.cmdZeroC1.Location = New System.Drawing.Point(6, 51)
        Me.cmdZeroC1.Name = "cmdZeroC1"
        Me.cmdZeroC1.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroC1.TabIndex = 31
        Me.cmdZeroC1.Text = "Canal 1"
        Me.cmdZeroC1.UseVisualStyleBackColor = True
        '
        'txtZeroC0
        '
        Me.txtZeroC0.Location = New System.Drawing.Point(110, 24)
        Me.txtZeroC0.Name = "txtZeroC0"
        Me.txtZeroC0.ReadOnly = True
        Me.txtZeroC0.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroC0.TabIndex = 25
        '
        'txtZeroC1
        '
        Me.txtZeroC1.Location = New System.Drawing.Point(110, 54)
        Me.txtZeroC1.Name = "txtZeroC1"
        Me.txtZeroC1.ReadOnly = True
        Me.txtZeroC1.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroC1.TabIndex = 24
        '
        'txtZeroC2
        '
        Me.txtZeroC2.Location = New System.Drawing.Point(110, 82)
        Me.txtZeroC2.Name = "txtZeroC2"
        Me.txtZeroC2.ReadOnly = True
        Me.txtZeroC2.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroC2.TabIndex = 22
        '
        'txtZeroC3
        '
        Me.txtZeroC3.Location = New System.Drawing.Point(110, 111)
        Me.txtZeroC3.Name = "txtZeroC3"
        Me.txtZeroC3.ReadOnly = True
        Me.txtZeroC3.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroC3.TabIndex = 21
        '
        'cmdZeroC0
        '
        Me.cmdZeroC0.Location = New System.Drawing.Point(6, 22)
        Me.cmdZeroC0.Name = "cmdZeroC0"
        Me.cmdZeroC0.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroC0.TabIndex = 20
        Me.cmdZeroC0.Text = "Canal 0"
        Me.cmdZeroC0.UseVisualStyleBackColor = True
        '
        'tabmV
        '
        Me.tabmV.Controls.Add(Me.GroupBox5)
        Me.tabmV.Controls.Add(Me.GroupBox6)
        Me.tabmV.Location = New System.Drawing.Point(4, 22)
        Me.tabmV.Name = "tabmV"
        Me.tabmV.Size = New System.Drawing.Size(749, 447)
        Me.tabmV.TabIndex = 4
        Me.tabmV.Text = "mV"
        Me.tabmV.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC4)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C4)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C3)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C2)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C1)
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC0)
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC1)
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC2)
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC3)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C0)
        Me.GroupBox5.Location = New System.Drawing.Point(252, 15)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(222, 181)
        Me.GroupBox5.TabIndex = 86
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Span Escala 100 mV"
        '
        'txtSpanMVC4
        '
        Me.txtSpanMVC4.Location = New System.Drawing.Point(110, 141)
        Me.txtSpanMVC4.Name = "txtSpanMVC4"
        Me.txtSpanMVC4.ReadOnly = True
        Me.txtSpanMVC4.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanMVC4.TabIndex = 35
        '
        'cmdSpanMV_C4
        '
        Me.cmdSpanMV_C4.Location = New System.Drawing.Point(6, 138)
        Me.cmdSpanMV_C4.Name = "cmdSpanMV_C4"
        Me.cmdSpanMV_C4.Size = New System.Drawing.Size(77, 23)
        Me.cmdSpanMV_C4.TabIndex = 34
        Me.cmdSpanMV_C4.Text = "Canal 4"
        Me.cmdSpanMV_C4.UseVisualStyleBackColor = True
        '
        'cmdSpanMV_C3
        '
        Me.cmdSpanMV_C3.Location = New System.Drawing.Point(6, 109)
        Me.cmdSpanMV_C3.Name = "cmdSpanMV_C3"
        Me.cmdSpanMV_C3.Size = New System.Drawing.Size(77, 23)
        Me.cmdSpanMV_C3.TabIndex = 33
        Me.cmdSpanMV_C3.Text = "Canal 3"
        Me.cmdSpanMV_C3.UseVisualStyleBackColor = True
        '
        'cmdSpanMV_C2
        '
        Me.cmdSpanMV_C2.Location = New System.Drawing.Point(6, 80)
        Me.cmdSpanMV_C2.Name = "cmdSpanMV_C2"
        Me.cmdSpanMV_C2.Size = New System.Drawing.Size(77, 23)
        Me.cmdSpanMV_C2.TabIndex = 32
        Me.cmdSpanMV_C2.Text = "Canal 2"
        Me.cmdSpanMV_C2.UseVisualStyleBackColor = True
        '
        'cmdSpanMV_C1
        '
        Me.cmdSpanMV_C1.Location = New System.Drawing.Point(6, 51)
        Me.cmdSpanMV_C1.Name = "cmdSpanMV_C1"
        Me.cmdSpanMV_C1.Size = New System.Drawing.Size(77, 23)
        Me.cmdSpanMV_C1.TabIndex = 31
        Me.cmdSpanMV_C1.Text = "Canal 1"
        Me.cmdSpanMV_C1.UseVisualStyleBackColor = True
        '
        'txtSpanMVC0
        '
        Me.txtSpanMVC0.Location = New System.Drawing.Point(110, 24)
        Me.txtSpanMVC0.Name = "txtSpanMVC0"
        Me.txtSpanMVC0.ReadOnly = True
        Me.txtSpanMVC0.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanMVC0.TabIndex = 25
        '
        'txtSpanMVC1
        '
        Me.txtSpanMVC1.Location = New System.Drawing.Point(110, 54)
        Me.txtSpanMVC1.Name = "txtSpanMVC1"
        Me.txtSpanMVC1.ReadOnly = True
        Me.txtSpanMVC1.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanMVC1.TabIndex = 24
        '
        'txtSpanMVC2
        '
        Me.txtSpanMVC2.Location = New System.Drawing.Point(110, 82)
        Me.txtSpanMVC2.Name = "txtSpanMVC2"
        Me.txtSpanMVC2.ReadOnly = True
        Me.txtSpanMVC2.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanMVC2.TabIndex = 22
        '
        'txtSpanMVC3
        '
        Me.txtSpanMVC3.Location = New System.Drawing.Point(110, 111)
        Me.txtSpanMVC3.Name = "txtSpanMVC3"
        Me.txtSpanMVC3.ReadOnly = True
        Me.txtSpanMVC3.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanMVC3.TabIndex = 21
        '
        'cmdSpanMV_C0
        '
        Me.cmdSpanMV_C0.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanMV_C0.Name = "cmdSpanMV_C0"
        Me.cmdSpanMV_C0.Size = New System.Drawing.Size(77, 23)
        Me.cmdSpanMV_C0.TabIndex = 20
        Me.cmdSpanMV_C0.Text = "Canal 0"
        Me.cmdSpanMV_C0.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC4)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C4)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C3)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C2)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C1)
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC0)
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC1)
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC2)
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC3)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C0)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(222, 181)
        Me.GroupBox6.TabIndex = 85
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Zero Escala mV"
        '
        'txtZeroMVC4
        '
        Me.txtZeroMVC4.Location = New System.Drawing.Point(110, 141)
        Me.txtZeroMVC4.Name = "txtZeroMVC4"
        Me.txtZeroMVC4.ReadOnly = True
        Me.txtZeroMVC4.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroMVC4.TabIndex = 35
        '
        'cmdZeroMV_C4
        '
        Me.cmdZeroMV_C4.Location = New System.Drawing.Point(6, 138)
        Me.cmdZeroMV_C4.Name = "cmdZeroMV_C4"
        Me.cmdZeroMV_C4.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroMV_C4.TabIndex = 34
        Me.cmdZeroMV_C4.Text = "Canal 4"
        Me.cmdZeroMV_C4.UseVisualStyleBackColor = True
        '
        'cmdZeroMV_C3
        '
        Me.cmdZeroMV_C3.Location = New System.Drawing.Point(6, 109)
        Me.cmdZeroMV_C3.Name = "cmdZeroMV_C3"
        Me.cmdZeroMV_C3.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroMV_C3.TabIndex = 33
        Me.cmdZeroMV_C3.Text = "Canal 3"
        Me.cmdZeroMV_C3.UseVisualStyleBackColor = True
        '
        'cmdZeroMV_C2
        '
        Me.cmdZeroMV_C2.Location = New System.Drawing.Point(6, 80)
        Me.cmdZeroMV_C2.Name = "cmdZeroMV_C2"
        Me.cmdZeroMV_C2.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroMV_C2.TabIndex = 32
        Me.cmdZeroMV_C2.Text = "Canal 2"
        Me.cmdZeroMV_C2.UseVisualStyleBackColor = True
        '
        'cmdZeroMV_C1
        '
        Me.cmdZeroMV_C1.Location = New System.Drawing.Point(6, 51)
        Me.cmdZeroMV_C1.Name = "cmdZeroMV_C1"
        Me.cmdZeroMV_C1.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroMV_C1.TabIndex = 31
        Me.cmdZeroMV_C1.Text = "Canal 1"
        Me.cmdZeroMV_C1.UseVisualStyleBackColor = True
        '
        'txtZeroMVC0
        '
        Me.txtZeroMVC0.Location = New System.Drawing.Point(110, 24)
        Me.txtZeroMVC0.Name = "txtZeroMVC0"
        Me.txtZeroMVC0.ReadOnly = True
        Me.txtZeroMVC0.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroMVC0.TabIndex = 25
        '
        'txtZeroMVC1
        '
        Me.txtZeroMVC1.Location = New System.Drawing.Point(110, 54)
        Me.txtZeroMVC1.Name = "txtZeroMVC1"
        Me.txtZeroMVC1.ReadOnly = True
        Me.txtZeroMVC1.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroMVC1.TabIndex = 24
        '
        'txtZeroMVC2
        '
        Me.txtZeroMVC2.Location = New System.Drawing.Point(110, 82)
        Me.txtZeroMVC2.Name = "txtZeroMVC2"
        Me.txtZeroMVC2.ReadOnly = True
        Me.txtZeroMVC2.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroMVC2.TabIndex = 22
        '
        'txtZeroMVC3
        '
        Me.txtZeroMVC3.Location = New System.Drawing.Point(110, 111)
        Me.txtZeroMVC3.Name = "txtZeroMVC3"
        Me.txtZeroMVC3.ReadOnly = True
        Me.txtZeroMVC3.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroMVC3.TabIndex = 21
        '
        'cmdZeroMV_C0
        '
        Me.cmdZeroMV_C0.Location = New System.Drawing.Point(6, 22)
        Me.cmdZeroMV_C0.Name = "cmdZeroMV_C0"
        Me.cmdZeroMV_C0.Size = New System.Drawing.Size(77, 23)
        Me.cmdZeroMV_C0.TabIndex = 20
        Me.cmdZeroMV_C0.Text = "Canal 0"
        Me.cmdZeroMV_C0.UseVisualStyleBackColor = True
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(749, 447)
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
        Me.gbAcesso.Controls.Add(Me.Label5)
        Me.gbAcesso.Location = New System.Drawing.Point(12, 3)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(361, 56)
        Me.gbAcesso.TabIndex = 80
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Nome:"
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnLogin)
        Me.gbLogin.Controls.Add(Me.lblSenha)
        Me.gbLogin.Controls.Add(Me.lblUsuario)
        Me.gbLogin.Controls.Add(Me.txtSenha)
        Me.gbLogin.Controls.Add(Me.txtUsuario)
        Me.gbLogin.Location = New System.Drawing.Point(13, 3)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(360, 56)
        Me.gbLogin.TabIndex = 79
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(285, 19)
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
        'txtDefaultCalSent
        '
        Me.txtDefaultCalSent.Location = New System.Drawing.Point(173, 42)
        Me.txtDefaultCalSent.Name = "txtDefaultCalSent"
        Me.txtDefaultCalSent.ReadOnly = True
        Me.txtDefaultCalSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultCalSent.TabIndex = 92
        '
        'txtDefaultModSent
        '
        Me.txtDefaultModSent.Location = New System.Drawing.Point(173, 41)
        Me.txtDefaultModSent.Name = "txtDefaultModSent"
        Me.txtDefaultModSent.ReadOnly = True
        Me.txtDefaultModSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultModSent.TabIndex = 93
        '
        'frmXM152_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 574)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbAcesso)
        Me.Name = "frmXM152_Calibracao"
        Me.Text = "Calibração XM152"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPT100.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbEscala.ResumeLayout(False)
        Me.gbEscala.PerformLayout()
        Me.tabmV.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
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
