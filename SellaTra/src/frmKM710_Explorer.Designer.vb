<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKM710_Explorer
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
        Dim nCConfig As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração")
        Dim nKMVirtual As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("KM710 Virtual")
        Dim nVizualizarStatus As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Visualizar Status")
        Dim nMonitoramento As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitoração")
        Dim nTrend As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trend")
        Dim nCommunication As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim nAnimation As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Animação")
        Dim KM710 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("KM710", New System.Windows.Forms.TreeNode() {nCConfig, nKMVirtual, nVizualizarStatus, nMonitoramento, nTrend, nCommunication, nAnimation})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKM710_Explorer))
        Me.trwKM710Config = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuKM710_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuKM710_Animation.SuspendLayout()
        Me.SuspendLayout()
        '
        'trwKM710Config
        '
        Me.trwKM710Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwKM710Config.FullRowSelect = True
        Me.trwKM710Config.HideSelection = False
        Me.trwKM710Config.ImageKey = "text.ico"
        Me.trwKM710Config.ImageList = Me.ImageList1
        Me.trwKM710Config.Location = New System.Drawing.Point(0, 0)
        Me.trwKM710Config.Name = "trwKM710Config"
        nCConfig.ImageKey = "Control Panel.ico"
        nCConfig.Name = "nCConfig"
        nCConfig.SelectedImageKey = "Control Panel.ico"
        nCConfig.Text = "Configuração"
        nKMVirtual.ImageIndex = 29
        nKMVirtual.Name = "nKMVirtual"
        nKMVirtual.SelectedImageKey = "KM710.jpg"
        nKMVirtual.Text = "KM710 Virtual"
        nVizualizarStatus.ImageKey = "information.png"
        nVizualizarStatus.Name = "nVizualizarStatus"
        nVizualizarStatus.SelectedImageKey = "information.png"
        nVizualizarStatus.Text = "Visualizar Status"
        nMonitoramento.ImageKey = "computer_32.png"
        nMonitoramento.Name = "nMonitoringModbus"
        nMonitoramento.SelectedImageKey = "computer_32.png"
        nMonitoramento.Text = "Monitoração"
        nTrend.ImageKey = "oszillograph.png"
        nTrend.Name = "nGrafico"
        nTrend.SelectedImageKey = "oszillograph.png"
        nTrend.Text = "Trend"
        nCommunication.ImageKey = "NET10A.ICO"
        nCommunication.Name = "nCommunication"
        nCommunication.SelectedImageKey = "NET10A.ICO"
        nCommunication.Text = "Comunicação"
        nAnimation.ImageKey = "Control Panel3.ico"
        nAnimation.Name = "nAnimation"
        nAnimation.SelectedImageKey = "Control Panel3.ico"
        nAnimation.Text = "Animação"
        KM710.Checked = True
        KM710.ImageKey = "PREVIOUS.ico"
        KM710.Name = "KM710"
        KM710.SelectedImageKey = "PREVIOUS.ico"
        KM710.StateImageKey = "(none)"
        KM710.Text = "KM710"
        Me.trwKM710Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {KM710})
        Me.trwKM710Config.SelectedImageIndex = 0
        Me.trwKM710Config.Size = New System.Drawing.Size(225, 307)
        Me.trwKM710Config.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "text.ico")
        Me.ImageList1.Images.SetKeyName(1, "Cpu.ico")
        Me.ImageList1.Images.SetKeyName(2, "strategy_logo.gif")
        Me.ImageList1.Images.SetKeyName(3, "Compass ii.ico")
        Me.ImageList1.Images.SetKeyName(4, "computer_32.png")
        Me.ImageList1.Images.SetKeyName(5, "Control Panel.ico")
        Me.ImageList1.Images.SetKeyName(6, "Control Panel3.ico")
        Me.ImageList1.Images.SetKeyName(7, "Screen_tools.ico")
        Me.ImageList1.Images.SetKeyName(8, "Tools.ico")
        Me.ImageList1.Images.SetKeyName(9, "RELOAD.ico")
        Me.ImageList1.Images.SetKeyName(10, "SEARCH.ico")
        Me.ImageList1.Images.SetKeyName(11, "STOP.ico")
        Me.ImageList1.Images.SetKeyName(12, "PEARL.ico")
        Me.ImageList1.Images.SetKeyName(13, "PREFS.ico")
        Me.ImageList1.Images.SetKeyName(14, "PREVIOUS.ico")
        Me.ImageList1.Images.SetKeyName(15, "Conexao.ico")
        Me.ImageList1.Images.SetKeyName(16, "NET08.ICO")
        Me.ImageList1.Images.SetKeyName(17, "NET09B.ICO")
        Me.ImageList1.Images.SetKeyName(18, "NET10A.ICO")
        Me.ImageList1.Images.SetKeyName(19, "W95MBX04.ICO")
        Me.ImageList1.Images.SetKeyName(20, "INFO.ICO")
        Me.ImageList1.Images.SetKeyName(21, "about.png")
        Me.ImageList1.Images.SetKeyName(22, "information.png")
        Me.ImageList1.Images.SetKeyName(23, "information.ico")
        Me.ImageList1.Images.SetKeyName(24, "about.ico")
        Me.ImageList1.Images.SetKeyName(25, "server_client_exchange.png")
        Me.ImageList1.Images.SetKeyName(26, "server_client_exchange.ico")
        Me.ImageList1.Images.SetKeyName(27, "oszillograph.png")
        Me.ImageList1.Images.SetKeyName(28, "oszillograph.ico")
        Me.ImageList1.Images.SetKeyName(29, "KM710.jpg")
        '
        'MnuKM710_Animation
        '
        Me.MnuKM710_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuKM710_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuKM710_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuKM710_Animation.Size = New System.Drawing.Size(137, 114)
        '
        'MnuNovo
        '
        Me.MnuNovo.Image = CType(resources.GetObject("MnuNovo.Image"), System.Drawing.Image)
        Me.MnuNovo.Name = "MnuNovo"
        Me.MnuNovo.Size = New System.Drawing.Size(136, 22)
        Me.MnuNovo.Text = "Nova Tela"
        '
        'MnuEditar
        '
        Me.MnuEditar.CheckOnClick = True
        Me.MnuEditar.Image = CType(resources.GetObject("MnuEditar.Image"), System.Drawing.Image)
        Me.MnuEditar.Name = "MnuEditar"
        Me.MnuEditar.Size = New System.Drawing.Size(136, 22)
        Me.MnuEditar.Text = "Editar Tela"
        '
        'MnuDeletar
        '
        Me.MnuDeletar.CheckOnClick = True
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(136, 22)
        Me.MnuDeletar.Text = "Deletar Tela"
        '
        'MnuRun
        '
        Me.MnuRun.Image = CType(resources.GetObject("MnuRun.Image"), System.Drawing.Image)
        Me.MnuRun.Name = "MnuRun"
        Me.MnuRun.Size = New System.Drawing.Size(136, 22)
        Me.MnuRun.Text = "Run"
        '
        'mnuParar
        '
        Me.mnuParar.Image = CType(resources.GetObject("mnuParar.Image"), System.Drawing.Image)
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(136, 22)
        Me.mnuParar.Text = "Parar"
        '
        'frmKM710_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(225, 307)
        Me.Controls.Add(Me.trwKM710Config)
        Me.Name = "frmKM710_Explorer"
        Me.Text = "KM710 Explorer"
        Me.MnuKM710_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trwKM710Config As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MnuKM710_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuNovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
End Class
