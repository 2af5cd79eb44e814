''' <summary>
''' Edits the name and comment of one screen entry in the shared gstrucPropTela array, then shows
''' the new name in the matching model's configuration tree. On OK, the entry at fintIndex gets both
''' text box values. Sub_GetIDandNomeEqui then supplies the model ID, which picks the explorer form
''' whose tree is updated. Cancel only closes the form.
''' </summary>
Public Class frmScreenPropriedade

    Inherits System.Windows.Forms.Form


    Private Sub frmScreenPropriedade_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Defaults to 0. It indexes both gstrucPropTela and the children of the "nAnimation" tree
    ''' node, so it must be set before OK is pressed.
    ''' </summary>
    Public fintIndex As Integer = 0

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim nodCurrent As TreeNode, obj As Object, ModelID As Integer = 0, ModeloName As String = ""
        gstrucPropTela(fintIndex).sstrNomeTela = txtName.Text
        gstrucPropTela(fintIndex).sstrDescTela = txtComentario.Text
        Call Sub_GetIDandNomeEqui(ModelID, ModeloName)
        Dim selectedNode As TreeNode
        Dim trwTempConfig As New TreeView
        ' Several IDs share one explorer tree. For example, ID 13 falls in 12–15 and uses the
        ' XM101 tree, and IDs 19 and 34 both use the SD3000 tree.
        If ModelID = 2 Then
            trwTempConfig = frmXM210Explorer.trwXM210Config
        ElseIf ModelID = 11 Then
            trwTempConfig = frmKM710_Explorer.trwKM710Config
        ElseIf ModelID >= 12 And ModelID <= 15 Then
            trwTempConfig = frmXM101_Explorer.trwXM101Config
        ElseIf ModelID = 10 Then
            trwTempConfig = frmI200_Explorer.trwI200Config
        ElseIf ModelID = 19 Or ModelID = 34 Then
            trwTempConfig = frmSD3000_Explorer.trwSD3000Config
        ElseIf ModelID = 22 Then
            trwTempConfig = frmIM111_Explorer.trwIM111Config
        ElseIf ModelID = 24 Or ModelID = 25 Then
            trwTempConfig = frmXM112_Explorer.trwXM112Config
        ElseIf ModelID = 27 Then
            trwTempConfig = frmI210_Explorer.trwI210Config
        ElseIf ModelID = 26 Then
            trwTempConfig = frmXM210ETHExplorer.trwXM210ETHConfig
        ElseIf ModelID = 30 Then
            trwTempConfig = frmXJ102_Explorer.trwXJ102Config
        ElseIf ModelID = 31 Then
            trwTempConfig = frmXM152_Explorer.trwXM152Config
        End If

        ' The search covers all descendants. The first match is taken, and its child at fintIndex
        ' is treated as the same screen as the array entry.
        obj = trwTempConfig.Nodes.Find("nAnimation", True)
        nodCurrent = obj(0)
        trwTempConfig.SelectedNode = nodCurrent.Nodes(fintIndex)
        selectedNode = trwTempConfig.SelectedNode

        selectedNode.Text = gstrucPropTela(fintIndex).sstrNomeTela
        Me.Close()
    End Sub
End Class
