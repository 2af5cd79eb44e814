<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmC200_Explorer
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmC200_Explorer))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarme Status")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitoração")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trend")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Animação")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("C200", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6})
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.trwC200Config = New System.Windows.Forms.TreeView
        Me.MnuKM710_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuKM710_Animation.SuspendLayout()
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
        Me.ImageList1.Images.SetKeyName(16, "NET08.ICO")
        Me.ImageList1.Images.SetKeyName(17, "NET09B.ICO")
        Me.ImageList1.Images.SetKeyName(18, "NET10A.ICO")
        Me.ImageList1.Images.SetKeyName(19, "W95MBX04.ICO")
        Me.ImageList1.Images.SetKeyName(20, "INFO.ICO")
        '
        'trwC200Config
        '
        Me.trwC200Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwC200Config.ImageKey = "text.ico"
        Me.trwC200Config.ImageList = Me.ImageList1
        Me.trwC200Config.Location = New System.Drawing.Point(0, 0)
        Me.trwC200Config.Name = "trwC200Config"
        TreeNode1.ImageKey = "Control Panel.ico"
        TreeNode1.Name = "nCConfig"
        TreeNode1.SelectedImageKey = "Control Panel.ico"
        TreeNode1.Text = "Configuração"
        TreeNode2.ImageKey = "PEARL.ico"
        TreeNode2.Name = "nVizualizarStatus"
        TreeNode2.SelectedImageKey = "PEARL.ico"
        TreeNode2.Text = "Alarme Status"
        TreeNode3.ImageKey = "computer_32.png"
        TreeNode3.Name = "nMonitoringModbus"
        TreeNode3.SelectedImageKey = "computer_32.png"
        TreeNode3.Text = "Monitoração"
        TreeNode4.ImageKey = "strategy_logo.gif"
        TreeNode4.Name = "nGrafico"
        TreeNode4.SelectedImageKey = "strategy_logo.gif"
        TreeNode4.Text = "Trend"
        TreeNode5.ImageKey = "NET10A.ICO"
        TreeNode5.Name = "nCommunication"
        TreeNode5.SelectedImageKey = "NET10A.ICO"
        TreeNode5.Text = "Comunicação"
        TreeNode6.ImageKey = "Control Panel3.ico"
        TreeNode6.Name = "nAnimation"
        TreeNode6.SelectedImageKey = "Control Panel3.ico"
        TreeNode6.Text = "Animação"
        TreeNode7.Checked = True
        TreeNode7.ImageKey = "PREVIOUS.ico"
        TreeNode7.Name = "C200"
        TreeNode7.SelectedImageKey = "PREVIOUS.ico"
        TreeNode7.StateImageKey = "(none)"
        TreeNode7.Text = "C200"
        Me.trwC200Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7})
        Me.trwC200Config.SelectedImageIndex = 0
        Me.trwC200Config.Size = New System.Drawing.Size(283, 343)
        Me.trwC200Config.TabIndex = 4
        '
        'MnuKM710_Animation
        '
        Me.MnuKM710_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuKM710_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuKM710_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuKM710_Animation.Size = New System.Drawing.Size(153, 136)
        '
        'MnuNovo
        '
        Me.MnuNovo.Image = CType(resources.GetObject("MnuNovo.Image"), System.Drawing.Image)
        Me.MnuNovo.Name = "MnuNovo"
        Me.MnuNovo.Size = New System.Drawing.Size(152, 22)
        Me.MnuNovo.Text = "Nova Tela"
        '
        'MnuEditar
        '
        Me.MnuEditar.CheckOnClick = True
        Me.MnuEditar.Image = CType(resources.GetObject("MnuEditar.Image"), System.Drawing.Image)
        Me.MnuEditar.Name = "MnuEditar"
        Me.MnuEditar.Size = New System.Drawing.Size(152, 22)
        Me.MnuEditar.Text = "Editar Tela"
        '
        'MnuDeletar
        '
        Me.MnuDeletar.CheckOnClick = True
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(152, 22)
        Me.MnuDeletar.Text = "Deletar Tela"
        '
        'MnuRun
        '
        Me.MnuRun.Image = CType(resources.GetObject("MnuRun.Image"), System.Drawing.Image)
        Me.MnuRun.Name = "MnuRun"
        Me.MnuRun.Size = New System.Drawing.Size(152, 22)
        Me.MnuRun.Text = "Run"
        '
        'mnuParar
        '
        Me.mnuParar.Image = CType(resources.GetObject("mnuParar.Image"), System.Drawing.Image)
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(152, 22)
        Me.mnuParar.Text = "Parar"
        '
        'frmC200_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(283, 343)
        Me.Controls.Add(Me.trwC200Config)
        Me.Name = "frmC200_Explorer"
        Me.Text = "C200 Explorer"
        Me.MnuKM710_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents trwC200Config As System.Windows.Forms.TreeView
    Friend WithEvents MnuKM710_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuNovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
End Class
