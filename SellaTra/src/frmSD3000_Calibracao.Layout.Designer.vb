Partial Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnADLogger = New System.Windows.Forms.Button()
        Me.cmdSalvar = New System.Windows.Forms.Button()
        Me.cmdResetCalib = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.tabCalibracao = New System.Windows.Forms.TabControl()
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lbInfoSerial = New System.Windows.Forms.Label()
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.cmdLerSerial = New System.Windows.Forms.Button()
        Me.cmdEnviarSerial = New System.Windows.Forms.Button()
        Me.tabGeral = New System.Windows.Forms.TabPage()
        Me.gbDefaultCal = New System.Windows.Forms.GroupBox()
        Me.txtDefaultSent = New System.Windows.Forms.TextBox()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.cbTipoHaste = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtCalReg40004RS = New System.Windows.Forms.TextBox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCalReg40003XS = New System.Windows.Forms.TextBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmdSendCmdDAs = New System.Windows.Forms.Button()
        Me.nDUDA4 = New System.Windows.Forms.NumericUpDown()
        Me.nDUDA2 = New System.Windows.Forms.NumericUpDown()
        Me.nDUDA1 = New System.Windows.Forms.NumericUpDown()
        Me.lblDA4 = New System.Windows.Forms.Label()
        Me.lblDA2 = New System.Windows.Forms.Label()
        Me.lblDA1 = New System.Windows.Forms.Label()
        Me.gbControlXS = New System.Windows.Forms.GroupBox()
        Me.cmdHabilitaXS = New System.Windows.Forms.Button()
        Me.optCtrlXSDesabi = New System.Windows.Forms.RadioButton()
        Me.optCtlrXSHabilita = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtSaidaCurr2 = New System.Windows.Forms.TextBox()
        Me.txtSaidaCurr1 = New System.Windows.Forms.TextBox()
        Me.cmdSaidaCurr1 = New System.Windows.Forms.Button()
        Me.cmdSaidaCurr2 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCalReg40002 = New System.Windows.Forms.TextBox()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSpanAD1 = New System.Windows.Forms.TextBox()
        Me.txtZeroAD1 = New System.Windows.Forms.TextBox()
        Me.cmdZeroAD1 = New System.Windows.Forms.Button()
        Me.cmdSpanAD1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCalReg40007 = New System.Windows.Forms.TextBox()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSpanCurr20mA = New System.Windows.Forms.TextBox()
        Me.txtZeroCurr20mA = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorr20mA = New System.Windows.Forms.Button()
        Me.cmdSpanCorr20mA = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.nUDZeroEscalaXS = New System.Windows.Forms.NumericUpDown()
        Me.txtZeroEscalaRS = New System.Windows.Forms.TextBox()
        Me.txtZeroEscalaXS = New System.Windows.Forms.TextBox()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdZeroEscalaXS = New System.Windows.Forms.Button()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.nUDZeroEscalaRS = New System.Windows.Forms.NumericUpDown()
        Me.cmdZeroEscalaRS = New System.Windows.Forms.Button()
        Me.gbTemp = New System.Windows.Forms.GroupBox()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtVC3DA_Out = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdVC4DA = New System.Windows.Forms.Button()
        Me.txtVC4DA_Out = New System.Windows.Forms.TextBox()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdVC1DA = New System.Windows.Forms.Button()
        Me.txtVC1DA_Out = New System.Windows.Forms.TextBox()
        Me.gbEscalaXS = New System.Windows.Forms.GroupBox()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.nUDSpanEscalaXS = New System.Windows.Forms.NumericUpDown()
        Me.txtSpanEscalaXS = New System.Windows.Forms.TextBox()
        Me.txtSpanEscalaRS = New System.Windows.Forms.TextBox()
        Me.cmdSpanEscalaXS = New System.Windows.Forms.Button()
        Me.nUDSpanEscalaRS = New System.Windows.Forms.NumericUpDown()
        Me.cmdSpanEscalaRS = New System.Windows.Forms.Button()
        Me.tabControle = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtMetaValue = New System.Windows.Forms.TextBox()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txt_DA2 = New System.Windows.Forms.TextBox()
        Me.nDU_DA2 = New System.Windows.Forms.NumericUpDown()
        Me.cmdLerDA2 = New System.Windows.Forms.Button()
        Me.cmdEnviarDA2 = New System.Windows.Forms.Button()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.nDUErroDefa = New System.Windows.Forms.NumericUpDown()
        Me.txtErroDefa = New System.Windows.Forms.TextBox()
        Me.cmdLerErrDef = New System.Windows.Forms.Button()
        Me.cmdEnviarErrDef = New System.Windows.Forms.Button()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txtFiltroDefa = New System.Windows.Forms.TextBox()
        Me.cmdLerFiltDef = New System.Windows.Forms.Button()
        Me.cmdEnviarFiltDef = New System.Windows.Forms.Button()
        Me.nDUFiltroDefa = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtCanal4DA1 = New System.Windows.Forms.TextBox()
        Me.nDUCanal4DA1 = New System.Windows.Forms.NumericUpDown()
        Me.cmdLerCanal4DA1 = New System.Windows.Forms.Button()
        Me.cmdEnviarCanal4DA1 = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtCanal1DA1 = New System.Windows.Forms.TextBox()
        Me.cmdLerCanal1DA1 = New System.Windows.Forms.Button()
        Me.cmdEnviarCanal1DA1 = New System.Windows.Forms.Button()
        Me.nDUCanal1DA1 = New System.Windows.Forms.NumericUpDown()
        Me.gbPrmMeta = New System.Windows.Forms.GroupBox()
        Me.txtMetaXS = New System.Windows.Forms.TextBox()
        Me.cmdLerMetaXs = New System.Windows.Forms.Button()
        Me.cmdEnviarMetaXs = New System.Windows.Forms.Button()
        Me.nDUMetaXs = New System.Windows.Forms.NumericUpDown()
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
        Me.gbAcesso = New System.Windows.Forms.GroupBox()
        Me.lblnomeCompleto = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbLogin = New System.Windows.Forms.GroupBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGeral.SuspendLayout()
        Me.gbDefaultCal.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nDUDA4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUDA2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUDA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbControlXS.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUDZeroEscalaXS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDZeroEscalaRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTemp.SuspendLayout()
        Me.gbEscalaXS.SuspendLayout()
        CType(Me.nUDSpanEscalaXS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDSpanEscalaRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControle.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.nDU_DA2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.nDUErroDefa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nDUFiltroDefa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.nDUCanal4DA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nDUCanal1DA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrmMeta.SuspendLayout()
        CType(Me.nDUMetaXs, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox1.Location = New System.Drawing.Point(383, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(449, 55)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(230, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 8
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(21, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Location = New System.Drawing.Point(125, 19)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(93, 25)
        Me.cmdResetCalib.TabIndex = 6
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(336, 19)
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
        Me.gbCalibracao.Size = New System.Drawing.Size(820, 528)
        Me.gbCalibracao.TabIndex = 10
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabGeral)
        Me.tabCalibracao.Controls.Add(Me.tabControle)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 21)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(802, 501)
        Me.tabCalibracao.TabIndex = 0
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.GroupBox10)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(794, 475)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lbInfoSerial)
        Me.GroupBox10.Location = New System.Drawing.Point(232, 19)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(365, 358)
        Me.GroupBox10.TabIndex = 11
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Informações"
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
        Me.gdbSerial.Location = New System.Drawing.Point(18, 19)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(155, 104)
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
        Me.cmdLerSerial.Location = New System.Drawing.Point(91, 28)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(91, 68)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.gbDefaultCal)
        Me.tabGeral.Controls.Add(Me.GroupBox12)
        Me.tabGeral.Controls.Add(Me.GroupBox6)
        Me.tabGeral.Controls.Add(Me.GroupBox5)
        Me.tabGeral.Controls.Add(Me.gbControlXS)
        Me.tabGeral.Controls.Add(Me.GroupBox8)
        Me.tabGeral.Controls.Add(Me.GroupBox4)
        Me.tabGeral.Controls.Add(Me.GroupBox3)
        Me.tabGeral.Controls.Add(Me.GroupBox2)
        Me.tabGeral.Controls.Add(Me.gbTemp)
        Me.tabGeral.Controls.Add(Me.gbEscalaXS)
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(794, 475)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'gbDefaultCal
        '
        Me.gbDefaultCal.Controls.Add(Me.txtDefaultSent)
        Me.gbDefaultCal.Controls.Add(Me.cmdDefault)
        Me.gbDefaultCal.Location = New System.Drawing.Point(565, 6)
        Me.gbDefaultCal.Name = "gbDefaultCal"
        Me.gbDefaultCal.Size = New System.Drawing.Size(184, 79)
        Me.gbDefaultCal.TabIndex = 107
        Me.gbDefaultCal.TabStop = False
        Me.gbDefaultCal.Text = "Default Calibração"
        '
        'txtDefaultSent
        '
        Me.txtDefaultSent.Location = New System.Drawing.Point(161, 31)
        Me.txtDefaultSent.Name = "txtDefaultSent"
        Me.txtDefaultSent.ReadOnly = True
        Me.txtDefaultSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultSent.TabIndex = 108
        '
        'cmdDefault
        '
        Me.cmdDefault.Location = New System.Drawing.Point(21, 29)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(134, 25)
        Me.cmdDefault.TabIndex = 7
        Me.cmdDefault.Text = "Default"
        Me.cmdDefault.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cbTipoHaste)
        Me.GroupBox12.Location = New System.Drawing.Point(12, 131)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(164, 79)
        Me.GroupBox12.TabIndex = 106
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Tipo de Haste"
        '
        'cbTipoHaste
        '
        Me.cbTipoHaste.FormattingEnabled = True
        Me.cbTipoHaste.Items.AddRange(New Object() {"L1", "L2", "L3", "AL - L2", "AL - L3"})
        Me.cbTipoHaste.Location = New System.Drawing.Point(39, 33)
        Me.cbTipoHaste.Name = "cbTipoHaste"
        Me.cbTipoHaste.Size = New System.Drawing.Size(90, 21)
        Me.cbTipoHaste.TabIndex = 84
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtCalReg40004RS)
        Me.GroupBox6.Controls.Add(Me.LabelControl2)
        Me.GroupBox6.Controls.Add(Me.txtCalReg40003XS)
        Me.GroupBox6.Controls.Add(Me.LabelControl1)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 429)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(341, 43)
        Me.GroupBox6.TabIndex = 105
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Monitoração"
        '
        'txtCalReg40004RS
        '
        Me.txtCalReg40004RS.AcceptsReturn = True
        Me.txtCalReg40004RS.Location = New System.Drawing.Point(253, 17)
        Me.txtCalReg40004RS.Name = "txtCalReg40004RS"
        Me.txtCalReg40004RS.ReadOnly = True
        Me.txtCalReg40004RS.Size = New System.Drawing.Size(77, 20)
        Me.txtCalReg40004RS.TabIndex = 104
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(188, 20)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl2.TabIndex = 103
        Me.LabelControl2.Text = "Canal RS"
        '
        'txtCalReg40003XS
        '
        Me.txtCalReg40003XS.AcceptsReturn = True
        Me.txtCalReg40003XS.Location = New System.Drawing.Point(75, 16)
        Me.txtCalReg40003XS.Name = "txtCalReg40003XS"
        Me.txtCalReg40003XS.ReadOnly = True
        Me.txtCalReg40003XS.Size = New System.Drawing.Size(77, 20)
        Me.txtCalReg40003XS.TabIndex = 102
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 19)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl1.TabIndex = 101
        Me.LabelControl1.Text = "Canal XS"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdSendCmdDAs)
        Me.GroupBox5.Controls.Add(Me.nDUDA4)
        Me.GroupBox5.Controls.Add(Me.nDUDA2)
        Me.GroupBox5.Controls.Add(Me.nDUDA1)
        Me.GroupBox5.Controls.Add(Me.lblDA4)
        Me.GroupBox5.Controls.Add(Me.lblDA2)
        Me.GroupBox5.Controls.Add(Me.lblDA1)
        Me.GroupBox5.Location = New System.Drawing.Point(356, 295)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(204, 141)
        Me.GroupBox5.TabIndex = 104
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Visible = False
        '
        'cmdSendCmdDAs
        '
        Me.cmdSendCmdDAs.ForeColor = System.Drawing.Color.Red
        Me.cmdSendCmdDAs.Location = New System.Drawing.Point(77, 103)
        Me.cmdSendCmdDAs.Name = "cmdSendCmdDAs"
        Me.cmdSendCmdDAs.Size = New System.Drawing.Size(91, 23)
        Me.cmdSendCmdDAs.TabIndex = 104
        Me.cmdSendCmdDAs.Text = "Enviar"
        Me.cmdSendCmdDAs.UseVisualStyleBackColor = True
        '
        'nDUDA4
        '
        Me.nDUDA4.ForeColor = System.Drawing.Color.Red
        Me.nDUDA4.Location = New System.Drawing.Point(78, 52)
        Me.nDUDA4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA4.Name = "nDUDA4"
        Me.nDUDA4.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA4.TabIndex = 103
        '
        'nDUDA2
        '
        Me.nDUDA2.ForeColor = System.Drawing.Color.Red
        Me.nDUDA2.Location = New System.Drawing.Point(78, 77)
        Me.nDUDA2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA2.Name = "nDUDA2"
        Me.nDUDA2.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA2.TabIndex = 102
        '
        'nDUDA1
        '
        Me.nDUDA1.ForeColor = System.Drawing.Color.Red
        Me.nDUDA1.Location = New System.Drawing.Point(78, 22)
        Me.nDUDA1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA1.Name = "nDUDA1"
        Me.nDUDA1.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA1.TabIndex = 101
        '
        'lblDA4
        '
        Me.lblDA4.AutoSize = True
        Me.lblDA4.ForeColor = System.Drawing.Color.Red
        Me.lblDA4.Location = New System.Drawing.Point(6, 54)
        Me.lblDA4.Name = "lblDA4"
        Me.lblDA4.Size = New System.Drawing.Size(67, 13)
        Me.lblDA4.TabIndex = 100
        Me.lblDA4.Text = "Canal 4 DA1"
        '
        'lblDA2
        '
        Me.lblDA2.AutoSize = True
        Me.lblDA2.ForeColor = System.Drawing.Color.Red
        Me.lblDA2.Location = New System.Drawing.Point(18, 81)
        Me.lblDA2.Name = "lblDA2"
        Me.lblDA2.Size = New System.Drawing.Size(28, 13)
        Me.lblDA2.TabIndex = 99
        Me.lblDA2.Text = "DA2"
        '
        'lblDA1
        '
        Me.lblDA1.AutoSize = True
        Me.lblDA1.ForeColor = System.Drawing.Color.Red
        Me.lblDA1.Location = New System.Drawing.Point(6, 24)
        Me.lblDA1.Name = "lblDA1"
        Me.lblDA1.Size = New System.Drawing.Size(67, 13)
        Me.lblDA1.TabIndex = 98
        Me.lblDA1.Text = "Canal 1 DA1"
        '
        'gbControlXS
        '
        Me.gbControlXS.Controls.Add(Me.cmdHabilitaXS)
        Me.gbControlXS.Controls.Add(Me.optCtrlXSDesabi)
        Me.gbControlXS.Controls.Add(Me.optCtlrXSHabilita)
        Me.gbControlXS.Location = New System.Drawing.Point(356, 216)
        Me.gbControlXS.Name = "gbControlXS"
        Me.gbControlXS.Size = New System.Drawing.Size(202, 73)
        Me.gbControlXS.TabIndex = 97
        Me.gbControlXS.TabStop = False
        Me.gbControlXS.Text = "Controle XS"
        '
        'cmdHabilitaXS
        '
        Me.cmdHabilitaXS.Location = New System.Drawing.Point(117, 19)
        Me.cmdHabilitaXS.Name = "cmdHabilitaXS"
        Me.cmdHabilitaXS.Size = New System.Drawing.Size(50, 23)
        Me.cmdHabilitaXS.TabIndex = 83
        Me.cmdHabilitaXS.Text = "Enviar"
        Me.cmdHabilitaXS.UseVisualStyleBackColor = True
        '
        'optCtrlXSDesabi
        '
        Me.optCtrlXSDesabi.AutoSize = True
        Me.optCtrlXSDesabi.Location = New System.Drawing.Point(17, 42)
        Me.optCtrlXSDesabi.Name = "optCtrlXSDesabi"
        Me.optCtrlXSDesabi.Size = New System.Drawing.Size(71, 17)
        Me.optCtrlXSDesabi.TabIndex = 2
        Me.optCtrlXSDesabi.TabStop = True
        Me.optCtrlXSDesabi.Text = "Desabilita"
        Me.optCtrlXSDesabi.UseVisualStyleBackColor = True
        '
        'optCtlrXSHabilita
        '
        Me.optCtlrXSHabilita.AutoSize = True
        Me.optCtlrXSHabilita.Location = New System.Drawing.Point(17, 19)
        Me.optCtlrXSHabilita.Name = "optCtlrXSHabilita"
        Me.optCtlrXSHabilita.Size = New System.Drawing.Size(60, 17)
        Me.optCtlrXSHabilita.TabIndex = 1
        Me.optCtlrXSHabilita.TabStop = True
        Me.optCtlrXSHabilita.Text = "Habilita"
        Me.optCtlrXSHabilita.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtSaidaCurr2)
        Me.GroupBox8.Controls.Add(Me.txtSaidaCurr1)
        Me.GroupBox8.Controls.Add(Me.cmdSaidaCurr1)
        Me.GroupBox8.Controls.Add(Me.cmdSaidaCurr2)
        Me.GroupBox8.Location = New System.Drawing.Point(185, 129)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(165, 81)
        Me.GroupBox8.TabIndex = 96
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Saídas de Analógica  P1-P12"
        '
        'txtSaidaCurr2
        '
        Me.txtSaidaCurr2.AcceptsReturn = True
        Me.txtSaidaCurr2.Location = New System.Drawing.Point(62, 52)
        Me.txtSaidaCurr2.Name = "txtSaidaCurr2"
        Me.txtSaidaCurr2.ReadOnly = True
        Me.txtSaidaCurr2.Size = New System.Drawing.Size(57, 20)
        Me.txtSaidaCurr2.TabIndex = 71
        '
        'txtSaidaCurr1
        '
        Me.txtSaidaCurr1.BackColor = System.Drawing.SystemColors.Control
        Me.txtSaidaCurr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaidaCurr1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaidaCurr1.Location = New System.Drawing.Point(62, 23)
        Me.txtSaidaCurr1.Name = "txtSaidaCurr1"
        Me.txtSaidaCurr1.ReadOnly = True
        Me.txtSaidaCurr1.Size = New System.Drawing.Size(57, 20)
        Me.txtSaidaCurr1.TabIndex = 69
        '
        'cmdSaidaCurr1
        '
        Me.cmdSaidaCurr1.Location = New System.Drawing.Point(6, 20)
        Me.cmdSaidaCurr1.Name = "cmdSaidaCurr1"
        Me.cmdSaidaCurr1.Size = New System.Drawing.Size(50, 23)
        Me.cmdSaidaCurr1.TabIndex = 58
        Me.cmdSaidaCurr1.Text = "1"
        Me.cmdSaidaCurr1.UseVisualStyleBackColor = True
        '
        'cmdSaidaCurr2
        '
        Me.cmdSaidaCurr2.Location = New System.Drawing.Point(6, 49)
        Me.cmdSaidaCurr2.Name = "cmdSaidaCurr2"
        Me.cmdSaidaCurr2.Size = New System.Drawing.Size(50, 23)
        Me.cmdSaidaCurr2.TabIndex = 57
        Me.cmdSaidaCurr2.Text = "2"
        Me.cmdSaidaCurr2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCalReg40002)
        Me.GroupBox4.Controls.Add(Me.LabelControl22)
        Me.GroupBox4.Controls.Add(Me.txtSpanAD1)
        Me.GroupBox4.Controls.Add(Me.txtZeroAD1)
        Me.GroupBox4.Controls.Add(Me.cmdZeroAD1)
        Me.GroupBox4.Controls.Add(Me.cmdSpanAD1)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(167, 117)
        Me.GroupBox4.TabIndex = 91
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Entrada AD1 - P16"
        '
        'txtCalReg40002
        '
        Me.txtCalReg40002.AcceptsReturn = True
        Me.txtCalReg40002.Location = New System.Drawing.Point(79, 87)
        Me.txtCalReg40002.Name = "txtCalReg40002"
        Me.txtCalReg40002.ReadOnly = True
        Me.txtCalReg40002.Size = New System.Drawing.Size(77, 20)
        Me.txtCalReg40002.TabIndex = 100
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(7, 91)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl22.TabIndex = 99
        Me.LabelControl22.Text = "Canal Meta"
        '
        'txtSpanAD1
        '
        Me.txtSpanAD1.AcceptsReturn = True
        Me.txtSpanAD1.Location = New System.Drawing.Point(79, 56)
        Me.txtSpanAD1.Name = "txtSpanAD1"
        Me.txtSpanAD1.ReadOnly = True
        Me.txtSpanAD1.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanAD1.TabIndex = 71
        '
        'txtZeroAD1
        '
        Me.txtZeroAD1.BackColor = System.Drawing.SystemColors.Control
        Me.txtZeroAD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZeroAD1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeroAD1.Location = New System.Drawing.Point(79, 23)
        Me.txtZeroAD1.Name = "txtZeroAD1"
        Me.txtZeroAD1.ReadOnly = True
        Me.txtZeroAD1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroAD1.TabIndex = 69
        '
        'cmdZeroAD1
        '
        Me.cmdZeroAD1.Location = New System.Drawing.Point(6, 20)
        Me.cmdZeroAD1.Name = "cmdZeroAD1"
        Me.cmdZeroAD1.Size = New System.Drawing.Size(63, 23)
        Me.cmdZeroAD1.TabIndex = 58
        Me.cmdZeroAD1.Text = "(0 V)"
        Me.cmdZeroAD1.UseVisualStyleBackColor = True
        '
        'cmdSpanAD1
        '
        Me.cmdSpanAD1.Location = New System.Drawing.Point(6, 53)
        Me.cmdSpanAD1.Name = "cmdSpanAD1"
        Me.cmdSpanAD1.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanAD1.TabIndex = 57
        Me.cmdSpanAD1.Text = "(10 V)"
        Me.cmdSpanAD1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCalReg40007)
        Me.GroupBox3.Controls.Add(Me.LabelControl21)
        Me.GroupBox3.Controls.Add(Me.txtSpanCurr20mA)
        Me.GroupBox3.Controls.Add(Me.txtZeroCurr20mA)
        Me.GroupBox3.Controls.Add(Me.cmdZeroCorr20mA)
        Me.GroupBox3.Controls.Add(Me.cmdSpanCorr20mA)
        Me.GroupBox3.Location = New System.Drawing.Point(183, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(167, 117)
        Me.GroupBox3.TabIndex = 90
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Escala corrente 20mA - P1"
        '
        'txtCalReg40007
        '
        Me.txtCalReg40007.AcceptsReturn = True
        Me.txtCalReg40007.Location = New System.Drawing.Point(79, 88)
        Me.txtCalReg40007.Name = "txtCalReg40007"
        Me.txtCalReg40007.ReadOnly = True
        Me.txtCalReg40007.Size = New System.Drawing.Size(77, 20)
        Me.txtCalReg40007.TabIndex = 98
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(9, 91)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl21.TabIndex = 97
        Me.LabelControl21.Text = "Corrente"
        '
        'txtSpanCurr20mA
        '
        Me.txtSpanCurr20mA.AcceptsReturn = True
        Me.txtSpanCurr20mA.Location = New System.Drawing.Point(79, 55)
        Me.txtSpanCurr20mA.Name = "txtSpanCurr20mA"
        Me.txtSpanCurr20mA.ReadOnly = True
        Me.txtSpanCurr20mA.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCurr20mA.TabIndex = 71
        '
        'txtZeroCurr20mA
        '
        Me.txtZeroCurr20mA.BackColor = System.Drawing.SystemColors.Control
        Me.txtZeroCurr20mA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZeroCurr20mA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeroCurr20mA.Location = New System.Drawing.Point(79, 22)
        Me.txtZeroCurr20mA.Name = "txtZeroCurr20mA"
        Me.txtZeroCurr20mA.ReadOnly = True
        Me.txtZeroCurr20mA.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCurr20mA.TabIndex = 69
        '
        'cmdZeroCorr20mA
        '
        Me.cmdZeroCorr20mA.Location = New System.Drawing.Point(6, 22)
        Me.cmdZeroCorr20mA.Name = "cmdZeroCorr20mA"
        Me.cmdZeroCorr20mA.Size = New System.Drawing.Size(63, 23)
        Me.cmdZeroCorr20mA.TabIndex = 58
        Me.cmdZeroCorr20mA.Text = "0 mA"
        Me.cmdZeroCorr20mA.UseVisualStyleBackColor = True
        '
        'cmdSpanCorr20mA
        '
        Me.cmdSpanCorr20mA.Location = New System.Drawing.Point(6, 55)
        Me.cmdSpanCorr20mA.Name = "cmdSpanCorr20mA"
        Me.cmdSpanCorr20mA.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanCorr20mA.TabIndex = 57
        Me.cmdSpanCorr20mA.Text = "20mA"
        Me.cmdSpanCorr20mA.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelControl15)
        Me.GroupBox2.Controls.Add(Me.LabelControl14)
        Me.GroupBox2.Controls.Add(Me.LabelControl13)
        Me.GroupBox2.Controls.Add(Me.nUDZeroEscalaXS)
        Me.GroupBox2.Controls.Add(Me.txtZeroEscalaRS)
        Me.GroupBox2.Controls.Add(Me.txtZeroEscalaXS)
        Me.GroupBox2.Controls.Add(Me.LabelControl12)
        Me.GroupBox2.Controls.Add(Me.cmdZeroEscalaXS)
        Me.GroupBox2.Controls.Add(Me.LabelControl11)
        Me.GroupBox2.Controls.Add(Me.nUDZeroEscalaRS)
        Me.GroupBox2.Controls.Add(Me.cmdZeroEscalaRS)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 216)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(167, 213)
        Me.GroupBox2.TabIndex = 89
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Usar Calibrador SD3000"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(95, 186)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl15.TabIndex = 88
        Me.LabelControl15.Text = "AD RS"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(95, 130)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl14.TabIndex = 87
        Me.LabelControl14.Text = "AD XS"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(6, 39)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl13.TabIndex = 86
        Me.LabelControl13.Text = "XS1"
        '
        'nUDZeroEscalaXS
        '
        Me.nUDZeroEscalaXS.Location = New System.Drawing.Point(42, 37)
        Me.nUDZeroEscalaXS.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nUDZeroEscalaXS.Minimum = New Decimal(New Integer() {32767, 0, 0, -2147483648})
        Me.nUDZeroEscalaXS.Name = "nUDZeroEscalaXS"
        Me.nUDZeroEscalaXS.Size = New System.Drawing.Size(77, 20)
        Me.nUDZeroEscalaXS.TabIndex = 72
        Me.nUDZeroEscalaXS.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'txtZeroEscalaRS
        '
        Me.txtZeroEscalaRS.BackColor = System.Drawing.SystemColors.Control
        Me.txtZeroEscalaRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZeroEscalaRS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeroEscalaRS.Location = New System.Drawing.Point(7, 186)
        Me.txtZeroEscalaRS.Name = "txtZeroEscalaRS"
        Me.txtZeroEscalaRS.ReadOnly = True
        Me.txtZeroEscalaRS.Size = New System.Drawing.Size(72, 20)
        Me.txtZeroEscalaRS.TabIndex = 69
        '
        'txtZeroEscalaXS
        '
        Me.txtZeroEscalaXS.BackColor = System.Drawing.SystemColors.Control
        Me.txtZeroEscalaXS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZeroEscalaXS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZeroEscalaXS.Location = New System.Drawing.Point(7, 127)
        Me.txtZeroEscalaXS.Name = "txtZeroEscalaXS"
        Me.txtZeroEscalaXS.ReadOnly = True
        Me.txtZeroEscalaXS.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroEscalaXS.TabIndex = 69
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(6, 66)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(19, 13)
        Me.LabelControl12.TabIndex = 85
        Me.LabelControl12.Text = "RS1"
        '
        'cmdZeroEscalaXS
        '
        Me.cmdZeroEscalaXS.Location = New System.Drawing.Point(6, 100)
        Me.cmdZeroEscalaXS.Name = "cmdZeroEscalaXS"
        Me.cmdZeroEscalaXS.Size = New System.Drawing.Size(78, 23)
        Me.cmdZeroEscalaXS.TabIndex = 58
        Me.cmdZeroEscalaXS.Text = "Enviar XS"
        Me.cmdZeroEscalaXS.UseVisualStyleBackColor = True
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(6, 19)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl11.TabIndex = 84
        Me.LabelControl11.Text = "Calibrador Pos 2"
        '
        'nUDZeroEscalaRS
        '
        Me.nUDZeroEscalaRS.Location = New System.Drawing.Point(42, 63)
        Me.nUDZeroEscalaRS.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nUDZeroEscalaRS.Minimum = New Decimal(New Integer() {32767, 0, 0, -2147483648})
        Me.nUDZeroEscalaRS.Name = "nUDZeroEscalaRS"
        Me.nUDZeroEscalaRS.Size = New System.Drawing.Size(77, 20)
        Me.nUDZeroEscalaRS.TabIndex = 72
        Me.nUDZeroEscalaRS.Value = New Decimal(New Integer() {20000, 0, 0, 0})
        '
        'cmdZeroEscalaRS
        '
        Me.cmdZeroEscalaRS.Location = New System.Drawing.Point(6, 153)
        Me.cmdZeroEscalaRS.Name = "cmdZeroEscalaRS"
        Me.cmdZeroEscalaRS.Size = New System.Drawing.Size(78, 23)
        Me.cmdZeroEscalaRS.TabIndex = 58
        Me.cmdZeroEscalaRS.Text = "Enviar RS"
        Me.cmdZeroEscalaRS.UseVisualStyleBackColor = True
        '
        'gbTemp
        '
        Me.gbTemp.Controls.Add(Me.LabelControl9)
        Me.gbTemp.Controls.Add(Me.LabelControl10)
        Me.gbTemp.Controls.Add(Me.txtVC3DA_Out)
        Me.gbTemp.Controls.Add(Me.Button1)
        Me.gbTemp.Controls.Add(Me.LabelControl8)
        Me.gbTemp.Controls.Add(Me.LabelControl7)
        Me.gbTemp.Controls.Add(Me.cmdVC4DA)
        Me.gbTemp.Controls.Add(Me.txtVC4DA_Out)
        Me.gbTemp.Controls.Add(Me.LabelControl6)
        Me.gbTemp.Controls.Add(Me.LabelControl5)
        Me.gbTemp.Controls.Add(Me.cmdVC1DA)
        Me.gbTemp.Controls.Add(Me.txtVC1DA_Out)
        Me.gbTemp.Location = New System.Drawing.Point(356, 6)
        Me.gbTemp.Name = "gbTemp"
        Me.gbTemp.Size = New System.Drawing.Size(203, 204)
        Me.gbTemp.TabIndex = 87
        Me.gbTemp.TabStop = False
        Me.gbTemp.Text = "Canal 1 (V)  P2-P16"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(154, 166)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl9.TabIndex = 84
        Me.LabelControl9.Text = "DA"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(18, 144)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(113, 13)
        Me.LabelControl10.TabIndex = 83
        Me.LabelControl10.Text = "DA2 Jumpear P2-->P16"
        '
        'txtVC3DA_Out
        '
        Me.txtVC3DA_Out.Location = New System.Drawing.Point(70, 163)
        Me.txtVC3DA_Out.Name = "txtVC3DA_Out"
        Me.txtVC3DA_Out.ReadOnly = True
        Me.txtVC3DA_Out.Size = New System.Drawing.Size(77, 20)
        Me.txtVC3DA_Out.TabIndex = 38
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(14, 161)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(50, 23)
        Me.Button1.TabIndex = 82
        Me.Button1.Text = "Enviar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(154, 112)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl8.TabIndex = 80
        Me.LabelControl8.Text = "DA"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(18, 90)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(152, 13)
        Me.LabelControl7.TabIndex = 79
        Me.LabelControl7.Text = "Canal 4 DA1 Jumpear P3-->P16"
        '
        'cmdVC4DA
        '
        Me.cmdVC4DA.Location = New System.Drawing.Point(14, 107)
        Me.cmdVC4DA.Name = "cmdVC4DA"
        Me.cmdVC4DA.Size = New System.Drawing.Size(50, 23)
        Me.cmdVC4DA.TabIndex = 54
        Me.cmdVC4DA.Text = "Enviar"
        Me.cmdVC4DA.UseVisualStyleBackColor = True
        '
        'txtVC4DA_Out
        '
        Me.txtVC4DA_Out.Location = New System.Drawing.Point(70, 109)
        Me.txtVC4DA_Out.Name = "txtVC4DA_Out"
        Me.txtVC4DA_Out.ReadOnly = True
        Me.txtVC4DA_Out.Size = New System.Drawing.Size(77, 20)
        Me.txtVC4DA_Out.TabIndex = 38
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(154, 55)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl6.TabIndex = 78
        Me.LabelControl6.Text = "DA"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(18, 27)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(152, 13)
        Me.LabelControl5.TabIndex = 77
        Me.LabelControl5.Text = "Canal 1 DA1 Jumpear P5-->P16"
        '
        'cmdVC1DA
        '
        Me.cmdVC1DA.Location = New System.Drawing.Point(14, 50)
        Me.cmdVC1DA.Name = "cmdVC1DA"
        Me.cmdVC1DA.Size = New System.Drawing.Size(50, 23)
        Me.cmdVC1DA.TabIndex = 54
        Me.cmdVC1DA.Text = "Enviar"
        Me.cmdVC1DA.UseVisualStyleBackColor = True
        '
        'txtVC1DA_Out
        '
        Me.txtVC1DA_Out.Location = New System.Drawing.Point(70, 52)
        Me.txtVC1DA_Out.Name = "txtVC1DA_Out"
        Me.txtVC1DA_Out.ReadOnly = True
        Me.txtVC1DA_Out.Size = New System.Drawing.Size(77, 20)
        Me.txtVC1DA_Out.TabIndex = 38
        '
        'gbEscalaXS
        '
        Me.gbEscalaXS.Controls.Add(Me.LabelControl20)
        Me.gbEscalaXS.Controls.Add(Me.LabelControl19)
        Me.gbEscalaXS.Controls.Add(Me.LabelControl18)
        Me.gbEscalaXS.Controls.Add(Me.LabelControl17)
        Me.gbEscalaXS.Controls.Add(Me.LabelControl16)
        Me.gbEscalaXS.Controls.Add(Me.nUDSpanEscalaXS)
        Me.gbEscalaXS.Controls.Add(Me.txtSpanEscalaXS)
        Me.gbEscalaXS.Controls.Add(Me.txtSpanEscalaRS)
        Me.gbEscalaXS.Controls.Add(Me.cmdSpanEscalaXS)
        Me.gbEscalaXS.Controls.Add(Me.nUDSpanEscalaRS)
        Me.gbEscalaXS.Controls.Add(Me.cmdSpanEscalaRS)
        Me.gbEscalaXS.Location = New System.Drawing.Point(182, 216)
        Me.gbEscalaXS.Name = "gbEscalaXS"
        Me.gbEscalaXS.Size = New System.Drawing.Size(167, 213)
        Me.gbEscalaXS.TabIndex = 67
        Me.gbEscalaXS.TabStop = False
        Me.gbEscalaXS.Text = "Usar Calibrador SD3000"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(90, 185)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl20.TabIndex = 92
        Me.LabelControl20.Text = "AD RS"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(90, 132)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl19.TabIndex = 91
        Me.LabelControl19.Text = "AD XS"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(4, 66)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(19, 13)
        Me.LabelControl18.TabIndex = 90
        Me.LabelControl18.Text = "RS2"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(4, 41)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl17.TabIndex = 89
        Me.LabelControl17.Text = "XS2"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(6, 19)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl16.TabIndex = 85
        Me.LabelControl16.Text = "Calibrador Pos 1"
        '
        'nUDSpanEscalaXS
        '
        Me.nUDSpanEscalaXS.Location = New System.Drawing.Point(53, 39)
        Me.nUDSpanEscalaXS.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nUDSpanEscalaXS.Minimum = New Decimal(New Integer() {32767, 0, 0, -2147483648})
        Me.nUDSpanEscalaXS.Name = "nUDSpanEscalaXS"
        Me.nUDSpanEscalaXS.Size = New System.Drawing.Size(77, 20)
        Me.nUDSpanEscalaXS.TabIndex = 73
        Me.nUDSpanEscalaXS.Value = New Decimal(New Integer() {20000, 0, 0, 0})
        '
        'txtSpanEscalaXS
        '
        Me.txtSpanEscalaXS.AcceptsReturn = True
        Me.txtSpanEscalaXS.Location = New System.Drawing.Point(4, 129)
        Me.txtSpanEscalaXS.Name = "txtSpanEscalaXS"
        Me.txtSpanEscalaXS.ReadOnly = True
        Me.txtSpanEscalaXS.Size = New System.Drawing.Size(74, 20)
        Me.txtSpanEscalaXS.TabIndex = 71
        '
        'txtSpanEscalaRS
        '
        Me.txtSpanEscalaRS.AcceptsReturn = True
        Me.txtSpanEscalaRS.Location = New System.Drawing.Point(4, 187)
        Me.txtSpanEscalaRS.Name = "txtSpanEscalaRS"
        Me.txtSpanEscalaRS.ReadOnly = True
        Me.txtSpanEscalaRS.Size = New System.Drawing.Size(74, 20)
        Me.txtSpanEscalaRS.TabIndex = 71
        '
        'cmdSpanEscalaXS
        '
        Me.cmdSpanEscalaXS.Location = New System.Drawing.Point(4, 100)
        Me.cmdSpanEscalaXS.Name = "cmdSpanEscalaXS"
        Me.cmdSpanEscalaXS.Size = New System.Drawing.Size(74, 23)
        Me.cmdSpanEscalaXS.TabIndex = 57
        Me.cmdSpanEscalaXS.Text = "Enviar XS"
        Me.cmdSpanEscalaXS.UseVisualStyleBackColor = True
        '
        'nUDSpanEscalaRS
        '
        Me.nUDSpanEscalaRS.Location = New System.Drawing.Point(53, 66)
        Me.nUDSpanEscalaRS.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nUDSpanEscalaRS.Minimum = New Decimal(New Integer() {32767, 0, 0, -2147483648})
        Me.nUDSpanEscalaRS.Name = "nUDSpanEscalaRS"
        Me.nUDSpanEscalaRS.Size = New System.Drawing.Size(77, 20)
        Me.nUDSpanEscalaRS.TabIndex = 73
        Me.nUDSpanEscalaRS.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'cmdSpanEscalaRS
        '
        Me.cmdSpanEscalaRS.Location = New System.Drawing.Point(4, 155)
        Me.cmdSpanEscalaRS.Name = "cmdSpanEscalaRS"
        Me.cmdSpanEscalaRS.Size = New System.Drawing.Size(74, 23)
        Me.cmdSpanEscalaRS.TabIndex = 57
        Me.cmdSpanEscalaRS.Text = "Span RS"
        Me.cmdSpanEscalaRS.UseVisualStyleBackColor = True
        '
        'tabControle
        '
        Me.tabControle.Controls.Add(Me.GroupBox9)
        Me.tabControle.Location = New System.Drawing.Point(4, 22)
        Me.tabControle.Name = "tabControle"
        Me.tabControle.Padding = New System.Windows.Forms.Padding(3)
        Me.tabControle.Size = New System.Drawing.Size(794, 475)
        Me.tabControle.TabIndex = 6
        Me.tabControle.Text = "Controle"
        Me.tabControle.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtMetaValue)
        Me.GroupBox9.Controls.Add(Me.LabelControl3)
        Me.GroupBox9.Controls.Add(Me.GroupBox16)
        Me.GroupBox9.Controls.Add(Me.GroupBox15)
        Me.GroupBox9.Controls.Add(Me.GroupBox14)
        Me.GroupBox9.Controls.Add(Me.GroupBox13)
        Me.GroupBox9.Controls.Add(Me.GroupBox11)
        Me.GroupBox9.Controls.Add(Me.gbPrmMeta)
        Me.GroupBox9.Location = New System.Drawing.Point(15, 15)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(460, 388)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        '
        'txtMetaValue
        '
        Me.txtMetaValue.AcceptsReturn = True
        Me.txtMetaValue.Location = New System.Drawing.Point(95, 292)
        Me.txtMetaValue.Name = "txtMetaValue"
        Me.txtMetaValue.ReadOnly = True
        Me.txtMetaValue.Size = New System.Drawing.Size(77, 20)
        Me.txtMetaValue.TabIndex = 112
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(23, 296)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl3.TabIndex = 111
        Me.LabelControl3.Text = "Canal Meta"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txt_DA2)
        Me.GroupBox16.Controls.Add(Me.nDU_DA2)
        Me.GroupBox16.Controls.Add(Me.cmdLerDA2)
        Me.GroupBox16.Controls.Add(Me.cmdEnviarDA2)
        Me.GroupBox16.Location = New System.Drawing.Point(231, 193)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(208, 80)
        Me.GroupBox16.TabIndex = 110
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "DA2"
        '
        'txt_DA2
        '
        Me.txt_DA2.Location = New System.Drawing.Point(6, 45)
        Me.txt_DA2.Name = "txt_DA2"
        Me.txt_DA2.ReadOnly = True
        Me.txt_DA2.Size = New System.Drawing.Size(93, 20)
        Me.txt_DA2.TabIndex = 32
        '
        'nDU_DA2
        '
        Me.nDU_DA2.Location = New System.Drawing.Point(6, 19)
        Me.nDU_DA2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDU_DA2.Name = "nDU_DA2"
        Me.nDU_DA2.Size = New System.Drawing.Size(93, 20)
        Me.nDU_DA2.TabIndex = 102
        '
        'cmdLerDA2
        '
        Me.cmdLerDA2.ForeColor = System.Drawing.Color.Red
        Me.cmdLerDA2.Location = New System.Drawing.Point(112, 44)
        Me.cmdLerDA2.Name = "cmdLerDA2"
        Me.cmdLerDA2.Size = New System.Drawing.Size(81, 20)
        Me.cmdLerDA2.TabIndex = 31
        Me.cmdLerDA2.Text = "Ler"
        Me.cmdLerDA2.UseVisualStyleBackColor = True
        Me.cmdLerDA2.Visible = False
        '
        'cmdEnviarDA2
        '
        Me.cmdEnviarDA2.Location = New System.Drawing.Point(112, 19)
        Me.cmdEnviarDA2.Name = "cmdEnviarDA2"
        Me.cmdEnviarDA2.Size = New System.Drawing.Size(81, 20)
        Me.cmdEnviarDA2.TabIndex = 29
        Me.cmdEnviarDA2.Text = "Enviar"
        Me.cmdEnviarDA2.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.nDUErroDefa)
        Me.GroupBox15.Controls.Add(Me.txtErroDefa)
        Me.GroupBox15.Controls.Add(Me.cmdLerErrDef)
        Me.GroupBox15.Controls.Add(Me.cmdEnviarErrDef)
        Me.GroupBox15.Location = New System.Drawing.Point(231, 107)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(208, 80)
        Me.GroupBox15.TabIndex = 109
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Erro Defasagem"
        '
        'nDUErroDefa
        '
        Me.nDUErroDefa.Location = New System.Drawing.Point(6, 19)
        Me.nDUErroDefa.Name = "nDUErroDefa"
        Me.nDUErroDefa.Size = New System.Drawing.Size(93, 20)
        Me.nDUErroDefa.TabIndex = 25
        Me.nDUErroDefa.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'txtErroDefa
        '
        Me.txtErroDefa.Location = New System.Drawing.Point(6, 45)
        Me.txtErroDefa.Name = "txtErroDefa"
        Me.txtErroDefa.ReadOnly = True
        Me.txtErroDefa.Size = New System.Drawing.Size(93, 20)
        Me.txtErroDefa.TabIndex = 32
        '
        'cmdLerErrDef
        '
        Me.cmdLerErrDef.ForeColor = System.Drawing.Color.Red
        Me.cmdLerErrDef.Location = New System.Drawing.Point(112, 44)
        Me.cmdLerErrDef.Name = "cmdLerErrDef"
        Me.cmdLerErrDef.Size = New System.Drawing.Size(81, 20)
        Me.cmdLerErrDef.TabIndex = 31
        Me.cmdLerErrDef.Text = "Ler"
        Me.cmdLerErrDef.UseVisualStyleBackColor = True
        Me.cmdLerErrDef.Visible = False
        '
        'cmdEnviarErrDef
        '
        Me.cmdEnviarErrDef.Location = New System.Drawing.Point(112, 19)
        Me.cmdEnviarErrDef.Name = "cmdEnviarErrDef"
        Me.cmdEnviarErrDef.Size = New System.Drawing.Size(81, 20)
        Me.cmdEnviarErrDef.TabIndex = 29
        Me.cmdEnviarErrDef.Text = "Enviar"
        Me.cmdEnviarErrDef.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtFiltroDefa)
        Me.GroupBox14.Controls.Add(Me.cmdLerFiltDef)
        Me.GroupBox14.Controls.Add(Me.cmdEnviarFiltDef)
        Me.GroupBox14.Controls.Add(Me.nDUFiltroDefa)
        Me.GroupBox14.Location = New System.Drawing.Point(231, 21)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(208, 80)
        Me.GroupBox14.TabIndex = 108
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Filtro Defasagem"
        '
        'txtFiltroDefa
        '
        Me.txtFiltroDefa.Location = New System.Drawing.Point(6, 45)
        Me.txtFiltroDefa.Name = "txtFiltroDefa"
        Me.txtFiltroDefa.ReadOnly = True
        Me.txtFiltroDefa.Size = New System.Drawing.Size(93, 20)
        Me.txtFiltroDefa.TabIndex = 32
        '
        'cmdLerFiltDef
        '
        Me.cmdLerFiltDef.ForeColor = System.Drawing.Color.Red
        Me.cmdLerFiltDef.Location = New System.Drawing.Point(112, 44)
        Me.cmdLerFiltDef.Name = "cmdLerFiltDef"
        Me.cmdLerFiltDef.Size = New System.Drawing.Size(81, 20)
        Me.cmdLerFiltDef.TabIndex = 31
        Me.cmdLerFiltDef.Text = "Ler"
        Me.cmdLerFiltDef.UseVisualStyleBackColor = True
        Me.cmdLerFiltDef.Visible = False
        '
        'cmdEnviarFiltDef
        '
        Me.cmdEnviarFiltDef.Location = New System.Drawing.Point(112, 19)
        Me.cmdEnviarFiltDef.Name = "cmdEnviarFiltDef"
        Me.cmdEnviarFiltDef.Size = New System.Drawing.Size(81, 20)
        Me.cmdEnviarFiltDef.TabIndex = 29
        Me.cmdEnviarFiltDef.Text = "Enviar"
        Me.cmdEnviarFiltDef.UseVisualStyleBackColor = True
        '
        'nDUFiltroDefa
        '
        Me.nDUFiltroDefa.Location = New System.Drawing.Point(6, 19)
        Me.nDUFiltroDefa.Name = "nDUFiltroDefa"
        Me.nDUFiltroDefa.Size = New System.Drawing.Size(93, 20)
        Me.nDUFiltroDefa.TabIndex = 24
        Me.nDUFiltroDefa.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtCanal4DA1)
        Me.GroupBox13.Controls.Add(Me.nDUCanal4DA1)
        Me.GroupBox13.Controls.Add(Me.cmdLerCanal4DA1)
        Me.GroupBox13.Controls.Add(Me.cmdEnviarCanal4DA1)
        Me.GroupBox13.Location = New System.Drawing.Point(17, 193)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(208, 80)
        Me.GroupBox13.TabIndex = 107
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Canal 4 DA1"
        '
        'txtCanal4DA1
        '
        Me.txtCanal4DA1.Location = New System.Drawing.Point(6, 45)
        Me.txtCanal4DA1.Name = "txtCanal4DA1"
        Me.txtCanal4DA1.ReadOnly = True
        Me.txtCanal4DA1.Size = New System.Drawing.Size(93, 20)
        Me.txtCanal4DA1.TabIndex = 32
        '
        'nDUCanal4DA1
        '
        Me.nDUCanal4DA1.Location = New System.Drawing.Point(6, 19)
        Me.nDUCanal4DA1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUCanal4DA1.Name = "nDUCanal4DA1"
        Me.nDUCanal4DA1.Size = New System.Drawing.Size(93, 20)
        Me.nDUCanal4DA1.TabIndex = 103
        Me.nDUCanal4DA1.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'cmdLerCanal4DA1
        '
        Me.cmdLerCanal4DA1.ForeColor = System.Drawing.Color.Red
        Me.cmdLerCanal4DA1.Location = New System.Drawing.Point(112, 44)
        Me.cmdLerCanal4DA1.Name = "cmdLerCanal4DA1"
        Me.cmdLerCanal4DA1.Size = New System.Drawing.Size(81, 20)
        Me.cmdLerCanal4DA1.TabIndex = 31
        Me.cmdLerCanal4DA1.Text = "Ler"
        Me.cmdLerCanal4DA1.UseVisualStyleBackColor = True
        Me.cmdLerCanal4DA1.Visible = False
        '
        'cmdEnviarCanal4DA1
        '
        Me.cmdEnviarCanal4DA1.Location = New System.Drawing.Point(112, 19)
        Me.cmdEnviarCanal4DA1.Name = "cmdEnviarCanal4DA1"
        Me.cmdEnviarCanal4DA1.Size = New System.Drawing.Size(81, 20)
        Me.cmdEnviarCanal4DA1.TabIndex = 29
        Me.cmdEnviarCanal4DA1.Text = "Enviar"
        Me.cmdEnviarCanal4DA1.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtCanal1DA1)
        Me.GroupBox11.Controls.Add(Me.cmdLerCanal1DA1)
        Me.GroupBox11.Controls.Add(Me.cmdEnviarCanal1DA1)
        Me.GroupBox11.Controls.Add(Me.nDUCanal1DA1)
        Me.GroupBox11.Location = New System.Drawing.Point(17, 107)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(208, 80)
        Me.GroupBox11.TabIndex = 106
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Canal 1 DA1"
        '
        'txtCanal1DA1
        '
        Me.txtCanal1DA1.Location = New System.Drawing.Point(6, 45)
        Me.txtCanal1DA1.Name = "txtCanal1DA1"
        Me.txtCanal1DA1.ReadOnly = True
        Me.txtCanal1DA1.Size = New System.Drawing.Size(93, 20)
        Me.txtCanal1DA1.TabIndex = 32
        '
        'cmdLerCanal1DA1
        '
        Me.cmdLerCanal1DA1.ForeColor = System.Drawing.Color.Red
        Me.cmdLerCanal1DA1.Location = New System.Drawing.Point(112, 44)
        Me.cmdLerCanal1DA1.Name = "cmdLerCanal1DA1"
        Me.cmdLerCanal1DA1.Size = New System.Drawing.Size(81, 20)
        Me.cmdLerCanal1DA1.TabIndex = 31
        Me.cmdLerCanal1DA1.Text = "Ler"
        Me.cmdLerCanal1DA1.UseVisualStyleBackColor = True
        Me.cmdLerCanal1DA1.Visible = False
        '
        'cmdEnviarCanal1DA1
        '
        Me.cmdEnviarCanal1DA1.Location = New System.Drawing.Point(112, 19)
        Me.cmdEnviarCanal1DA1.Name = "cmdEnviarCanal1DA1"
        Me.cmdEnviarCanal1DA1.Size = New System.Drawing.Size(81, 20)
        Me.cmdEnviarCanal1DA1.TabIndex = 29
        Me.cmdEnviarCanal1DA1.Text = "Enviar"
        Me.cmdEnviarCanal1DA1.UseVisualStyleBackColor = True
        '
        'nDUCanal1DA1
        '
        Me.nDUCanal1DA1.Location = New System.Drawing.Point(6, 19)
        Me.nDUCanal1DA1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUCanal1DA1.Name = "nDUCanal1DA1"
        Me.nDUCanal1DA1.Size = New System.Drawing.Size(93, 20)
        Me.nDUCanal1DA1.TabIndex = 101
        Me.nDUCanal1DA1.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'gbPrmMeta
        '
        Me.gbPrmMeta.Controls.Add(Me.txtMetaXS)
        Me.gbPrmMeta.Controls.Add(Me.cmdLerMetaXs)
        Me.gbPrmMeta.Controls.Add(Me.cmdEnviarMetaXs)
        Me.gbPrmMeta.Controls.Add(Me.nDUMetaXs)
        Me.gbPrmMeta.Location = New System.Drawing.Point(17, 21)
        Me.gbPrmMeta.Name = "gbPrmMeta"
        Me.gbPrmMeta.Size = New System.Drawing.Size(208, 80)
        Me.gbPrmMeta.TabIndex = 2
        Me.gbPrmMeta.TabStop = False
        Me.gbPrmMeta.Text = "Meta XS"
        '
        'txtMetaXS
        '
        Me.txtMetaXS.Location = New System.Drawing.Point(6, 45)
        Me.txtMetaXS.Name = "txtMetaXS"
        Me.txtMetaXS.ReadOnly = True
        Me.txtMetaXS.Size = New System.Drawing.Size(93, 20)
        Me.txtMetaXS.TabIndex = 32
        '
        'cmdLerMetaXs
        '
        Me.cmdLerMetaXs.ForeColor = System.Drawing.Color.Red
        Me.cmdLerMetaXs.Location = New System.Drawing.Point(112, 44)
        Me.cmdLerMetaXs.Name = "cmdLerMetaXs"
        Me.cmdLerMetaXs.Size = New System.Drawing.Size(81, 20)
        Me.cmdLerMetaXs.TabIndex = 31
        Me.cmdLerMetaXs.Text = "Ler"
        Me.cmdLerMetaXs.UseVisualStyleBackColor = True
        Me.cmdLerMetaXs.Visible = False
        '
        'cmdEnviarMetaXs
        '
        Me.cmdEnviarMetaXs.Location = New System.Drawing.Point(112, 19)
        Me.cmdEnviarMetaXs.Name = "cmdEnviarMetaXs"
        Me.cmdEnviarMetaXs.Size = New System.Drawing.Size(81, 20)
        Me.cmdEnviarMetaXs.TabIndex = 29
        Me.cmdEnviarMetaXs.Text = "Enviar"
        Me.cmdEnviarMetaXs.UseVisualStyleBackColor = True
        '
        'nDUMetaXs
        '
        Me.nDUMetaXs.Location = New System.Drawing.Point(6, 19)
        Me.nDUMetaXs.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUMetaXs.Name = "nDUMetaXs"
        Me.nDUMetaXs.Size = New System.Drawing.Size(93, 20)
        Me.nDUMetaXs.TabIndex = 17
        Me.nDUMetaXs.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(794, 475)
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
        Me.gbAcesso.Location = New System.Drawing.Point(12, 4)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(365, 56)
        Me.gbAcesso.TabIndex = 76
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
        Me.gbLogin.Location = New System.Drawing.Point(13, 4)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(364, 56)
        Me.gbLogin.TabIndex = 75
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(286, 19)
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
        'frmSD3000_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 601)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbAcesso)
        Me.MinimumSize = New System.Drawing.Size(860, 640)
        Me.Name = "frmSD3000_Calibracao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calibração SD-3000"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGeral.ResumeLayout(False)
        Me.gbDefaultCal.ResumeLayout(False)
        Me.gbDefaultCal.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nDUDA4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUDA2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUDA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbControlXS.ResumeLayout(False)
        Me.gbControlXS.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nUDZeroEscalaXS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDZeroEscalaRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTemp.ResumeLayout(False)
        Me.gbTemp.PerformLayout()
        Me.gbEscalaXS.ResumeLayout(False)
        Me.gbEscalaXS.PerformLayout()
        CType(Me.nUDSpanEscalaXS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDSpanEscalaRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControle.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.nDU_DA2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nDUErroDefa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nDUFiltroDefa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.nDUCanal4DA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nDUCanal1DA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrmMeta.ResumeLayout(False)
        Me.gbPrmMeta.PerformLayout()
        CType(Me.nDUMetaXs, System.ComponentModel.ISupportInitialize).EndInit()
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
