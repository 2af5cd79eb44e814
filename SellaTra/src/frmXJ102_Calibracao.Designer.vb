<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXJ102_Calibracao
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnADLogger = New System.Windows.Forms.Button()
        Me.cmdSalvar = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.tabCalibracao = New System.Windows.Forms.TabControl()
        Me.tabCalibCarga = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.nUDZeroSaidaAnalog = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdCalZeroSaidaAnalog = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.nUDCalSaidaAnalog = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdSpamSaidaAnalog = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdZeroSensor = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ttp1 = New System.Windows.Forms.Button()
        Me.nUDSpamCelula = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSpamCelula = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ttp2 = New System.Windows.Forms.Button()
        Me.nUDCalPesoPadrao = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdPesoPadrao = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ttp3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdSpamScalaPesoPadrao = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdvalordetensaocel = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtDefaultModSent = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDefaultCalSent = New System.Windows.Forms.TextBox()
        Me.cmdDefaultCal = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.nUDPontoDecimal = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdPontoDecimal = New System.Windows.Forms.Button()
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage()
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.cmdLerSerial = New System.Windows.Forms.Button()
        Me.cmdEnviarSerial = New System.Windows.Forms.Button()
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.tabCalibCarga.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nUDZeroSaidaAnalog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nUDCalSaidaAnalog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nUDSpamCelula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nUDCalPesoPadrao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.nUDPontoDecimal, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox1.Controls.Add(Me.cmdOk)
        Me.GroupBox1.Location = New System.Drawing.Point(472, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 56)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(117, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 9
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(18, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(216, 19)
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
        Me.gbCalibracao.Size = New System.Drawing.Size(788, 502)
        Me.gbCalibracao.TabIndex = 10
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.tabCalibCarga)
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 21)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(771, 473)
        Me.tabCalibracao.TabIndex = 0
        '
        'tabCalibCarga
        '
        Me.tabCalibCarga.Controls.Add(Me.GroupBox13)
        Me.tabCalibCarga.Controls.Add(Me.GroupBox12)
        Me.tabCalibCarga.Controls.Add(Me.GroupBox2)
        Me.tabCalibCarga.Controls.Add(Me.GroupBox4)
        Me.tabCalibCarga.Controls.Add(Me.GroupBox3)
        Me.tabCalibCarga.Controls.Add(Me.GroupBox10)
        Me.tabCalibCarga.Location = New System.Drawing.Point(4, 22)
        Me.tabCalibCarga.Name = "tabCalibCarga"
        Me.tabCalibCarga.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCalibCarga.Size = New System.Drawing.Size(763, 447)
        Me.tabCalibCarga.TabIndex = 6
        Me.tabCalibCarga.Text = "Calibração Sensor"
        Me.tabCalibCarga.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.GroupBox11)
        Me.GroupBox13.Controls.Add(Me.GroupBox7)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 265)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(746, 152)
        Me.GroupBox13.TabIndex = 95
        Me.GroupBox13.TabStop = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.nUDZeroSaidaAnalog)
        Me.GroupBox11.Controls.Add(Me.Label13)
        Me.GroupBox11.Controls.Add(Me.cmdCalZeroSaidaAnalog)
        Me.GroupBox11.Location = New System.Drawing.Point(15, 24)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(168, 103)
        Me.GroupBox11.TabIndex = 87
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Zero Saída Analógica"
        '
        'nUDZeroSaidaAnalog
        '
        Me.nUDZeroSaidaAnalog.Location = New System.Drawing.Point(66, 33)
        Me.nUDZeroSaidaAnalog.Maximum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nUDZeroSaidaAnalog.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nUDZeroSaidaAnalog.Name = "nUDZeroSaidaAnalog"
        Me.nUDZeroSaidaAnalog.Size = New System.Drawing.Size(74, 20)
        Me.nUDZeroSaidaAnalog.TabIndex = 63
        Me.nUDZeroSaidaAnalog.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 13)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Valor entre -1 e -100"
        '
        'cmdCalZeroSaidaAnalog
        '
        Me.cmdCalZeroSaidaAnalog.Location = New System.Drawing.Point(6, 31)
        Me.cmdCalZeroSaidaAnalog.Name = "cmdCalZeroSaidaAnalog"
        Me.cmdCalZeroSaidaAnalog.Size = New System.Drawing.Size(50, 23)
        Me.cmdCalZeroSaidaAnalog.TabIndex = 45
        Me.cmdCalZeroSaidaAnalog.Text = "Zero"
        Me.cmdCalZeroSaidaAnalog.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.nUDCalSaidaAnalog)
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Controls.Add(Me.cmdSpamSaidaAnalog)
        Me.GroupBox7.Location = New System.Drawing.Point(189, 24)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(168, 103)
        Me.GroupBox7.TabIndex = 88
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Span Saída Analógica"
        '
        'nUDCalSaidaAnalog
        '
        Me.nUDCalSaidaAnalog.Location = New System.Drawing.Point(66, 33)
        Me.nUDCalSaidaAnalog.Maximum = New Decimal(New Integer() {28000, 0, 0, 0})
        Me.nUDCalSaidaAnalog.Minimum = New Decimal(New Integer() {25000, 0, 0, 0})
        Me.nUDCalSaidaAnalog.Name = "nUDCalSaidaAnalog"
        Me.nUDCalSaidaAnalog.Size = New System.Drawing.Size(74, 20)
        Me.nUDCalSaidaAnalog.TabIndex = 64
        Me.nUDCalSaidaAnalog.Value = New Decimal(New Integer() {25000, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Valor entre 25000 e 28000"
        '
        'cmdSpamSaidaAnalog
        '
        Me.cmdSpamSaidaAnalog.Location = New System.Drawing.Point(6, 31)
        Me.cmdSpamSaidaAnalog.Name = "cmdSpamSaidaAnalog"
        Me.cmdSpamSaidaAnalog.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpamSaidaAnalog.TabIndex = 45
        Me.cmdSpamSaidaAnalog.Text = "Span"
        Me.cmdSpamSaidaAnalog.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.GroupBox5)
        Me.GroupBox12.Controls.Add(Me.GroupBox6)
        Me.GroupBox12.Controls.Add(Me.GroupBox8)
        Me.GroupBox12.Controls.Add(Me.GroupBox9)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 117)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(746, 142)
        Me.GroupBox12.TabIndex = 94
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Entrada"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.cmdZeroSensor)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 23)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(168, 96)
        Me.GroupBox5.TabIndex = 82
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ajusta Zero"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Remova os pesos da balança"
        '
        'cmdZeroSensor
        '
        Me.cmdZeroSensor.Location = New System.Drawing.Point(57, 46)
        Me.cmdZeroSensor.Name = "cmdZeroSensor"
        Me.cmdZeroSensor.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroSensor.TabIndex = 51
        Me.cmdZeroSensor.Text = "Zero"
        Me.cmdZeroSensor.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ttp1)
        Me.GroupBox6.Controls.Add(Me.nUDSpamCelula)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.cmdSpamCelula)
        Me.GroupBox6.Location = New System.Drawing.Point(189, 23)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(168, 96)
        Me.GroupBox6.TabIndex = 81
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Span Célula de Carga"
        '
        'ttp1
        '
        Me.ttp1.BackColor = System.Drawing.Color.Transparent
        Me.ttp1.Cursor = System.Windows.Forms.Cursors.Help
        Me.ttp1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ttp1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ttp1.Location = New System.Drawing.Point(144, 69)
        Me.ttp1.Name = "ttp1"
        Me.ttp1.Size = New System.Drawing.Size(18, 21)
        Me.ttp1.TabIndex = 64
        Me.ttp1.Text = "?"
        Me.ttp1.UseVisualStyleBackColor = False
        '
        'nUDSpamCelula
        '
        Me.nUDSpamCelula.Location = New System.Drawing.Point(76, 31)
        Me.nUDSpamCelula.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDSpamCelula.Name = "nUDSpamCelula"
        Me.nUDSpamCelula.Size = New System.Drawing.Size(74, 20)
        Me.nUDSpamCelula.TabIndex = 63
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Valor entre 0 e 30000"
        '
        'cmdSpamCelula
        '
        Me.cmdSpamCelula.Location = New System.Drawing.Point(19, 29)
        Me.cmdSpamCelula.Name = "cmdSpamCelula"
        Me.cmdSpamCelula.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpamCelula.TabIndex = 45
        Me.cmdSpamCelula.Text = "Span"
        Me.cmdSpamCelula.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.ttp2)
        Me.GroupBox8.Controls.Add(Me.nUDCalPesoPadrao)
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Controls.Add(Me.cmdPesoPadrao)
        Me.GroupBox8.Location = New System.Drawing.Point(363, 23)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(168, 96)
        Me.GroupBox8.TabIndex = 84
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Peso Padrão"
        '
        'ttp2
        '
        Me.ttp2.Cursor = System.Windows.Forms.Cursors.Help
        Me.ttp2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ttp2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ttp2.Location = New System.Drawing.Point(144, 69)
        Me.ttp2.Name = "ttp2"
        Me.ttp2.Size = New System.Drawing.Size(18, 21)
        Me.ttp2.TabIndex = 65
        Me.ttp2.Text = "?"
        Me.ttp2.UseVisualStyleBackColor = True
        '
        'nUDCalPesoPadrao
        '
        Me.nUDCalPesoPadrao.Location = New System.Drawing.Point(76, 31)
        Me.nUDCalPesoPadrao.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDCalPesoPadrao.Name = "nUDCalPesoPadrao"
        Me.nUDCalPesoPadrao.Size = New System.Drawing.Size(74, 20)
        Me.nUDCalPesoPadrao.TabIndex = 64
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Valor entre 0 e 30000"
        '
        'cmdPesoPadrao
        '
        Me.cmdPesoPadrao.Location = New System.Drawing.Point(20, 29)
        Me.cmdPesoPadrao.Name = "cmdPesoPadrao"
        Me.cmdPesoPadrao.Size = New System.Drawing.Size(50, 23)
        Me.cmdPesoPadrao.TabIndex = 45
        Me.cmdPesoPadrao.Text = "Peso"
        Me.cmdPesoPadrao.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ttp3)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.cmdSpamScalaPesoPadrao)
        Me.GroupBox9.Location = New System.Drawing.Point(537, 23)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(195, 96)
        Me.GroupBox9.TabIndex = 85
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Span Peso Padrão"
        '
        'ttp3
        '
        Me.ttp3.Cursor = System.Windows.Forms.Cursors.Help
        Me.ttp3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ttp3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ttp3.Location = New System.Drawing.Point(171, 69)
        Me.ttp3.Name = "ttp3"
        Me.ttp3.Size = New System.Drawing.Size(18, 21)
        Me.ttp3.TabIndex = 67
        Me.ttp3.Text = "?"
        Me.ttp3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 13)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Posicione o peso padrão na balança"
        '
        'cmdSpamScalaPesoPadrao
        '
        Me.cmdSpamScalaPesoPadrao.Location = New System.Drawing.Point(72, 46)
        Me.cmdSpamScalaPesoPadrao.Name = "cmdSpamScalaPesoPadrao"
        Me.cmdSpamScalaPesoPadrao.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpamScalaPesoPadrao.TabIndex = 45
        Me.cmdSpamScalaPesoPadrao.Text = "Span"
        Me.cmdSpamScalaPesoPadrao.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdvalordetensaocel)
        Me.GroupBox2.Location = New System.Drawing.Point(422, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(145, 92)
        Me.GroupBox2.TabIndex = 93
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Valor tensão na célula de carga"
        '
        'cmdvalordetensaocel
        '
        Me.cmdvalordetensaocel.Location = New System.Drawing.Point(50, 38)
        Me.cmdvalordetensaocel.Name = "cmdvalordetensaocel"
        Me.cmdvalordetensaocel.Size = New System.Drawing.Size(50, 23)
        Me.cmdvalordetensaocel.TabIndex = 45
        Me.cmdvalordetensaocel.Text = "Enviar"
        Me.cmdvalordetensaocel.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDefaultModSent)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(214, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(202, 92)
        Me.GroupBox4.TabIndex = 92
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Carregar valores default da tabela modbus"
        '
        'txtDefaultModSent
        '
        Me.txtDefaultModSent.Location = New System.Drawing.Point(171, 40)
        Me.txtDefaultModSent.Name = "txtDefaultModSent"
        Me.txtDefaultModSent.ReadOnly = True
        Me.txtDefaultModSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultModSent.TabIndex = 93
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(36, 38)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Default Modbus"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDefaultCalSent)
        Me.GroupBox3.Controls.Add(Me.cmdDefaultCal)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(202, 92)
        Me.GroupBox3.TabIndex = 91
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Carregar parâmetros default de calibração"
        '
        'txtDefaultCalSent
        '
        Me.txtDefaultCalSent.Location = New System.Drawing.Point(169, 41)
        Me.txtDefaultCalSent.Name = "txtDefaultCalSent"
        Me.txtDefaultCalSent.ReadOnly = True
        Me.txtDefaultCalSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultCalSent.TabIndex = 92
        '
        'cmdDefaultCal
        '
        Me.cmdDefaultCal.Location = New System.Drawing.Point(34, 39)
        Me.cmdDefaultCal.Name = "cmdDefaultCal"
        Me.cmdDefaultCal.Size = New System.Drawing.Size(129, 24)
        Me.cmdDefaultCal.TabIndex = 7
        Me.cmdDefaultCal.Text = "Default Calibração"
        Me.cmdDefaultCal.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.nUDPontoDecimal)
        Me.GroupBox10.Controls.Add(Me.Label9)
        Me.GroupBox10.Controls.Add(Me.cmdPontoDecimal)
        Me.GroupBox10.Location = New System.Drawing.Point(573, 19)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(179, 92)
        Me.GroupBox10.TabIndex = 86
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Ponto Decimal"
        '
        'nUDPontoDecimal
        '
        Me.nUDPontoDecimal.Location = New System.Drawing.Point(85, 32)
        Me.nUDPontoDecimal.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nUDPontoDecimal.Name = "nUDPontoDecimal"
        Me.nUDPontoDecimal.Size = New System.Drawing.Size(74, 20)
        Me.nUDPontoDecimal.TabIndex = 65
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "Valor entre 0 e 3"
        '
        'cmdPontoDecimal
        '
        Me.cmdPontoDecimal.Location = New System.Drawing.Point(25, 30)
        Me.cmdPontoDecimal.Name = "cmdPontoDecimal"
        Me.cmdPontoDecimal.Size = New System.Drawing.Size(50, 23)
        Me.cmdPontoDecimal.TabIndex = 45
        Me.cmdPontoDecimal.Text = "Enviar"
        Me.cmdPontoDecimal.UseVisualStyleBackColor = True
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(763, 447)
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
        Me.gdbSerial.Location = New System.Drawing.Point(16, 16)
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
        Me.tabArquivo.Size = New System.Drawing.Size(763, 447)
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
        Me.gbAcesso.Size = New System.Drawing.Size(454, 56)
        Me.gbAcesso.TabIndex = 78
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
        Me.gbLogin.Location = New System.Drawing.Point(12, 2)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(454, 56)
        Me.gbLogin.TabIndex = 77
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(357, 19)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(76, 25)
        Me.btnLogin.TabIndex = 8
        Me.btnLogin.Text = "Confirmar"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Location = New System.Drawing.Point(168, 25)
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
        Me.txtSenha.Location = New System.Drawing.Point(216, 22)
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
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Span Célula de Carga"
        '
        'ToolTip2
        '
        Me.ToolTip2.AutoPopDelay = 30000
        Me.ToolTip2.InitialDelay = 500
        Me.ToolTip2.ReshowDelay = 100
        Me.ToolTip2.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip2.ToolTipTitle = "Peso Padrão"
        '
        'ToolTip3
        '
        Me.ToolTip3.AutoPopDelay = 30000
        Me.ToolTip3.InitialDelay = 500
        Me.ToolTip3.ReshowDelay = 100
        Me.ToolTip3.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip3.ToolTipTitle = "Span Peso Padrão"
        '
        'frmXJ102_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 574)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbAcesso)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmXJ102_Calibracao"
        Me.Text = "Calibração XJ102"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.tabCalibCarga.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nUDZeroSaidaAnalog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nUDCalSaidaAnalog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nUDSpamCelula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nUDCalPesoPadrao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.nUDPontoDecimal, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSalvar As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents gbCalibracao As System.Windows.Forms.GroupBox
    Friend WithEvents tabCalibracao As System.Windows.Forms.TabControl
    Friend WithEvents TabTrocaSerial As System.Windows.Forms.TabPage
    Friend WithEvents gdbSerial As System.Windows.Forms.GroupBox
    Friend WithEvents nUDSerial As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerSerial As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarSerial As System.Windows.Forms.Button
    Friend WithEvents tabArquivo As System.Windows.Forms.TabPage
    Friend WithEvents gbArquivo As System.Windows.Forms.GroupBox
    Friend WithEvents txtPathArquivoCal As System.Windows.Forms.TextBox
    Friend WithEvents lblAcessadoEm As System.Windows.Forms.Label
    Friend WithEvents lblModificadoEm As System.Windows.Forms.Label
    Friend WithEvents lblCriadoEm As System.Windows.Forms.Label
    Friend WithEvents lblTamanho As System.Windows.Forms.Label
    Friend WithEvents lblArquiAcess As System.Windows.Forms.Label
    Friend WithEvents lblArquivoMod As System.Windows.Forms.Label
    Friend WithEvents lblArquivoCriado As System.Windows.Forms.Label
    Friend WithEvents lblTam As System.Windows.Forms.Label
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdAbrir As System.Windows.Forms.Button
    Friend WithEvents tabCalibCarga As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdPontoDecimal As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSpamScalaPesoPadrao As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdPesoPadrao As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdZeroSensor As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSpamCelula As System.Windows.Forms.Button
    Friend WithEvents nUDSpamCelula As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDCalPesoPadrao As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDPontoDecimal As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents nUDCalSaidaAnalog As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdSpamSaidaAnalog As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents nUDZeroSaidaAnalog As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdCalZeroSaidaAnalog As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDefaultCal As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdvalordetensaocel As System.Windows.Forms.Button
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents ttp1 As System.Windows.Forms.Button
    Friend WithEvents ttp2 As System.Windows.Forms.Button
    Friend WithEvents ttp3 As System.Windows.Forms.Button
    Friend WithEvents txtDefaultCalSent As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultModSent As System.Windows.Forms.TextBox
End Class
