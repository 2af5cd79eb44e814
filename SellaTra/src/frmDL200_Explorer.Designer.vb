<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDL200_Explorer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDL200_Explorer))
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Regra 1")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Regra 2")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Regra 3")
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Regra 4")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração", New System.Windows.Forms.TreeNode() {TreeNode43, TreeNode44, TreeNode45, TreeNode46})
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Status")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DL200", New System.Windows.Forms.TreeNode() {TreeNode47, TreeNode48, TreeNode49})
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.trwDL200Config = New System.Windows.Forms.TreeView
        Me.MnuXM210_CopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopiar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuColar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuColarTodos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuXM210_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuXM210_CopyPaste.SuspendLayout()
        Me.MnuXM210_Animation.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ImageList1.Images.SetKeyName(16, "NET10B.ICO")
        Me.ImageList1.Images.SetKeyName(17, "NET08.ICO")
        Me.ImageList1.Images.SetKeyName(18, "NET09B.ICO")
        Me.ImageList1.Images.SetKeyName(19, "NET10A.ICO")
        Me.ImageList1.Images.SetKeyName(20, "W95MBX04.ICO")
        Me.ImageList1.Images.SetKeyName(21, "INFO.ICO")
        Me.ImageList1.Images.SetKeyName(22, "gear.png")
        Me.ImageList1.Images.SetKeyName(23, "plug.png")
        '
        'trwDL200Config
        '
        Me.trwDL200Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwDL200Config.FullRowSelect = True
        Me.trwDL200Config.HideSelection = False
        Me.trwDL200Config.HotTracking = True
        Me.trwDL200Config.ImageKey = "text.ico"
        Me.trwDL200Config.ImageList = Me.ImageList1
        Me.trwDL200Config.Location = New System.Drawing.Point(0, 0)
        Me.trwDL200Config.Name = "trwDL200Config"
        TreeNode43.ImageIndex = 22
        TreeNode43.Name = "nConfigRegra1"
        TreeNode43.SelectedImageKey = "gear.png"
        TreeNode43.Text = "Regra 1"
        TreeNode44.ImageKey = "gear.png"
        TreeNode44.Name = "nConfigRegra2"
        TreeNode44.SelectedImageKey = "gear.png"
        TreeNode44.Text = "Regra 2"
        TreeNode45.ImageKey = "gear.png"
        TreeNode45.Name = "nConfigRegra3"
        TreeNode45.SelectedImageKey = "gear.png"
        TreeNode45.Text = "Regra 3"
        TreeNode46.ImageKey = "gear.png"
        TreeNode46.Name = "nConfigRegra4"
        TreeNode46.SelectedImageKey = "gear.png"
        TreeNode46.Text = "Regra 4"
        TreeNode47.ImageKey = "Control Panel.ico"
        TreeNode47.Name = "nCConfig"
        TreeNode47.SelectedImageKey = "Control Panel.ico"
        TreeNode47.Text = "Configuração"
        TreeNode48.ImageKey = "PEARL.ico"
        TreeNode48.Name = "nAlarmeStatus"
        TreeNode48.SelectedImageKey = "PEARL.ico"
        TreeNode48.Text = "Status"
        TreeNode49.ImageKey = "plug.png"
        TreeNode49.Name = "nCommunication"
        TreeNode49.SelectedImageKey = "plug.png"
        TreeNode49.Text = "Comunicação"
        TreeNode50.Checked = True
        TreeNode50.ImageKey = "PREVIOUS.ico"
        TreeNode50.Name = "DL200"
        TreeNode50.SelectedImageKey = "PREVIOUS.ico"
        TreeNode50.StateImageKey = "(none)"
        TreeNode50.Text = "DL200"
        Me.trwDL200Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode50})
        Me.trwDL200Config.SelectedImageIndex = 0
        Me.trwDL200Config.Size = New System.Drawing.Size(256, 363)
        Me.trwDL200Config.TabIndex = 1
        '
        'MnuXM210_CopyPaste
        '
        Me.MnuXM210_CopyPaste.Enabled = False
        Me.MnuXM210_CopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopiar, Me.MnuColar, Me.MnuColarTodos})
        Me.MnuXM210_CopyPaste.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuXM210_CopyPaste.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuXM210_CopyPaste.Size = New System.Drawing.Size(162, 70)
        '
        'MnuCopiar
        '
        Me.MnuCopiar.Enabled = False
        Me.MnuCopiar.Name = "MnuCopiar"
        Me.MnuCopiar.Size = New System.Drawing.Size(161, 22)
        Me.MnuCopiar.Text = "Copiar"
        '
        'MnuColar
        '
        Me.MnuColar.CheckOnClick = True
        Me.MnuColar.Enabled = False
        Me.MnuColar.Name = "MnuColar"
        Me.MnuColar.Size = New System.Drawing.Size(161, 22)
        Me.MnuColar.Text = "Colar"
        '
        'MnuColarTodos
        '
        Me.MnuColarTodos.CheckOnClick = True
        Me.MnuColarTodos.Enabled = False
        Me.MnuColarTodos.Name = "MnuColarTodos"
        Me.MnuColarTodos.Size = New System.Drawing.Size(161, 22)
        Me.MnuColarTodos.Text = "Colar para todos"
        '
        'MnuXM210_Animation
        '
        Me.MnuXM210_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuXM210_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuXM210_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuXM210_Animation.Size = New System.Drawing.Size(137, 114)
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
        'frmDL200_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(256, 363)
        Me.Controls.Add(Me.trwDL200Config)
        Me.Name = "frmDL200_Explorer"
        Me.Text = "DL200 Explorer"
        Me.MnuXM210_CopyPaste.ResumeLayout(False)
        Me.MnuXM210_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents trwDL200Config As System.Windows.Forms.TreeView
    Friend WithEvents MnuXM210_CopyPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuColar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuColarTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuXM210_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuNovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
End Class
