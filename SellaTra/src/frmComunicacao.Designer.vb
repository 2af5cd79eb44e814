<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComunicacao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabComunicacao = New System.Windows.Forms.TabControl
        Me.tabInterface = New System.Windows.Forms.TabPage
        Me.gbInterface = New System.Windows.Forms.GroupBox
        Me.gbEthernet = New System.Windows.Forms.GroupBox
        Me.txtENIP_4 = New System.Windows.Forms.TextBox
        Me.txtENIP_3 = New System.Windows.Forms.TextBox
        Me.txtENIP_2 = New System.Windows.Forms.TextBox
        Me.txtENIP_1 = New System.Windows.Forms.TextBox
        Me.lblENValue = New System.Windows.Forms.Label
        Me.lblENPort = New System.Windows.Forms.Label
        Me.lblENIP = New System.Windows.Forms.Label
        Me.optEthernet = New System.Windows.Forms.RadioButton
        Me.optRS232 = New System.Windows.Forms.RadioButton
        Me.tabEquipamento = New System.Windows.Forms.TabPage
        Me.gbEquipamento = New System.Windows.Forms.GroupBox
        Me.chkPadrao = New System.Windows.Forms.CheckBox
        Me.cmbParity = New System.Windows.Forms.ComboBox
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox
        Me.cmbPort = New System.Windows.Forms.ComboBox
        Me.cmbID = New System.Windows.Forms.ComboBox
        Me.lbldefault = New System.Windows.Forms.Label
        Me.lblParity = New System.Windows.Forms.Label
        Me.lblBaudRate = New System.Windows.Forms.Label
        Me.lblPortNumber = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.tabTimeOut = New System.Windows.Forms.TabPage
        Me.gbTimesOfRetry = New System.Windows.Forms.GroupBox
        Me.lblTentativas = New System.Windows.Forms.Label
        Me.trbTimesOfRetry = New System.Windows.Forms.TrackBar
        Me.gbUserDefinedTimeout = New System.Windows.Forms.GroupBox
        Me.lblTimeOut = New System.Windows.Forms.Label
        Me.txtTimeOut = New System.Windows.Forms.TextBox
        Me.tabVarredura = New System.Windows.Forms.TabPage
        Me.gbOnline = New System.Windows.Forms.GroupBox
        Me.lblPerVarredura = New System.Windows.Forms.Label
        Me.nUDVarredura = New System.Windows.Forms.NumericUpDown
        Me.lblVarredura = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.tabComunicacao.SuspendLayout()
        Me.tabInterface.SuspendLayout()
        Me.gbInterface.SuspendLayout()
        Me.gbEthernet.SuspendLayout()
        Me.tabEquipamento.SuspendLayout()
        Me.gbEquipamento.SuspendLayout()
        Me.tabTimeOut.SuspendLayout()
        Me.gbTimesOfRetry.SuspendLayout()
        CType(Me.trbTimesOfRetry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbUserDefinedTimeout.SuspendLayout()
        Me.tabVarredura.SuspendLayout()
        Me.gbOnline.SuspendLayout()
        CType(Me.nUDVarredura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabComunicacao
        '
        Me.tabComunicacao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabComunicacao.Controls.Add(Me.tabInterface)
        Me.tabComunicacao.Controls.Add(Me.tabEquipamento)
        Me.tabComunicacao.Controls.Add(Me.tabTimeOut)
        Me.tabComunicacao.Controls.Add(Me.tabVarredura)
        Me.tabComunicacao.Location = New System.Drawing.Point(1, 3)
        Me.tabComunicacao.Name = "tabComunicacao"
        Me.tabComunicacao.SelectedIndex = 0
        Me.tabComunicacao.Size = New System.Drawing.Size(386, 286)
        Me.tabComunicacao.TabIndex = 0
        '
        'tabInterface
        '
        Me.tabInterface.Controls.Add(Me.gbInterface)
        Me.tabInterface.Location = New System.Drawing.Point(4, 22)
        Me.tabInterface.Name = "tabInterface"
        Me.tabInterface.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInterface.Size = New System.Drawing.Size(378, 260)
        Me.tabInterface.TabIndex = 0
        Me.tabInterface.Text = "Interface"
        Me.tabInterface.UseVisualStyleBackColor = True
        '
        'gbInterface
        '
        Me.gbInterface.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbInterface.Controls.Add(Me.gbEthernet)
        Me.gbInterface.Controls.Add(Me.optEthernet)
        Me.gbInterface.Controls.Add(Me.optRS232)
        Me.gbInterface.Location = New System.Drawing.Point(11, 6)
        Me.gbInterface.Name = "gbInterface"
        Me.gbInterface.Size = New System.Drawing.Size(369, 241)
        Me.gbInterface.TabIndex = 0
        Me.gbInterface.TabStop = False
        Me.gbInterface.Text = "Interface"
        '
        'gbEthernet
        '
        Me.gbEthernet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbEthernet.Controls.Add(Me.txtENIP_4)
        Me.gbEthernet.Controls.Add(Me.txtENIP_3)
        Me.gbEthernet.Controls.Add(Me.txtENIP_2)
        Me.gbEthernet.Controls.Add(Me.txtENIP_1)
        Me.gbEthernet.Controls.Add(Me.lblENValue)
        Me.gbEthernet.Controls.Add(Me.lblENPort)
        Me.gbEthernet.Controls.Add(Me.lblENIP)
        Me.gbEthernet.Location = New System.Drawing.Point(56, 92)
        Me.gbEthernet.Name = "gbEthernet"
        Me.gbEthernet.Size = New System.Drawing.Size(253, 105)
        Me.gbEthernet.TabIndex = 2
        Me.gbEthernet.TabStop = False
        '
        'txtENIP_4
        '
        Me.txtENIP_4.Location = New System.Drawing.Point(204, 31)
        Me.txtENIP_4.Name = "txtENIP_4"
        Me.txtENIP_4.Size = New System.Drawing.Size(31, 20)
        Me.txtENIP_4.TabIndex = 6
        '
        'txtENIP_3
        '
        Me.txtENIP_3.Location = New System.Drawing.Point(167, 31)
        Me.txtENIP_3.Name = "txtENIP_3"
        Me.txtENIP_3.Size = New System.Drawing.Size(31, 20)
        Me.txtENIP_3.TabIndex = 5
        '
        'txtENIP_2
        '
        Me.txtENIP_2.Location = New System.Drawing.Point(130, 31)
        Me.txtENIP_2.Name = "txtENIP_2"
        Me.txtENIP_2.Size = New System.Drawing.Size(31, 20)
        Me.txtENIP_2.TabIndex = 4
        '
        'txtENIP_1
        '
        Me.txtENIP_1.Location = New System.Drawing.Point(93, 31)
        Me.txtENIP_1.Name = "txtENIP_1"
        Me.txtENIP_1.Size = New System.Drawing.Size(31, 20)
        Me.txtENIP_1.TabIndex = 3
        '
        'lblENValue
        '
        Me.lblENValue.AutoSize = True
        Me.lblENValue.Location = New System.Drawing.Point(110, 70)
        Me.lblENValue.Name = "lblENValue"
        Me.lblENValue.Size = New System.Drawing.Size(25, 13)
        Me.lblENValue.TabIndex = 2
        Me.lblENValue.Text = "502"
        '
        'lblENPort
        '
        Me.lblENPort.AutoSize = True
        Me.lblENPort.Location = New System.Drawing.Point(18, 70)
        Me.lblENPort.Name = "lblENPort"
        Me.lblENPort.Size = New System.Drawing.Size(74, 13)
        Me.lblENPort.TabIndex = 1
        Me.lblENPort.Text = "Porta Destino:"
        '
        'lblENIP
        '
        Me.lblENIP.AutoSize = True
        Me.lblENIP.Location = New System.Drawing.Point(18, 34)
        Me.lblENIP.Name = "lblENIP"
        Me.lblENIP.Size = New System.Drawing.Size(69, 13)
        Me.lblENIP.TabIndex = 0
        Me.lblENIP.Text = "Endereço IP:"
        '
        'optEthernet
        '
        Me.optEthernet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.optEthernet.AutoSize = True
        Me.optEthernet.Location = New System.Drawing.Point(38, 76)
        Me.optEthernet.Name = "optEthernet"
        Me.optEthernet.Size = New System.Drawing.Size(65, 17)
        Me.optEthernet.TabIndex = 1
        Me.optEthernet.TabStop = True
        Me.optEthernet.Text = "Ethernet"
        Me.optEthernet.UseVisualStyleBackColor = True
        '
        'optRS232
        '
        Me.optRS232.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.optRS232.AutoSize = True
        Me.optRS232.Location = New System.Drawing.Point(38, 35)
        Me.optRS232.Name = "optRS232"
        Me.optRS232.Size = New System.Drawing.Size(51, 17)
        Me.optRS232.TabIndex = 0
        Me.optRS232.TabStop = True
        Me.optRS232.Text = "Serial"
        Me.optRS232.UseVisualStyleBackColor = True
        '
        'tabEquipamento
        '
        Me.tabEquipamento.Controls.Add(Me.gbEquipamento)
        Me.tabEquipamento.Location = New System.Drawing.Point(4, 22)
        Me.tabEquipamento.Name = "tabEquipamento"
        Me.tabEquipamento.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEquipamento.Size = New System.Drawing.Size(378, 260)
        Me.tabEquipamento.TabIndex = 1
        Me.tabEquipamento.Text = "Equipamento"
        Me.tabEquipamento.UseVisualStyleBackColor = True
        '
        'gbEquipamento
        '
        Me.gbEquipamento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbEquipamento.Controls.Add(Me.chkPadrao)
        Me.gbEquipamento.Controls.Add(Me.cmbParity)
        Me.gbEquipamento.Controls.Add(Me.cmbBaudRate)
        Me.gbEquipamento.Controls.Add(Me.cmbPort)
        Me.gbEquipamento.Controls.Add(Me.cmbID)
        Me.gbEquipamento.Controls.Add(Me.lbldefault)
        Me.gbEquipamento.Controls.Add(Me.lblParity)
        Me.gbEquipamento.Controls.Add(Me.lblBaudRate)
        Me.gbEquipamento.Controls.Add(Me.lblPortNumber)
        Me.gbEquipamento.Controls.Add(Me.lblID)
        Me.gbEquipamento.Location = New System.Drawing.Point(15, 15)
        Me.gbEquipamento.Name = "gbEquipamento"
        Me.gbEquipamento.Size = New System.Drawing.Size(349, 206)
        Me.gbEquipamento.TabIndex = 0
        Me.gbEquipamento.TabStop = False
        Me.gbEquipamento.Text = "Equipamento"
        '
        'chkPadrao
        '
        Me.chkPadrao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkPadrao.AutoSize = True
        Me.chkPadrao.Location = New System.Drawing.Point(136, 173)
        Me.chkPadrao.Name = "chkPadrao"
        Me.chkPadrao.Size = New System.Drawing.Size(15, 14)
        Me.chkPadrao.TabIndex = 9
        Me.chkPadrao.UseVisualStyleBackColor = True
        '
        'cmbParity
        '
        Me.cmbParity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Location = New System.Drawing.Point(136, 132)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(95, 21)
        Me.cmbParity.TabIndex = 8
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Location = New System.Drawing.Point(136, 91)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(95, 21)
        Me.cmbBaudRate.TabIndex = 7
        '
        'cmbPort
        '
        Me.cmbPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(136, 53)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(95, 21)
        Me.cmbPort.TabIndex = 6
        '
        'cmbID
        '
        Me.cmbID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbID.FormattingEnabled = True
        Me.cmbID.Location = New System.Drawing.Point(136, 19)
        Me.cmbID.Name = "cmbID"
        Me.cmbID.Size = New System.Drawing.Size(95, 21)
        Me.cmbID.TabIndex = 5
        '
        'lbldefault
        '
        Me.lbldefault.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbldefault.AutoSize = True
        Me.lbldefault.Location = New System.Drawing.Point(21, 177)
        Me.lbldefault.Name = "lbldefault"
        Me.lbldefault.Size = New System.Drawing.Size(44, 13)
        Me.lbldefault.TabIndex = 4
        Me.lbldefault.Text = "Padrão:"
        '
        'lblParity
        '
        Me.lblParity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblParity.AutoSize = True
        Me.lblParity.Location = New System.Drawing.Point(21, 140)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(52, 13)
        Me.lblParity.TabIndex = 3
        Me.lblParity.Text = "Paridade:"
        '
        'lblBaudRate
        '
        Me.lblBaudRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(21, 99)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(61, 13)
        Me.lblBaudRate.TabIndex = 2
        Me.lblBaudRate.Text = "Baud Rate:"
        '
        'lblPortNumber
        '
        Me.lblPortNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblPortNumber.AutoSize = True
        Me.lblPortNumber.Location = New System.Drawing.Point(21, 61)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(35, 13)
        Me.lblPortNumber.TabIndex = 1
        Me.lblPortNumber.Text = "Porta:"
        '
        'lblID
        '
        Me.lblID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(21, 23)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(21, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "ID:"
        '
        'tabTimeOut
        '
        Me.tabTimeOut.Controls.Add(Me.gbTimesOfRetry)
        Me.tabTimeOut.Controls.Add(Me.gbUserDefinedTimeout)
        Me.tabTimeOut.Location = New System.Drawing.Point(4, 22)
        Me.tabTimeOut.Name = "tabTimeOut"
        Me.tabTimeOut.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTimeOut.Size = New System.Drawing.Size(378, 260)
        Me.tabTimeOut.TabIndex = 2
        Me.tabTimeOut.Text = "TimeOut"
        Me.tabTimeOut.UseVisualStyleBackColor = True
        '
        'gbTimesOfRetry
        '
        Me.gbTimesOfRetry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTimesOfRetry.Controls.Add(Me.lblTentativas)
        Me.gbTimesOfRetry.Controls.Add(Me.trbTimesOfRetry)
        Me.gbTimesOfRetry.Location = New System.Drawing.Point(21, 137)
        Me.gbTimesOfRetry.Name = "gbTimesOfRetry"
        Me.gbTimesOfRetry.Size = New System.Drawing.Size(345, 98)
        Me.gbTimesOfRetry.TabIndex = 1
        Me.gbTimesOfRetry.TabStop = False
        Me.gbTimesOfRetry.Text = "Tentativas"
        '
        'lblTentativas
        '
        Me.lblTentativas.AutoSize = True
        Me.lblTentativas.Location = New System.Drawing.Point(141, 67)
        Me.lblTentativas.Name = "lblTentativas"
        Me.lblTentativas.Size = New System.Drawing.Size(13, 13)
        Me.lblTentativas.TabIndex = 1
        Me.lblTentativas.Text = "0"
        '
        'trbTimesOfRetry
        '
        Me.trbTimesOfRetry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trbTimesOfRetry.Location = New System.Drawing.Point(36, 19)
        Me.trbTimesOfRetry.Name = "trbTimesOfRetry"
        Me.trbTimesOfRetry.Size = New System.Drawing.Size(223, 45)
        Me.trbTimesOfRetry.TabIndex = 0
        '
        'gbUserDefinedTimeout
        '
        Me.gbUserDefinedTimeout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbUserDefinedTimeout.Controls.Add(Me.lblTimeOut)
        Me.gbUserDefinedTimeout.Controls.Add(Me.txtTimeOut)
        Me.gbUserDefinedTimeout.Location = New System.Drawing.Point(19, 25)
        Me.gbUserDefinedTimeout.Name = "gbUserDefinedTimeout"
        Me.gbUserDefinedTimeout.Size = New System.Drawing.Size(348, 92)
        Me.gbUserDefinedTimeout.TabIndex = 0
        Me.gbUserDefinedTimeout.TabStop = False
        Me.gbUserDefinedTimeout.Text = "Time Out"
        '
        'lblTimeOut
        '
        Me.lblTimeOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTimeOut.AutoSize = True
        Me.lblTimeOut.Location = New System.Drawing.Point(213, 43)
        Me.lblTimeOut.Name = "lblTimeOut"
        Me.lblTimeOut.Size = New System.Drawing.Size(20, 13)
        Me.lblTimeOut.TabIndex = 1
        Me.lblTimeOut.Text = "ms"
        '
        'txtTimeOut
        '
        Me.txtTimeOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtTimeOut.Location = New System.Drawing.Point(38, 40)
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(172, 20)
        Me.txtTimeOut.TabIndex = 0
        Me.txtTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tabVarredura
        '
        Me.tabVarredura.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.tabVarredura.Controls.Add(Me.gbOnline)
        Me.tabVarredura.Location = New System.Drawing.Point(4, 22)
        Me.tabVarredura.Name = "tabVarredura"
        Me.tabVarredura.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVarredura.Size = New System.Drawing.Size(378, 260)
        Me.tabVarredura.TabIndex = 4
        Me.tabVarredura.Text = "Varredura"
        Me.tabVarredura.UseVisualStyleBackColor = True
        '
        'gbOnline
        '
        Me.gbOnline.Controls.Add(Me.lblPerVarredura)
        Me.gbOnline.Controls.Add(Me.nUDVarredura)
        Me.gbOnline.Controls.Add(Me.lblVarredura)
        Me.gbOnline.Location = New System.Drawing.Point(24, 26)
        Me.gbOnline.Name = "gbOnline"
        Me.gbOnline.Size = New System.Drawing.Size(325, 80)
        Me.gbOnline.TabIndex = 0
        Me.gbOnline.TabStop = False
        Me.gbOnline.Text = "Online"
        '
        'lblPerVarredura
        '
        Me.lblPerVarredura.AutoSize = True
        Me.lblPerVarredura.Location = New System.Drawing.Point(214, 31)
        Me.lblPerVarredura.Name = "lblPerVarredura"
        Me.lblPerVarredura.Size = New System.Drawing.Size(95, 13)
        Me.lblPerVarredura.TabIndex = 2
        Me.lblPerVarredura.Text = "(0,1 a 5 segundos)"
        '
        'nUDVarredura
        '
        Me.nUDVarredura.DecimalPlaces = 1
        Me.nUDVarredura.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nUDVarredura.Location = New System.Drawing.Point(140, 29)
        Me.nUDVarredura.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nUDVarredura.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nUDVarredura.Name = "nUDVarredura"
        Me.nUDVarredura.Size = New System.Drawing.Size(68, 20)
        Me.nUDVarredura.TabIndex = 1
        Me.nUDVarredura.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblVarredura
        '
        Me.lblVarredura.Location = New System.Drawing.Point(11, 31)
        Me.lblVarredura.Name = "lblVarredura"
        Me.lblVarredura.Size = New System.Drawing.Size(149, 24)
        Me.lblVarredura.TabIndex = 0
        Me.lblVarredura.Text = "Período de varredura:"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(281, 295)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(106, 29)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmComunicacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 327)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.tabComunicacao)
        Me.Name = "frmComunicacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajuste de parâmetros de comunicação"
        Me.tabComunicacao.ResumeLayout(False)
        Me.tabInterface.ResumeLayout(False)
        Me.gbInterface.ResumeLayout(False)
        Me.gbInterface.PerformLayout()
        Me.gbEthernet.ResumeLayout(False)
        Me.gbEthernet.PerformLayout()
        Me.tabEquipamento.ResumeLayout(False)
        Me.gbEquipamento.ResumeLayout(False)
        Me.gbEquipamento.PerformLayout()
        Me.tabTimeOut.ResumeLayout(False)
        Me.gbTimesOfRetry.ResumeLayout(False)
        Me.gbTimesOfRetry.PerformLayout()
        CType(Me.trbTimesOfRetry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbUserDefinedTimeout.ResumeLayout(False)
        Me.gbUserDefinedTimeout.PerformLayout()
        Me.tabVarredura.ResumeLayout(False)
        Me.gbOnline.ResumeLayout(False)
        Me.gbOnline.PerformLayout()
        CType(Me.nUDVarredura, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabComunicacao As System.Windows.Forms.TabControl
    Friend WithEvents tabInterface As System.Windows.Forms.TabPage
    Friend WithEvents tabEquipamento As System.Windows.Forms.TabPage
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents tabTimeOut As System.Windows.Forms.TabPage
    Friend WithEvents gbInterface As System.Windows.Forms.GroupBox
    Friend WithEvents gbEthernet As System.Windows.Forms.GroupBox
    Friend WithEvents optEthernet As System.Windows.Forms.RadioButton
    Friend WithEvents optRS232 As System.Windows.Forms.RadioButton
    Friend WithEvents lblENIP As System.Windows.Forms.Label
    Friend WithEvents lblENValue As System.Windows.Forms.Label
    Friend WithEvents lblENPort As System.Windows.Forms.Label
    Friend WithEvents txtENIP_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtENIP_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtENIP_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtENIP_3 As System.Windows.Forms.TextBox
    Friend WithEvents gbEquipamento As System.Windows.Forms.GroupBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lbldefault As System.Windows.Forms.Label
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblPortNumber As System.Windows.Forms.Label
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPort As System.Windows.Forms.ComboBox
    Friend WithEvents cmbID As System.Windows.Forms.ComboBox
    Friend WithEvents chkPadrao As System.Windows.Forms.CheckBox
    Friend WithEvents gbTimesOfRetry As System.Windows.Forms.GroupBox
    Friend WithEvents gbUserDefinedTimeout As System.Windows.Forms.GroupBox
    Friend WithEvents txtTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents lblTimeOut As System.Windows.Forms.Label
    Friend WithEvents trbTimesOfRetry As System.Windows.Forms.TrackBar
    Friend WithEvents lblTentativas As System.Windows.Forms.Label
    Friend WithEvents tabVarredura As System.Windows.Forms.TabPage
    Friend WithEvents gbOnline As System.Windows.Forms.GroupBox
    Friend WithEvents lblVarredura As System.Windows.Forms.Label
    Friend WithEvents nUDVarredura As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPerVarredura As System.Windows.Forms.Label
End Class
