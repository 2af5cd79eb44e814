Partial Class frmCommPrm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbInformacao = New System.Windows.Forms.GroupBox()
        Me.lblInformacao = New System.Windows.Forms.Label()
        Me.gbNovosParametros = New System.Windows.Forms.GroupBox()
        Me.cmbNovoParidade = New System.Windows.Forms.ComboBox()
        Me.cmbNovoBaudRate = New System.Windows.Forms.ComboBox()
        Me.cmbNovoID = New System.Windows.Forms.ComboBox()
        Me.lblNovoParidade = New System.Windows.Forms.Label()
        Me.lblNovoBaudRate = New System.Windows.Forms.Label()
        Me.lblNovoID = New System.Windows.Forms.Label()
        Me.gbAtualSetting = New System.Windows.Forms.GroupBox()
        Me.txtAtualParidade = New System.Windows.Forms.TextBox()
        Me.txtAtualBaudRate = New System.Windows.Forms.TextBox()
        Me.txtAtualID = New System.Windows.Forms.TextBox()
        Me.lblAtualParidade = New System.Windows.Forms.Label()
        Me.lblAtualBaudRate = New System.Windows.Forms.Label()
        Me.lblAtualID = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gbInformacao1 = New System.Windows.Forms.GroupBox()
        Me.lblInformacao1 = New System.Windows.Forms.Label()
        Me.gbPrmNovosP1 = New System.Windows.Forms.GroupBox()
        Me.nUDDelayRespostaP1 = New System.Windows.Forms.NumericUpDown()
        Me.cmbNovoParidadeP1 = New System.Windows.Forms.ComboBox()
        Me.lblDR2Un = New System.Windows.Forms.Label()
        Me.cmbNovoBaudRateP1 = New System.Windows.Forms.ComboBox()
        Me.cmbNovoIDP1 = New System.Windows.Forms.ComboBox()
        Me.lblP1ParNovo = New System.Windows.Forms.Label()
        Me.lblNovoP1BR = New System.Windows.Forms.Label()
        Me.lblDR1Novo = New System.Windows.Forms.Label()
        Me.lblP1IdNovo = New System.Windows.Forms.Label()
        Me.gbPrmAtuaisP1 = New System.Windows.Forms.GroupBox()
        Me.txtDR1Atual = New System.Windows.Forms.TextBox()
        Me.lblDR1Un = New System.Windows.Forms.Label()
        Me.lblDR1Atual = New System.Windows.Forms.Label()
        Me.txtAtualParidadeP1 = New System.Windows.Forms.TextBox()
        Me.txtAtualBaudRateP1 = New System.Windows.Forms.TextBox()
        Me.txtAtualIDP1 = New System.Windows.Forms.TextBox()
        Me.lblP1ParAtual = New System.Windows.Forms.Label()
        Me.lblAtualP1BR = New System.Windows.Forms.Label()
        Me.lblP1IdAtual = New System.Windows.Forms.Label()
        Me.gbPrmNovosP2 = New System.Windows.Forms.GroupBox()
        Me.nUDDelayRespostaP2 = New System.Windows.Forms.NumericUpDown()
        Me.cmbNovoParidadeP2 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbNovoBaudRateP2 = New System.Windows.Forms.ComboBox()
        Me.lblDR2Novo = New System.Windows.Forms.Label()
        Me.cmbNovoIDP2 = New System.Windows.Forms.ComboBox()
        Me.lblP2ParNovo = New System.Windows.Forms.Label()
        Me.lblNovoP2BR = New System.Windows.Forms.Label()
        Me.lblP2IdNovo = New System.Windows.Forms.Label()
        Me.gbPrmAtuaisP2 = New System.Windows.Forms.GroupBox()
        Me.txtDR2Atual = New System.Windows.Forms.TextBox()
        Me.txtAtualParidadeP2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAtualBaudRateP2 = New System.Windows.Forms.TextBox()
        Me.lblDR2Atual = New System.Windows.Forms.Label()
        Me.txtAtualIDP2 = New System.Windows.Forms.TextBox()
        Me.lblP2ParAtual = New System.Windows.Forms.Label()
        Me.lblAtualP2BR = New System.Windows.Forms.Label()
        Me.lblP2IdAtual = New System.Windows.Forms.Label()
        Me.gbPorta1Comm = New System.Windows.Forms.GroupBox()
        Me.gbPorta2Comm = New System.Windows.Forms.GroupBox()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.cmdFechar = New System.Windows.Forms.Button()
        Me.gbComm = New System.Windows.Forms.GroupBox()
        Me.gbPrmDefault = New System.Windows.Forms.GroupBox()
        Me.txtDefaultPar = New System.Windows.Forms.TextBox()
        Me.txtDefaultBR = New System.Windows.Forms.TextBox()
        Me.lblDefaultId = New System.Windows.Forms.Label()
        Me.lblDefaultBR = New System.Windows.Forms.Label()
        Me.lblDefaultPar = New System.Windows.Forms.Label()
        Me.txtDefaultId = New System.Windows.Forms.TextBox()
        Me.lblPortaUltEscrita = New System.Windows.Forms.Label()
        Me.txtUltimaEscrita = New System.Windows.Forms.TextBox()
        Me.lblStatusPorta = New System.Windows.Forms.Label()
        Me.txtStatusPorta = New System.Windows.Forms.TextBox()
        Me.lblPortaConec = New System.Windows.Forms.Label()
        Me.txtPortaConec = New System.Windows.Forms.TextBox()
        Me.gbInformacao.SuspendLayout()
        Me.gbNovosParametros.SuspendLayout()
        Me.gbAtualSetting.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbInformacao1.SuspendLayout()
        Me.gbPrmNovosP1.SuspendLayout()
        CType(Me.nUDDelayRespostaP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrmAtuaisP1.SuspendLayout()
        Me.gbPrmNovosP2.SuspendLayout()
        CType(Me.nUDDelayRespostaP2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrmAtuaisP2.SuspendLayout()
        Me.gbPorta1Comm.SuspendLayout()
        Me.gbPorta2Comm.SuspendLayout()
        Me.gbComm.SuspendLayout()
        Me.gbPrmDefault.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbInformacao
        '
        Me.gbInformacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbInformacao.Controls.Add(Me.lblInformacao)
        Me.gbInformacao.Location = New System.Drawing.Point(12, 150)
        Me.gbInformacao.Name = "gbInformacao"
        Me.gbInformacao.Size = New System.Drawing.Size(359, 100)
        Me.gbInformacao.TabIndex = 2
        Me.gbInformacao.TabStop = False
        Me.gbInformacao.Text = "Informação"
        '
        'lblInformacao
        '
        Me.lblInformacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblInformacao.Location = New System.Drawing.Point(12, 25)
        Me.lblInformacao.Name = "lblInformacao"
        Me.lblInformacao.Size = New System.Drawing.Size(329, 63)
        Me.lblInformacao.TabIndex = 0
        '
        'gbNovosParametros
        '
        Me.gbNovosParametros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNovosParametros.Controls.Add(Me.cmbNovoParidade)
        Me.gbNovosParametros.Controls.Add(Me.cmbNovoBaudRate)
        Me.gbNovosParametros.Controls.Add(Me.cmbNovoID)
        Me.gbNovosParametros.Controls.Add(Me.lblNovoParidade)
        Me.gbNovosParametros.Controls.Add(Me.lblNovoBaudRate)
        Me.gbNovosParametros.Controls.Add(Me.lblNovoID)
        Me.gbNovosParametros.Location = New System.Drawing.Point(199, 13)
        Me.gbNovosParametros.Name = "gbNovosParametros"
        Me.gbNovosParametros.Size = New System.Drawing.Size(173, 124)
        Me.gbNovosParametros.TabIndex = 1
        Me.gbNovosParametros.TabStop = False
        Me.gbNovosParametros.Text = "Parâmetros Novos "
        '
        'cmbNovoParidade
        '
        Me.cmbNovoParidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoParidade.FormattingEnabled = True
        Me.cmbNovoParidade.Location = New System.Drawing.Point(77, 86)
        Me.cmbNovoParidade.Name = "cmbNovoParidade"
        Me.cmbNovoParidade.Size = New System.Drawing.Size(71, 21)
        Me.cmbNovoParidade.TabIndex = 5
        '
        'cmbNovoBaudRate
        '
        Me.cmbNovoBaudRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoBaudRate.FormattingEnabled = True
        Me.cmbNovoBaudRate.Location = New System.Drawing.Point(76, 49)
        Me.cmbNovoBaudRate.Name = "cmbNovoBaudRate"
        Me.cmbNovoBaudRate.Size = New System.Drawing.Size(71, 21)
        Me.cmbNovoBaudRate.TabIndex = 4
        '
        'cmbNovoID
        '
        Me.cmbNovoID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoID.FormattingEnabled = True
        Me.cmbNovoID.Location = New System.Drawing.Point(77, 17)
        Me.cmbNovoID.Name = "cmbNovoID"
        Me.cmbNovoID.Size = New System.Drawing.Size(70, 21)
        Me.cmbNovoID.TabIndex = 3
        '
        'lblNovoParidade
        '
        Me.lblNovoParidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblNovoParidade.AutoSize = True
        Me.lblNovoParidade.Location = New System.Drawing.Point(11, 91)
        Me.lblNovoParidade.Name = "lblNovoParidade"
        Me.lblNovoParidade.Size = New System.Drawing.Size(52, 13)
        Me.lblNovoParidade.TabIndex = 2
        Me.lblNovoParidade.Text = "Paridade:"
        '
        'lblNovoBaudRate
        '
        Me.lblNovoBaudRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblNovoBaudRate.AutoSize = True
        Me.lblNovoBaudRate.Location = New System.Drawing.Point(9, 52)
        Me.lblNovoBaudRate.Name = "lblNovoBaudRate"
        Me.lblNovoBaudRate.Size = New System.Drawing.Size(61, 13)
        Me.lblNovoBaudRate.TabIndex = 1
        Me.lblNovoBaudRate.Text = "Baud Rate:"
        '
        'lblNovoID
        '
        Me.lblNovoID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblNovoID.AutoSize = True
        Me.lblNovoID.Location = New System.Drawing.Point(9, 19)
        Me.lblNovoID.Name = "lblNovoID"
        Me.lblNovoID.Size = New System.Drawing.Size(21, 13)
        Me.lblNovoID.TabIndex = 0
        Me.lblNovoID.Text = "ID:"
        '
        'gbAtualSetting
        '
        Me.gbAtualSetting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbAtualSetting.Controls.Add(Me.txtAtualParidade)
        Me.gbAtualSetting.Controls.Add(Me.txtAtualBaudRate)
        Me.gbAtualSetting.Controls.Add(Me.txtAtualID)
        Me.gbAtualSetting.Controls.Add(Me.lblAtualParidade)
        Me.gbAtualSetting.Controls.Add(Me.lblAtualBaudRate)
        Me.gbAtualSetting.Controls.Add(Me.lblAtualID)
        Me.gbAtualSetting.Location = New System.Drawing.Point(12, 13)
        Me.gbAtualSetting.Name = "gbAtualSetting"
        Me.gbAtualSetting.Size = New System.Drawing.Size(170, 125)
        Me.gbAtualSetting.TabIndex = 0
        Me.gbAtualSetting.TabStop = False
        Me.gbAtualSetting.Text = "Parâmetros Atuais"
        '
        'txtAtualParidade
        '
        Me.txtAtualParidade.AcceptsReturn = True
        Me.txtAtualParidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualParidade.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualParidade.Location = New System.Drawing.Point(93, 87)
        Me.txtAtualParidade.Name = "txtAtualParidade"
        Me.txtAtualParidade.ReadOnly = True
        Me.txtAtualParidade.Size = New System.Drawing.Size(59, 20)
        Me.txtAtualParidade.TabIndex = 5
        '
        'txtAtualBaudRate
        '
        Me.txtAtualBaudRate.AcceptsReturn = True
        Me.txtAtualBaudRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualBaudRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualBaudRate.Location = New System.Drawing.Point(93, 51)
        Me.txtAtualBaudRate.Name = "txtAtualBaudRate"
        Me.txtAtualBaudRate.ReadOnly = True
        Me.txtAtualBaudRate.Size = New System.Drawing.Size(59, 20)
        Me.txtAtualBaudRate.TabIndex = 4
        '
        'txtAtualID
        '
        Me.txtAtualID.AcceptsReturn = True
        Me.txtAtualID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualID.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualID.Location = New System.Drawing.Point(93, 17)
        Me.txtAtualID.Name = "txtAtualID"
        Me.txtAtualID.ReadOnly = True
        Me.txtAtualID.Size = New System.Drawing.Size(59, 20)
        Me.txtAtualID.TabIndex = 3
        '
        'lblAtualParidade
        '
        Me.lblAtualParidade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblAtualParidade.AutoSize = True
        Me.lblAtualParidade.Location = New System.Drawing.Point(12, 94)
        Me.lblAtualParidade.Name = "lblAtualParidade"
        Me.lblAtualParidade.Size = New System.Drawing.Size(52, 13)
        Me.lblAtualParidade.TabIndex = 2
        Me.lblAtualParidade.Text = "Paridade:"
        '
        'lblAtualBaudRate
        '
        Me.lblAtualBaudRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblAtualBaudRate.AutoSize = True
        Me.lblAtualBaudRate.Location = New System.Drawing.Point(10, 58)
        Me.lblAtualBaudRate.Name = "lblAtualBaudRate"
        Me.lblAtualBaudRate.Size = New System.Drawing.Size(61, 13)
        Me.lblAtualBaudRate.TabIndex = 1
        Me.lblAtualBaudRate.Text = "Baud Rate:"
        '
        'lblAtualID
        '
        Me.lblAtualID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblAtualID.AutoSize = True
        Me.lblAtualID.Location = New System.Drawing.Point(10, 24)
        Me.lblAtualID.Name = "lblAtualID"
        Me.lblAtualID.Size = New System.Drawing.Size(21, 13)
        Me.lblAtualID.TabIndex = 0
        Me.lblAtualID.Text = "ID:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(359, 100)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Informação"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 63)
        Me.Label1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.ComboBox2)
        Me.GroupBox2.Controls.Add(Me.ComboBox3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(199, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 124)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Parâmetros Novos "
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(77, 86)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox1.TabIndex = 5
        '
        'ComboBox2
        '
        Me.ComboBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(76, 49)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox2.TabIndex = 4
        '
        'ComboBox3
        '
        Me.ComboBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(77, 17)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox3.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Paridade:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Baud Rate:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "ID:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(170, 125)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Parâmetros Atuais"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(93, 87)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(59, 20)
        Me.TextBox1.TabIndex = 5
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.Location = New System.Drawing.Point(93, 51)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(59, 20)
        Me.TextBox2.TabIndex = 4
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox3.Location = New System.Drawing.Point(93, 17)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(59, 20)
        Me.TextBox3.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Paridade:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Baud Rate:"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "ID:"
        '
        'gbInformacao1
        '
        Me.gbInformacao1.Controls.Add(Me.lblInformacao1)
        Me.gbInformacao1.Location = New System.Drawing.Point(4, 498)
        Me.gbInformacao1.Name = "gbInformacao1"
        Me.gbInformacao1.Size = New System.Drawing.Size(410, 74)
        Me.gbInformacao1.TabIndex = 5
        Me.gbInformacao1.TabStop = False
        Me.gbInformacao1.Text = "Informação"
        '
        'lblInformacao1
        '
        Me.lblInformacao1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblInformacao1.Location = New System.Drawing.Point(11, 16)
        Me.lblInformacao1.Name = "lblInformacao1"
        Me.lblInformacao1.Size = New System.Drawing.Size(380, 47)
        Me.lblInformacao1.TabIndex = 0
        '
        'gbPrmNovosP1
        '
        Me.gbPrmNovosP1.Controls.Add(Me.nUDDelayRespostaP1)
        Me.gbPrmNovosP1.Controls.Add(Me.cmbNovoParidadeP1)
        Me.gbPrmNovosP1.Controls.Add(Me.lblDR2Un)
        Me.gbPrmNovosP1.Controls.Add(Me.cmbNovoBaudRateP1)
        Me.gbPrmNovosP1.Controls.Add(Me.cmbNovoIDP1)
        Me.gbPrmNovosP1.Controls.Add(Me.lblP1ParNovo)
        Me.gbPrmNovosP1.Controls.Add(Me.lblNovoP1BR)
        Me.gbPrmNovosP1.Controls.Add(Me.lblDR1Novo)
        Me.gbPrmNovosP1.Controls.Add(Me.lblP1IdNovo)
        Me.gbPrmNovosP1.Location = New System.Drawing.Point(227, 19)
        Me.gbPrmNovosP1.Name = "gbPrmNovosP1"
        Me.gbPrmNovosP1.Size = New System.Drawing.Size(167, 161)
        Me.gbPrmNovosP1.TabIndex = 4
        Me.gbPrmNovosP1.TabStop = False
        Me.gbPrmNovosP1.Text = "Parâmetros Novos "
        '
        'nUDDelayRespostaP1
        '
        Me.nUDDelayRespostaP1.Location = New System.Drawing.Point(89, 122)
        Me.nUDDelayRespostaP1.Minimum = New Decimal(New Integer() {33, 0, 0, 0})
        Me.nUDDelayRespostaP1.Name = "nUDDelayRespostaP1"
        Me.nUDDelayRespostaP1.Size = New System.Drawing.Size(46, 20)
        Me.nUDDelayRespostaP1.TabIndex = 15
        Me.nUDDelayRespostaP1.Value = New Decimal(New Integer() {33, 0, 0, 0})
        '
        'cmbNovoParidadeP1
        '
        Me.cmbNovoParidadeP1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoParidadeP1.FormattingEnabled = True
        Me.cmbNovoParidadeP1.Location = New System.Drawing.Point(77, 86)
        Me.cmbNovoParidadeP1.Name = "cmbNovoParidadeP1"
        Me.cmbNovoParidadeP1.Size = New System.Drawing.Size(65, 21)
        Me.cmbNovoParidadeP1.TabIndex = 5
        '
        'lblDR2Un
        '
        Me.lblDR2Un.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDR2Un.AutoSize = True
        Me.lblDR2Un.Location = New System.Drawing.Point(141, 124)
        Me.lblDR2Un.Name = "lblDR2Un"
        Me.lblDR2Un.Size = New System.Drawing.Size(20, 13)
        Me.lblDR2Un.TabIndex = 14
        Me.lblDR2Un.Text = "ms"
        '
        'cmbNovoBaudRateP1
        '
        Me.cmbNovoBaudRateP1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoBaudRateP1.FormattingEnabled = True
        Me.cmbNovoBaudRateP1.Location = New System.Drawing.Point(77, 49)
        Me.cmbNovoBaudRateP1.Name = "cmbNovoBaudRateP1"
        Me.cmbNovoBaudRateP1.Size = New System.Drawing.Size(65, 21)
        Me.cmbNovoBaudRateP1.TabIndex = 4
        '
        'cmbNovoIDP1
        '
        Me.cmbNovoIDP1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoIDP1.FormattingEnabled = True
        Me.cmbNovoIDP1.Location = New System.Drawing.Point(77, 17)
        Me.cmbNovoIDP1.Name = "cmbNovoIDP1"
        Me.cmbNovoIDP1.Size = New System.Drawing.Size(64, 21)
        Me.cmbNovoIDP1.TabIndex = 3
        '
        'lblP1ParNovo
        '
        Me.lblP1ParNovo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblP1ParNovo.AutoSize = True
        Me.lblP1ParNovo.Location = New System.Drawing.Point(11, 91)
        Me.lblP1ParNovo.Name = "lblP1ParNovo"
        Me.lblP1ParNovo.Size = New System.Drawing.Size(52, 13)
        Me.lblP1ParNovo.TabIndex = 2
        Me.lblP1ParNovo.Text = "Paridade:"
        '
        'lblNovoP1BR
        '
        Me.lblNovoP1BR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblNovoP1BR.AutoSize = True
        Me.lblNovoP1BR.Location = New System.Drawing.Point(9, 52)
        Me.lblNovoP1BR.Name = "lblNovoP1BR"
        Me.lblNovoP1BR.Size = New System.Drawing.Size(61, 13)
        Me.lblNovoP1BR.TabIndex = 1
        Me.lblNovoP1BR.Text = "Baud Rate:"
        '
        'lblDR1Novo
        '
        Me.lblDR1Novo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDR1Novo.AutoSize = True
        Me.lblDR1Novo.Location = New System.Drawing.Point(6, 124)
        Me.lblDR1Novo.Name = "lblDR1Novo"
        Me.lblDR1Novo.Size = New System.Drawing.Size(83, 13)
        Me.lblDR1Novo.TabIndex = 12
        Me.lblDR1Novo.Text = "Atraso resposta:"
        '
        'lblP1IdNovo
        '
        Me.lblP1IdNovo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblP1IdNovo.AutoSize = True
        Me.lblP1IdNovo.Location = New System.Drawing.Point(9, 19)
        Me.lblP1IdNovo.Name = "lblP1IdNovo"
        Me.lblP1IdNovo.Size = New System.Drawing.Size(21, 13)
        Me.lblP1IdNovo.TabIndex = 0
        Me.lblP1IdNovo.Text = "ID:"
        '
        'gbPrmAtuaisP1
        '
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtDR1Atual)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblDR1Un)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblDR1Atual)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualParidadeP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualBaudRateP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualIDP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblP1ParAtual)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblAtualP1BR)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblP1IdAtual)
        Me.gbPrmAtuaisP1.Location = New System.Drawing.Point(6, 19)
        Me.gbPrmAtuaisP1.Name = "gbPrmAtuaisP1"
        Me.gbPrmAtuaisP1.Size = New System.Drawing.Size(204, 162)
        Me.gbPrmAtuaisP1.TabIndex = 3
        Me.gbPrmAtuaisP1.TabStop = False
        Me.gbPrmAtuaisP1.Text = "Parâmetros Atuais"
        '
        'txtDR1Atual
        '
        Me.txtDR1Atual.AcceptsReturn = True
        Me.txtDR1Atual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDR1Atual.BackColor = System.Drawing.SystemColors.Control
        Me.txtDR1Atual.Location = New System.Drawing.Point(93, 121)
        Me.txtDR1Atual.Name = "txtDR1Atual"
        Me.txtDR1Atual.ReadOnly = True
        Me.txtDR1Atual.Size = New System.Drawing.Size(51, 20)
        Me.txtDR1Atual.TabIndex = 17
        '
        'lblDR1Un
        '
        Me.lblDR1Un.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDR1Un.AutoSize = True
        Me.lblDR1Un.Location = New System.Drawing.Point(153, 124)
        Me.lblDR1Un.Name = "lblDR1Un"
        Me.lblDR1Un.Size = New System.Drawing.Size(20, 13)
        Me.lblDR1Un.TabIndex = 16
        Me.lblDR1Un.Text = "ms"
        '
        'lblDR1Atual
        '
        Me.lblDR1Atual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDR1Atual.AutoSize = True
        Me.lblDR1Atual.Location = New System.Drawing.Point(7, 124)
        Me.lblDR1Atual.Name = "lblDR1Atual"
        Me.lblDR1Atual.Size = New System.Drawing.Size(83, 13)
        Me.lblDR1Atual.TabIndex = 15
        Me.lblDR1Atual.Text = "Atraso resposta:"
        '
        'txtAtualParidadeP1
        '
        Me.txtAtualParidadeP1.AcceptsReturn = True
        Me.txtAtualParidadeP1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualParidadeP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualParidadeP1.Location = New System.Drawing.Point(93, 87)
        Me.txtAtualParidadeP1.Name = "txtAtualParidadeP1"
        Me.txtAtualParidadeP1.ReadOnly = True
        Me.txtAtualParidadeP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualParidadeP1.TabIndex = 5
        '
        'txtAtualBaudRateP1
        '
        Me.txtAtualBaudRateP1.AcceptsReturn = True
        Me.txtAtualBaudRateP1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualBaudRateP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualBaudRateP1.Location = New System.Drawing.Point(93, 51)
        Me.txtAtualBaudRateP1.Name = "txtAtualBaudRateP1"
        Me.txtAtualBaudRateP1.ReadOnly = True
        Me.txtAtualBaudRateP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualBaudRateP1.TabIndex = 4
        '
        'txtAtualIDP1
        '
        Me.txtAtualIDP1.AcceptsReturn = True
        Me.txtAtualIDP1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualIDP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualIDP1.Location = New System.Drawing.Point(93, 17)
        Me.txtAtualIDP1.Name = "txtAtualIDP1"
        Me.txtAtualIDP1.ReadOnly = True
        Me.txtAtualIDP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualIDP1.TabIndex = 3
        '
        'lblP1ParAtual
        '
        Me.lblP1ParAtual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblP1ParAtual.AutoSize = True
        Me.lblP1ParAtual.Location = New System.Drawing.Point(12, 94)
        Me.lblP1ParAtual.Name = "lblP1ParAtual"
        Me.lblP1ParAtual.Size = New System.Drawing.Size(52, 13)
        Me.lblP1ParAtual.TabIndex = 2
        Me.lblP1ParAtual.Text = "Paridade:"
        '
        'lblAtualP1BR
        '
        Me.lblAtualP1BR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblAtualP1BR.AutoSize = True
        Me.lblAtualP1BR.Location = New System.Drawing.Point(10, 58)
        Me.lblAtualP1BR.Name = "lblAtualP1BR"
        Me.lblAtualP1BR.Size = New System.Drawing.Size(61, 13)
        Me.lblAtualP1BR.TabIndex = 1
        Me.lblAtualP1BR.Text = "Baud Rate:"
        '
        'lblP1IdAtual
        '
        Me.lblP1IdAtual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblP1IdAtual.AutoSize = True
        Me.lblP1IdAtual.Location = New System.Drawing.Point(10, 24)
        Me.lblP1IdAtual.Name = "lblP1IdAtual"
        Me.lblP1IdAtual.Size = New System.Drawing.Size(21, 13)
        Me.lblP1IdAtual.TabIndex = 0
        Me.lblP1IdAtual.Text = "ID:"
        '
        'gbPrmNovosP2
        '
        Me.gbPrmNovosP2.Controls.Add(Me.nUDDelayRespostaP2)
        Me.gbPrmNovosP2.Controls.Add(Me.cmbNovoParidadeP2)
        Me.gbPrmNovosP2.Controls.Add(Me.Label21)
        Me.gbPrmNovosP2.Controls.Add(Me.cmbNovoBaudRateP2)
        Me.gbPrmNovosP2.Controls.Add(Me.lblDR2Novo)
        Me.gbPrmNovosP2.Controls.Add(Me.cmbNovoIDP2)
        Me.gbPrmNovosP2.Controls.Add(Me.lblP2ParNovo)
        Me.gbPrmNovosP2.Controls.Add(Me.lblNovoP2BR)
        Me.gbPrmNovosP2.Controls.Add(Me.lblP2IdNovo)
        Me.gbPrmNovosP2.Location = New System.Drawing.Point(227, 19)
        Me.gbPrmNovosP2.Name = "gbPrmNovosP2"
        Me.gbPrmNovosP2.Size = New System.Drawing.Size(173, 150)
        Me.gbPrmNovosP2.TabIndex = 7
        Me.gbPrmNovosP2.TabStop = False
        Me.gbPrmNovosP2.Text = "Parâmetros Novos "
        '
        'nUDDelayRespostaP2
        '
        Me.nUDDelayRespostaP2.Location = New System.Drawing.Point(94, 124)
        Me.nUDDelayRespostaP2.Minimum = New Decimal(New Integer() {33, 0, 0, 0})
        Me.nUDDelayRespostaP2.Name = "nUDDelayRespostaP2"
        Me.nUDDelayRespostaP2.Size = New System.Drawing.Size(46, 20)
        Me.nUDDelayRespostaP2.TabIndex = 18
        Me.nUDDelayRespostaP2.Value = New Decimal(New Integer() {33, 0, 0, 0})
        '
        'cmbNovoParidadeP2
        '
        Me.cmbNovoParidadeP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoParidadeP2.FormattingEnabled = True
        Me.cmbNovoParidadeP2.Location = New System.Drawing.Point(77, 86)
        Me.cmbNovoParidadeP2.Name = "cmbNovoParidadeP2"
        Me.cmbNovoParidadeP2.Size = New System.Drawing.Size(71, 21)
        Me.cmbNovoParidadeP2.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(146, 126)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "ms"
        '
        'cmbNovoBaudRateP2
        '
        Me.cmbNovoBaudRateP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoBaudRateP2.FormattingEnabled = True
        Me.cmbNovoBaudRateP2.Location = New System.Drawing.Point(76, 49)
        Me.cmbNovoBaudRateP2.Name = "cmbNovoBaudRateP2"
        Me.cmbNovoBaudRateP2.Size = New System.Drawing.Size(71, 21)
        Me.cmbNovoBaudRateP2.TabIndex = 4
        '
        'lblDR2Novo
        '
        Me.lblDR2Novo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDR2Novo.AutoSize = True
        Me.lblDR2Novo.Location = New System.Drawing.Point(5, 126)
        Me.lblDR2Novo.Name = "lblDR2Novo"
        Me.lblDR2Novo.Size = New System.Drawing.Size(83, 13)
        Me.lblDR2Novo.TabIndex = 16
        Me.lblDR2Novo.Text = "Atraso resposta:"
        '
        'cmbNovoIDP2
        '
        Me.cmbNovoIDP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbNovoIDP2.FormattingEnabled = True
        Me.cmbNovoIDP2.Location = New System.Drawing.Point(77, 17)
        Me.cmbNovoIDP2.Name = "cmbNovoIDP2"
        Me.cmbNovoIDP2.Size = New System.Drawing.Size(70, 21)
        Me.cmbNovoIDP2.TabIndex = 3
        '
        'lblP2ParNovo
        '
        Me.lblP2ParNovo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblP2ParNovo.AutoSize = True
        Me.lblP2ParNovo.Location = New System.Drawing.Point(11, 91)
        Me.lblP2ParNovo.Name = "lblP2ParNovo"
        Me.lblP2ParNovo.Size = New System.Drawing.Size(52, 13)
        Me.lblP2ParNovo.TabIndex = 2
        Me.lblP2ParNovo.Text = "Paridade:"
        '
        'lblNovoP2BR
        '
        Me.lblNovoP2BR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblNovoP2BR.AutoSize = True
        Me.lblNovoP2BR.Location = New System.Drawing.Point(9, 52)
        Me.lblNovoP2BR.Name = "lblNovoP2BR"
        Me.lblNovoP2BR.Size = New System.Drawing.Size(61, 13)
        Me.lblNovoP2BR.TabIndex = 1
        Me.lblNovoP2BR.Text = "Baud Rate:"
        '
        'lblP2IdNovo
        '
        Me.lblP2IdNovo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblP2IdNovo.AutoSize = True
        Me.lblP2IdNovo.Location = New System.Drawing.Point(9, 19)
        Me.lblP2IdNovo.Name = "lblP2IdNovo"
        Me.lblP2IdNovo.Size = New System.Drawing.Size(21, 13)
        Me.lblP2IdNovo.TabIndex = 0
        Me.lblP2IdNovo.Text = "ID:"
        '
        'gbPrmAtuaisP2
        '
        Me.gbPrmAtuaisP2.Controls.Add(Me.txtDR2Atual)
        Me.gbPrmAtuaisP2.Controls.Add(Me.txtAtualParidadeP2)
        Me.gbPrmAtuaisP2.Controls.Add(Me.Label24)
        Me.gbPrmAtuaisP2.Controls.Add(Me.txtAtualBaudRateP2)
        Me.gbPrmAtuaisP2.Controls.Add(Me.lblDR2Atual)
        Me.gbPrmAtuaisP2.Controls.Add(Me.txtAtualIDP2)
        Me.gbPrmAtuaisP2.Controls.Add(Me.lblP2ParAtual)
        Me.gbPrmAtuaisP2.Controls.Add(Me.lblAtualP2BR)
        Me.gbPrmAtuaisP2.Controls.Add(Me.lblP2IdAtual)
        Me.gbPrmAtuaisP2.Location = New System.Drawing.Point(6, 19)
        Me.gbPrmAtuaisP2.Name = "gbPrmAtuaisP2"
        Me.gbPrmAtuaisP2.Size = New System.Drawing.Size(204, 150)
        Me.gbPrmAtuaisP2.TabIndex = 6
        Me.gbPrmAtuaisP2.TabStop = False
        Me.gbPrmAtuaisP2.Text = "Parâmetros Atuais"
        '
        'txtDR2Atual
        '
        Me.txtDR2Atual.AcceptsReturn = True
        Me.txtDR2Atual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDR2Atual.BackColor = System.Drawing.SystemColors.Control
        Me.txtDR2Atual.Location = New System.Drawing.Point(93, 121)
        Me.txtDR2Atual.Name = "txtDR2Atual"
        Me.txtDR2Atual.ReadOnly = True
        Me.txtDR2Atual.Size = New System.Drawing.Size(51, 20)
        Me.txtDR2Atual.TabIndex = 20
        '
        'txtAtualParidadeP2
        '
        Me.txtAtualParidadeP2.AcceptsReturn = True
        Me.txtAtualParidadeP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualParidadeP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualParidadeP2.Location = New System.Drawing.Point(93, 87)
        Me.txtAtualParidadeP2.Name = "txtAtualParidadeP2"
        Me.txtAtualParidadeP2.ReadOnly = True
        Me.txtAtualParidadeP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualParidadeP2.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(153, 124)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "ms"
        '
        'txtAtualBaudRateP2
        '
        Me.txtAtualBaudRateP2.AcceptsReturn = True
        Me.txtAtualBaudRateP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualBaudRateP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualBaudRateP2.Location = New System.Drawing.Point(93, 51)
        Me.txtAtualBaudRateP2.Name = "txtAtualBaudRateP2"
        Me.txtAtualBaudRateP2.ReadOnly = True
        Me.txtAtualBaudRateP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualBaudRateP2.TabIndex = 4
        '
        'lblDR2Atual
        '
        Me.lblDR2Atual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDR2Atual.AutoSize = True
        Me.lblDR2Atual.Location = New System.Drawing.Point(12, 124)
        Me.lblDR2Atual.Name = "lblDR2Atual"
        Me.lblDR2Atual.Size = New System.Drawing.Size(83, 13)
        Me.lblDR2Atual.TabIndex = 18
        Me.lblDR2Atual.Text = "Atraso resposta:"
        '
        'txtAtualIDP2
        '
        Me.txtAtualIDP2.AcceptsReturn = True
        Me.txtAtualIDP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualIDP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualIDP2.Location = New System.Drawing.Point(93, 17)
        Me.txtAtualIDP2.Name = "txtAtualIDP2"
        Me.txtAtualIDP2.ReadOnly = True
        Me.txtAtualIDP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualIDP2.TabIndex = 3
        '
        'lblP2ParAtual
        '
        Me.lblP2ParAtual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblP2ParAtual.AutoSize = True
        Me.lblP2ParAtual.Location = New System.Drawing.Point(12, 94)
        Me.lblP2ParAtual.Name = "lblP2ParAtual"
        Me.lblP2ParAtual.Size = New System.Drawing.Size(52, 13)
        Me.lblP2ParAtual.TabIndex = 2
        Me.lblP2ParAtual.Text = "Paridade:"
        '
        'lblAtualP2BR
        '
        Me.lblAtualP2BR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblAtualP2BR.AutoSize = True
        Me.lblAtualP2BR.Location = New System.Drawing.Point(10, 58)
        Me.lblAtualP2BR.Name = "lblAtualP2BR"
        Me.lblAtualP2BR.Size = New System.Drawing.Size(61, 13)
        Me.lblAtualP2BR.TabIndex = 1
        Me.lblAtualP2BR.Text = "Baud Rate:"
        '
        'lblP2IdAtual
        '
        Me.lblP2IdAtual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblP2IdAtual.AutoSize = True
        Me.lblP2IdAtual.Location = New System.Drawing.Point(10, 24)
        Me.lblP2IdAtual.Name = "lblP2IdAtual"
        Me.lblP2IdAtual.Size = New System.Drawing.Size(21, 13)
        Me.lblP2IdAtual.TabIndex = 0
        Me.lblP2IdAtual.Text = "ID:"
        '
        'gbPorta1Comm
        '
        Me.gbPorta1Comm.Controls.Add(Me.gbPrmAtuaisP1)
        Me.gbPorta1Comm.Controls.Add(Me.gbPrmNovosP1)
        Me.gbPorta1Comm.Location = New System.Drawing.Point(7, 5)
        Me.gbPorta1Comm.Name = "gbPorta1Comm"
        Me.gbPorta1Comm.Size = New System.Drawing.Size(404, 187)
        Me.gbPorta1Comm.TabIndex = 8
        Me.gbPorta1Comm.TabStop = False
        Me.gbPorta1Comm.Text = "Porta 1"
        '
        'gbPorta2Comm
        '
        Me.gbPorta2Comm.Controls.Add(Me.gbPrmAtuaisP2)
        Me.gbPorta2Comm.Controls.Add(Me.gbPrmNovosP2)
        Me.gbPorta2Comm.Location = New System.Drawing.Point(4, 198)
        Me.gbPorta2Comm.Name = "gbPorta2Comm"
        Me.gbPorta2Comm.Size = New System.Drawing.Size(410, 184)
        Me.gbPorta2Comm.TabIndex = 9
        Me.gbPorta2Comm.TabStop = False
        Me.gbPorta2Comm.Text = "Porta 2"
        '
        'cmdEnviar
        '
        Me.cmdEnviar.Location = New System.Drawing.Point(425, 12)
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Size = New System.Drawing.Size(75, 23)
        Me.cmdEnviar.TabIndex = 10
        Me.cmdEnviar.Text = "Enviar"
        Me.cmdEnviar.UseVisualStyleBackColor = True
        '
        'cmdFechar
        '
        Me.cmdFechar.Location = New System.Drawing.Point(425, 43)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(75, 23)
        Me.cmdFechar.TabIndex = 11
        Me.cmdFechar.Text = "Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'gbComm
        '
        Me.gbComm.Controls.Add(Me.gbPrmDefault)
        Me.gbComm.Controls.Add(Me.lblPortaUltEscrita)
        Me.gbComm.Controls.Add(Me.txtUltimaEscrita)
        Me.gbComm.Controls.Add(Me.lblStatusPorta)
        Me.gbComm.Controls.Add(Me.txtStatusPorta)
        Me.gbComm.Controls.Add(Me.lblPortaConec)
        Me.gbComm.Controls.Add(Me.txtPortaConec)
        Me.gbComm.Location = New System.Drawing.Point(4, 388)
        Me.gbComm.Name = "gbComm"
        Me.gbComm.Size = New System.Drawing.Size(406, 104)
        Me.gbComm.TabIndex = 12
        Me.gbComm.TabStop = False
        Me.gbComm.Text = "Status Comunicação"
        '
        'gbPrmDefault
        '
        Me.gbPrmDefault.Controls.Add(Me.txtDefaultPar)
        Me.gbPrmDefault.Controls.Add(Me.txtDefaultBR)
        Me.gbPrmDefault.Controls.Add(Me.lblDefaultId)
        Me.gbPrmDefault.Controls.Add(Me.lblDefaultBR)
        Me.gbPrmDefault.Controls.Add(Me.lblDefaultPar)
        Me.gbPrmDefault.Controls.Add(Me.txtDefaultId)
        Me.gbPrmDefault.Location = New System.Drawing.Point(230, 11)
        Me.gbPrmDefault.Name = "gbPrmDefault"
        Me.gbPrmDefault.Size = New System.Drawing.Size(159, 87)
        Me.gbPrmDefault.TabIndex = 12
        Me.gbPrmDefault.TabStop = False
        Me.gbPrmDefault.Text = "Parâmetros Default"
        '
        'txtDefaultPar
        '
        Me.txtDefaultPar.AcceptsReturn = True
        Me.txtDefaultPar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDefaultPar.BackColor = System.Drawing.SystemColors.Control
        Me.txtDefaultPar.Location = New System.Drawing.Point(73, 61)
        Me.txtDefaultPar.Name = "txtDefaultPar"
        Me.txtDefaultPar.ReadOnly = True
        Me.txtDefaultPar.Size = New System.Drawing.Size(63, 20)
        Me.txtDefaultPar.TabIndex = 17
        Me.txtDefaultPar.Text = "NONE"
        '
        'txtDefaultBR
        '
        Me.txtDefaultBR.AcceptsReturn = True
        Me.txtDefaultBR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDefaultBR.BackColor = System.Drawing.SystemColors.Control
        Me.txtDefaultBR.Location = New System.Drawing.Point(73, 39)
        Me.txtDefaultBR.Name = "txtDefaultBR"
        Me.txtDefaultBR.ReadOnly = True
        Me.txtDefaultBR.Size = New System.Drawing.Size(63, 20)
        Me.txtDefaultBR.TabIndex = 16
        Me.txtDefaultBR.Text = "19200"
        '
        'lblDefaultId
        '
        Me.lblDefaultId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDefaultId.AutoSize = True
        Me.lblDefaultId.Location = New System.Drawing.Point(46, 20)
        Me.lblDefaultId.Name = "lblDefaultId"
        Me.lblDefaultId.Size = New System.Drawing.Size(21, 13)
        Me.lblDefaultId.TabIndex = 12
        Me.lblDefaultId.Text = "ID:"
        '
        'lblDefaultBR
        '
        Me.lblDefaultBR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDefaultBR.AutoSize = True
        Me.lblDefaultBR.Location = New System.Drawing.Point(6, 40)
        Me.lblDefaultBR.Name = "lblDefaultBR"
        Me.lblDefaultBR.Size = New System.Drawing.Size(61, 13)
        Me.lblDefaultBR.TabIndex = 13
        Me.lblDefaultBR.Text = "Baud Rate:"
        '
        'lblDefaultPar
        '
        Me.lblDefaultPar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDefaultPar.AutoSize = True
        Me.lblDefaultPar.Location = New System.Drawing.Point(15, 63)
        Me.lblDefaultPar.Name = "lblDefaultPar"
        Me.lblDefaultPar.Size = New System.Drawing.Size(52, 13)
        Me.lblDefaultPar.TabIndex = 14
        Me.lblDefaultPar.Text = "Paridade:"
        '
        'txtDefaultId
        '
        Me.txtDefaultId.AcceptsReturn = True
        Me.txtDefaultId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDefaultId.BackColor = System.Drawing.SystemColors.Control
        Me.txtDefaultId.Location = New System.Drawing.Point(73, 17)
        Me.txtDefaultId.Name = "txtDefaultId"
        Me.txtDefaultId.ReadOnly = True
        Me.txtDefaultId.Size = New System.Drawing.Size(63, 20)
        Me.txtDefaultId.TabIndex = 15
        Me.txtDefaultId.Text = "1"
        '
        'lblPortaUltEscrita
        '
        Me.lblPortaUltEscrita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblPortaUltEscrita.AutoSize = True
        Me.lblPortaUltEscrita.Location = New System.Drawing.Point(10, 78)
        Me.lblPortaUltEscrita.Name = "lblPortaUltEscrita"
        Me.lblPortaUltEscrita.Size = New System.Drawing.Size(99, 13)
        Me.lblPortaUltEscrita.TabIndex = 11
        Me.lblPortaUltEscrita.Text = "Porta última escrita:"
        '
        'txtUltimaEscrita
        '
        Me.txtUltimaEscrita.AcceptsReturn = True
        Me.txtUltimaEscrita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtUltimaEscrita.BackColor = System.Drawing.SystemColors.Control
        Me.txtUltimaEscrita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUltimaEscrita.Location = New System.Drawing.Point(115, 75)
        Me.txtUltimaEscrita.Name = "txtUltimaEscrita"
        Me.txtUltimaEscrita.ReadOnly = True
        Me.txtUltimaEscrita.Size = New System.Drawing.Size(74, 20)
        Me.txtUltimaEscrita.TabIndex = 10
        '
        'lblStatusPorta
        '
        Me.lblStatusPorta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblStatusPorta.AutoSize = True
        Me.lblStatusPorta.Location = New System.Drawing.Point(8, 54)
        Me.lblStatusPorta.Name = "lblStatusPorta"
        Me.lblStatusPorta.Size = New System.Drawing.Size(68, 13)
        Me.lblStatusPorta.TabIndex = 8
        Me.lblStatusPorta.Text = "Status Porta:"
        '
        'txtStatusPorta
        '
        Me.txtStatusPorta.AcceptsReturn = True
        Me.txtStatusPorta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtStatusPorta.BackColor = System.Drawing.SystemColors.Control
        Me.txtStatusPorta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusPorta.Location = New System.Drawing.Point(115, 51)
        Me.txtStatusPorta.Name = "txtStatusPorta"
        Me.txtStatusPorta.ReadOnly = True
        Me.txtStatusPorta.Size = New System.Drawing.Size(74, 20)
        Me.txtStatusPorta.TabIndex = 7
        '
        'lblPortaConec
        '
        Me.lblPortaConec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblPortaConec.AutoSize = True
        Me.lblPortaConec.Location = New System.Drawing.Point(8, 28)
        Me.lblPortaConec.Name = "lblPortaConec"
        Me.lblPortaConec.Size = New System.Drawing.Size(90, 13)
        Me.lblPortaConec.TabIndex = 6
        Me.lblPortaConec.Text = "Porta Conectada:"
        '
        'txtPortaConec
        '
        Me.txtPortaConec.AcceptsReturn = True
        Me.txtPortaConec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtPortaConec.BackColor = System.Drawing.SystemColors.Control
        Me.txtPortaConec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortaConec.Location = New System.Drawing.Point(115, 25)
        Me.txtPortaConec.Name = "txtPortaConec"
        Me.txtPortaConec.ReadOnly = True
        Me.txtPortaConec.Size = New System.Drawing.Size(74, 20)
        Me.txtPortaConec.TabIndex = 6
        '
        'frmCommPrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 576)
        Me.Controls.Add(Me.gbComm)
        Me.Controls.Add(Me.cmdFechar)
        Me.Controls.Add(Me.cmdEnviar)
        Me.Controls.Add(Me.gbPorta2Comm)
        Me.Controls.Add(Me.gbPorta1Comm)
        Me.Controls.Add(Me.gbInformacao1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmCommPrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parâmetros de comunicação"
        Me.gbInformacao.ResumeLayout(False)
        Me.gbNovosParametros.ResumeLayout(False)
        Me.gbNovosParametros.PerformLayout()
        Me.gbAtualSetting.ResumeLayout(False)
        Me.gbAtualSetting.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbInformacao1.ResumeLayout(False)
        Me.gbPrmNovosP1.ResumeLayout(False)
        Me.gbPrmNovosP1.PerformLayout()
        CType(Me.nUDDelayRespostaP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrmAtuaisP1.ResumeLayout(False)
        Me.gbPrmAtuaisP1.PerformLayout()
        Me.gbPrmNovosP2.ResumeLayout(False)
        Me.gbPrmNovosP2.PerformLayout()
        CType(Me.nUDDelayRespostaP2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrmAtuaisP2.ResumeLayout(False)
        Me.gbPrmAtuaisP2.PerformLayout()
        Me.gbPorta1Comm.ResumeLayout(False)
        Me.gbPorta2Comm.ResumeLayout(False)
        Me.gbComm.ResumeLayout(False)
        Me.gbComm.PerformLayout()
        Me.gbPrmDefault.ResumeLayout(False)
        Me.gbPrmDefault.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
