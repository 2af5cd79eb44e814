Partial Class frmDL200_Comm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDL200_Comm))
        Dim VbStopLightSRegra4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim BulbSRegra4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim VbStopLightSRegra3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim BulbSRegra3 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim VbStopLightSRegra2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim BulbSRegra2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim VbStopLightSRegra1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim BulbSRegra1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Me.fraNetwork = New System.Windows.Forms.GroupBox
        Me.cmdTesteConexao = New System.Windows.Forms.Button
        Me.txtMask = New System.Windows.Forms.TextBox
        Me.cmdComSettApply = New System.Windows.Forms.Button
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me.lblMask = New System.Windows.Forms.Label
        Me.lblIP = New System.Windows.Forms.Label
        Me.cmdOk = New System.Windows.Forms.Button
        Me.tabComm = New System.Windows.Forms.TabControl
        Me.tabSetting = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtIPAtual = New System.Windows.Forms.TextBox
        Me.tabDownUpl = New System.Windows.Forms.TabPage
        Me.lblMsgDwlRegras = New System.Windows.Forms.Label
        Me.progBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.picUplRegra4_Err = New System.Windows.Forms.PictureBox
        Me.picUplRegra3_Err = New System.Windows.Forms.PictureBox
        Me.picUplRegra2_Err = New System.Windows.Forms.PictureBox
        Me.picUplRegra1_Err = New System.Windows.Forms.PictureBox
        Me.picUplRegra4_OK = New System.Windows.Forms.PictureBox
        Me.picUplRegra3_OK = New System.Windows.Forms.PictureBox
        Me.picUplRegra2_OK = New System.Windows.Forms.PictureBox
        Me.picUplRegra1_OK = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdUploadRegras = New System.Windows.Forms.Button
        Me.gbDownload = New System.Windows.Forms.GroupBox
        Me.picDwlRegra4_Err = New System.Windows.Forms.PictureBox
        Me.picDwlRegra3_Err = New System.Windows.Forms.PictureBox
        Me.picDwlRegra2_Err = New System.Windows.Forms.PictureBox
        Me.picDwlRegra1_Err = New System.Windows.Forms.PictureBox
        Me.picDwlRegra4_OK = New System.Windows.Forms.PictureBox
        Me.picDwlRegra3_OK = New System.Windows.Forms.PictureBox
        Me.picDwlRegra2_OK = New System.Windows.Forms.PictureBox
        Me.picDwlRegra1_OK = New System.Windows.Forms.PictureBox
        Me.chkRegra4 = New System.Windows.Forms.CheckBox
        Me.chkRegra3 = New System.Windows.Forms.CheckBox
        Me.chkRegra2 = New System.Windows.Forms.CheckBox
        Me.chkRegra1 = New System.Windows.Forms.CheckBox
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.tabIniPararAqui = New System.Windows.Forms.TabPage
        Me.gdbStatusLogR4 = New System.Windows.Forms.GroupBox
        Me.cmdAquiR4Parar = New System.Windows.Forms.Button
        Me.lblStatusRegra4 = New System.Windows.Forms.Label
        Me.cmdAquiR4Iniciar = New System.Windows.Forms.Button
        Me.gbStatusR4 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gdbStatusLogR3 = New System.Windows.Forms.GroupBox
        Me.cmdAquiR3Parar = New System.Windows.Forms.Button
        Me.lblStatusRegra3 = New System.Windows.Forms.Label
        Me.cmdAquiR3Iniciar = New System.Windows.Forms.Button
        Me.gbStatusR3 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gdbStatusLogR2 = New System.Windows.Forms.GroupBox
        Me.lblStatusRegra2 = New System.Windows.Forms.Label
        Me.cmdAquiR2Parar = New System.Windows.Forms.Button
        Me.gbStatusR2 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmdAquiR2Iniciar = New System.Windows.Forms.Button
        Me.gdbStatusLogR1 = New System.Windows.Forms.GroupBox
        Me.cmdAquiR1Parar = New System.Windows.Forms.Button
        Me.cmdAquiR1Iniciar = New System.Windows.Forms.Button
        Me.lblStatusRegra1 = New System.Windows.Forms.Label
        Me.gbStatusR1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.tabCommandos = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmdFormatarMem = New System.Windows.Forms.Button
        Me.lblStatusFormat = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmdLerVoltBat = New System.Windows.Forms.Button
        Me.lblVoltsBat = New System.Windows.Forms.Label
        Me.tabRelogio = New System.Windows.Forms.TabPage
        Me.gbR1Data = New System.Windows.Forms.GroupBox
        Me.cmdEnviarRelogio = New System.Windows.Forms.Button
        Me.cmdRelogioPC = New System.Windows.Forms.Button
        Me.dtpTimeRelogioPC = New System.Windows.Forms.DateTimePicker
        Me.dtpDataRelogioPC = New System.Windows.Forms.DateTimePicker
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmdLerDataHora = New System.Windows.Forms.Button
        Me.lblDataHora = New System.Windows.Forms.Label
        Me.tabExpMemoria = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtArquivoSelecionado = New System.Windows.Forms.TextBox
        Me.cmbAbrir = New System.Windows.Forms.Button
        Me.txtFileOpened = New System.Windows.Forms.TextBox
        Me.cmdExplorarMem = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.tmrProgress = New System.Windows.Forms.Timer(Me.components)
        Me.SckUDP = New AxMSWinsockLib.AxWinsock
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuDL200_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuBaixarFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuBaixarTodos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAbrirArqNotePad = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem
        Me.bgwThread_Comm_Baixar_DL200 = New System.ComponentModel.BackgroundWorker
        Me.fraNetwork.SuspendLayout()
        Me.tabComm.SuspendLayout()
        Me.tabSetting.SuspendLayout()
        Me.tabDownUpl.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picUplRegra4_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra3_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra2_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra1_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra4_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra3_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra2_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra1_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDownload.SuspendLayout()
        CType(Me.picDwlRegra4_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra3_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra2_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra1_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra4_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra3_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra2_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra1_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabIniPararAqui.SuspendLayout()
        Me.gdbStatusLogR4.SuspendLayout()
        Me.gbStatusR4.SuspendLayout()
        CType(Me.VbWidgetSRegra4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusLogR3.SuspendLayout()
        Me.gbStatusR3.SuspendLayout()
        CType(Me.VbWidgetSRegra3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusLogR2.SuspendLayout()
        Me.gbStatusR2.SuspendLayout()
        CType(Me.VbWidgetSRegra2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusLogR1.SuspendLayout()
        Me.gbStatusR1.SuspendLayout()
        CType(Me.VbWidgetSRegra1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommandos.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabRelogio.SuspendLayout()
        Me.gbR1Data.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tabExpMemoria.SuspendLayout()
        CType(Me.SckUDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuDL200_Animation.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraNetwork
        '
        Me.fraNetwork.BackColor = System.Drawing.Color.Transparent
        Me.fraNetwork.Controls.Add(Me.cmdTesteConexao)
        Me.fraNetwork.Controls.Add(Me.txtMask)
        Me.fraNetwork.Controls.Add(Me.cmdComSettApply)
        Me.fraNetwork.Controls.Add(Me.txtIPAddress)
        Me.fraNetwork.Controls.Add(Me.lblMask)
        Me.fraNetwork.Controls.Add(Me.lblIP)
        Me.fraNetwork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNetwork.Location = New System.Drawing.Point(16, 18)
        Me.fraNetwork.Name = "fraNetwork"
        Me.fraNetwork.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNetwork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNetwork.Size = New System.Drawing.Size(321, 180)
        Me.fraNetwork.TabIndex = 10
        Me.fraNetwork.TabStop = False
        Me.fraNetwork.Text = "Network Settings"
        '
        'cmdTesteConexao
        '
        Me.cmdTesteConexao.Location = New System.Drawing.Point(125, 135)
        Me.cmdTesteConexao.Name = "cmdTesteConexao"
        Me.cmdTesteConexao.Size = New System.Drawing.Size(106, 25)
        Me.cmdTesteConexao.TabIndex = 19
        Me.cmdTesteConexao.Text = "Teste Conexão"
        Me.cmdTesteConexao.UseVisualStyleBackColor = True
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
        Me.txtMask.Size = New System.Drawing.Size(106, 20)
        Me.txtMask.TabIndex = 18
        '
        'cmdComSettApply
        '
        Me.cmdComSettApply.Location = New System.Drawing.Point(246, 52)
        Me.cmdComSettApply.Name = "cmdComSettApply"
        Me.cmdComSettApply.Size = New System.Drawing.Size(57, 25)
        Me.cmdComSettApply.TabIndex = 13
        Me.cmdComSettApply.Text = "Aplicar"
        Me.cmdComSettApply.UseVisualStyleBackColor = True
        '
        'txtIPAddress
        '
        Me.txtIPAddress.AcceptsReturn = True
        Me.txtIPAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtIPAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIPAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIPAddress.Location = New System.Drawing.Point(125, 55)
        Me.txtIPAddress.MaxLength = 0
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIPAddress.Size = New System.Drawing.Size(106, 20)
        Me.txtIPAddress.TabIndex = 16
        '
        'lblMask
        '
        Me.lblMask.BackColor = System.Drawing.Color.Transparent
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
        Me.lblIP.BackColor = System.Drawing.Color.Transparent
        Me.lblIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIP.Location = New System.Drawing.Point(20, 60)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIP.Size = New System.Drawing.Size(86, 21)
        Me.lblIP.TabIndex = 15
        Me.lblIP.Text = "IP Address:"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(433, 370)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(90, 25)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'tabComm
        '
        Me.tabComm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabComm.Controls.Add(Me.tabSetting)
        Me.tabComm.Controls.Add(Me.tabDownUpl)
        Me.tabComm.Controls.Add(Me.tabIniPararAqui)
        Me.tabComm.Controls.Add(Me.tabCommandos)
        Me.tabComm.Controls.Add(Me.tabRelogio)
        Me.tabComm.Controls.Add(Me.tabExpMemoria)
        Me.tabComm.Location = New System.Drawing.Point(12, 12)
        Me.tabComm.Name = "tabComm"
        Me.tabComm.SelectedIndex = 0
        Me.tabComm.Size = New System.Drawing.Size(515, 352)
        Me.tabComm.TabIndex = 12
        '
        'tabSetting
        '
        Me.tabSetting.Controls.Add(Me.Label6)
        Me.tabSetting.Controls.Add(Me.txtIPAtual)
        Me.tabSetting.Controls.Add(Me.fraNetwork)
        Me.tabSetting.Location = New System.Drawing.Point(4, 22)
        Me.tabSetting.Name = "tabSetting"
        Me.tabSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSetting.Size = New System.Drawing.Size(507, 326)
        Me.tabSetting.TabIndex = 0
        Me.tabSetting.Text = "Comm Settings"
        Me.tabSetting.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 294)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "IP Atual:"
        '
        'txtIPAtual
        '
        Me.txtIPAtual.Location = New System.Drawing.Point(69, 291)
        Me.txtIPAtual.Name = "txtIPAtual"
        Me.txtIPAtual.ReadOnly = True
        Me.txtIPAtual.Size = New System.Drawing.Size(130, 20)
        Me.txtIPAtual.TabIndex = 20
        '
        'tabDownUpl
        '
        Me.tabDownUpl.Controls.Add(Me.lblMsgDwlRegras)
        Me.tabDownUpl.Controls.Add(Me.progBar)
        Me.tabDownUpl.Controls.Add(Me.GroupBox1)
        Me.tabDownUpl.Controls.Add(Me.gbDownload)
        Me.tabDownUpl.Location = New System.Drawing.Point(4, 22)
        Me.tabDownUpl.Name = "tabDownUpl"
        Me.tabDownUpl.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDownUpl.Size = New System.Drawing.Size(507, 326)
        Me.tabDownUpl.TabIndex = 1
        Me.tabDownUpl.Text = "Download/Upload"
        Me.tabDownUpl.UseVisualStyleBackColor = True
        '
        'lblMsgDwlRegras
        '
        Me.lblMsgDwlRegras.Location = New System.Drawing.Point(20, 282)
        Me.lblMsgDwlRegras.Name = "lblMsgDwlRegras"
        Me.lblMsgDwlRegras.Size = New System.Drawing.Size(337, 26)
        Me.lblMsgDwlRegras.TabIndex = 17
        Me.lblMsgDwlRegras.Text = "Mensagem"
        Me.lblMsgDwlRegras.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'progBar
        '
        Me.progBar.Location = New System.Drawing.Point(17, 248)
        Me.progBar.Name = "progBar"
        Me.progBar.Size = New System.Drawing.Size(341, 23)
        Me.progBar.TabIndex = 16
        Me.progBar.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.picUplRegra4_Err)
        Me.GroupBox1.Controls.Add(Me.picUplRegra3_Err)
        Me.GroupBox1.Controls.Add(Me.picUplRegra2_Err)
        Me.GroupBox1.Controls.Add(Me.picUplRegra1_Err)
        Me.GroupBox1.Controls.Add(Me.picUplRegra4_OK)
        Me.GroupBox1.Controls.Add(Me.picUplRegra3_OK)
        Me.GroupBox1.Controls.Add(Me.picUplRegra2_OK)
        Me.GroupBox1.Controls.Add(Me.picUplRegra1_OK)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmdUploadRegras)
        Me.GroupBox1.Location = New System.Drawing.Point(205, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(153, 205)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Upload Regras"
        '
        'picUplRegra4_Err
        '
        Me.picUplRegra4_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra4_Err.Image = CType(resources.GetObject("picUplRegra4_Err.Image"), System.Drawing.Image)
        Me.picUplRegra4_Err.Location = New System.Drawing.Point(78, 125)
        Me.picUplRegra4_Err.Name = "picUplRegra4_Err"
        Me.picUplRegra4_Err.Size = New System.Drawing.Size(23, 21)
        Me.picUplRegra4_Err.TabIndex = 33
        Me.picUplRegra4_Err.TabStop = False
        '
        'picUplRegra3_Err
        '
        Me.picUplRegra3_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra3_Err.Image = CType(resources.GetObject("picUplRegra3_Err.Image"), System.Drawing.Image)
        Me.picUplRegra3_Err.Location = New System.Drawing.Point(78, 94)
        Me.picUplRegra3_Err.Name = "picUplRegra3_Err"
        Me.picUplRegra3_Err.Size = New System.Drawing.Size(23, 21)
        Me.picUplRegra3_Err.TabIndex = 32
        Me.picUplRegra3_Err.TabStop = False
        '
        'picUplRegra2_Err
        '
        Me.picUplRegra2_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra2_Err.Image = CType(resources.GetObject("picUplRegra2_Err.Image"), System.Drawing.Image)
        Me.picUplRegra2_Err.Location = New System.Drawing.Point(78, 61)
        Me.picUplRegra2_Err.Name = "picUplRegra2_Err"
        Me.picUplRegra2_Err.Size = New System.Drawing.Size(23, 21)
        Me.picUplRegra2_Err.TabIndex = 31
        Me.picUplRegra2_Err.TabStop = False
        '
        'picUplRegra1_Err
        '
        Me.picUplRegra1_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra1_Err.Image = CType(resources.GetObject("picUplRegra1_Err.Image"), System.Drawing.Image)
        Me.picUplRegra1_Err.Location = New System.Drawing.Point(78, 28)
        Me.picUplRegra1_Err.Name = "picUplRegra1_Err"
        Me.picUplRegra1_Err.Size = New System.Drawing.Size(23, 21)
        Me.picUplRegra1_Err.TabIndex = 30
        Me.picUplRegra1_Err.TabStop = False
        '
        'picUplRegra4_OK
        '
        Me.picUplRegra4_OK.Image = CType(resources.GetObject("picUplRegra4_OK.Image"), System.Drawing.Image)
        Me.picUplRegra4_OK.Location = New System.Drawing.Point(78, 125)
        Me.picUplRegra4_OK.Name = "picUplRegra4_OK"
        Me.picUplRegra4_OK.Size = New System.Drawing.Size(23, 21)
        Me.picUplRegra4_OK.TabIndex = 29
        Me.picUplRegra4_OK.TabStop = False
        '
        'picUplRegra3_OK
        '
        Me.picUplRegra3_OK.Image = CType(resources.GetObject("picUplRegra3_OK.Image"), System.Drawing.Image)
        Me.picUplRegra3_OK.Location = New System.Drawing.Point(78, 94)
        Me.picUplRegra3_OK.Name = "picUplRegra3_OK"
        Me.picUplRegra3_OK.Size = New System.Drawing.Size(23, 21)
        Me.picUplRegra3_OK.TabIndex = 28
        Me.picUplRegra3_OK.TabStop = False
        '
        'picUplRegra2_OK
        '
        Me.picUplRegra2_OK.Image = CType(resources.GetObject("picUplRegra2_OK.Image"), System.Drawing.Image)
        Me.picUplRegra2_OK.Location = New System.Drawing.Point(78, 61)
        Me.picUplRegra2_OK.Name = "picUplRegra2_OK"
        Me.picUplRegra2_OK.Size = New System.Drawing.Size(23, 21)
        Me.picUplRegra2_OK.TabIndex = 27
        Me.picUplRegra2_OK.TabStop = False
        '
        'picUplRegra1_OK
        '
        Me.picUplRegra1_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra1_OK.Image = CType(resources.GetObject("picUplRegra1_OK.Image"), System.Drawing.Image)
        Me.picUplRegra1_OK.Location = New System.Drawing.Point(78, 28)
        Me.picUplRegra1_OK.Name = "picUplRegra1_OK"
        Me.picUplRegra1_OK.Size = New System.Drawing.Size(23, 21)
        Me.picUplRegra1_OK.TabIndex = 26
        Me.picUplRegra1_OK.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Regra 4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Regra 3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Regra 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Regra 1"
        '
        'cmdUploadRegras
        '
        Me.cmdUploadRegras.Location = New System.Drawing.Point(29, 162)
        Me.cmdUploadRegras.Name = "cmdUploadRegras"
        Me.cmdUploadRegras.Size = New System.Drawing.Size(90, 25)
        Me.cmdUploadRegras.TabIndex = 13
        Me.cmdUploadRegras.Text = "Upload"
        Me.cmdUploadRegras.UseVisualStyleBackColor = True
        '
        'gbDownload
        '
        Me.gbDownload.Controls.Add(Me.picDwlRegra4_Err)
        Me.gbDownload.Controls.Add(Me.picDwlRegra3_Err)
        Me.gbDownload.Controls.Add(Me.picDwlRegra2_Err)
        Me.gbDownload.Controls.Add(Me.picDwlRegra1_Err)
        Me.gbDownload.Controls.Add(Me.picDwlRegra4_OK)
        Me.gbDownload.Controls.Add(Me.picDwlRegra3_OK)
        Me.gbDownload.Controls.Add(Me.picDwlRegra2_OK)
        Me.gbDownload.Controls.Add(Me.picDwlRegra1_OK)
        Me.gbDownload.Controls.Add(Me.chkRegra4)
        Me.gbDownload.Controls.Add(Me.chkRegra3)
        Me.gbDownload.Controls.Add(Me.chkRegra2)
        Me.gbDownload.Controls.Add(Me.chkRegra1)
        Me.gbDownload.Controls.Add(Me.cmdDownload)
        Me.gbDownload.Location = New System.Drawing.Point(17, 21)
        Me.gbDownload.Name = "gbDownload"
        Me.gbDownload.Size = New System.Drawing.Size(171, 205)
        Me.gbDownload.TabIndex = 14
        Me.gbDownload.TabStop = False
        Me.gbDownload.Text = "Download Regras"
        '
        'picDwlRegra4_Err
        '
        Me.picDwlRegra4_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra4_Err.Image = CType(resources.GetObject("picDwlRegra4_Err.Image"), System.Drawing.Image)
        Me.picDwlRegra4_Err.Location = New System.Drawing.Point(114, 125)
        Me.picDwlRegra4_Err.Name = "picDwlRegra4_Err"
        Me.picDwlRegra4_Err.Size = New System.Drawing.Size(23, 21)
        Me.picDwlRegra4_Err.TabIndex = 25
        Me.picDwlRegra4_Err.TabStop = False
        '
        'picDwlRegra3_Err
        '
        Me.picDwlRegra3_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra3_Err.Image = CType(resources.GetObject("picDwlRegra3_Err.Image"), System.Drawing.Image)
        Me.picDwlRegra3_Err.Location = New System.Drawing.Point(114, 94)
        Me.picDwlRegra3_Err.Name = "picDwlRegra3_Err"
        Me.picDwlRegra3_Err.Size = New System.Drawing.Size(23, 21)
        Me.picDwlRegra3_Err.TabIndex = 24
        Me.picDwlRegra3_Err.TabStop = False
        '
        'picDwlRegra2_Err
        '
        Me.picDwlRegra2_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra2_Err.Image = CType(resources.GetObject("picDwlRegra2_Err.Image"), System.Drawing.Image)
        Me.picDwlRegra2_Err.Location = New System.Drawing.Point(114, 61)
        Me.picDwlRegra2_Err.Name = "picDwlRegra2_Err"
        Me.picDwlRegra2_Err.Size = New System.Drawing.Size(23, 21)
        Me.picDwlRegra2_Err.TabIndex = 23
        Me.picDwlRegra2_Err.TabStop = False
        '
        'picDwlRegra1_Err
        '
        Me.picDwlRegra1_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra1_Err.Image = CType(resources.GetObject("picDwlRegra1_Err.Image"), System.Drawing.Image)
        Me.picDwlRegra1_Err.Location = New System.Drawing.Point(114, 28)
        Me.picDwlRegra1_Err.Name = "picDwlRegra1_Err"
        Me.picDwlRegra1_Err.Size = New System.Drawing.Size(23, 21)
        Me.picDwlRegra1_Err.TabIndex = 22
        Me.picDwlRegra1_Err.TabStop = False
        '
        'picDwlRegra4_OK
        '
        Me.picDwlRegra4_OK.Image = CType(resources.GetObject("picDwlRegra4_OK.Image"), System.Drawing.Image)
        Me.picDwlRegra4_OK.Location = New System.Drawing.Point(114, 125)
        Me.picDwlRegra4_OK.Name = "picDwlRegra4_OK"
        Me.picDwlRegra4_OK.Size = New System.Drawing.Size(23, 21)
        Me.picDwlRegra4_OK.TabIndex = 21
        Me.picDwlRegra4_OK.TabStop = False
        '
        'picDwlRegra3_OK
        '
        Me.picDwlRegra3_OK.Image = CType(resources.GetObject("picDwlRegra3_OK.Image"), System.Drawing.Image)
        Me.picDwlRegra3_OK.Location = New System.Drawing.Point(114, 94)
        Me.picDwlRegra3_OK.Name = "picDwlRegra3_OK"
        Me.picDwlRegra3_OK.Size = New System.Drawing.Size(23, 21)
        Me.picDwlRegra3_OK.TabIndex = 20
        Me.picDwlRegra3_OK.TabStop = False
        '
        'picDwlRegra2_OK
        '
        Me.picDwlRegra2_OK.Image = CType(resources.GetObject("picDwlRegra2_OK.Image"), System.Drawing.Image)
        Me.picDwlRegra2_OK.Location = New System.Drawing.Point(114, 61)
        Me.picDwlRegra2_OK.Name = "picDwlRegra2_OK"
        Me.picDwlRegra2_OK.Size = New System.Drawing.Size(23, 21)
        Me.picDwlRegra2_OK.TabIndex = 19
        Me.picDwlRegra2_OK.TabStop = False
        '
        'picDwlRegra1_OK
        '
        Me.picDwlRegra1_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra1_OK.Image = CType(resources.GetObject("picDwlRegra1_OK.Image"), System.Drawing.Image)
        Me.picDwlRegra1_OK.Location = New System.Drawing.Point(114, 28)
        Me.picDwlRegra1_OK.Name = "picDwlRegra1_OK"
        Me.picDwlRegra1_OK.Size = New System.Drawing.Size(23, 21)
        Me.picDwlRegra1_OK.TabIndex = 18
        Me.picDwlRegra1_OK.TabStop = False
        '
        'chkRegra4
        '
        Me.chkRegra4.AutoSize = True
        Me.chkRegra4.Checked = True
        Me.chkRegra4.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkRegra4.Enabled = False
        Me.chkRegra4.Location = New System.Drawing.Point(35, 129)
        Me.chkRegra4.Name = "chkRegra4"
        Me.chkRegra4.Size = New System.Drawing.Size(64, 17)
        Me.chkRegra4.TabIndex = 17
        Me.chkRegra4.Text = "Regra 4"
        Me.chkRegra4.UseVisualStyleBackColor = True
        '
        'chkRegra3
        '
        Me.chkRegra3.AutoSize = True
        Me.chkRegra3.Checked = True
        Me.chkRegra3.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkRegra3.Enabled = False
        Me.chkRegra3.Location = New System.Drawing.Point(35, 94)
        Me.chkRegra3.Name = "chkRegra3"
        Me.chkRegra3.Size = New System.Drawing.Size(64, 17)
        Me.chkRegra3.TabIndex = 16
        Me.chkRegra3.Text = "Regra 3"
        Me.chkRegra3.UseVisualStyleBackColor = True
        '
        'chkRegra2
        '
        Me.chkRegra2.AutoSize = True
        Me.chkRegra2.Checked = True
        Me.chkRegra2.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkRegra2.Enabled = False
        Me.chkRegra2.Location = New System.Drawing.Point(35, 61)
        Me.chkRegra2.Name = "chkRegra2"
        Me.chkRegra2.Size = New System.Drawing.Size(64, 17)
        Me.chkRegra2.TabIndex = 15
        Me.chkRegra2.Text = "Regra 2"
        Me.chkRegra2.UseVisualStyleBackColor = True
        '
        'chkRegra1
        '
        Me.chkRegra1.AutoSize = True
        Me.chkRegra1.Checked = True
        Me.chkRegra1.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkRegra1.Enabled = False
        Me.chkRegra1.Location = New System.Drawing.Point(35, 28)
        Me.chkRegra1.Name = "chkRegra1"
        Me.chkRegra1.Size = New System.Drawing.Size(64, 17)
        Me.chkRegra1.TabIndex = 14
        Me.chkRegra1.Text = "Regra 1"
        Me.chkRegra1.UseVisualStyleBackColor = False
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(35, 162)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(90, 25)
        Me.cmdDownload.TabIndex = 13
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'tabIniPararAqui
        '
        Me.tabIniPararAqui.Controls.Add(Me.gdbStatusLogR4)
        Me.tabIniPararAqui.Controls.Add(Me.gdbStatusLogR3)
        Me.tabIniPararAqui.Controls.Add(Me.gdbStatusLogR2)
        Me.tabIniPararAqui.Controls.Add(Me.gdbStatusLogR1)
        Me.tabIniPararAqui.Location = New System.Drawing.Point(4, 22)
        Me.tabIniPararAqui.Name = "tabIniPararAqui"
        Me.tabIniPararAqui.Size = New System.Drawing.Size(507, 326)
        Me.tabIniPararAqui.TabIndex = 2
        Me.tabIniPararAqui.Text = "Iniciar/Parar Aquisição"
        Me.tabIniPararAqui.UseVisualStyleBackColor = True
        '
        'gdbStatusLogR4
        '
        Me.gdbStatusLogR4.Controls.Add(Me.cmdAquiR4Parar)
        Me.gdbStatusLogR4.Controls.Add(Me.lblStatusRegra4)
        Me.gdbStatusLogR4.Controls.Add(Me.cmdAquiR4Iniciar)
        Me.gdbStatusLogR4.Controls.Add(Me.gbStatusR4)
        Me.gdbStatusLogR4.Location = New System.Drawing.Point(208, 153)
        Me.gdbStatusLogR4.Name = "gdbStatusLogR4"
        Me.gdbStatusLogR4.Size = New System.Drawing.Size(176, 134)
        Me.gdbStatusLogR4.TabIndex = 36
        Me.gdbStatusLogR4.TabStop = False
        Me.gdbStatusLogR4.Text = "Status Log Regra 4"
        '
        'cmdAquiR4Parar
        '
        Me.cmdAquiR4Parar.Location = New System.Drawing.Point(90, 72)
        Me.cmdAquiR4Parar.Name = "cmdAquiR4Parar"
        Me.cmdAquiR4Parar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR4Parar.TabIndex = 19
        Me.cmdAquiR4Parar.Text = "Parar"
        Me.cmdAquiR4Parar.UseVisualStyleBackColor = True
        '
        'lblStatusRegra4
        '
        Me.lblStatusRegra4.AutoSize = True
        Me.lblStatusRegra4.Location = New System.Drawing.Point(18, 106)
        Me.lblStatusRegra4.Name = "lblStatusRegra4"
        Me.lblStatusRegra4.Size = New System.Drawing.Size(39, 13)
        Me.lblStatusRegra4.TabIndex = 7
        Me.lblStatusRegra4.Text = "Label2"
        Me.lblStatusRegra4.Visible = False
        '
        'cmdAquiR4Iniciar
        '
        Me.cmdAquiR4Iniciar.Location = New System.Drawing.Point(90, 41)
        Me.cmdAquiR4Iniciar.Name = "cmdAquiR4Iniciar"
        Me.cmdAquiR4Iniciar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR4Iniciar.TabIndex = 18
        Me.cmdAquiR4Iniciar.Text = "Iniciar"
        Me.cmdAquiR4Iniciar.UseVisualStyleBackColor = True
        '
        'gbStatusR4
        '
        Me.gbStatusR4.Controls.Add(Me.VbWidgetSRegra4)
        Me.gbStatusR4.Location = New System.Drawing.Point(14, 35)
        Me.gbStatusR4.Name = "gbStatusR4"
        Me.gbStatusR4.Size = New System.Drawing.Size(60, 62)
        Me.gbStatusR4.TabIndex = 5
        Me.gbStatusR4.TabStop = False
        '
        'VbWidgetSRegra4
        '
        Me.VbWidgetSRegra4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSRegra4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSRegra4.EnableCopyButton = False
        Me.VbWidgetSRegra4.Enabled = False
        Me.VbWidgetSRegra4.EnableDesignTimeDragResize = False
        Me.VbWidgetSRegra4.EnablePrintButton = False
        Me.VbWidgetSRegra4.EnableSaveButton = False
        Me.VbWidgetSRegra4.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetSRegra4.LockWidgetObjects = True
        Me.VbWidgetSRegra4.Name = "VbWidgetSRegra4"
        Me.VbWidgetSRegra4.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSRegra4.TabIndex = 2
        Me.VbWidgetSRegra4.Widget.Background.Transparency = CType(100, Byte)
        VbStopLightSRegra4.Background.Color = System.Drawing.Color.Transparent
        VbStopLightSRegra4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        VbStopLightSRegra4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        VbStopLightSRegra4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        VbStopLightSRegra4.Background.Transparency = CType(100, Byte)
        BulbSRegra4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientStart
        BulbSRegra4.ActiveFill.Color = System.Drawing.Color.Red
        BulbSRegra4.ActiveFill.GradientEndColor = System.Drawing.Color.LimeGreen
        BulbSRegra4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.FromLeft
        BulbSRegra4.BulbName = "Stop"
        BulbSRegra4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientStart
        BulbSRegra4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        BulbSRegra4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        BulbSRegra4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.FromLeft
        VbStopLightSRegra4.BulbList.Add(BulbSRegra4)
        VbStopLightSRegra4.DeviceName = "StopLight "
        VbStopLightSRegra4.Location = New System.Drawing.Point(-18, -18)
        VbStopLightSRegra4.MarginBottom = 20
        VbStopLightSRegra4.MarginLeft = 20
        VbStopLightSRegra4.MarginRight = 20
        VbStopLightSRegra4.MarginTop = 20
        VbStopLightSRegra4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra4.Widget.DeviceList.Add(VbStopLightSRegra4)
        Me.VbWidgetSRegra4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gdbStatusLogR3
        '
        Me.gdbStatusLogR3.Controls.Add(Me.cmdAquiR3Parar)
        Me.gdbStatusLogR3.Controls.Add(Me.lblStatusRegra3)
        Me.gdbStatusLogR3.Controls.Add(Me.cmdAquiR3Iniciar)
        Me.gdbStatusLogR3.Controls.Add(Me.gbStatusR3)
        Me.gdbStatusLogR3.Location = New System.Drawing.Point(12, 153)
        Me.gdbStatusLogR3.Name = "gdbStatusLogR3"
        Me.gdbStatusLogR3.Size = New System.Drawing.Size(190, 134)
        Me.gdbStatusLogR3.TabIndex = 35
        Me.gdbStatusLogR3.TabStop = False
        Me.gdbStatusLogR3.Text = "Status Log Regra 3"
        '
        'cmdAquiR3Parar
        '
        Me.cmdAquiR3Parar.Location = New System.Drawing.Point(108, 72)
        Me.cmdAquiR3Parar.Name = "cmdAquiR3Parar"
        Me.cmdAquiR3Parar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR3Parar.TabIndex = 21
        Me.cmdAquiR3Parar.Text = "Parar"
        Me.cmdAquiR3Parar.UseVisualStyleBackColor = True
        '
        'lblStatusRegra3
        '
        Me.lblStatusRegra3.AutoSize = True
        Me.lblStatusRegra3.Location = New System.Drawing.Point(18, 106)
        Me.lblStatusRegra3.Name = "lblStatusRegra3"
        Me.lblStatusRegra3.Size = New System.Drawing.Size(39, 13)
        Me.lblStatusRegra3.TabIndex = 7
        Me.lblStatusRegra3.Text = "Label1"
        Me.lblStatusRegra3.Visible = False
        '
        'cmdAquiR3Iniciar
        '
        Me.cmdAquiR3Iniciar.Location = New System.Drawing.Point(108, 41)
        Me.cmdAquiR3Iniciar.Name = "cmdAquiR3Iniciar"
        Me.cmdAquiR3Iniciar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR3Iniciar.TabIndex = 20
        Me.cmdAquiR3Iniciar.Text = "Iniciar"
        Me.cmdAquiR3Iniciar.UseVisualStyleBackColor = True
        '
        'gbStatusR3
        '
        Me.gbStatusR3.Controls.Add(Me.VbWidgetSRegra3)
        Me.gbStatusR3.Location = New System.Drawing.Point(15, 35)
        Me.gbStatusR3.Name = "gbStatusR3"
        Me.gbStatusR3.Size = New System.Drawing.Size(60, 62)
        Me.gbStatusR3.TabIndex = 5
        Me.gbStatusR3.TabStop = False
        '
        'VbWidgetSRegra3
        '
        Me.VbWidgetSRegra3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSRegra3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSRegra3.EnableCopyButton = False
        Me.VbWidgetSRegra3.Enabled = False
        Me.VbWidgetSRegra3.EnableDesignTimeDragResize = False
        Me.VbWidgetSRegra3.EnablePrintButton = False
        Me.VbWidgetSRegra3.EnableSaveButton = False
        Me.VbWidgetSRegra3.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetSRegra3.LockWidgetObjects = True
        Me.VbWidgetSRegra3.Name = "VbWidgetSRegra3"
        Me.VbWidgetSRegra3.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSRegra3.TabIndex = 2
        Me.VbWidgetSRegra3.Widget.Background.Transparency = CType(100, Byte)
        VbStopLightSRegra3.Background.Color = System.Drawing.Color.Transparent
        VbStopLightSRegra3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        VbStopLightSRegra3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        VbStopLightSRegra3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        VbStopLightSRegra3.Background.Transparency = CType(100, Byte)
        BulbSRegra3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientStart
        BulbSRegra3.ActiveFill.Color = System.Drawing.Color.Red
        BulbSRegra3.ActiveFill.GradientEndColor = System.Drawing.Color.LimeGreen
        BulbSRegra3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.FromLeft
        BulbSRegra3.BulbName = "Stop"
        BulbSRegra3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientStart
        BulbSRegra3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        BulbSRegra3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        BulbSRegra3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.FromLeft
        VbStopLightSRegra3.BulbList.Add(BulbSRegra3)
        VbStopLightSRegra3.DeviceName = "StopLight "
        VbStopLightSRegra3.Location = New System.Drawing.Point(-18, -18)
        VbStopLightSRegra3.MarginBottom = 20
        VbStopLightSRegra3.MarginLeft = 20
        VbStopLightSRegra3.MarginRight = 20
        VbStopLightSRegra3.MarginTop = 20
        VbStopLightSRegra3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra3.Widget.DeviceList.Add(VbStopLightSRegra3)
        Me.VbWidgetSRegra3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gdbStatusLogR2
        '
        Me.gdbStatusLogR2.Controls.Add(Me.lblStatusRegra2)
        Me.gdbStatusLogR2.Controls.Add(Me.cmdAquiR2Parar)
        Me.gdbStatusLogR2.Controls.Add(Me.gbStatusR2)
        Me.gdbStatusLogR2.Controls.Add(Me.cmdAquiR2Iniciar)
        Me.gdbStatusLogR2.Location = New System.Drawing.Point(207, 13)
        Me.gdbStatusLogR2.Name = "gdbStatusLogR2"
        Me.gdbStatusLogR2.Size = New System.Drawing.Size(177, 134)
        Me.gdbStatusLogR2.TabIndex = 34
        Me.gdbStatusLogR2.TabStop = False
        Me.gdbStatusLogR2.Text = "Status Log Regra 2"
        '
        'lblStatusRegra2
        '
        Me.lblStatusRegra2.AutoSize = True
        Me.lblStatusRegra2.Location = New System.Drawing.Point(18, 106)
        Me.lblStatusRegra2.Name = "lblStatusRegra2"
        Me.lblStatusRegra2.Size = New System.Drawing.Size(82, 13)
        Me.lblStatusRegra2.TabIndex = 7
        Me.lblStatusRegra2.Text = "lblStatusRegra2"
        Me.lblStatusRegra2.Visible = False
        '
        'cmdAquiR2Parar
        '
        Me.cmdAquiR2Parar.Location = New System.Drawing.Point(91, 56)
        Me.cmdAquiR2Parar.Name = "cmdAquiR2Parar"
        Me.cmdAquiR2Parar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR2Parar.TabIndex = 17
        Me.cmdAquiR2Parar.Text = "Parar"
        Me.cmdAquiR2Parar.UseVisualStyleBackColor = True
        '
        'gbStatusR2
        '
        Me.gbStatusR2.Controls.Add(Me.VbWidgetSRegra2)
        Me.gbStatusR2.Location = New System.Drawing.Point(15, 22)
        Me.gbStatusR2.Name = "gbStatusR2"
        Me.gbStatusR2.Size = New System.Drawing.Size(60, 62)
        Me.gbStatusR2.TabIndex = 5
        Me.gbStatusR2.TabStop = False
        '
        'VbWidgetSRegra2
        '
        Me.VbWidgetSRegra2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSRegra2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSRegra2.EnableCopyButton = False
        Me.VbWidgetSRegra2.Enabled = False
        Me.VbWidgetSRegra2.EnableDesignTimeDragResize = False
        Me.VbWidgetSRegra2.EnablePrintButton = False
        Me.VbWidgetSRegra2.EnableSaveButton = False
        Me.VbWidgetSRegra2.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetSRegra2.LockWidgetObjects = True
        Me.VbWidgetSRegra2.Name = "VbWidgetSRegra2"
        Me.VbWidgetSRegra2.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSRegra2.TabIndex = 2
        Me.VbWidgetSRegra2.Widget.Background.Transparency = CType(100, Byte)
        VbStopLightSRegra2.Background.Color = System.Drawing.Color.Transparent
        VbStopLightSRegra2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        VbStopLightSRegra2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        VbStopLightSRegra2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        VbStopLightSRegra2.Background.Transparency = CType(100, Byte)
        BulbSRegra2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientStart
        BulbSRegra2.ActiveFill.Color = System.Drawing.Color.Red
        BulbSRegra2.ActiveFill.GradientEndColor = System.Drawing.Color.LimeGreen
        BulbSRegra2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.FromLeft
        BulbSRegra2.BulbName = "Stop"
        BulbSRegra2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientStart
        BulbSRegra2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        BulbSRegra2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        BulbSRegra2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.FromLeft
        VbStopLightSRegra2.BulbList.Add(BulbSRegra2)
        VbStopLightSRegra2.DeviceName = "StopLight "
        VbStopLightSRegra2.Location = New System.Drawing.Point(-18, -18)
        VbStopLightSRegra2.MarginBottom = 20
        VbStopLightSRegra2.MarginLeft = 20
        VbStopLightSRegra2.MarginRight = 20
        VbStopLightSRegra2.MarginTop = 20
        VbStopLightSRegra2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra2.Widget.DeviceList.Add(VbStopLightSRegra2)
        Me.VbWidgetSRegra2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdAquiR2Iniciar
        '
        Me.cmdAquiR2Iniciar.Location = New System.Drawing.Point(91, 25)
        Me.cmdAquiR2Iniciar.Name = "cmdAquiR2Iniciar"
        Me.cmdAquiR2Iniciar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR2Iniciar.TabIndex = 16
        Me.cmdAquiR2Iniciar.Text = "Iniciar"
        Me.cmdAquiR2Iniciar.UseVisualStyleBackColor = True
        '
        'gdbStatusLogR1
        '
        Me.gdbStatusLogR1.Controls.Add(Me.cmdAquiR1Parar)
        Me.gdbStatusLogR1.Controls.Add(Me.cmdAquiR1Iniciar)
        Me.gdbStatusLogR1.Controls.Add(Me.lblStatusRegra1)
        Me.gdbStatusLogR1.Controls.Add(Me.gbStatusR1)
        Me.gdbStatusLogR1.Location = New System.Drawing.Point(12, 13)
        Me.gdbStatusLogR1.Name = "gdbStatusLogR1"
        Me.gdbStatusLogR1.Size = New System.Drawing.Size(190, 134)
        Me.gdbStatusLogR1.TabIndex = 33
        Me.gdbStatusLogR1.TabStop = False
        Me.gdbStatusLogR1.Text = "Status Log Regra 1"
        '
        'cmdAquiR1Parar
        '
        Me.cmdAquiR1Parar.Location = New System.Drawing.Point(108, 59)
        Me.cmdAquiR1Parar.Name = "cmdAquiR1Parar"
        Me.cmdAquiR1Parar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR1Parar.TabIndex = 15
        Me.cmdAquiR1Parar.Text = "Parar"
        Me.cmdAquiR1Parar.UseVisualStyleBackColor = True
        '
        'cmdAquiR1Iniciar
        '
        Me.cmdAquiR1Iniciar.Location = New System.Drawing.Point(108, 28)
        Me.cmdAquiR1Iniciar.Name = "cmdAquiR1Iniciar"
        Me.cmdAquiR1Iniciar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR1Iniciar.TabIndex = 14
        Me.cmdAquiR1Iniciar.Text = "Iniciar"
        Me.cmdAquiR1Iniciar.UseVisualStyleBackColor = True
        '
        'lblStatusRegra1
        '
        Me.lblStatusRegra1.AutoSize = True
        Me.lblStatusRegra1.Location = New System.Drawing.Point(18, 100)
        Me.lblStatusRegra1.Name = "lblStatusRegra1"
        Me.lblStatusRegra1.Size = New System.Drawing.Size(82, 13)
        Me.lblStatusRegra1.TabIndex = 7
        Me.lblStatusRegra1.Text = "lblStatusRegra1"
        Me.lblStatusRegra1.Visible = False
        '
        'gbStatusR1
        '
        Me.gbStatusR1.Controls.Add(Me.VbWidgetSRegra1)
        Me.gbStatusR1.Location = New System.Drawing.Point(15, 22)
        Me.gbStatusR1.Name = "gbStatusR1"
        Me.gbStatusR1.Size = New System.Drawing.Size(60, 62)
        Me.gbStatusR1.TabIndex = 5
        Me.gbStatusR1.TabStop = False
        '
        'VbWidgetSRegra1
        '
        Me.VbWidgetSRegra1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSRegra1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSRegra1.EnableCopyButton = False
        Me.VbWidgetSRegra1.Enabled = False
        Me.VbWidgetSRegra1.EnableDesignTimeDragResize = False
        Me.VbWidgetSRegra1.EnablePrintButton = False
        Me.VbWidgetSRegra1.EnableSaveButton = False
        Me.VbWidgetSRegra1.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetSRegra1.LockWidgetObjects = True
        Me.VbWidgetSRegra1.Name = "VbWidgetSRegra1"
        Me.VbWidgetSRegra1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSRegra1.TabIndex = 2
        Me.VbWidgetSRegra1.Widget.Background.Transparency = CType(100, Byte)
        VbStopLightSRegra1.Background.Color = System.Drawing.Color.Transparent
        VbStopLightSRegra1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        VbStopLightSRegra1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        VbStopLightSRegra1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        VbStopLightSRegra1.Background.Transparency = CType(100, Byte)
        BulbSRegra1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientStart
        BulbSRegra1.ActiveFill.Color = System.Drawing.Color.Red
        BulbSRegra1.ActiveFill.GradientEndColor = System.Drawing.Color.LimeGreen
        BulbSRegra1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.FromLeft
        BulbSRegra1.BulbName = "Stop"
        BulbSRegra1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientStart
        BulbSRegra1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        BulbSRegra1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        BulbSRegra1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.FromLeft
        VbStopLightSRegra1.BulbList.Add(BulbSRegra1)
        VbStopLightSRegra1.DeviceName = "StopLight "
        VbStopLightSRegra1.Location = New System.Drawing.Point(-18, -18)
        VbStopLightSRegra1.MarginBottom = 20
        VbStopLightSRegra1.MarginLeft = 20
        VbStopLightSRegra1.MarginRight = 20
        VbStopLightSRegra1.MarginTop = 20
        VbStopLightSRegra1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra1.Widget.DeviceList.Add(VbStopLightSRegra1)
        Me.VbWidgetSRegra1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'tabCommandos
        '
        Me.tabCommandos.Controls.Add(Me.GroupBox7)
        Me.tabCommandos.Controls.Add(Me.GroupBox3)
        Me.tabCommandos.Location = New System.Drawing.Point(4, 22)
        Me.tabCommandos.Name = "tabCommandos"
        Me.tabCommandos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCommandos.Size = New System.Drawing.Size(507, 326)
        Me.tabCommandos.TabIndex = 3
        Me.tabCommandos.Text = "Comandos"
        Me.tabCommandos.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdFormatarMem)
        Me.GroupBox7.Controls.Add(Me.lblStatusFormat)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 112)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(314, 75)
        Me.GroupBox7.TabIndex = 31
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Formatar Memória"
        '
        'cmdFormatarMem
        '
        Me.cmdFormatarMem.Location = New System.Drawing.Point(6, 29)
        Me.cmdFormatarMem.Name = "cmdFormatarMem"
        Me.cmdFormatarMem.Size = New System.Drawing.Size(61, 25)
        Me.cmdFormatarMem.TabIndex = 14
        Me.cmdFormatarMem.Text = "Formatar"
        Me.cmdFormatarMem.UseVisualStyleBackColor = True
        '
        'lblStatusFormat
        '
        Me.lblStatusFormat.AutoSize = True
        Me.lblStatusFormat.Location = New System.Drawing.Point(82, 35)
        Me.lblStatusFormat.Name = "lblStatusFormat"
        Me.lblStatusFormat.Size = New System.Drawing.Size(37, 13)
        Me.lblStatusFormat.TabIndex = 7
        Me.lblStatusFormat.Text = "Status"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdLerVoltBat)
        Me.GroupBox3.Controls.Add(Me.lblVoltsBat)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(314, 75)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Voltagem Bateria"
        '
        'cmdLerVoltBat
        '
        Me.cmdLerVoltBat.Location = New System.Drawing.Point(6, 29)
        Me.cmdLerVoltBat.Name = "cmdLerVoltBat"
        Me.cmdLerVoltBat.Size = New System.Drawing.Size(61, 25)
        Me.cmdLerVoltBat.TabIndex = 14
        Me.cmdLerVoltBat.Text = "Ler"
        Me.cmdLerVoltBat.UseVisualStyleBackColor = True
        '
        'lblVoltsBat
        '
        Me.lblVoltsBat.AutoSize = True
        Me.lblVoltsBat.Location = New System.Drawing.Point(82, 35)
        Me.lblVoltsBat.Name = "lblVoltsBat"
        Me.lblVoltsBat.Size = New System.Drawing.Size(70, 13)
        Me.lblVoltsBat.TabIndex = 7
        Me.lblVoltsBat.Text = "Voltagem Bat"
        '
        'tabRelogio
        '
        Me.tabRelogio.Controls.Add(Me.gbR1Data)
        Me.tabRelogio.Controls.Add(Me.GroupBox5)
        Me.tabRelogio.Location = New System.Drawing.Point(4, 22)
        Me.tabRelogio.Name = "tabRelogio"
        Me.tabRelogio.Size = New System.Drawing.Size(507, 326)
        Me.tabRelogio.TabIndex = 4
        Me.tabRelogio.Text = "Relógio"
        Me.tabRelogio.UseVisualStyleBackColor = True
        '
        'gbR1Data
        '
        Me.gbR1Data.Controls.Add(Me.cmdEnviarRelogio)
        Me.gbR1Data.Controls.Add(Me.cmdRelogioPC)
        Me.gbR1Data.Controls.Add(Me.dtpTimeRelogioPC)
        Me.gbR1Data.Controls.Add(Me.dtpDataRelogioPC)
        Me.gbR1Data.Location = New System.Drawing.Point(13, 112)
        Me.gbR1Data.Name = "gbR1Data"
        Me.gbR1Data.Size = New System.Drawing.Size(361, 104)
        Me.gbR1Data.TabIndex = 41
        Me.gbR1Data.TabStop = False
        Me.gbR1Data.Text = "Calendário:"
        '
        'cmdEnviarRelogio
        '
        Me.cmdEnviarRelogio.Location = New System.Drawing.Point(237, 66)
        Me.cmdEnviarRelogio.Name = "cmdEnviarRelogio"
        Me.cmdEnviarRelogio.Size = New System.Drawing.Size(99, 25)
        Me.cmdEnviarRelogio.TabIndex = 76
        Me.cmdEnviarRelogio.Text = "Enviar"
        Me.cmdEnviarRelogio.UseVisualStyleBackColor = True
        '
        'cmdRelogioPC
        '
        Me.cmdRelogioPC.Location = New System.Drawing.Point(17, 66)
        Me.cmdRelogioPC.Name = "cmdRelogioPC"
        Me.cmdRelogioPC.Size = New System.Drawing.Size(99, 25)
        Me.cmdRelogioPC.TabIndex = 15
        Me.cmdRelogioPC.Text = "Relógio PC"
        Me.cmdRelogioPC.UseVisualStyleBackColor = True
        '
        'dtpTimeRelogioPC
        '
        Me.dtpTimeRelogioPC.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeRelogioPC.Location = New System.Drawing.Point(214, 28)
        Me.dtpTimeRelogioPC.Name = "dtpTimeRelogioPC"
        Me.dtpTimeRelogioPC.ShowUpDown = True
        Me.dtpTimeRelogioPC.Size = New System.Drawing.Size(122, 20)
        Me.dtpTimeRelogioPC.TabIndex = 75
        '
        'dtpDataRelogioPC
        '
        Me.dtpDataRelogioPC.Location = New System.Drawing.Point(17, 28)
        Me.dtpDataRelogioPC.Name = "dtpDataRelogioPC"
        Me.dtpDataRelogioPC.Size = New System.Drawing.Size(171, 20)
        Me.dtpDataRelogioPC.TabIndex = 39
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdLerDataHora)
        Me.GroupBox5.Controls.Add(Me.lblDataHora)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 15)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(361, 75)
        Me.GroupBox5.TabIndex = 31
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Leitura Data/Hora"
        '
        'cmdLerDataHora
        '
        Me.cmdLerDataHora.Location = New System.Drawing.Point(17, 29)
        Me.cmdLerDataHora.Name = "cmdLerDataHora"
        Me.cmdLerDataHora.Size = New System.Drawing.Size(61, 25)
        Me.cmdLerDataHora.TabIndex = 14
        Me.cmdLerDataHora.Text = "Ler"
        Me.cmdLerDataHora.UseVisualStyleBackColor = True
        '
        'lblDataHora
        '
        Me.lblDataHora.AutoSize = True
        Me.lblDataHora.Location = New System.Drawing.Point(84, 35)
        Me.lblDataHora.Name = "lblDataHora"
        Me.lblDataHora.Size = New System.Drawing.Size(56, 13)
        Me.lblDataHora.TabIndex = 7
        Me.lblDataHora.Text = "Data/hora"
        '
        'tabExpMemoria
        '
        Me.tabExpMemoria.Controls.Add(Me.Label5)
        Me.tabExpMemoria.Controls.Add(Me.txtArquivoSelecionado)
        Me.tabExpMemoria.Controls.Add(Me.cmbAbrir)
        Me.tabExpMemoria.Controls.Add(Me.txtFileOpened)
        Me.tabExpMemoria.Controls.Add(Me.cmdExplorarMem)
        Me.tabExpMemoria.Controls.Add(Me.ListView1)
        Me.tabExpMemoria.Location = New System.Drawing.Point(4, 22)
        Me.tabExpMemoria.Name = "tabExpMemoria"
        Me.tabExpMemoria.Size = New System.Drawing.Size(507, 326)
        Me.tabExpMemoria.TabIndex = 5
        Me.tabExpMemoria.Text = "Explorar Memória"
        Me.tabExpMemoria.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(246, 301)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Arquivo selecionado:"
        '
        'txtArquivoSelecionado
        '
        Me.txtArquivoSelecionado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArquivoSelecionado.Location = New System.Drawing.Point(358, 298)
        Me.txtArquivoSelecionado.Name = "txtArquivoSelecionado"
        Me.txtArquivoSelecionado.ReadOnly = True
        Me.txtArquivoSelecionado.Size = New System.Drawing.Size(130, 20)
        Me.txtArquivoSelecionado.TabIndex = 18
        '
        'cmbAbrir
        '
        Me.cmbAbrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAbrir.Location = New System.Drawing.Point(389, 16)
        Me.cmbAbrir.Name = "cmbAbrir"
        Me.cmbAbrir.Size = New System.Drawing.Size(99, 25)
        Me.cmbAbrir.TabIndex = 16
        Me.cmbAbrir.Text = "Local"
        Me.cmbAbrir.UseVisualStyleBackColor = True
        '
        'txtFileOpened
        '
        Me.txtFileOpened.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileOpened.Location = New System.Drawing.Point(25, 19)
        Me.txtFileOpened.Name = "txtFileOpened"
        Me.txtFileOpened.ReadOnly = True
        Me.txtFileOpened.Size = New System.Drawing.Size(358, 20)
        Me.txtFileOpened.TabIndex = 15
        '
        'cmdExplorarMem
        '
        Me.cmdExplorarMem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExplorarMem.Location = New System.Drawing.Point(390, 47)
        Me.cmdExplorarMem.Name = "cmdExplorarMem"
        Me.cmdExplorarMem.Size = New System.Drawing.Size(97, 25)
        Me.cmdExplorarMem.TabIndex = 13
        Me.cmdExplorarMem.Text = "Ler Memória"
        Me.cmdExplorarMem.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(25, 78)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(463, 199)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'SckUDP
        '
        Me.SckUDP.Enabled = True
        Me.SckUDP.Location = New System.Drawing.Point(15, 385)
        Me.SckUDP.Name = "SckUDP"
        Me.SckUDP.OcxState = CType(resources.GetObject("SckUDP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SckUDP.Size = New System.Drawing.Size(28, 28)
        Me.SckUDP.TabIndex = 13
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "document.png")
        Me.ImageList1.Images.SetKeyName(1, "document_check.png")
        Me.ImageList1.Images.SetKeyName(2, "document_error.png")
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "text.ico")
        Me.ImageList3.Images.SetKeyName(1, "Cpu.ico")
        Me.ImageList3.Images.SetKeyName(2, "strategy_logo.gif")
        Me.ImageList3.Images.SetKeyName(3, "Compass ii.ico")
        Me.ImageList3.Images.SetKeyName(4, "computer_32.png")
        Me.ImageList3.Images.SetKeyName(5, "Control Panel.ico")
        Me.ImageList3.Images.SetKeyName(6, "Control Panel3.ico")
        Me.ImageList3.Images.SetKeyName(7, "Screen_tools.ico")
        Me.ImageList3.Images.SetKeyName(8, "Tools.ico")
        Me.ImageList3.Images.SetKeyName(9, "RELOAD.ico")
        Me.ImageList3.Images.SetKeyName(10, "SEARCH.ico")
        Me.ImageList3.Images.SetKeyName(11, "STOP.ico")
        Me.ImageList3.Images.SetKeyName(12, "PEARL.ico")
        Me.ImageList3.Images.SetKeyName(13, "PREFS.ico")
        Me.ImageList3.Images.SetKeyName(14, "PREVIOUS.ico")
        Me.ImageList3.Images.SetKeyName(15, "Conexao.ico")
        Me.ImageList3.Images.SetKeyName(16, "NET08.ICO")
        Me.ImageList3.Images.SetKeyName(17, "NET09B.ICO")
        Me.ImageList3.Images.SetKeyName(18, "NET10A.ICO")
        Me.ImageList3.Images.SetKeyName(19, "W95MBX04.ICO")
        Me.ImageList3.Images.SetKeyName(20, "INFO.ICO")
        '
        'MnuDL200_Animation
        '
        Me.MnuDL200_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuBaixarFile, Me.MnuBaixarTodos, Me.MnuAbrirArqNotePad, Me.MnuDeletar})
        Me.MnuDL200_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuDL200_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuDL200_Animation.Size = New System.Drawing.Size(239, 92)
        '
        'MnuBaixarFile
        '
        Me.MnuBaixarFile.Image = CType(resources.GetObject("MnuBaixarFile.Image"), System.Drawing.Image)
        Me.MnuBaixarFile.Name = "MnuBaixarFile"
        Me.MnuBaixarFile.Size = New System.Drawing.Size(238, 22)
        Me.MnuBaixarFile.Text = "Baixar Arquivo do DL200"
        Me.MnuBaixarFile.ToolTipText = "Baixar arquivo que esta no DL200."
        '
        'MnuBaixarTodos
        '
        Me.MnuBaixarTodos.Image = CType(resources.GetObject("MnuBaixarTodos.Image"), System.Drawing.Image)
        Me.MnuBaixarTodos.Name = "MnuBaixarTodos"
        Me.MnuBaixarTodos.Size = New System.Drawing.Size(238, 22)
        Me.MnuBaixarTodos.Text = "Baixar todos arquivos do DL200"
        Me.MnuBaixarTodos.ToolTipText = "Baixa todos os arquivos que estão no DL200."
        '
        'MnuAbrirArqNotePad
        '
        Me.MnuAbrirArqNotePad.Image = CType(resources.GetObject("MnuAbrirArqNotePad.Image"), System.Drawing.Image)
        Me.MnuAbrirArqNotePad.Name = "MnuAbrirArqNotePad"
        Me.MnuAbrirArqNotePad.Size = New System.Drawing.Size(238, 22)
        Me.MnuAbrirArqNotePad.Text = "Abrir Arquivo"
        Me.MnuAbrirArqNotePad.ToolTipText = "Abre arquivo gravado no PC."
        '
        'MnuDeletar
        '
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(238, 22)
        Me.MnuDeletar.Text = "Apagar Arquivo no DL200"
        Me.MnuDeletar.ToolTipText = "Apaga arquivo no DL200"
        '
        'bgwThread_Comm_Baixar_DL200
        '
        Me.bgwThread_Comm_Baixar_DL200.WorkerReportsProgress = True
        Me.bgwThread_Comm_Baixar_DL200.WorkerSupportsCancellation = True
        '
        'frmDL200_Comm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 403)
        Me.Controls.Add(Me.SckUDP)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.tabComm)
        Me.Name = "frmDL200_Comm"
        Me.Text = "Parâmetros comunicação"
        Me.fraNetwork.ResumeLayout(False)
        Me.fraNetwork.PerformLayout()
        Me.tabComm.ResumeLayout(False)
        Me.tabSetting.ResumeLayout(False)
        Me.tabSetting.PerformLayout()
        Me.tabDownUpl.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picUplRegra4_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra3_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra2_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra1_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra4_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra3_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra2_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra1_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDownload.ResumeLayout(False)
        Me.gbDownload.PerformLayout()
        CType(Me.picDwlRegra4_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra3_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra2_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra1_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra4_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra3_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra2_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra1_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabIniPararAqui.ResumeLayout(False)
        Me.gdbStatusLogR4.ResumeLayout(False)
        Me.gdbStatusLogR4.PerformLayout()
        Me.gbStatusR4.ResumeLayout(False)
        CType(Me.VbWidgetSRegra4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusLogR3.ResumeLayout(False)
        Me.gdbStatusLogR3.PerformLayout()
        Me.gbStatusR3.ResumeLayout(False)
        CType(Me.VbWidgetSRegra3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusLogR2.ResumeLayout(False)
        Me.gdbStatusLogR2.PerformLayout()
        Me.gbStatusR2.ResumeLayout(False)
        CType(Me.VbWidgetSRegra2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusLogR1.ResumeLayout(False)
        Me.gdbStatusLogR1.PerformLayout()
        Me.gbStatusR1.ResumeLayout(False)
        CType(Me.VbWidgetSRegra1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommandos.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabRelogio.ResumeLayout(False)
        Me.gbR1Data.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tabExpMemoria.ResumeLayout(False)
        Me.tabExpMemoria.PerformLayout()
        CType(Me.SckUDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuDL200_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
