''' <summary>
''' An MDI child that uses a tree view as a navigator for the XM152 tools. Selecting or re-clicking
''' a node opens or focuses another form, or sets a global flag instead of opening it while online.
''' BeforeSelect saves the configuration form to the database before the selection moves, and
''' AfterSelect then refreshes it. The node named nAnimation is filled from the TelasDef table, and
''' the global array gstrucPropTela mirrors it, so tree child i, array element i and the row with
''' Indice i all describe the same screen. The context-menu handlers for New, Edit, Delete, Run and
''' Stop keep the tree, the array and the TelasDef and TelaControleDef tables in step.
''' </summary>
Public Class frmXM152_Explorer

    ''' <summary>
    ''' The boolean pairs are the reverse of those passed at the end of Load, so the menu and
    ''' toolbar change made when the form opened is undone when it closes.
    ''' </summary>
    Private Sub frmXM152_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    ''' <summary>
    ''' Order matters here: the tree is expanded and a node is selected first, which raises
    ''' BeforeSelect and AfterSelect. The Animation branch is filled afterwards, and the screen
    ''' array is rebuilt last, once the tree matches TelasDef.
    ''' </summary>
    Private Sub frmXM152_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim iNodesCount As Int32

        trwXM152Config.ExpandAll()
        iNodesCount = trwXM152Config.Nodes.Item(0).GetNodeCount(True)
        ' Selecting the first child of the first root node raises the selection events now. The
        ' root must have at least one child for this to succeed.
        trwXM152Config.SelectedNode = trwXM152Config.Nodes.Item(0).Nodes(0)

        If Not MGE_CheckIsFormOpened("frmXM152_Config") Then
            frmXM152_Config.Show()
        Else
            frmXM152_Config.Focus()
        End If
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        ' gintOnLineStatus is used as a set of bit flags. Any nonzero value gets the
        ' gcstOLMonitAllXM152 bit added. A value of 0 goes through the And Not branch and stays 0.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitAllXM152
        Else
            gintOnLineStatus = gintOnLineStatus And Not gcstOLMonitAllXM152
        End If

        'Prenchendo no "Animação" as telas
        Dim nodeAnimacao As TreeNode
        ' Find searches all levels and returns an array of matches. Taking element 0 assumes that
        ' a node named nAnimation exists.
        nodeAnimacao = trwXM152Config.Nodes.Find("nAnimation", True)(0)

        If Not IsNothing(nodeAnimacao) Then
            Dim strSQL As String
            Dim rstFormulario As DAO.Recordset
            Dim strNomeTela As String
            Dim intIndiceTela As Integer

            ' Rows come back in ascending Indice order, so each Add appends the screen whose
            ' Indice equals its new child position.
            strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
            rstFormulario = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If (Not rstFormulario.EOF) Then
                Do While (Not rstFormulario.EOF)
                    strNomeTela = rstFormulario.Fields("Nome").Value
                    intIndiceTela = rstFormulario.Fields("Indice").Value
                    nodeAnimacao.Nodes.Add(strNomeTela)
                    ' The lookup by intIndiceTela only hits the node just added while Indice
                    ' values run 0, 1, 2… without gaps. For example, rows with Indice 0, 1 and 2
                    ' become children 0, 1 and 2, named Tela_0, Tela_1 and Tela_2. The delete
                    ' handler renumbers Indice to keep this true.
                    nodeAnimacao.Nodes(intIndiceTela).Name = "Tela_" & intIndiceTela

                    rstFormulario.MoveNext()
                Loop
            End If
            rstFormulario.Close()

            nodeAnimacao.ExpandAll()

        End If
        ' This runs after the tree is filled, so the array built from the same ordered query lines
        ' up with the Animation children.
        Call Sub_AtualizaArray()

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' Sets the main form as MDI parent before showing it, so this form opens inside it.
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Dispatches on the name of the newly selected node. Nodes without a parent do nothing. Inside
    ''' the chain, a node whose parent is nCConfig wins over every name check.
    ''' </summary>
    Private Sub trwXM152Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwXM152Config.AfterSelect

        Dim nPosicao As Short
        Dim nodFormSelected As TreeNode
        Dim blnFeitoConfig As Boolean = False
        Dim blnSalvoNoBanco As Boolean

        nPosicao = e.Node.Index
        nodFormSelected = e.Node.Parent
        blnSalvoNoBanco = False
        blnFeitoConfig = False
        If Not IsNothing(nodFormSelected) Then
            If nodFormSelected.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmXM152_Config") Then
                    frmXM152_Config.Show()
                Else
                    frmXM152_Config.Focus()
                End If
                ' A failed refresh of the configuration controls sets blnSalvoNoBanco, which is
                ' the only way the upload rollback at the end of this handler runs.
                blnFeitoConfig = frmXM152_Config.FunBlnUpdateControlsXM152
                If Not blnFeitoConfig Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnSalvoNoBanco = True
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmXM152_Config") Then
                    frmXM152_Config.Show()
                Else
                    frmXM152_Config.Focus()
                End If
                blnFeitoConfig = frmXM152_Config.FunBlnUpdateControlsXM152
                If Not blnFeitoConfig Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnSalvoNoBanco = True
                End If

            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmXM152_MonitoraStatus") Then
                    ' The bitwise And is converted to Boolean, so any shared bit counts as online.
                    ' While online, the form is not shown here; only its global request flag is
                    ' set.
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowfrmMonitoraAlarmeXM152 = True
                    Else
                        frmXM152_MonitoraStatus.Show()
                    End If
                Else
                    frmXM152_MonitoraStatus.Focus()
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
                If Not MGE_CheckIsFormOpened("frmXM152_Chart") Then
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowFormGrafico = True
                    Else
                        frmXM152_Chart.Show()
                    End If
                Else
                    frmXM152_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' If the communication form is not open and the program is offline, the online
                ' dialog is shown modally instead. If it is already open while offline, it is
                ' closed and the same dialog is shown.
                If Not MGE_CheckIsFormOpened("frmXM152_Dwl_Up") Then
                    'comunicação
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowfrmXM152_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If gintOnLineStatus And gcstOnlineState Then
                        frmXM152_Dwl_Up.Focus()
                    Else
                        frmXM152_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If

                End If
            End If

        End If

        ' This runs only during an upload whose configuration refresh failed. The uploaded data is
        ' discarded by restoring the _Config table from its _Config_Atual copy, and the program is
        ' then forced offline.
        If gblnUploading And blnSalvoNoBanco Then
            MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração anterior como referência.", MsgBoxStyle.Information)

            Dim nIndice As Integer = 0
            Dim sNomeEquip As String = String.Empty

            ' The equipment name obtained here prefixes the table names. For example, a name X
            ' gives the tables X_Config and X_Config_Atual.
            Mod_Comm.Sub_GetIDandNomeEqui(nIndice, sNomeEquip)
            ' The current table is deleted first to free its name for the copy. The backup is
            ' deleted only after it has been copied back.
            ModSub_DeletaTabela(gdbTrab, sNomeEquip & "_Config")
            ModSub_CopiaTabela(sNomeEquip & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", sNomeEquip & "_Config")
            ModSub_DeletaTabela(gdbTrab, sNomeEquip & "_Config_Atual")

            ' Clearing every status bit comes before the menu update and the offline call, so the
            ' program is fully offline when they run.
            gintOnLineStatus = 0
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef. ReDim Preserve grows the array to each row's Indice,
    ''' so with ascending rows the final upper bound equals the largest Indice. Every element starts
    ''' pointing at the default frmScreen instance until New or Edit assigns its own form.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        Dim strSQL As String
        Dim rstFormulario As DAO.Recordset
        Dim strNomeTela As String
        Dim intIndiceTela As Integer
        Dim strDescrTela As String
        Dim blnRunTela As Boolean

        ' With no rows, the array is left as Nothing.
        gstrucPropTela = Nothing

        strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
        rstFormulario = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If (Not rstFormulario.EOF) Then
            Do While (Not rstFormulario.EOF)
                strNomeTela = rstFormulario.Fields("Nome").Value
                intIndiceTela = rstFormulario.Fields("Indice").Value
                strDescrTela = rstFormulario.Fields("Comentario").Value
                ' Run is read as a Boolean. The Run and Stop handlers store -1 and 0 in that
                ' column.
                blnRunTela = rstFormulario.Fields("Run").Value
                'conforme colocado em banco, vai serao escaneadas todos as telas
                ReDim Preserve gstrucPropTela(intIndiceTela)
                gstrucPropTela(intIndiceTela).frmTela = frmScreen
                gstrucPropTela(intIndiceTela).sstrNomeTela = strNomeTela
                gstrucPropTela(intIndiceTela).sstrDescTela = strDescrTela
                gstrucPropTela(intIndiceTela).run = blnRunTela

                rstFormulario.MoveNext()
            Loop
        End If
        rstFormulario.Close()

    End Sub

    ''' <summary>
    ''' Runs before the selection leaves the current node. If the configuration form is open, its
    ''' data is saved to the database first. A failed save only shows a message; the selection
    ''' change is not cancelled. The early exit covers the case where no node is selected yet.
    ''' </summary>
    Private Sub trwXM152Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwXM152Config.BeforeSelect
        Dim nodFormSelected As TreeNode
        Dim blnSalvoNoBanco As Boolean

        nodFormSelected = trwXM152Config.SelectedNode
        If IsNothing(nodFormSelected) Then Exit Sub
        blnSalvoNoBanco = False
        If MGE_CheckIsFormOpened("frmXM152_Config") Then
            blnSalvoNoBanco = frmXM152_Config.FunBlnSalvarConfigDB_XM152
            If Not blnSalvoNoBanco Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A left click acts only when it lands on the node that is already selected. Clicking another
    ''' node changes the selection, and AfterSelect handles that. A right click builds the Animation
    ''' context menu for the clicked node.
    ''' </summary>
    Private Sub trwXM152Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwXM152Config.NodeMouseClick

        Dim nPosicao As Integer
        Dim nTeste As Short
        Dim nodSelected As TreeNode = trwXM152Config.SelectedNode
        Dim nodParentSelected As TreeNode = nodSelected.Parent
        Dim nodNodeClick As TreeNode = e.Node
        Dim nodParentClick As TreeNode = nodNodeClick.Parent

        nTeste = nodNodeClick.Index
        Dim blnFeitoConfig As Boolean
        nPosicao = 0S
        If e.Button = MouseButtons.Left Then
            ' The nodes are compared by Name, not by reference, so two nodes sharing a name would
            ' pass this test.
            If nodSelected.Name <> nodNodeClick.Name Then Exit Sub
            With frmXM152_Config
                If Not IsNothing(nodParentClick) Then
                    If nodParentClick.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmXM152_Config") Then
                            frmXM152_Config.Show()
                        Else
                            frmXM152_Config.Focus()
                        End If
                        blnFeitoConfig = frmXM152_Config.FunBlnUpdateControlsXM152
                        If Not blnFeitoConfig Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf nodNodeClick.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmXM152_Config") Then
                            frmXM152_Config.Show()
                        Else
                            frmXM152_Config.Focus()
                        End If
                        blnFeitoConfig = frmXM152_Config.FunBlnUpdateControlsXM152
                        If Not blnFeitoConfig Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If Not MGE_CheckIsFormOpened("frmXM152_MonitoraStatus") Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowfrmMonitoraAlarmeXM152 = True
                            Else
                                frmXM152_MonitoraStatus.Show()
                            End If
                        Else
                            frmXM152_MonitoraStatus.Focus()
                        End If
                    ElseIf nodNodeClick.Name = "nMonitoringModbus" Then
                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf nodNodeClick.Name = "nGrafico" Then
                        If Not MGE_CheckIsFormOpened("frmXM152_Chart") Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowFormGrafico = True
                            Else
                                frmXM152_Chart.Show()
                            End If
                        Else
                            frmXM152_Chart.Focus()
                        End If
                    ElseIf nodNodeClick.Name = "nCommunication" Then
                        'comunicação
                    End If
                End If
            End With
        ElseIf e.Button = MouseButtons.Right Then
            ' All five items are first unchecked and disabled, so each branch below only has to
            ' enable what applies.
            nTeste = nodNodeClick.Index
            nTeste = nTeste + 1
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
            ' The selection is moved to the right-clicked node so the menu handlers, which read
            ' SelectedNode, act on it. This also raises the selection events.
            If nodNodeClick.Name.StartsWith("nAnima") Then
                trwXM152Config.SelectedNode = nodNodeClick
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf nodNodeClick.Name.StartsWith("Tela") Then
                trwXM152Config.SelectedNode = nodNodeClick
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                If gintOnLineStatus Then
                    ' The array is indexed by the node's position, which relies on tree child i
                    ' and array element i being the same screen.
                    If gstrucPropTela(nodNodeClick.Index).run Then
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
                ' For any other node, every menu item is hidden.
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If
            ' The menu is attached to the form rather than shown explicitly here.
            Me.ContextMenuStrip = MnuKM710_Animation
        End If

    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the Animation popup menu. Enabled is set separately by the
    ''' caller.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim i As Int32 = 0
        Dim a As Int32
        a = 0
        With MnuKM710_Animation
            For i = a To .Items.Count - 1
                .Items(i).Visible = pblnControl
            Next
        End With
    End Sub

    ''' <summary>
    ''' Appends a screen at position n equal to the current child count. For example, with screens
    ''' 0–2, the new one gets index 3, node name Tela_3, an array grown to four elements and a row
    ''' with Indice 3.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If trwXM152Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim nodAnimationSelect As TreeNode = trwXM152Config.SelectedNode
            Dim nodParent As TreeNode = nodAnimationSelect.Parent
            Dim nNodeCount As Int32 = nodAnimationSelect.Nodes.Count
            ' The candidate name starts from the child count, e.g. "Tela 3", and moves past names
            ' already in TelasDef.
            Dim strNomeTela As String = GiveNameTela(nNodeCount)

            nodAnimationSelect.Nodes.Add(strNomeTela)
            nodAnimationSelect.Nodes(nNodeCount).Name = "Tela_" & nNodeCount
            nodAnimationSelect.ExpandAll()

            ReDim Preserve gstrucPropTela(nNodeCount)

            gstrucPropTela(nNodeCount).sstrNomeTela = strNomeTela
            ginSelectScreeen = nNodeCount

            frmScreenPropriedade.txtName.Text = strNomeTela

            frmScreenPropriedade.fintIndex = nNodeCount
            ' ShowDialog blocks, so the code below reads sstrNomeTela and sstrDescTela as they
            ' stand after the dialog closes.
            frmScreenPropriedade.ShowDialog()

            'Atualizado as estradas de dados
            gstrucPropTela(nNodeCount).frmTela = New frmScreen
            gstrucPropTela(nNodeCount).frmTela.Name = "Tela_" & nNodeCount
            gstrucPropTela(nNodeCount).frmTela.Text = gstrucPropTela(nNodeCount).sstrNomeTela
            gstrucPropTela(nNodeCount).frmTela.Show()
            ' Apostrophes are doubled so names containing them stay valid inside the quoted SQL
            ' literals. Run is not set in this insert.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & nNodeCount & "','" & Replace(gstrucPropTela(nNodeCount).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(nNodeCount).sstrDescTela, "'", "''") & "' );")

            ' The main form is told of a change only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tries "Tela n" for n from pintTelaProp up to 200 and returns the first name with no TelasDef
    ''' row. For example, with pintTelaProp 2 and "Tela 2" already taken, it returns "Tela 3". If
    ''' all of them are taken, the loop ends without assigning, and the String result is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim strNovoNome As String
        Dim rstFormulario As DAO.Recordset
        Dim strSQL As String
        Dim i As Integer
        For i = pintTelaProp To 200
            strNovoNome = "Tela " & i
            strSQL = "SELECT * FROM TelasDef WHERE Nome = '" & strNovoNome & "' ; "
            rstFormulario = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rstFormulario.EOF) Then
                GiveNameTela = strNovoNome
                rstFormulario.Close()
                Exit Function
            End If
            rstFormulario.Close()
        Next
    End Function

    ''' <summary>
    ''' Edits the selected screen. Its node position doubles as its array index and its Indice.
    ''' After the modal properties dialog, the screen's own form is reused if open or created if
    ''' not, then retitled and its row updated.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If trwXM152Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim nodAnimationSelect As TreeNode = trwXM152Config.SelectedNode
            Dim nodParent As TreeNode = nodAnimationSelect.Parent
            Dim nNodeNum As Int32 = nodAnimationSelect.Index

            'Aqui é Editado
            frmScreenPropriedade.txtName.Text = gstrucPropTela(nNodeNum).sstrNomeTela
            frmScreenPropriedade.fintIndex = nNodeNum
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = nNodeNum
            ' Open forms are looked up by name, which is why each screen form's Name is kept as
            ' "Tela_" plus its index.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(nNodeNum).frmTela.Name) Then
                gstrucPropTela(nNodeNum).frmTela = New frmScreen
                gstrucPropTela(nNodeNum).frmTela.Show()
            Else
                gstrucPropTela(nNodeNum).frmTela.Focus()
            End If
            gstrucPropTela(nNodeNum).frmTela.Text = gstrucPropTela(nNodeNum).sstrNomeTela
            gstrucPropTela(nNodeNum).frmTela.Name = "Tela_" & nNodeNum
            ' The WHERE clause matches the same index that is written, so Indice keeps its value
            ' and only Nome and Comentario change.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & nNodeNum & "', Nome = '" & Replace(gstrucPropTela(nNodeNum).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(nNodeNum).sstrDescTela, "'", "''") & "'  WHERE Indice = " & nNodeNum & "; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected screen and closes the gaps it leaves. For example, deleting index 1 of
    ''' screens 0–3 moves elements 2 and 3 down to 1 and 2, shrinks the array to three elements, and
    ''' renumbers Indice 2 and 3 to 1 and 2 in both tables.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If trwXM152Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim nodAnimationSelect As TreeNode = trwXM152Config.SelectedNode
            Dim nIndex As Integer = nodAnimationSelect.Index
            Dim nShort As Short
            Dim nShort2 As Short
            Dim objTmp As Object

            nodAnimationSelect.Remove()

            'ok, deleta dados
            gstrucPropTela(nIndex).frmTela.Close()

            ' objTmp refers to the same array, so this loop shifts elements down in place. Going
            ' upward, each element is read before the step that overwrites it.
            objTmp = gstrucPropTela
            For nShort = 0S To CShort(gstrucPropTela.Length - 1)
                If nShort >= nIndex Then
                    If nShort <> (gstrucPropTela.Length - 1) Then
                        gstrucPropTela(nShort) = objTmp(nShort + 1)
                    End If
                End If
            Next
            objTmp = gstrucPropTela
            ' The new upper bound is the old length minus 2, i.e. one element fewer: a length of 4
            ' becomes ReDim (2), which holds three elements. objTmp keeps the old array so the
            ' copy below can read from it.
            nShort2 = objTmp.Length - 2
            gstrucPropTela = Nothing
            ReDim gstrucPropTela(nShort2)
            For nShort = 0S To CShort(gstrucPropTela.Length - 1)
                gstrucPropTela(nShort) = objTmp(nShort)
                ' Only visible screen forms are renamed to their new index, so the name-based open
                ' check in Edit keeps finding them.
                If gstrucPropTela(nShort).frmTela.Visible = True Then
                    gstrucPropTela(nShort).frmTela.Name = "Tela_" & nShort
                End If
            Next
            objTmp = Nothing
            ' Rows for the deleted index are removed first, then every higher index drops by one.
            ' Doing it in this order leaves Indice contiguous with no duplicates, in both TelasDef
            ' and the control table keyed by IndiceTela.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & nIndex & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & nIndex & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & nIndex & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & nIndex & " ; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Marks the selected screen as running in memory and in TelasDef (-1 is the stored true
    ''' value), flags the file as changed, then starts the animation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim nodAnimationSelect As TreeNode = trwXM152Config.SelectedNode
        Dim nIndex As Integer = nodAnimationSelect.Index
        gstrucPropTela(nIndex).run = True
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & nIndex & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' Mirrors the Run handler: clears the run flag, stores 0, flags the change and stops the
    ''' animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim nodAnimationSelect As TreeNode = trwXM152Config.SelectedNode
        Dim nIndex As Integer = nodAnimationSelect.Index
        gstrucPropTela(nIndex).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & nIndex & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(False)
    End Sub
End Class
