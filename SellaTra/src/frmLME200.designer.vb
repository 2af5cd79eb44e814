Partial Class frmLME200
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLME200))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPasswordNet = New System.Windows.Forms.Button()
        Me.cmdPwSerial = New System.Windows.Forms.Button()
        Me.tmrProgress = New System.Windows.Forms.Timer(Me.components)
        Me.SckUDP = New AxMSWinsockLib.AxWinsock()
        Me.gbFind = New System.Windows.Forms.GroupBox()
        Me.cmdInterfaces = New System.Windows.Forms.Button()
        Me.cmdLocalizar = New System.Windows.Forms.Button()
        Me.trwGate = New System.Windows.Forms.TreeView()
        Me.tmrSendCmd = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gbDevice = New System.Windows.Forms.GroupBox()
        Me.tabGeneral = New DevExpress.XtraTab.XtraTabControl()
        Me.tabNetwork = New DevExpress.XtraTab.XtraTabPage()
        Me.fraNetwork = New System.Windows.Forms.GroupBox()
        Me.txtGateway = New System.Windows.Forms.TextBox()
        Me.txtMask = New System.Windows.Forms.TextBox()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.lblGateway = New System.Windows.Forms.Label()
        Me.cmdUploadConfig = New System.Windows.Forms.Button()
        Me.lblMacAddress = New System.Windows.Forms.Label()
        Me.txtMacAddress = New System.Windows.Forms.TextBox()
        Me.lblMask = New System.Windows.Forms.Label()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.tabGenModbus = New DevExpress.XtraTab.XtraTabPage()
        Me.tabModbus = New DevExpress.XtraTab.XtraTabControl()
        Me.tabCanal4 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbMode_C4 = New System.Windows.Forms.ComboBox()
        Me.cmbBR_C4 = New System.Windows.Forms.ComboBox()
        Me.lblMode_C4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nUDEndFinal_C4 = New System.Windows.Forms.NumericUpDown()
        Me.cmbParidade_C4 = New System.Windows.Forms.ComboBox()
        Me.nUDEndInit_C4 = New System.Windows.Forms.NumericUpDown()
        Me.txtTimeOut_C4 = New System.Windows.Forms.TextBox()
        Me.tabCanal1 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.nUDOffset_cmd = New System.Windows.Forms.NumericUpDown()
        Me.lblOffsetCmd = New System.Windows.Forms.Label()
        Me.cmbMode_C1 = New System.Windows.Forms.ComboBox()
        Me.cmbBR_C1 = New System.Windows.Forms.ComboBox()
        Me.lblMode_C1 = New System.Windows.Forms.Label()
        Me.lblBR = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblParidade = New System.Windows.Forms.Label()
        Me.lblfaixaEnd = New System.Windows.Forms.Label()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.nUDEndFinal_C1 = New System.Windows.Forms.NumericUpDown()
        Me.cmbParidade_C1 = New System.Windows.Forms.ComboBox()
        Me.nUDEndInit_C1 = New System.Windows.Forms.NumericUpDown()
        Me.tabCanal2 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbMode_C2 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblMode_C2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbBR_C2 = New System.Windows.Forms.ComboBox()
        Me.nUDEndFinal_C2 = New System.Windows.Forms.NumericUpDown()
        Me.cmbParidade_C2 = New System.Windows.Forms.ComboBox()
        Me.nUDEndInit_C2 = New System.Windows.Forms.NumericUpDown()
        Me.txtTimeOut_C2 = New System.Windows.Forms.TextBox()
        Me.tabCanal3 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbMode_C3 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblMode_C3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbBR_C3 = New System.Windows.Forms.ComboBox()
        Me.nUDEndFinal_C3 = New System.Windows.Forms.NumericUpDown()
        Me.cmbParidade_C3 = New System.Windows.Forms.ComboBox()
        Me.nUDEndInit_C3 = New System.Windows.Forms.NumericUpDown()
        Me.txtTimeOut_C3 = New System.Windows.Forms.TextBox()
        Me.tabSystem = New DevExpress.XtraTab.XtraTabPage()
        Me.fraSystem = New System.Windows.Forms.GroupBox()
        Me.txtSerialShow = New System.Windows.Forms.TextBox()
        Me.lblFirmVersionShow = New System.Windows.Forms.Label()
        Me.lblserial = New System.Windows.Forms.Label()
        Me.lblFirmVersion = New System.Windows.Forms.Label()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.ilTreeView = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrCmdChangePrm = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._stbGeral_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbGeral = New System.Windows.Forms.StatusStrip()
        Me.progBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.TSL_InterfaceCard = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSL_Infomation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtTimeOut_C1 = New System.Windows.Forms.TextBox()
        CType(Me.SckUDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFind.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbDevice.SuspendLayout()
        CType(Me.tabGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGeneral.SuspendLayout()
        Me.tabNetwork.SuspendLayout()
        Me.fraNetwork.SuspendLayout()
        Me.tabGenModbus.SuspendLayout()
        CType(Me.tabModbus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabModbus.SuspendLayout()
        Me.tabCanal4.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nUDEndFinal_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDEndInit_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCanal1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nUDOffset_cmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDEndFinal_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDEndInit_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCanal2.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nUDEndFinal_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDEndInit_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCanal3.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUDEndFinal_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDEndInit_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSystem.SuspendLayout()
        Me.fraSystem.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stbGeral.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPasswordNet
        '
        Me.cmdPasswordNet.Image = CType(resources.GetObject("cmdPasswordNet.Image"), System.Drawing.Image)
        Me.cmdPasswordNet.Location = New System.Drawing.Point(237, 16)
        Me.cmdPasswordNet.Name = "cmdPasswordNet"
        Me.cmdPasswordNet.Size = New System.Drawing.Size(31, 26)
        Me.cmdPasswordNet.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.cmdPasswordNet, "Password")
        Me.cmdPasswordNet.UseVisualStyleBackColor = True
        '
        'cmdPwSerial
        '
        Me.cmdPwSerial.Image = CType(resources.GetObject("cmdPwSerial.Image"), System.Drawing.Image)
        Me.cmdPwSerial.Location = New System.Drawing.Point(247, 26)
        Me.cmdPwSerial.Name = "cmdPwSerial"
        Me.cmdPwSerial.Size = New System.Drawing.Size(31, 26)
        Me.cmdPwSerial.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.cmdPwSerial, "Password")
        Me.cmdPwSerial.UseVisualStyleBackColor = True
        '
        'SckUDP
        '
        Me.SckUDP.Enabled = True
        Me.SckUDP.Location = New System.Drawing.Point(12, 291)
        Me.SckUDP.Name = "SckUDP"
        Me.SckUDP.OcxState = CType(resources.GetObject("SckUDP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SckUDP.Size = New System.Drawing.Size(28, 28)
        Me.SckUDP.TabIndex = 6
        '
        'gbFind
        '
        Me.gbFind.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFind.BackColor = System.Drawing.SystemColors.Control
        Me.gbFind.Controls.Add(Me.cmdInterfaces)
        Me.gbFind.Controls.Add(Me.cmdLocalizar)
        Me.gbFind.Controls.Add(Me.SckUDP)
        Me.gbFind.Controls.Add(Me.trwGate)
        Me.gbFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbFind.Location = New System.Drawing.Point(3, 4)
        Me.gbFind.Name = "gbFind"
        Me.gbFind.Padding = New System.Windows.Forms.Padding(0)
        Me.gbFind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbFind.Size = New System.Drawing.Size(308, 312)
        Me.gbFind.TabIndex = 0
        Me.gbFind.TabStop = False
        Me.gbFind.Text = "LANNETOR Linker Ethernet Modbus"
        '
        'cmdInterfaces
        '
        Me.cmdInterfaces.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInterfaces.Image = CType(resources.GetObject("cmdInterfaces.Image"), System.Drawing.Image)
        Me.cmdInterfaces.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdInterfaces.Location = New System.Drawing.Point(210, 282)
        Me.cmdInterfaces.Name = "cmdInterfaces"
        Me.cmdInterfaces.Size = New System.Drawing.Size(88, 24)
        Me.cmdInterfaces.TabIndex = 11
        Me.cmdInterfaces.Text = "Interfaces"
        Me.cmdInterfaces.UseVisualStyleBackColor = True
        '
        'cmdLocalizar
        '
        Me.cmdLocalizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLocalizar.Image = CType(resources.GetObject("cmdLocalizar.Image"), System.Drawing.Image)
        Me.cmdLocalizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLocalizar.Location = New System.Drawing.Point(108, 282)
        Me.cmdLocalizar.Name = "cmdLocalizar"
        Me.cmdLocalizar.Size = New System.Drawing.Size(88, 24)
        Me.cmdLocalizar.TabIndex = 11
        Me.cmdLocalizar.Text = "Find"
        Me.cmdLocalizar.UseVisualStyleBackColor = True
        '
        'trwGate
        '
        Me.trwGate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trwGate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trwGate.FullRowSelect = True
        Me.trwGate.HideSelection = False
        Me.trwGate.HotTracking = True
        Me.trwGate.Location = New System.Drawing.Point(12, 15)
        Me.trwGate.Name = "trwGate"
        Me.trwGate.Size = New System.Drawing.Size(286, 261)
        Me.trwGate.TabIndex = 2
        '
        'tmrSendCmd
        '
        Me.tmrSendCmd.Interval = 3000
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbFind)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbDevice)
        Me.SplitContainer1.Panel2.Controls.Add(Me.picLogo)
        Me.SplitContainer1.Size = New System.Drawing.Size(778, 356)
        Me.SplitContainer1.SplitterDistance = 321
        Me.SplitContainer1.TabIndex = 8
        '
        'gbDevice
        '
        Me.gbDevice.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDevice.Controls.Add(Me.tabGeneral)
        Me.gbDevice.Controls.Add(Me.cmdEnviar)
        Me.gbDevice.Controls.Add(Me.cmdCancel)
        Me.gbDevice.Controls.Add(Me.cmdOk)
        Me.gbDevice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbDevice.Location = New System.Drawing.Point(3, 4)
        Me.gbDevice.Name = "gbDevice"
        Me.gbDevice.Size = New System.Drawing.Size(437, 312)
        Me.gbDevice.TabIndex = 9
        Me.gbDevice.TabStop = False
        Me.gbDevice.Text = "Device Properties"
        '
        'tabGeneral
        '
        Me.tabGeneral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabGeneral.Location = New System.Drawing.Point(6, 15)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.SelectedTabPage = Me.tabNetwork
        Me.tabGeneral.Size = New System.Drawing.Size(418, 261)
        Me.tabGeneral.TabIndex = 12
        Me.tabGeneral.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabNetwork, Me.tabGenModbus, Me.tabSystem})
        '
        'tabNetwork
        '
        Me.tabNetwork.Controls.Add(Me.fraNetwork)
        Me.tabNetwork.Name = "tabNetwork"
        Me.tabNetwork.Size = New System.Drawing.Size(412, 235)
        Me.tabNetwork.Text = "Network"
        '
        'fraNetwork
        '
        Me.fraNetwork.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraNetwork.BackColor = System.Drawing.SystemColors.Control
        Me.fraNetwork.Controls.Add(Me.txtGateway)
        Me.fraNetwork.Controls.Add(Me.txtMask)
        Me.fraNetwork.Controls.Add(Me.txtIPAddress)
        Me.fraNetwork.Controls.Add(Me.lblGateway)
        Me.fraNetwork.Controls.Add(Me.cmdUploadConfig)
        Me.fraNetwork.Controls.Add(Me.lblMacAddress)
        Me.fraNetwork.Controls.Add(Me.cmdPasswordNet)
        Me.fraNetwork.Controls.Add(Me.txtMacAddress)
        Me.fraNetwork.Controls.Add(Me.lblMask)
        Me.fraNetwork.Controls.Add(Me.lblIP)
        Me.fraNetwork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNetwork.Location = New System.Drawing.Point(7, 9)
        Me.fraNetwork.Name = "fraNetwork"
        Me.fraNetwork.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNetwork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNetwork.Size = New System.Drawing.Size(402, 223)
        Me.fraNetwork.TabIndex = 9
        Me.fraNetwork.TabStop = False
        Me.fraNetwork.Text = "Network Settings"
        '
        'txtGateway
        '
        Me.txtGateway.AcceptsReturn = True
        Me.txtGateway.BackColor = System.Drawing.SystemColors.Window
        Me.txtGateway.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGateway.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGateway.Location = New System.Drawing.Point(125, 129)
        Me.txtGateway.MaxLength = 0
        Me.txtGateway.Name = "txtGateway"
        Me.txtGateway.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGateway.Size = New System.Drawing.Size(111, 20)
        Me.txtGateway.TabIndex = 30
        '
        'txtMask
        '
        Me.txtMask.AcceptsReturn = True
        Me.txtMask.BackColor = System.Drawing.SystemColors.Window
        Me.txtMask.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMask.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMask.Location = New System.Drawing.Point(125, 95)
        Me.txtMask.MaxLength = 0
        Me.txtMask.Name = "txtMask"
        Me.txtMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMask.Size = New System.Drawing.Size(111, 20)
        Me.txtMask.TabIndex = 29
        '
        'txtIPAddress
        '
        Me.txtIPAddress.AcceptsReturn = True
        Me.txtIPAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtIPAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIPAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIPAddress.Location = New System.Drawing.Point(125, 57)
        Me.txtIPAddress.MaxLength = 0
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIPAddress.Size = New System.Drawing.Size(111, 20)
        Me.txtIPAddress.TabIndex = 28
        '
        'lblGateway
        '
        Me.lblGateway.BackColor = System.Drawing.SystemColors.Control
        Me.lblGateway.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGateway.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGateway.Location = New System.Drawing.Point(20, 129)
        Me.lblGateway.Name = "lblGateway"
        Me.lblGateway.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGateway.Size = New System.Drawing.Size(81, 21)
        Me.lblGateway.TabIndex = 22
        Me.lblGateway.Text = "Gateway:"
        '
        'cmdUploadConfig
        '
        Me.cmdUploadConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdUploadConfig.Image = CType(resources.GetObject("cmdUploadConfig.Image"), System.Drawing.Image)
        Me.cmdUploadConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdUploadConfig.Location = New System.Drawing.Point(125, 168)
        Me.cmdUploadConfig.Name = "cmdUploadConfig"
        Me.cmdUploadConfig.Size = New System.Drawing.Size(106, 23)
        Me.cmdUploadConfig.TabIndex = 21
        Me.cmdUploadConfig.Text = "Upload Config"
        Me.cmdUploadConfig.UseVisualStyleBackColor = True
        '
        'lblMacAddress
        '
        Me.lblMacAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblMacAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMacAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMacAddress.Location = New System.Drawing.Point(20, 23)
        Me.lblMacAddress.Name = "lblMacAddress"
        Me.lblMacAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMacAddress.Size = New System.Drawing.Size(86, 21)
        Me.lblMacAddress.TabIndex = 20
        Me.lblMacAddress.Text = "Mac Address:"
        '
        'txtMacAddress
        '
        Me.txtMacAddress.AcceptsReturn = True
        Me.txtMacAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtMacAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMacAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMacAddress.Location = New System.Drawing.Point(125, 20)
        Me.txtMacAddress.MaxLength = 0
        Me.txtMacAddress.Name = "txtMacAddress"
        Me.txtMacAddress.ReadOnly = True
        Me.txtMacAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMacAddress.Size = New System.Drawing.Size(106, 20)
        Me.txtMacAddress.TabIndex = 14
        '
        'lblMask
        '
        Me.lblMask.BackColor = System.Drawing.SystemColors.Control
        Me.lblMask.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMask.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMask.Location = New System.Drawing.Point(20, 95)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMask.Size = New System.Drawing.Size(81, 21)
        Me.lblMask.TabIndex = 17
        Me.lblMask.Text = "Mask:"
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIP.Location = New System.Drawing.Point(20, 60)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIP.Size = New System.Drawing.Size(86, 21)
        Me.lblIP.TabIndex = 15
        Me.lblIP.Text = "IP Address:"
        '
        'tabGenModbus
        '
        Me.tabGenModbus.Controls.Add(Me.tabModbus)
        Me.tabGenModbus.Name = "tabGenModbus"
        Me.tabGenModbus.Size = New System.Drawing.Size(412, 235)
        Me.tabGenModbus.Text = "Modbus"
        '
        'tabModbus
        '
        Me.tabModbus.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.tabModbus.Appearance.ForeColor = System.Drawing.SystemColors.Control
        Me.tabModbus.Appearance.Options.UseBackColor = True
        Me.tabModbus.Appearance.Options.UseForeColor = True
        Me.tabModbus.Location = New System.Drawing.Point(7, 11)
        Me.tabModbus.Name = "tabModbus"
        Me.tabModbus.SelectedTabPage = Me.tabCanal4
        Me.tabModbus.Size = New System.Drawing.Size(396, 224)
        Me.tabModbus.TabIndex = 0
        Me.tabModbus.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabCanal1, Me.tabCanal2, Me.tabCanal3, Me.tabCanal4})
        '
        'tabCanal4
        '
        Me.tabCanal4.Controls.Add(Me.PanelControl4)
        Me.tabCanal4.Name = "tabCanal4"
        Me.tabCanal4.Size = New System.Drawing.Size(390, 198)
        Me.tabCanal4.Tag = "3"
        Me.tabCanal4.Text = "Port RS232"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.GroupBox1)
        Me.PanelControl4.Location = New System.Drawing.Point(3, 4)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(384, 190)
        Me.PanelControl4.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbMode_C4)
        Me.GroupBox1.Controls.Add(Me.cmbBR_C4)
        Me.GroupBox1.Controls.Add(Me.lblMode_C4)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.nUDEndFinal_C4)
        Me.GroupBox1.Controls.Add(Me.cmbParidade_C4)
        Me.GroupBox1.Controls.Add(Me.nUDEndInit_C4)
        Me.GroupBox1.Controls.Add(Me.txtTimeOut_C4)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(314, 160)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modbus Settings - RS 232"
        '
        'cmbMode_C4
        '
        Me.cmbMode_C4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMode_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMode_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMode_C4.Items.AddRange(New Object() {"Gateway", "Bypass"})
        Me.cmbMode_C4.Location = New System.Drawing.Point(98, 123)
        Me.cmbMode_C4.Name = "cmbMode_C4"
        Me.cmbMode_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMode_C4.Size = New System.Drawing.Size(136, 21)
        Me.cmbMode_C4.TabIndex = 44
        Me.cmbMode_C4.Text = "cmbMode"
        '
        'cmbBR_C4
        '
        Me.cmbBR_C4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBR_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBR_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBR_C4.Location = New System.Drawing.Point(98, 19)
        Me.cmbBR_C4.Name = "cmbBR_C4"
        Me.cmbBR_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBR_C4.Size = New System.Drawing.Size(136, 21)
        Me.cmbBR_C4.TabIndex = 22
        Me.cmbBR_C4.Text = "19200"
        '
        'lblMode_C4
        '
        Me.lblMode_C4.BackColor = System.Drawing.SystemColors.Control
        Me.lblMode_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode_C4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMode_C4.Location = New System.Drawing.Point(13, 128)
        Me.lblMode_C4.Name = "lblMode_C4"
        Me.lblMode_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMode_C4.Size = New System.Drawing.Size(51, 16)
        Me.lblMode_C4.TabIndex = 43
        Me.lblMode_C4.Text = "Mode:"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(13, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(66, 26)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Baud Rate:"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(154, 101)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(18, 18)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "to"
        Me.Label21.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(13, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(51, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Parity:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(13, 101)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 13)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "Address:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(13, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(61, 21)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Time Out:"
        '
        'nUDEndFinal_C4
        '
        Me.nUDEndFinal_C4.Location = New System.Drawing.Point(184, 99)
        Me.nUDEndFinal_C4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDEndFinal_C4.Name = "nUDEndFinal_C4"
        Me.nUDEndFinal_C4.Size = New System.Drawing.Size(50, 20)
        Me.nUDEndFinal_C4.TabIndex = 40
        Me.nUDEndFinal_C4.Visible = False
        '
        'cmbParidade_C4
        '
        Me.cmbParidade_C4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbParidade_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbParidade_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbParidade_C4.Location = New System.Drawing.Point(98, 46)
        Me.cmbParidade_C4.Name = "cmbParidade_C4"
        Me.cmbParidade_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbParidade_C4.Size = New System.Drawing.Size(136, 21)
        Me.cmbParidade_C4.TabIndex = 24
        Me.cmbParidade_C4.Text = "ComboBox9"
        '
        'nUDEndInit_C4
        '
        Me.nUDEndInit_C4.Location = New System.Drawing.Point(98, 99)
        Me.nUDEndInit_C4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDEndInit_C4.Name = "nUDEndInit_C4"
        Me.nUDEndInit_C4.Size = New System.Drawing.Size(50, 20)
        Me.nUDEndInit_C4.TabIndex = 39
        '
        'txtTimeOut_C4
        '
        Me.txtTimeOut_C4.AcceptsReturn = True
        Me.txtTimeOut_C4.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeOut_C4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeOut_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeOut_C4.Location = New System.Drawing.Point(98, 73)
        Me.txtTimeOut_C4.MaxLength = 0
        Me.txtTimeOut_C4.Name = "txtTimeOut_C4"
        Me.txtTimeOut_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimeOut_C4.Size = New System.Drawing.Size(136, 20)
        Me.txtTimeOut_C4.TabIndex = 26
        '
        'tabCanal1
        '
        Me.tabCanal1.Appearance.PageClient.BackColor = System.Drawing.SystemColors.Control
        Me.tabCanal1.Appearance.PageClient.BackColor2 = System.Drawing.SystemColors.Control
        Me.tabCanal1.Appearance.PageClient.BorderColor = System.Drawing.SystemColors.Control
        Me.tabCanal1.Appearance.PageClient.ForeColor = System.Drawing.SystemColors.Control
        Me.tabCanal1.Appearance.PageClient.Options.UseBackColor = True
        Me.tabCanal1.Appearance.PageClient.Options.UseBorderColor = True
        Me.tabCanal1.Appearance.PageClient.Options.UseForeColor = True
        Me.tabCanal1.Controls.Add(Me.PanelControl2)
        Me.tabCanal1.Name = "tabCanal1"
        Me.tabCanal1.Size = New System.Drawing.Size(390, 198)
        Me.tabCanal1.Tag = "0"
        Me.tabCanal1.Text = "Port RS485-1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GroupBox4)
        Me.PanelControl2.Location = New System.Drawing.Point(3, 4)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(384, 190)
        Me.PanelControl2.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtTimeOut_C1)
        Me.GroupBox4.Controls.Add(Me.nUDOffset_cmd)
        Me.GroupBox4.Controls.Add(Me.lblOffsetCmd)
        Me.GroupBox4.Controls.Add(Me.cmbMode_C1)
        Me.GroupBox4.Controls.Add(Me.cmbBR_C1)
        Me.GroupBox4.Controls.Add(Me.lblMode_C1)
        Me.GroupBox4.Controls.Add(Me.lblBR)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.lblParidade)
        Me.GroupBox4.Controls.Add(Me.lblfaixaEnd)
        Me.GroupBox4.Controls.Add(Me.lblTimeout)
        Me.GroupBox4.Controls.Add(Me.nUDEndFinal_C1)
        Me.GroupBox4.Controls.Add(Me.cmbParidade_C1)
        Me.GroupBox4.Controls.Add(Me.nUDEndInit_C1)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(312, 180)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Modbus Settings - RS 485"
        '
        'nUDOffset_cmd
        '
        Me.nUDOffset_cmd.Location = New System.Drawing.Point(91, 151)
        Me.nUDOffset_cmd.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nUDOffset_cmd.Name = "nUDOffset_cmd"
        Me.nUDOffset_cmd.Size = New System.Drawing.Size(136, 20)
        Me.nUDOffset_cmd.TabIndex = 34
        Me.nUDOffset_cmd.Visible = False
        '
        'lblOffsetCmd
        '
        Me.lblOffsetCmd.BackColor = System.Drawing.SystemColors.Control
        Me.lblOffsetCmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOffsetCmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOffsetCmd.Location = New System.Drawing.Point(6, 153)
        Me.lblOffsetCmd.Name = "lblOffsetCmd"
        Me.lblOffsetCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOffsetCmd.Size = New System.Drawing.Size(66, 16)
        Me.lblOffsetCmd.TabIndex = 33
        Me.lblOffsetCmd.Text = "Offset Cmd:"
        Me.lblOffsetCmd.Visible = False
        '
        'cmbMode_C1
        '
        Me.cmbMode_C1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMode_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMode_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMode_C1.Items.AddRange(New Object() {"Gateway", "Bypass"})
        Me.cmbMode_C1.Location = New System.Drawing.Point(91, 124)
        Me.cmbMode_C1.Name = "cmbMode_C1"
        Me.cmbMode_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMode_C1.Size = New System.Drawing.Size(136, 21)
        Me.cmbMode_C1.TabIndex = 32
        Me.cmbMode_C1.Text = "cmbMode"
        Me.cmbMode_C1.Visible = False
        '
        'cmbBR_C1
        '
        Me.cmbBR_C1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBR_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBR_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBR_C1.Location = New System.Drawing.Point(91, 20)
        Me.cmbBR_C1.Name = "cmbBR_C1"
        Me.cmbBR_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBR_C1.Size = New System.Drawing.Size(136, 21)
        Me.cmbBR_C1.TabIndex = 22
        Me.cmbBR_C1.Text = "19200"
        '
        'lblMode_C1
        '
        Me.lblMode_C1.BackColor = System.Drawing.SystemColors.Control
        Me.lblMode_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode_C1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMode_C1.Location = New System.Drawing.Point(6, 128)
        Me.lblMode_C1.Name = "lblMode_C1"
        Me.lblMode_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMode_C1.Size = New System.Drawing.Size(51, 16)
        Me.lblMode_C1.TabIndex = 31
        Me.lblMode_C1.Text = "Mode:"
        '
        'lblBR
        '
        Me.lblBR.BackColor = System.Drawing.SystemColors.Control
        Me.lblBR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBR.Location = New System.Drawing.Point(6, 25)
        Me.lblBR.Name = "lblBR"
        Me.lblBR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBR.Size = New System.Drawing.Size(66, 26)
        Me.lblBR.TabIndex = 21
        Me.lblBR.Text = "Baud Rate:"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(147, 102)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(18, 18)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "to"
        '
        'lblParidade
        '
        Me.lblParidade.BackColor = System.Drawing.SystemColors.Control
        Me.lblParidade.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblParidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParidade.Location = New System.Drawing.Point(6, 52)
        Me.lblParidade.Name = "lblParidade"
        Me.lblParidade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblParidade.Size = New System.Drawing.Size(51, 16)
        Me.lblParidade.TabIndex = 23
        Me.lblParidade.Text = "Parity:"
        '
        'lblfaixaEnd
        '
        Me.lblfaixaEnd.AutoSize = True
        Me.lblfaixaEnd.Location = New System.Drawing.Point(6, 102)
        Me.lblfaixaEnd.Name = "lblfaixaEnd"
        Me.lblfaixaEnd.Size = New System.Drawing.Size(83, 13)
        Me.lblfaixaEnd.TabIndex = 29
        Me.lblfaixaEnd.Text = "Address Range:"
        '
        'lblTimeout
        '
        Me.lblTimeout.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeout.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeout.Location = New System.Drawing.Point(6, 74)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeout.Size = New System.Drawing.Size(61, 21)
        Me.lblTimeout.TabIndex = 25
        Me.lblTimeout.Text = "Time Out:"
        '
        'nUDEndFinal_C1
        '
        Me.nUDEndFinal_C1.Location = New System.Drawing.Point(177, 100)
        Me.nUDEndFinal_C1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDEndFinal_C1.Name = "nUDEndFinal_C1"
        Me.nUDEndFinal_C1.Size = New System.Drawing.Size(50, 20)
        Me.nUDEndFinal_C1.TabIndex = 28
        '
        'cmbParidade_C1
        '
        Me.cmbParidade_C1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbParidade_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbParidade_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbParidade_C1.Location = New System.Drawing.Point(91, 47)
        Me.cmbParidade_C1.Name = "cmbParidade_C1"
        Me.cmbParidade_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbParidade_C1.Size = New System.Drawing.Size(136, 21)
        Me.cmbParidade_C1.TabIndex = 24
        Me.cmbParidade_C1.Text = "cmbParidade"
        '
        'nUDEndInit_C1
        '
        Me.nUDEndInit_C1.Location = New System.Drawing.Point(91, 100)
        Me.nUDEndInit_C1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDEndInit_C1.Name = "nUDEndInit_C1"
        Me.nUDEndInit_C1.Size = New System.Drawing.Size(50, 20)
        Me.nUDEndInit_C1.TabIndex = 27
        '
        'tabCanal2
        '
        Me.tabCanal2.Controls.Add(Me.PanelControl1)
        Me.tabCanal2.Name = "tabCanal2"
        Me.tabCanal2.Size = New System.Drawing.Size(390, 198)
        Me.tabCanal2.Tag = "1"
        Me.tabCanal2.Text = "Port RS485-2"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupBox3)
        Me.PanelControl1.Location = New System.Drawing.Point(3, 5)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(384, 190)
        Me.PanelControl1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbMode_C2)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.lblMode_C2)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.cmbBR_C2)
        Me.GroupBox3.Controls.Add(Me.nUDEndFinal_C2)
        Me.GroupBox3.Controls.Add(Me.cmbParidade_C2)
        Me.GroupBox3.Controls.Add(Me.nUDEndInit_C2)
        Me.GroupBox3.Controls.Add(Me.txtTimeOut_C2)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(300, 171)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Modbus Settings - RS 485"
        '
        'cmbMode_C2
        '
        Me.cmbMode_C2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMode_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMode_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMode_C2.Items.AddRange(New Object() {"Gateway", "Bypass"})
        Me.cmbMode_C2.Location = New System.Drawing.Point(92, 119)
        Me.cmbMode_C2.Name = "cmbMode_C2"
        Me.cmbMode_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMode_C2.Size = New System.Drawing.Size(136, 21)
        Me.cmbMode_C2.TabIndex = 36
        Me.cmbMode_C2.Text = "cmbMode"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(66, 26)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Baud Rate:"
        '
        'lblMode_C2
        '
        Me.lblMode_C2.BackColor = System.Drawing.SystemColors.Control
        Me.lblMode_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode_C2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMode_C2.Location = New System.Drawing.Point(7, 123)
        Me.lblMode_C2.Name = "lblMode_C2"
        Me.lblMode_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMode_C2.Size = New System.Drawing.Size(51, 16)
        Me.lblMode_C2.TabIndex = 35
        Me.lblMode_C2.Text = "Mode:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(7, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(51, 16)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Parity:"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(148, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(18, 18)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "to"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(7, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(61, 21)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Time Out:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 97)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 13)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Address Range:"
        '
        'cmbBR_C2
        '
        Me.cmbBR_C2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBR_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBR_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBR_C2.Location = New System.Drawing.Point(92, 15)
        Me.cmbBR_C2.Name = "cmbBR_C2"
        Me.cmbBR_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBR_C2.Size = New System.Drawing.Size(136, 21)
        Me.cmbBR_C2.TabIndex = 22
        Me.cmbBR_C2.Text = "19200"
        '
        'nUDEndFinal_C2
        '
        Me.nUDEndFinal_C2.Location = New System.Drawing.Point(178, 95)
        Me.nUDEndFinal_C2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDEndFinal_C2.Name = "nUDEndFinal_C2"
        Me.nUDEndFinal_C2.Size = New System.Drawing.Size(50, 20)
        Me.nUDEndFinal_C2.TabIndex = 32
        '
        'cmbParidade_C2
        '
        Me.cmbParidade_C2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbParidade_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbParidade_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbParidade_C2.Location = New System.Drawing.Point(92, 42)
        Me.cmbParidade_C2.Name = "cmbParidade_C2"
        Me.cmbParidade_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbParidade_C2.Size = New System.Drawing.Size(136, 21)
        Me.cmbParidade_C2.TabIndex = 24
        Me.cmbParidade_C2.Text = "ComboBox3"
        '
        'nUDEndInit_C2
        '
        Me.nUDEndInit_C2.Location = New System.Drawing.Point(92, 95)
        Me.nUDEndInit_C2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDEndInit_C2.Name = "nUDEndInit_C2"
        Me.nUDEndInit_C2.Size = New System.Drawing.Size(50, 20)
        Me.nUDEndInit_C2.TabIndex = 31
        '
        'txtTimeOut_C2
        '
        Me.txtTimeOut_C2.AcceptsReturn = True
        Me.txtTimeOut_C2.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeOut_C2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeOut_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeOut_C2.Location = New System.Drawing.Point(92, 69)
        Me.txtTimeOut_C2.MaxLength = 0
        Me.txtTimeOut_C2.Name = "txtTimeOut_C2"
        Me.txtTimeOut_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimeOut_C2.Size = New System.Drawing.Size(136, 20)
        Me.txtTimeOut_C2.TabIndex = 26
        '
        'tabCanal3
        '
        Me.tabCanal3.Controls.Add(Me.PanelControl3)
        Me.tabCanal3.Name = "tabCanal3"
        Me.tabCanal3.Size = New System.Drawing.Size(390, 198)
        Me.tabCanal3.Tag = "2"
        Me.tabCanal3.Text = "Port RS485-3"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.GroupBox2)
        Me.PanelControl3.Location = New System.Drawing.Point(3, 4)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(384, 190)
        Me.PanelControl3.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbMode_C3)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.lblMode_C3)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.cmbBR_C3)
        Me.GroupBox2.Controls.Add(Me.nUDEndFinal_C3)
        Me.GroupBox2.Controls.Add(Me.cmbParidade_C3)
        Me.GroupBox2.Controls.Add(Me.nUDEndInit_C3)
        Me.GroupBox2.Controls.Add(Me.txtTimeOut_C3)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(318, 170)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Modbus Settings - RS 485"
        '
        'cmbMode_C3
        '
        Me.cmbMode_C3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMode_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMode_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMode_C3.Items.AddRange(New Object() {"Gateway", "Bypass"})
        Me.cmbMode_C3.Location = New System.Drawing.Point(91, 123)
        Me.cmbMode_C3.Name = "cmbMode_C3"
        Me.cmbMode_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMode_C3.Size = New System.Drawing.Size(136, 21)
        Me.cmbMode_C3.TabIndex = 40
        Me.cmbMode_C3.Text = "cmbMode"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(66, 26)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Baud Rate:"
        '
        'lblMode_C3
        '
        Me.lblMode_C3.BackColor = System.Drawing.SystemColors.Control
        Me.lblMode_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMode_C3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMode_C3.Location = New System.Drawing.Point(6, 127)
        Me.lblMode_C3.Name = "lblMode_C3"
        Me.lblMode_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMode_C3.Size = New System.Drawing.Size(51, 16)
        Me.lblMode_C3.TabIndex = 39
        Me.lblMode_C3.Text = "Mode:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(51, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Parity:"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(147, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(18, 18)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "to"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(61, 21)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Time Out:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 101)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 13)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "Address Range:"
        '
        'cmbBR_C3
        '
        Me.cmbBR_C3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBR_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBR_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBR_C3.Location = New System.Drawing.Point(91, 19)
        Me.cmbBR_C3.Name = "cmbBR_C3"
        Me.cmbBR_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBR_C3.Size = New System.Drawing.Size(136, 21)
        Me.cmbBR_C3.TabIndex = 22
        Me.cmbBR_C3.Text = "19200"
        '
        'nUDEndFinal_C3
        '
        Me.nUDEndFinal_C3.Location = New System.Drawing.Point(177, 99)
        Me.nUDEndFinal_C3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDEndFinal_C3.Name = "nUDEndFinal_C3"
        Me.nUDEndFinal_C3.Size = New System.Drawing.Size(50, 20)
        Me.nUDEndFinal_C3.TabIndex = 36
        '
        'cmbParidade_C3
        '
        Me.cmbParidade_C3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbParidade_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbParidade_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbParidade_C3.Location = New System.Drawing.Point(91, 46)
        Me.cmbParidade_C3.Name = "cmbParidade_C3"
        Me.cmbParidade_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbParidade_C3.Size = New System.Drawing.Size(136, 21)
        Me.cmbParidade_C3.TabIndex = 24
        Me.cmbParidade_C3.Text = "ComboBox7"
        '
        'nUDEndInit_C3
        '
        Me.nUDEndInit_C3.Location = New System.Drawing.Point(91, 99)
        Me.nUDEndInit_C3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUDEndInit_C3.Name = "nUDEndInit_C3"
        Me.nUDEndInit_C3.Size = New System.Drawing.Size(50, 20)
        Me.nUDEndInit_C3.TabIndex = 35
        '
        'txtTimeOut_C3
        '
        Me.txtTimeOut_C3.AcceptsReturn = True
        Me.txtTimeOut_C3.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeOut_C3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeOut_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeOut_C3.Location = New System.Drawing.Point(91, 73)
        Me.txtTimeOut_C3.MaxLength = 0
        Me.txtTimeOut_C3.Name = "txtTimeOut_C3"
        Me.txtTimeOut_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimeOut_C3.Size = New System.Drawing.Size(136, 20)
        Me.txtTimeOut_C3.TabIndex = 26
        '
        'tabSystem
        '
        Me.tabSystem.Controls.Add(Me.fraSystem)
        Me.tabSystem.Name = "tabSystem"
        Me.tabSystem.Size = New System.Drawing.Size(412, 235)
        Me.tabSystem.Text = "System"
        '
        'fraSystem
        '
        Me.fraSystem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraSystem.BackColor = System.Drawing.SystemColors.Control
        Me.fraSystem.Controls.Add(Me.cmdPwSerial)
        Me.fraSystem.Controls.Add(Me.txtSerialShow)
        Me.fraSystem.Controls.Add(Me.lblFirmVersionShow)
        Me.fraSystem.Controls.Add(Me.lblserial)
        Me.fraSystem.Controls.Add(Me.lblFirmVersion)
        Me.fraSystem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSystem.Location = New System.Drawing.Point(3, 3)
        Me.fraSystem.Name = "fraSystem"
        Me.fraSystem.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSystem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSystem.Size = New System.Drawing.Size(406, 229)
        Me.fraSystem.TabIndex = 28
        Me.fraSystem.TabStop = False
        Me.fraSystem.Text = "System Settings"
        '
        'txtSerialShow
        '
        Me.txtSerialShow.AcceptsReturn = True
        Me.txtSerialShow.BackColor = System.Drawing.SystemColors.Window
        Me.txtSerialShow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSerialShow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSerialShow.Location = New System.Drawing.Point(110, 30)
        Me.txtSerialShow.MaxLength = 0
        Me.txtSerialShow.Name = "txtSerialShow"
        Me.txtSerialShow.ReadOnly = True
        Me.txtSerialShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSerialShow.Size = New System.Drawing.Size(131, 20)
        Me.txtSerialShow.TabIndex = 29
        '
        'lblFirmVersionShow
        '
        Me.lblFirmVersionShow.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirmVersionShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirmVersionShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirmVersionShow.Location = New System.Drawing.Point(107, 65)
        Me.lblFirmVersionShow.Name = "lblFirmVersionShow"
        Me.lblFirmVersionShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirmVersionShow.Size = New System.Drawing.Size(136, 16)
        Me.lblFirmVersionShow.TabIndex = 32
        Me.lblFirmVersionShow.Text = "FirmVersion"
        '
        'lblserial
        '
        Me.lblserial.AutoSize = True
        Me.lblserial.BackColor = System.Drawing.SystemColors.Control
        Me.lblserial.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblserial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblserial.Location = New System.Drawing.Point(10, 33)
        Me.lblserial.Name = "lblserial"
        Me.lblserial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblserial.Size = New System.Drawing.Size(74, 13)
        Me.lblserial.TabIndex = 31
        Me.lblserial.Text = "Serial number:"
        '
        'lblFirmVersion
        '
        Me.lblFirmVersion.AutoSize = True
        Me.lblFirmVersion.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirmVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirmVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirmVersion.Location = New System.Drawing.Point(10, 65)
        Me.lblFirmVersion.Name = "lblFirmVersion"
        Me.lblFirmVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirmVersion.Size = New System.Drawing.Size(90, 13)
        Me.lblFirmVersion.TabIndex = 30
        Me.lblFirmVersion.Text = "Firmware Version:"
        '
        'cmdEnviar
        '
        Me.cmdEnviar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEnviar.Image = CType(resources.GetObject("cmdEnviar.Image"), System.Drawing.Image)
        Me.cmdEnviar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEnviar.Location = New System.Drawing.Point(235, 282)
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.Size = New System.Drawing.Size(88, 24)
        Me.cmdEnviar.TabIndex = 10
        Me.cmdEnviar.Text = "Send"
        Me.cmdEnviar.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(342, 282)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 24)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Exit"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(19, 282)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(88, 24)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        Me.cmdOk.Visible = False
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.BackColor = System.Drawing.Color.White
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(3, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(444, 326)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.TabIndex = 8
        Me.picLogo.TabStop = False
        '
        'ilTreeView
        '
        Me.ilTreeView.ImageStream = CType(resources.GetObject("ilTreeView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilTreeView.TransparentColor = System.Drawing.Color.Transparent
        Me.ilTreeView.Images.SetKeyName(0, "find.ico")
        Me.ilTreeView.Images.SetKeyName(1, "LANNETOR_LOGO3.jpg")
        '
        'tmrCmdChangePrm
        '
        Me.tmrCmdChangePrm.Interval = 2000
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
        '_stbGeral_Panel1
        '
        Me._stbGeral_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._stbGeral_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me._stbGeral_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._stbGeral_Panel1.Name = "_stbGeral_Panel1"
        Me._stbGeral_Panel1.Size = New System.Drawing.Size(4, 22)
        Me._stbGeral_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbGeral
        '
        Me.stbGeral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._stbGeral_Panel1, Me.progBar, Me.TSL_InterfaceCard, Me.TSL_Infomation})
        Me.stbGeral.Location = New System.Drawing.Point(0, 334)
        Me.stbGeral.Name = "stbGeral"
        Me.stbGeral.Size = New System.Drawing.Size(778, 22)
        Me.stbGeral.TabIndex = 3
        '
        'progBar
        '
        Me.progBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.progBar.Margin = New System.Windows.Forms.Padding(100, 3, 1, 3)
        Me.progBar.Name = "progBar"
        Me.progBar.Size = New System.Drawing.Size(90, 19)
        Me.progBar.Visible = False
        '
        'TSL_InterfaceCard
        '
        Me.TSL_InterfaceCard.Name = "TSL_InterfaceCard"
        Me.TSL_InterfaceCard.Size = New System.Drawing.Size(117, 17)
        Me.TSL_InterfaceCard.Text = "ToolStripInformation"
        '
        'TSL_Infomation
        '
        Me.TSL_Infomation.ForeColor = System.Drawing.Color.DarkRed
        Me.TSL_Infomation.Name = "TSL_Infomation"
        Me.TSL_Infomation.Size = New System.Drawing.Size(0, 17)
        '
        'txtTimeOut_C1
        '
        Me.txtTimeOut_C1.AcceptsReturn = True
        Me.txtTimeOut_C1.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeOut_C1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeOut_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeOut_C1.Location = New System.Drawing.Point(91, 74)
        Me.txtTimeOut_C1.MaxLength = 0
        Me.txtTimeOut_C1.Name = "txtTimeOut_C1"
        Me.txtTimeOut_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimeOut_C1.Size = New System.Drawing.Size(136, 20)
        Me.txtTimeOut_C1.TabIndex = 36
        '
        'frmLME200
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(778, 356)
        Me.Controls.Add(Me.stbGeral)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmLME200"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Finder LANNETOR TCP/IP Devices"
        CType(Me.SckUDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFind.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbDevice.ResumeLayout(False)
        CType(Me.tabGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGeneral.ResumeLayout(False)
        Me.tabNetwork.ResumeLayout(False)
        Me.fraNetwork.ResumeLayout(False)
        Me.fraNetwork.PerformLayout()
        Me.tabGenModbus.ResumeLayout(False)
        CType(Me.tabModbus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabModbus.ResumeLayout(False)
        Me.tabCanal4.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nUDEndFinal_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDEndInit_C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCanal1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nUDOffset_cmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDEndFinal_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDEndInit_C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCanal2.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nUDEndFinal_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDEndInit_C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCanal3.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nUDEndFinal_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDEndInit_C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSystem.ResumeLayout(False)
        Me.fraSystem.ResumeLayout(False)
        Me.fraSystem.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stbGeral.ResumeLayout(False)
        Me.stbGeral.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
