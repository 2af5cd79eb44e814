' Explorer window for the I210 setup. Selecting or clicking tree nodes opens or focuses the
' configuration, status, Modbus monitoring, chart and communication forms; while the online bit is
' set, some of these only raise a global flag instead. Under the animation node it lists the
' screens stored in TelasDef, keeping three things aligned: tree child positions, gstrucPropTela
' slots and TelasDef.Indice values. Its context menu creates, edits, deletes, runs and stops
' screens, writes each change to gdbTrab and marks the file as changed. Before the selection
' moves, an open config form is saved; after it moves, the form is reloaded, and a failed reload
' during an upload restores the previous config table and goes offline.
Imports System.Windows.Forms
Imports DAO


Public Class frmI210_Explorer

    ''' <summary>
    ''' Passes the opposite True/False pair from the one Load passes for the same menu item and
    ''' toolbar button, undoing the state set when the window opened.
    ''' </summary>
    Private Sub frmI210_Explorer_FormClosed( 
       ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

            frmMain.sub_AjustaMenuToolBar(
                   frmMain.mnuConfiguracao,
                   Nothing, True, False,
                   frmMain._tbToolBar_Configuracao,
                   Nothing, True, False)

    End Sub

    Private Sub frmI210_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles MyBase.Load


        Dim objNode1, objNode2 As System.Windows.Forms.TreeNode
        Dim pobjItens As Object, pintItens As Integer
        Dim prstGrafico As Recordset, pintGrafico As Integer, pstrSQL As String

        ' Setting SelectedNode raises BeforeSelect and AfterSelect, so the AfterSelect dispatch
        ' already runs here for the first child of the first root node, before the config form is
        ' shown below. BeforeSelect returns at once because nothing was selected yet.
        trwI210Config.ExpandAll()
        objNode1 = trwI210Config.Nodes(0)
        pintItens = objNode1.GetNodeCount(True)
        trwI210Config.SelectedNode = trwI210Config.Nodes(0).Nodes(0)

        If Not MGE_CheckIsFormOpened("frmI210_Config") Then
            frmI210_Config.Show()
        Else
            frmI210_Config.Focus()
        End If

        Call frmMain.sub_AjustaMenuToolBar(
                    frmMain.mnuConfiguracao, Nothing, False, True,
                    frmMain._tbToolBar_Configuracao, Nothing, False, True)


        ' A positive status gains the monitor-all bit, and any other status has it cleared; a
        ' status of 0 therefore stays 0.
        If (gintOnLineStatus > 0) Then
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitAllI210
        Else
            gintOnLineStatus = gintOnLineStatus And Not gcstOLMonitAllI210
        End If

        ' Find searches every level of the tree and returns an array of matches; only the first
        ' match is used.
        pobjItens = trwI210Config.Nodes.Find("nAnimation", True)
        objNode2 = pobjItens(0)

        If Not IsNothing(objNode2) Then

            Dim strSQL As String, rstGrafico As DAO.Recordset, intIndex As Integer, strNome As String

            strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"

            rstGrafico = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If Not rstGrafico.EOF Then


                ' Each row appends a child and then names it through Nodes.Item(intIndex), which
                ' is a position, not a key. Indice values must therefore run 0, 1, 2… in the same
                ' order the rows are appended, assuming the node starts empty. For example, rows
                ' with Indice 0 and 1 give nodes named Tela_0 and Tela_1.
                While Not rstGrafico.EOF

                    strNome = (rstGrafico.Fields("Nome").Value)
                    intIndex = (rstGrafico.Fields("Indice").Value)
                    objNode2.Nodes.Add(strNome)
                    objNode2.Nodes.Item(intIndex).Name = "Tela_" & CStr(intIndex)
                    rstGrafico.MoveNext()

                End While
            End If

            rstGrafico.Close()

            objNode2.ExpandAll()

        End If
        ' The array is rebuilt from the same ordered table, so each slot number matches a tree
        ' child position.
        Call Sub_AtualizaArray()
    End Sub

    ''' <summary>
    ''' Sets frmMain as MDI parent before showing it, so the explorer opens as a child window inside
    ''' the main form.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Me.MdiParent = frmMain
        ' Add any initialization after the InitializeComponent() call.
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Runs after the selection has changed and routes the new node to the form it stands for. If a
    ''' failed config reload happens while uploading, the config table is rolled back afterwards.
    ''' </summary>
    Private Sub trwI210Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) _
                                    Handles trwI210Config.AfterSelect

        Dim pshtItem, pshtItemSystem As Short
        Dim pobjParent, pobjParentSystem As System.Windows.Forms.TreeNode
        Dim pblnStatus, pblnStatus2 As Boolean

        pshtItemSystem = e.Node.Index
        pobjParentSystem = e.Node.Parent

        pblnStatus2 = False
        pblnStatus = False

        ' Root nodes have no parent, so selecting one does nothing here; the branch for a node
        ' itself named nCConfig is also only reached when that node has a parent.
        If Not IsNothing(pobjParentSystem) Then
            If pobjParentSystem.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmI210_Config") Then
                    frmI210_Config.Show()
                Else
                    frmI210_Config.Focus()
                End If
                ' For children of nCConfig, the config form reloads its controls; a failure is
                ' recorded in pblnStatus2 so the upload rollback below can run.
                pblnStatus = frmI210_Config.FunBlnUpdateControlsI210
                If (pblnStatus = False) Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    pblnStatus2 = True
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmI210_Config") Then
                    frmI210_Config.Show()
                Else
                    frmI210_Config.Focus()
                End If
                pblnStatus = frmI210_Config.FunBlnUpdateControlsI210
                If (pblnStatus = False) Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    pblnStatus2 = True
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmI210_MonitoraStatus") Then
                    ' While the online bit is set, a global flag is raised instead of showing the
                    ' form directly; the monitoring and chart branches below follow the same
                    ' pattern.
                    If (gintOnLineStatus And gcstOnlineState) Then
                        gblnShowfrmMonitoraAlarmeI210 = True
                    Else
                        frmI210_MonitoraStatus.Show()
                    End If
                Else
                    frmI210_MonitoraStatus.Focus()
                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    If (gintOnLineStatus And gcstOnlineState) Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If
            ElseIf e.Node.Name = "nGrafico" Then
                If Not MGE_CheckIsFormOpened("frmI210_Chart") Then
                    If (gintOnLineStatus And gcstOnlineState) Then
                        gblnShowFormGrafico = True
                    Else
                        frmI210_Chart.Show()
                    End If
                Else
                    frmI210_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' When offline, communication always goes through the modal frmOnline and then
                ' updates the online menu. An already open frmI210_Dwl_Up is focused when online
                ' but closed first when offline.
                If Not MGE_CheckIsFormOpened("frmI210_Dwl_Up") Then
                    If (gintOnLineStatus And gcstOnlineState) Then
                        gblnShowfrmI210_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If (gintOnLineStatus And gcstOnlineState) Then
                        frmI210_Dwl_Up.Focus()
                    Else
                        frmI210_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If
            End If

        End If

        ' The rollback runs only when a config reload failed during an upload. The working table
        ' is deleted before the backup is copied into its name, and the backup is deleted only
        ' after that copy.
        If (gblnUploading And pblnStatus2) Then
            MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração anterior como referência.", MsgBoxStyle.Information)

            Dim pintEquipment_id As Integer = 0
            Dim pstrNomeEquipamento As String = String.Empty

            Sub_GetIDandNomeEqui(pintEquipment_id, pstrNomeEquipamento)
            ModSub_DeletaTabela(gdbTrab, pstrNomeEquipamento & "_Config")
            ModSub_CopiaTabela(pstrNomeEquipamento & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", pstrNomeEquipamento & "_Config")
            ModSub_DeletaTabela(gdbTrab, pstrNomeEquipamento & "_Config_Atual")
            ' The status is cleared to 0 before the online menu is reset and sub_GoOffline runs.
            gintOnLineStatus = 0
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef so that slot n holds the name, comment and run flag of
    ''' the screen whose Indice is n.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        Dim strSQL As String, rstRecordTela As DAO.Recordset, pintIndex As Integer

        Dim pobjTela As String, pstrTag As String, pstrDesc As String, pblnRun As Boolean

        ' Clearing first drops slots left over from a longer table; if TelasDef has no rows, the
        ' array stays Nothing.
        gstrucPropTela = Nothing

        strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"

        rstRecordTela = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstRecordTela.EOF Then
            While Not rstRecordTela.EOF

                pobjTela = (rstRecordTela.Fields("Nome").Value)
                pintIndex = (rstRecordTela.Fields("Indice").Value)
                pstrDesc = (rstRecordTela.Fields("Comentario").Value)
                pblnRun = rstRecordTela.Fields("Run").Value

                ' Each ReDim Preserve grows the array to the current Indice and keeps earlier
                ' entries; with ascending order the final upper bound is the largest Indice, e.g.
                ' Indice 0..2 gives three slots.
                ReDim Preserve gstrucPropTela(pintIndex)
                ' Every loaded slot receives the same default frmScreen instance; MnuNovo and
                ' MnuEditar create separate frmScreen instances instead.
                gstrucPropTela(pintIndex).frmTela = frmScreen
                gstrucPropTela(pintIndex).sstrNomeTela = pobjTela
                gstrucPropTela(pintIndex).sstrDescTela = pstrDesc
                gstrucPropTela(pintIndex).run = pblnRun

                rstRecordTela.MoveNext()

            End While

        End If

        rstRecordTela.Close()

    End Sub

    ''' <summary>
    ''' Runs before the selection changes and saves an open config form to the database, whichever
    ''' node is involved. A failed save is only reported: e.Cancel is never set, so the selection
    ''' still moves.
    ''' </summary>
    Private Sub trwI210Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwI210Config.BeforeSelect

        Dim pobjSelectedNode As System.Windows.Forms.TreeNode = trwI210Config.SelectedNode
        Dim pblnStatus As Boolean

        'Don't do anything if no such object exists
        If IsNothing(pobjSelectedNode) Then Return

        If MGE_CheckIsFormOpened("frmI210_Config") Then
            pblnStatus = (frmI210_Config.FunBlnSalvarConfigDB_I210)

            If pblnStatus = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If

        End If


    End Sub

#Region "Customized Menu"


    ''' <summary>
    ''' Left clicks repeat the AfterSelect routing, without the upload rollback. Right clicks set up
    ''' the animation context menu for the clicked node.
    ''' </summary>
    Private Sub trwI210Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwI210Config.NodeMouseClick

        Dim pintNumberOfMachines As Integer

        Dim pNodeSelect As TreeNode = trwI210Config.SelectedNode
        Dim pobjParentSelected As System.Windows.Forms.TreeNode = pNodeSelect.Parent

        Dim pobjParentSystem As System.Windows.Forms.TreeNode
        Dim pobjNodeAtual As System.Windows.Forms.TreeNode = e.Node

        pobjParentSystem = pobjNodeAtual.Parent

        Dim pshtItemSystem As Short
        pshtItemSystem = pobjNodeAtual.Index
        pintNumberOfMachines = 0

        Dim pblnStatus As Boolean
        Dim pblnStatus2 As Boolean
        Dim pshtItem As Short
        Dim pshtEquip As Short


        If (e.Button = Windows.Forms.MouseButtons.Left) Then

            ' The routing runs only when the clicked node's Name equals the current selection's
            ' Name; reload failures here only show a message.
            If pNodeSelect.Name = pobjNodeAtual.Name Then

                With frmI210_Config

                    If Not IsNothing(pobjParentSystem) Then
                        If pobjParentSystem.Name = "nCConfig" Then
                            If Not MGE_CheckIsFormOpened("frmI210_Config") Then
                                frmI210_Config.Show()
                            Else
                                frmI210_Config.Focus()
                            End If
                            pblnStatus = frmI210_Config.FunBlnUpdateControlsI210()
                            If (pblnStatus = False) Then
                                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                            End If
                        ElseIf pobjNodeAtual.Name = "nCConfig" Then
                            If Not MGE_CheckIsFormOpened("frmI210_Config") Then
                                frmI210_Config.Show()
                            Else
                                frmI210_Config.Focus()
                            End If
                            pblnStatus2 = frmI210_Config.FunBlnUpdateControlsI210
                            If (pblnStatus2 = False) Then
                                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                            End If
                        ElseIf e.Node.Name = "nVizualizarStatus" Then
                            If Not MGE_CheckIsFormOpened("frmI210_MonitoraStatus") Then
                                If (gintOnLineStatus And gcstOnlineState) Then
                                    gblnShowfrmMonitoraAlarmeI210 = True
                                Else
                                    frmI210_MonitoraStatus.Show()
                                End If
                            Else
                                frmI210_MonitoraStatus.Focus()
                            End If
                        ElseIf pobjNodeAtual.Name = "nMonitoringModbus" Then
                            If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                If (gintOnLineStatus And gcstOnlineState) Then
                                    gblnShowFormMonitoracao = True
                                Else
                                    frmmonitoracao.Show()
                                End If
                            Else
                                frmmonitoracao.Focus()
                            End If
                        ElseIf pobjNodeAtual.Name = "nGrafico" Then
                            If Not MGE_CheckIsFormOpened("frmI210_Chart") Then
                                If (gintOnLineStatus And gcstOnlineState) Then
                                    gblnShowFormGrafico = True
                                Else
                                    frmI210_Chart.Show()
                                End If
                            Else
                                frmI210_Chart.Focus()
                            End If
                        ElseIf pobjNodeAtual.Name = "nCommunication" Then
                        End If
                    End If

                End With

            End If

        ElseIf (e.Button = Windows.Forms.MouseButtons.Right) Then

            pshtItem = pobjNodeAtual.Index
            pshtItem += 1
            ' Every right click first unchecks and disables all five items, so each node type
            ' starts from the same state.
            MnuDeletar.Checked = False
            MnuEditar.Checked = False
            MnuNovo.Checked = False
            MnuRun.Checked = False
            mnuParar.Checked = False

            MnuDeletar.Enabled = False
            MnuEditar.Enabled = False
            MnuNovo.Enabled = False
            MnuRun.Enabled = False
            mnuParar.Enabled = False


            ' The animation root is selected (raising BeforeSelect and AfterSelect) and all items
            ' are made visible, but only Novo is enabled; visible items that stay disabled appear
            ' greyed out.
            If pobjNodeAtual.Name.StartsWith("nAnima") Then
                trwI210Config.SelectedNode = pobjNodeAtual

                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False

            ElseIf pobjNodeAtual.Name.StartsWith("Tela") Then
                trwI210Config.SelectedNode = pobjNodeAtual
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' Run and Parar are enabled only while the online status is nonzero. Which one is
                ' enabled depends on the run flag of the slot at the node's position, e.g. a
                ' running screen enables Parar and disables Run.
                If gintOnLineStatus Then
                    If gstrucPropTela(pobjNodeAtual.Index).run Then
                        MnuRun.Enabled = False
                        mnuParar.Enabled = True
                    Else
                        MnuRun.Enabled = True
                        mnuParar.Enabled = False
                    End If
                Else
                    MnuRun.Enabled = False
                    mnuParar.Enabled = False
                End If

            Else
                ' Any other node hides every item, so the menu opens with nothing in it.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            ' The strip is assigned as the form's context menu after its items have been set for
            ' this node.
            Me.ContextMenuStrip = MnuKM710_Animation
        End If

    End Sub
    ''' <summary>
    ''' This shows or hides every menu item together.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)

        For i = 0 To MnuKM710_Animation.Items.Count - 1
            With MnuKM710_Animation
                .Items(i).Visible = pblnControl
            End With
        Next

    End Sub
    ''' <summary>
    ''' The new screen's index is the current child count; for example, with screens 0..2 the new
    ''' one gets index 3, node name Tela_3 and array slot 3.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        If trwI210Config.SelectedNode.Name.StartsWith("nAnima") Then

            Dim pNode As System.Windows.Forms.TreeNode = trwI210Config.SelectedNode
            Dim pParent As System.Windows.Forms.TreeNode = pNode.Parent
            Dim pintTelaProp As Integer = pNode.Nodes.Count
            Dim pstrNomeTela As String = GiveNameTela(pintTelaProp)
            pNode.Nodes.Add(pstrNomeTela)
            pNode.Nodes.Item(pintTelaProp).Name = "Tela_" & CStr(pintTelaProp)
            pNode.ExpandAll()

            ' Grows the array by one slot, keeping existing entries; this relies on the array
            ' length equalling the child count before the add.
            ReDim Preserve gstrucPropTela(pintTelaProp)
            gstrucPropTela(pintTelaProp).sstrNomeTela = pstrNomeTela

            ginSelectScreeen = pintTelaProp
            frmScreenPropriedade.txtName.Text = pstrNomeTela
            frmScreenPropriedade.fintIndex = pintTelaProp
            ' After the modal dialog closes, the name and description are read back from the slot,
            ' so whatever is stored there at that point becomes the form title and the inserted
            ' row.
            frmScreenPropriedade.ShowDialog()
            gstrucPropTela(pintTelaProp).frmTela = New frmScreen
            gstrucPropTela(pintTelaProp).frmTela.Name = "Tela_" & CStr(pintTelaProp)
            gstrucPropTela(pintTelaProp).frmTela.Text = gstrucPropTela(pintTelaProp).sstrNomeTela
            gstrucPropTela(pintTelaProp).frmTela.Show()
            ' Single quotes are doubled so names containing apostrophes stay valid SQL literals;
            ' the Run column is not set by this insert.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & CStr(pintTelaProp) _
                                                                 & "','" & Replace(gstrucPropTela(pintTelaProp).sstrNomeTela, "'", "''") _
                                                                 & "','" & Replace(gstrucPropTela(pintTelaProp).sstrDescTela, "'", "''") _
                                                                 & "' );" _
                                             )
            ' The change flag is raised only when a file is opened or saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If


    End Sub
    ''' <summary>
    ''' Tries "Tela i" from the given index up to 200 and returns the first name not already in
    ''' TelasDef. For example, index 3 with a screen already named "Tela 3" gives "Tela 4". If every
    ''' candidate is taken, the function returns Nothing, the default for a String function.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim pstrNomeTela, pstrTela As String, prstTela As DAO.Recordset

        For i = pintTelaProp To 200
            pstrTela = "Tela " & CStr(i)
            pstrNomeTela = "SELECT * FROM TelasDef WHERE Nome = '" & pstrTela & "' ; "
            prstTela = gdbTrab.OpenRecordset(pstrNomeTela, RecordsetTypeEnum.dbOpenDynaset)
            If Not prstTela.EOF Then
                ' do nothing
            Else
                ' On this path the recordset is closed before Exit For, which skips the Close at
                ' the end of the loop, so each recordset is closed exactly once.
                GiveNameTela = pstrTela
                prstTela.Close()
                Exit For
            End If
            prstTela.Close()
        Next

    End Function
    ''' <summary>
    ''' Edits the screen at the selected node's position: the dialog opens prefilled with the stored
    ''' name, then the screen form is reopened or focused, renamed, and its row is updated.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        If trwI210Config.SelectedNode.Name.StartsWith("Tela") Then

            Dim pNode As System.Windows.Forms.TreeNode = trwI210Config.SelectedNode
            Dim pParent As System.Windows.Forms.TreeNode = pNode.Parent
            Dim pintTelaProp As Integer = pNode.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(pintTelaProp).sstrNomeTela
            frmScreenPropriedade.fintIndex = pintTelaProp
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = pintTelaProp

            ' Looks up the open form by the name stored in the slot; a new frmScreen is created
            ' only when no open form carries that name.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(pintTelaProp).frmTela.Name) Then
                gstrucPropTela(pintTelaProp).frmTela = New frmScreen
                gstrucPropTela(pintTelaProp).frmTela.Show()
            Else
                gstrucPropTela(pintTelaProp).frmTela.Focus()
            End If

            gstrucPropTela(pintTelaProp).frmTela.Text = gstrucPropTela(pintTelaProp).sstrNomeTela
            gstrucPropTela(pintTelaProp).frmTela.Name = "Tela_" & CStr(pintTelaProp)

            ' Matches the row by Indice and rewrites Nome and Comentario with doubled quotes;
            ' Indice is set to its own value.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & CStr(pintTelaProp) _
                                             & "', Nome = '" & Replace(gstrucPropTela(pintTelaProp).sstrNomeTela, "'", "''") _
                                             & "' , Comentario = '" & Replace(gstrucPropTela(pintTelaProp).sstrDescTela, "'", "''") _
                                             & "'  WHERE Indice = " & CStr(pintTelaProp) & "; " _
               )

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Removes the screen at the selected position from the tree, the array and both tables,
    ''' shifting later screens down one index so all three stay aligned.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        If trwI210Config.SelectedNode.Name.StartsWith("Tela") Then

            Dim pNode As System.Windows.Forms.TreeNode = trwI210Config.SelectedNode
            Dim pintTelaProp As Integer = pNode.Index
            pNode.Remove()

            gstrucPropTela(pintTelaProp).frmTela.Close()

            Dim pintCount As Short, plgIndex As Short
            Dim pobjTelas As Object

            ' Arrays are reference types, so pobjTelas and gstrucPropTela refer to the same array
            ' and the loop shifts entries down in place. Going upward, element i+1 is read before
            ' it is overwritten: [A,B,C,D] with index 1 deleted becomes [A,C,D,D].
            pobjTelas = gstrucPropTela

            For pintCount = 0 To (gstrucPropTela.Length - 1)
                If (pintCount >= pintTelaProp And pintCount <> gstrucPropTela.Length - 1) Then
                    gstrucPropTela(pintCount) = pobjTelas(pintCount + 1)
                End If
            Next

            ' pobjTelas keeps the shifted array alive after Erase. The new upper bound, length
            ' minus 2, drops the duplicated last entry, giving [A,C,D]; deleting the only screen
            ' gives ReDim to -1, an empty array.
            pobjTelas = gstrucPropTela
            plgIndex = pobjTelas.Length - 2

            Erase gstrucPropTela
            ReDim gstrucPropTela(plgIndex)

            For pintCount = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(pintCount) = pobjTelas(pintCount)
                ' Visible forms are renamed so their names follow the new slot numbers.
                If (gstrucPropTela(pintCount).frmTela.Visible) Then
                    gstrucPropTela(pintCount).frmTela.Name = "Tela_" & CStr(pintCount)
                End If
            Next

            pobjTelas = Nothing

            ' The screen row and its controls are deleted before later indexes are decremented;
            ' the other order would shift row 2 to 1 and then delete it. For example, deleting 1
            ' from 0..3 turns 2 and 3 into 1 and 2.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & CStr(pintTelaProp) & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & CStr(pintTelaProp) & " ; ")

            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & CStr(pintTelaProp) & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & CStr(pintTelaProp) & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Marks the screen at the selected position as running in memory and in TelasDef, where -1 is
    ''' the Jet True value, then starts the animation. The menu offers this only while online and
    ''' not already running.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim pNode As System.Windows.Forms.TreeNode = trwI210Config.SelectedNode
        Dim pintTelaProp As Integer = pNode.Index

        gstrucPropTela(pintTelaProp).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & CStr(pintTelaProp) & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(True)

    End Sub
    ''' <summary>
    ''' Reverses Run: clears the flag in memory, stores 0 in TelasDef, then stops the animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click

        Dim pNode As System.Windows.Forms.TreeNode = trwI210Config.SelectedNode
        Dim pintTelaProp As Integer = pNode.Index

        gstrucPropTela(pintTelaProp).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & CStr(pintTelaProp) & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)

    End Sub

#End Region

End Class
