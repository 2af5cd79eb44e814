<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSD3000_Explorer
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Status")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitoração")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trend")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data Log")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Animação")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SD3000", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        Me.trwSD3000Config = New System.Windows.Forms.TreeView()
        Me.MnuSD3000_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSD3000_Animation.SuspendLayout()
        Me.SuspendLayout()
        '
        'trwSD3000Config
        '
        Me.trwSD3000Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwSD3000Config.HideSelection = False
        Me.trwSD3000Config.Location = New System.Drawing.Point(0, 0)
        Me.trwSD3000Config.Name = "trwSD3000Config"
        TreeNode1.Name = "nCConfig"
        TreeNode2.Name = "nVizualizarStatus"
        TreeNode3.Name = "nMonitoringModbus"
        TreeNode4.Name = "nGrafico"
        TreeNode5.Name = "nDataLog"
        TreeNode6.Name = "nCommunication"
        TreeNode7.Name = "nAnimation"
        TreeNode8.Name = "SD3000"
        Me.trwSD3000Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8})
        Me.trwSD3000Config.Size = New System.Drawing.Size(283, 343)
        Me.trwSD3000Config.TabIndex = 0
        '
        'MnuSD3000_Animation
        '
        Me.MnuSD3000_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuSD3000_Animation.Name = "MnuSD3000_Animation"
        Me.MnuSD3000_Animation.Size = New System.Drawing.Size(153, 114)
        '
        'MnuNovo
        '
        Me.MnuNovo.Name = "MnuNovo"
        Me.MnuNovo.Size = New System.Drawing.Size(152, 22)
        Me.MnuNovo.Text = "Nova Tela"
        '
        'MnuEditar
        '
        Me.MnuEditar.Name = "MnuEditar"
        Me.MnuEditar.Size = New System.Drawing.Size(152, 22)
        Me.MnuEditar.Text = "Editar Tela"
        '
        'MnuDeletar
        '
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(152, 22)
        Me.MnuDeletar.Text = "Deletar Tela"
        '
        'MnuRun
        '
        Me.MnuRun.Name = "MnuRun"
        Me.MnuRun.Size = New System.Drawing.Size(152, 22)
        Me.MnuRun.Text = "Run"
        '
        'mnuParar
        '
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(152, 22)
        Me.mnuParar.Text = "Parar"
        '
        'frmSD3000_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(283, 343)
        Me.Controls.Add(Me.trwSD3000Config)
        Me.Name = "frmSD3000_Explorer"
        Me.Text = "SD3000 Explorer"
        Me.MnuSD3000_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents trwSD3000Config As System.Windows.Forms.TreeView
    Friend WithEvents MnuSD3000_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuNovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
End Class
