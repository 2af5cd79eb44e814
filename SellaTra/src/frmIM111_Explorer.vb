' Shows a tree that opens or focuses the configuration, status, Modbus monitoring, chart and
' communication forms, and manages user-defined screens kept under the animation node. Each screen
' is stored three ways: as a row in TelasDef in gdbTrab, as an entry in the global array
' gstrucPropTela, and as a child tree node. The Indice column, the array slot and the node index
' are kept equal, so the array and the table can be addressed by node index. Before the selection
' moves, the open configuration form is saved. After a selection, that form's controls are
' refreshed, and if the refresh fails during an upload, the uploaded configuration is thrown away
' and the application goes offline. Load fills the screen nodes before it builds the array from
' the same ordered query.
Imports SellaTra.Mod_DataBase

Public Class frmIM111_Explorer



#Region "FormClosed"
    ''' <summary>
    ''' Passes the flag pair True, False for the configuration menu item and toolbar button, the
    ''' reverse of the False, True pair passed on load.
    ''' </summary>
    Private Sub frmIM111_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, _
         frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub
#End Region
#Region "FormLoad"
    ''' <summary>
    ''' Runs its steps in order: expand the tree, select the first child, open the configuration
    ''' form, set the online bits, list the screens, then build the screen array.
    ''' </summary>
    Private Sub frmIM111_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trwIM111Config.ExpandAll()
        Dim nConfigIM111 As TreeNode = trwIM111Config.Nodes(0)
        Dim intQtdeNodes As Integer = nConfigIM111.GetNodeCount(True)
        ' Setting SelectedNode raises BeforeSelect and AfterSelect, so their form-opening logic
        ' already runs during load. The root needs at least one child node.
        trwIM111Config.SelectedNode = trwIM111Config.Nodes(0).Nodes(0)

        ' Every form opening in this class follows the same pattern: look the form up by name
        ' string, then call Show or Focus on its default instance.
        If Not MGE_CheckIsFormOpened("frmIM111_Config") Then
            frmIM111_Config.Show()
        Else
            frmIM111_Config.Focus()
        End If

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, _
            frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' gintOnLineStatus is a bit field. A positive value gains the monitor-all bit; zero or a
        ' negative value has that bit cleared, so 0 stays 0.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitAllIM111
        Else
            gintOnLineStatus = gintOnLineStatus And (Not gcstOLMonitAllIM111)
        End If

        'Load existing screens
        Dim Nanima As Object = trwIM111Config.Nodes.Find("nAnimation", True)
        ' Find with True searches every level and returns an array of matches; the first match
        ' becomes the parent of the screen nodes.
        Dim nAnimacaoKM710 As TreeNode = Nanima(0)
        If Not IsNothing(nAnimacaoKM710) Then
            Dim lstring As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(lstring, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rs.EOF Then
                Dim lNomeTela As String
                Dim lindex As Integer

                Do While Not rs.EOF
                    lNomeTela = rs.Fields("Nome").Value
                    lindex = rs.Fields("Indice").Value

                    nAnimacaoKM710.Nodes.Add(lNomeTela)
                    nAnimacaoKM710.Nodes(lindex).Name = "Tela_" & lindex

                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            nAnimacaoKM710.ExpandAll()
        End If
        ' Runs after the nodes are added, so each array slot lines up with the screen node of the
        ' same index.
        Call Sub_AtualizaArray()
    End Sub
#End Region
#Region "Construtor"
    ''' <summary>
    ''' MdiParent is set before the form is shown, so the form opens inside the main window;
    ''' frmMain.Show makes sure that parent is visible.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = frmMain
        frmMain.Show()
    End Sub
#End Region
#Region "AfterSelect"
    ''' <summary>
    ''' Dispatches on node name, but only for nodes that have a parent, so root nodes do nothing. A
    ''' failed configuration refresh sets blnCancel, which feeds the upload rollback at the end.
    ''' </summary>
    Private Sub trwIM111Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwIM111Config.AfterSelect
        Dim nlastChild As Short = e.Node.Index
        Dim nParent As TreeNode = e.Node.Parent
        Dim blnCheck As Boolean = False
        Dim blnCancel As Boolean = False
        If Not IsNothing(nParent) Then
            If nParent.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmIM111_Config") Then
                    frmIM111_Config.Show()
                Else
                    frmIM111_Config.Focus()
                End If
                blnCheck = frmIM111_Config.FunBlnUpdateControlsIM111()
                If blnCheck = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnCancel = True
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmIM111_Config") Then
                    frmIM111_Config.Show()
                Else
                    frmIM111_Config.Focus()
                End If
                blnCheck = frmIM111_Config.FunBlnUpdateControlsIM111()
                If blnCheck = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnCancel = True
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmIM111_MonitoraStatus") Then
                    ' A nonzero result means the online bit is set. While online, the handler only
                    ' raises a global flag instead of showing the form.
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowfrmMonitoraAlarmeIM111 = True
                    Else
                        frmIM111_MonitoraStatus.Show()
                    End If

                Else
                    frmIM111_MonitoraStatus.Focus()
                End If

            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If

            ElseIf e.Node.Name = "nGrafico" Then
                If Not MGE_CheckIsFormOpened("frmIM111_Chart") Then
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowFormGrafico = True
                    Else
                        frmIM111_Chart.Show()
                    End If

                Else
                    frmIM111_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' While offline, the communication node opens the modal frmOnline and then updates
                ' the Go Online menu and toolbar. An already open download/upload form is closed
                ' first.
                If Not MGE_CheckIsFormOpened("frmIM111_Dwl_Up") Then
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowfrmIM111_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, _
                            True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If gintOnLineStatus And gcstOnlineState Then
                        frmIM111_Dwl_Up.Focus()
                    Else
                        frmIM111_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, _
                          True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If

                End If

            End If
        End If
        ' Rollback runs only when an upload is in progress and the configuration refresh failed.
        ' The three table steps must stay in this order: delete the uploaded <id>_Config, copy
        ' <id>_Config_Atual back under that name, and only then drop the copy's source.
        If gblnUploading And blnCancel Then
            MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração anterior como referência.", _
              MsgBoxStyle.Information)

            Dim lSiteID As Integer = 0
            Dim lIDStr As String = String.Empty


            ' lIDStr starts empty and supplies the equipment prefix for the table names below.
            Call Sub_GetIDandNomeEqui(lSiteID, lIDStr)
            ModSub_DeletaTabela(gdbTrab, lIDStr & "_Config")
            ModSub_CopiaTabela(lIDStr & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", lIDStr & "_Config")
            ModSub_DeletaTabela(gdbTrab, lIDStr & "_Config_Atual")
            ' Zeroing the status clears every online bit at once before the menus are reset and
            ' the application goes offline.
            gintOnLineStatus = 0
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, _
                Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If
    End Sub

#End Region
#Region "Sub_AtualizaArray"
    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef. Resetting it to Nothing first lets ReDim Preserve
    ''' grow it from empty, so reading rows with Indice 0..2 leaves an array of length 3.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        gstrucPropTela = Nothing

        Dim lstring As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(lstring, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            Dim lNomeTela As String
            Dim lindex As Integer
            Dim lDesc As String
            Dim lIsRunning As Boolean
            Do While Not rs.EOF
                lNomeTela = rs.Fields("Nome").Value
                lindex = rs.Fields("Indice").Value
                lDesc = rs.Fields("Comentario").Value
                lIsRunning = rs.Fields("Run").Value
                ReDim Preserve gstrucPropTela(lindex)
                ' Every slot gets the default frmScreen instance; MnuNovo and MnuEditar later
                ' replace it with a new window of its own.
                gstrucPropTela(lindex).frmTela = frmScreen
                gstrucPropTela(lindex).sstrNomeTela = lNomeTela
                gstrucPropTela(lindex).sstrDescTela = lDesc
                gstrucPropTela(lindex).run = lIsRunning
                rs.MoveNext()
            Loop
        End If
        rs.Close()
    End Sub
#End Region
#Region "NodeBeforeSelect"
    ''' <summary>
    ''' Saves the configuration form before the selection changes. A failed save only shows a
    ''' message, because e.Cancel is never set, so the move still happens. No node is selected yet
    ''' on the very first selection.
    ''' </summary>
    Private Sub trwIM111Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwIM111Config.BeforeSelect
        Dim ntvCurrentNode As TreeNode = trwIM111Config.SelectedNode
        If IsNothing(ntvCurrentNode) Then
            Exit Sub
        End If
        Dim blnReturn As Boolean

        If MGE_CheckIsFormOpened("frmIM111_Config") Then
            blnReturn = frmIM111_Config.FunBlnSalvarConfigDB_IM111()
            If Not blnReturn Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
#End Region
#Region "trwIM111Config_NodeMouseClick"
    ''' <summary>
    ''' A left click repeats AfterSelect's open/focus logic only when the clicked node has the same
    ''' name as the selected node. This covers clicking the node that is already selected, where no
    ''' AfterSelect fires. Unlike AfterSelect, this path never rolls back an upload.
    ''' </summary>
    Private Sub trwIM111Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwIM111Config.NodeMouseClick
        Dim ncurrentNode As TreeNode
        Dim lintNodeIndex As Integer
        Dim nParent As TreeNode
        Dim NodoTela As TreeNode
        Dim blnCheck As Boolean = False
        ncurrentNode = trwIM111Config.SelectedNode
        nParent = ncurrentNode.Parent
        NodoTela = e.Node
        Dim nNodoParent As TreeNode = NodoTela.Parent
        Dim nlastChild As Short = NodoTela.Index
        lintNodeIndex = 0
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If ncurrentNode.Name <> e.Node.Name Then Exit Sub
            With frmIM111_Config

                If Not IsNothing(nNodoParent) Then
                    If nNodoParent.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmIM111_Config") Then
                            frmIM111_Config.Show()
                        Else
                            frmIM111_Config.Focus()
                        End If
                        blnCheck = frmIM111_Config.FunBlnUpdateControlsIM111()
                        If blnCheck = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf NodoTela.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmIM111_Config") Then
                            frmIM111_Config.Show()
                        Else
                            frmIM111_Config.Focus()
                        End If
                        blnCheck = frmIM111_Config.FunBlnUpdateControlsIM111()
                        If blnCheck = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If Not MGE_CheckIsFormOpened("frmIM111_MonitoraStatus") Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowfrmMonitoraAlarmeIM111 = True
                            Else
                                frmIM111_MonitoraStatus.Show()
                            End If
                        Else
                            frmIM111_MonitoraStatus.Focus()
                        End If

                    ElseIf NodoTela.Name = "nMonitoringModbus" Then
                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf NodoTela.Name = "nGrafico" Then
                        If Not MGE_CheckIsFormOpened("frmIM111_Chart") Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowFormGrafico = True
                            Else
                                frmIM111_Chart.Show()
                            End If
                        Else
                            frmIM111_Chart.Focus()
                        End If
                    ElseIf NodoTela.Name = "nCommunication" Then

                    End If

                End If
            End With

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Dim nLastIndex As Short = NodoTela.Index
            nLastIndex = nLastIndex + 1
            ' All five menu items are unchecked and disabled first, then enabled again according
            ' to the node type.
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
            ' The screen parent node allows only New. Screen nodes allow Edit and Delete, plus Run
            ' or Stop chosen from the array's run flag, but only while gintOnLineStatus is
            ' nonzero. Any other node hides every menu item.
            If NodoTela.Name.StartsWith("nAnima") Then
                trwIM111Config.SelectedNode = NodoTela
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf NodoTela.Name.StartsWith("Tela") Then
                trwIM111Config.SelectedNode = NodoTela
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                If gintOnLineStatus Then
                    ' The node index is used directly as the array slot, which depends on the two
                    ' being kept equal.
                    If gstrucPropTela(NodoTela.Index).run Then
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
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If
            ' The context menu is attached to the form itself, not to the tree.
            Me.ContextMenuStrip = MnuKM710_Animation
        End If
    End Sub
#End Region
#Region "Sub_HabilitaDesabilitaMenuPopUp"
    ''' <summary>
    ''' Shows or hides every item of the animation context menu at once.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim lintCount As Integer = 0
        For lintCount = 0 To MnuKM710_Animation.Items.Count - 1
            MnuKM710_Animation.Items(lintCount).Visible = pblnControl
        Next

    End Sub
#End Region
#Region "MnuNovo_Click"
    ''' <summary>
    ''' The new screen takes index nCount, the current child count, so it goes at the end. With 3
    ''' screens (0..2) it becomes Tela_3 and the array grows to upper bound 3. The properties dialog
    ''' gets the index through fintIndex. The window title and the inserted row both read the name
    ''' and comment from the array after the dialog closes.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If trwIM111Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim nCurrent As TreeNode = trwIM111Config.SelectedNode
            Dim nParent As TreeNode = nCurrent.Parent
            Dim nCount As Integer = nCurrent.Nodes.Count
            Dim stglblmsg As String
            stglblmsg = GiveNameTela(nCount)
            nCurrent.Nodes.Add(stglblmsg)
            nCurrent.Nodes(nCount).Name = "Tela_" & nCount
            nCurrent.ExpandAll()
            ReDim Preserve gstrucPropTela(nCount)
            gstrucPropTela(nCount).sstrNomeTela = stglblmsg
            ginSelectScreeen = nCount
            frmScreenPropriedade.txtName.Text = stglblmsg
            frmScreenPropriedade.fintIndex = nCount
            frmScreenPropriedade.ShowDialog()


            gstrucPropTela(nCount).frmTela = New frmScreen
            gstrucPropTela(nCount).frmTela.Name = "Tela_" & nCount
            gstrucPropTela(nCount).frmTela.Text = gstrucPropTela(nCount).sstrNomeTela
            gstrucPropTela(nCount).frmTela.Show()


            ' Single quotes in the name and comment are doubled so they stay inside the SQL string
            ' literals. Run is not set here.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & nCount & "','" & _
                Replace(gstrucPropTela(nCount).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(nCount).sstrDescTela, "'", "''") & "' );")
            ' The document is marked as changed only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub
#End Region
#Region "GiveNameTela"
    ''' <summary>
    ''' Tries "Tela n" from n = pintTelaProp up to 200 and returns the first name not found in
    ''' TelasDef. For example, with 2 and "Tela 2" taken, it returns "Tela 3". If every name through
    ''' 200 is taken, the loop ends and the function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        For lintCountCalibracao As Integer = pintTelaProp To 200
            Dim lstrNomeControle As String = "Tela " & lintCountCalibracao
            Dim lstring As String = "SELECT * FROM TelasDef WHERE Nome = '" & lstrNomeControle & "' ; "
            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(lstring, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then
                rs.Close()
                Continue For
            Else
                GiveNameTela = lstrNomeControle
                rs.Close()
                Exit Function
            End If
            rs.Close()
        Next
    End Function
#End Region
#Region "MnuEditar Click"
    ''' <summary>
    ''' Opens the properties dialog first. The screen window is then looked up by its Tela_ form
    ''' name and recreated if it is not open. The title and name are applied after Show, so a new
    ''' window also gets them.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If trwIM111Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim nCurrent As TreeNode = trwIM111Config.SelectedNode
            Dim nParent As TreeNode = nCurrent.Parent
            Dim lintIndex As Integer = nCurrent.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(lintIndex).sstrNomeTela
            frmScreenPropriedade.fintIndex = lintIndex
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = lintIndex
            If Not MGE_CheckIsFormOpened(gstrucPropTela(lintIndex).frmTela.Name) Then
                gstrucPropTela(lintIndex).frmTela = New frmScreen
                gstrucPropTela(lintIndex).frmTela.Show()
            Else
                gstrucPropTela(lintIndex).frmTela.Focus()
            End If

            gstrucPropTela(lintIndex).frmTela.Text = gstrucPropTela(lintIndex).sstrNomeTela
            gstrucPropTela(lintIndex).frmTela.Name = "Tela_" & lintIndex
            ' Writes Indice back unchanged, together with the edited name and comment, taken from
            ' the array after the dialog.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & lintIndex & _
                          "', Nome = '" & Replace(gstrucPropTela(lintIndex).sstrNomeTela, "'", "''") & "' , Comentario = '" & _
                          Replace(gstrucPropTela(lintIndex).sstrDescTela, "'", "''") & "'  WHERE Indice = " & lintIndex & "; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub
#End Region
#Region "MnuDeletar Click"
    ''' <summary>
    ''' Removes the node, closes its window, and shifts later array entries down one slot. Ascending
    ''' order means each slot is read before it is overwritten. For example, with length 4 and index
    ''' 1 deleted, entries 2 and 3 move to 1 and 2.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If trwIM111Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim nCurrent As TreeNode = trwIM111Config.SelectedNode
            Dim nCount As Integer = nCurrent.Index
            nCurrent.Remove()
            gstrucPropTela(nCount).frmTela.Close()
            Dim lobjPropTela As Object = gstrucPropTela
            For lintCountY As Short = 0 To gstrucPropTela.Length - 1
                If lintCountY >= nCount Then
                    If lintCountY = gstrucPropTela.Length - 1 Then
                    Else
                        gstrucPropTela(lintCountY) = lobjPropTela(lintCountY + 1)
                    End If
                End If
            Next
            lobjPropTela = gstrucPropTela
            ' An upper bound of Length - 2 keeps one entry fewer. Deleting the only screen gives
            ' ReDim(-1), which is an empty array.
            Dim lintLength As Short = lobjPropTela.Length - 2
            gstrucPropTela = Nothing
            ReDim gstrucPropTela(lintLength)

            Dim intCount2 As Short
            For intCount2 = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(intCount2) = lobjPropTela(intCount2)
                ' Visible windows are renamed to their new index, so later lookups by the Tela_
                ' name find them.
                If gstrucPropTela(intCount2).frmTela.Visible Then gstrucPropTela(intCount2).frmTela.Name = "Tela_" & intCount2
            Next
            lobjPropTela = Nothing

            ' Rows are deleted before renumbering. Otherwise the row at nCount + 1 would drop to
            ' nCount and be deleted too. Decrementing the higher indices in both tables keeps
            ' Indice equal to node index.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & nCount & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & nCount & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & nCount & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & nCount & " ; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub
#End Region
#Region "MnuRun Click"
    ''' <summary>
    ''' The run flag is set in both the array and TelasDef, where -1 is the stored true value,
    ''' before Sub_RunAnimation(True) is called.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim lNoCurr As TreeNode = trwIM111Config.SelectedNode
        Dim lintIndex As Integer = lNoCurr.Index

        gstrucPropTela(lintIndex).run = True
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & lintIndex & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(True)

    End Sub
#End Region
#Region "MnuStop_Click"
    ''' <summary>
    ''' The reverse of MnuRun: the flag is cleared in the array and set to 0 in TelasDef before
    ''' Sub_RunAnimation(False) is called.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim lNoCurr As TreeNode = trwIM111Config.SelectedNode
        Dim lintIndex As Integer = lNoCurr.Index
        gstrucPropTela(lintIndex).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & lintIndex & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(False)
    End Sub
#End Region

End Class
