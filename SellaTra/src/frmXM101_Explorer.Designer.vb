<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXM101_Explorer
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
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarme Status")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitoração")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trend")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Multímetro")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Animação")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("XM101", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXM101_Explorer))
        Me.trwXM101Config = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuXM101_CopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuColar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuColarTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuXM101_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuXM101_CopyPaste.SuspendLayout()
        Me.MnuXM101_Animation.SuspendLayout()
        Me.SuspendLayout()
        '
        'trwXM101Config
        '
        Me.trwXM101Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwXM101Config.ImageKey = "text.ico"
        Me.trwXM101Config.ImageList = Me.ImageList1
        Me.trwXM101Config.Location = New System.Drawing.Point(0, 0)
        Me.trwXM101Config.Name = "trwXM101Config"
        TreeNode10.ImageKey = "Control Panel.ico"
        TreeNode10.Name = "nCConfig"
        TreeNode10.SelectedImageKey = "Control Panel.ico"
        TreeNode10.Text = "Configuração"
        TreeNode11.ImageKey = "PEARL.ico"
        TreeNode11.Name = "nVizualizarStatus"
        TreeNode11.SelectedImageKey = "PEARL.ico"
        TreeNode11.Text = "Alarme Status"
        TreeNode12.ImageKey = "computer_32.png"
        TreeNode12.Name = "nMonitoringModbus"
        TreeNode12.SelectedImageKey = "computer_32.png"
        TreeNode12.Text = "Monitoração"
        TreeNode13.ImageKey = "strategy_logo.gif"
        TreeNode13.Name = "nGrafico"
        TreeNode13.SelectedImageKey = "strategy_logo.gif"
        TreeNode13.Text = "Trend"
        TreeNode14.ImageKey = "Control Panel3.ico"
        TreeNode14.Name = "nMultimetro"
        TreeNode14.SelectedImageKey = "Control Panel3.ico"
        TreeNode14.Text = "Multímetro"
        TreeNode15.ImageKey = "NET10A.ICO"
        TreeNode15.Name = "nCommunication"
        TreeNode15.SelectedImageKey = "NET10A.ICO"
        TreeNode15.Text = "Comunicação"
        TreeNode16.ImageKey = "gear.png"
        TreeNode16.Name = "nAnimation"
        TreeNode16.SelectedImageKey = "gear.png"
        TreeNode16.Text = "Animação"
        TreeNode17.Checked = True
        TreeNode17.ImageKey = "PREVIOUS.ico"
        TreeNode17.Name = "XM101"
        TreeNode17.SelectedImageKey = "PREVIOUS.ico"
        TreeNode17.StateImageKey = "(none)"
        TreeNode17.Text = "XM101"
        Me.trwXM101Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode17})
        Me.trwXM101Config.SelectedImageIndex = 0
        Me.trwXM101Config.Size = New System.Drawing.Size(235, 302)
        Me.trwXM101Config.TabIndex = 3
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
        '
        'MnuXM101_CopyPaste
        '
        Me.MnuXM101_CopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopiar, Me.MnuColar, Me.MnuColarTodos})
        Me.MnuXM101_CopyPaste.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuXM101_CopyPaste.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuXM101_CopyPaste.Size = New System.Drawing.Size(166, 70)
        '
        'MnuCopiar
        '
        Me.MnuCopiar.Name = "MnuCopiar"
        Me.MnuCopiar.Size = New System.Drawing.Size(165, 22)
        Me.MnuCopiar.Text = "Copiar"
        '
        'MnuColar
        '
        Me.MnuColar.CheckOnClick = True
        Me.MnuColar.Name = "MnuColar"
        Me.MnuColar.Size = New System.Drawing.Size(165, 22)
        Me.MnuColar.Text = "Colar"
        '
        'MnuColarTodos
        '
        Me.MnuColarTodos.CheckOnClick = True
        Me.MnuColarTodos.Name = "MnuColarTodos"
        Me.MnuColarTodos.Size = New System.Drawing.Size(165, 22)
        Me.MnuColarTodos.Text = "Colar para todos"
        '
        'MnuXM101_Animation
        '
        Me.MnuXM101_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuXM101_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuXM101_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuXM101_Animation.Size = New System.Drawing.Size(144, 114)
        '
        'MnuNovo
        '
        Me.MnuNovo.Image = CType(resources.GetObject("MnuNovo.Image"), System.Drawing.Image)
        Me.MnuNovo.Name = "MnuNovo"
        Me.MnuNovo.Size = New System.Drawing.Size(143, 22)
        Me.MnuNovo.Text = "Nova Tela"
        '
        'MnuEditar
        '
        Me.MnuEditar.CheckOnClick = True
        Me.MnuEditar.Image = CType(resources.GetObject("MnuEditar.Image"), System.Drawing.Image)
        Me.MnuEditar.Name = "MnuEditar"
        Me.MnuEditar.Size = New System.Drawing.Size(143, 22)
        Me.MnuEditar.Text = "Editar Tela"
        '
        'MnuDeletar
        '
        Me.MnuDeletar.CheckOnClick = True
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(143, 22)
        Me.MnuDeletar.Text = "Deletar Tela"
        '
        'MnuRun
        '
        Me.MnuRun.Image = CType(resources.GetObject("MnuRun.Image"), System.Drawing.Image)
        Me.MnuRun.Name = "MnuRun"
        Me.MnuRun.Size = New System.Drawing.Size(143, 22)
        Me.MnuRun.Text = "Run"
        '
        'mnuParar
        '
        Me.mnuParar.Image = CType(resources.GetObject("mnuParar.Image"), System.Drawing.Image)
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(143, 22)
        Me.mnuParar.Text = "Parar"
        '
        'frmXM101_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(235, 302)
        Me.Controls.Add(Me.trwXM101Config)
        Me.Name = "frmXM101_Explorer"
        Me.Text = "XM101 Explorer"
        Me.MnuXM101_CopyPaste.ResumeLayout(False)
        Me.MnuXM101_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trwXM101Config As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MnuXM101_CopyPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuColar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuColarTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuXM101_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuNovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
End Class
