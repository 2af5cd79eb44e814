''' <summary>
''' Drives a tree of configuration nodes: selecting a node opens, focuses or flags the matching
''' child form, and the nAnimation node holds a list of animation screens. Three views of the
''' screens must stay aligned by position: the child index under nAnimation, the index into the
''' global gstrucPropTela array, and the Indice column of the TelasDef table. Load first fills the
''' tree from TelasDef and then rebuilds the array from the same ordered query. The context menu's
''' new, edit, delete, run and stop handlers each change all three together. Each handler marks the
''' open file as modified through frmMain. Before the selection moves, an open configuration form is
''' saved to the database; after it moves, the form tied to the new node is shown or refreshed.
''' </summary>
Public Class frmC200_Explorer

    Private Sub frmC200_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Passes the opposite pair of flags from the pair Load passes for the same configuration
        ' menu and toolbar entry.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    Private Sub frmC200_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.trwC200Config.ExpandAll()
        Dim Folder As TreeNode = Me.trwC200Config.Nodes(0)
        Dim I As Integer = Folder.GetNodeCount(True)

        ' Selecting the first child of the first root raises BeforeSelect and AfterSelect, so that
        ' node's handling already runs while the form loads.
        trwC200Config.SelectedNode = trwC200Config.Nodes(0).Nodes(0)

        'Showing the frm
        If Not MGE_CheckIsFormOpened("frmC200_Config") Then
            frmC200_Config.Show()
        Else
            frmC200_Config.Focus()
        End If

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)


        'nAnimation
        Dim test2 As Object
        Dim scrString As String
        Dim objRs As DAO.Recordset
        Dim strnode As String
        Dim IntPos As Integer
        Dim NAnimation As TreeNode

        ' Find searches every level of the tree (second argument True) and returns an array of
        ' matches; the first match becomes the parent of the screen nodes.
        test2 = trwC200Config.Nodes.Find("nAnimation", True)
        NAnimation = test2(0)

        If Not IsNothing(NAnimation) Then
            scrString = "SELECT * FROM TelasDef Order by Indice ASC ;"
            ' The snapshot is a read-only result ordered by Indice, so rows arrive as 0, 1, 2 and
            ' so on.
            objRs = gdbTrab.OpenRecordset(scrString, DAO.RecordsetTypeEnum.dbOpenSnapshot)

            If Not objRs.EOF Then
                Do While Not objRs.EOF
                    strnode = objRs.Fields("Nome").Value
                    IntPos = objRs.Fields("Indice").Value

                    ' Each row is appended, and the new node is then looked up by its Indice. This
                    ' holds only if the sorted Indice values run 0, 1, 2 without gaps. For
                    ' example, rows with Indice 0, 1 and 2 give nodes named Tela_0, Tela_1 and
                    ' Tela_2.
                    NAnimation.Nodes.Add(strnode)
                    NAnimation.Nodes(IntPos).Name = "Tela_" & IntPos

                    objRs.MoveNext()
                Loop
            End If
            objRs.Close()


            NAnimation.ExpandAll()

        End If

        ' The array is built after the tree so that its indices match the node positions just
        ' created; both come from the same ordered query.
        Call Sub_AtualizaArray()

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain     ' force to be child of main
        ' The main form is shown first so that the MDI container is on screen before this child
        ' appears.
        frmMain.Show()   ' show main form before displaying this 

    End Sub

    '------------------------------------------------------------------------------------------
    Private Sub trwC200Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwC200Config.AfterSelect

        Dim childIndex As Int16 = e.Node.Index
        ' This is the parent of the selected node. Root nodes have no parent, so for them none of
        ' the branches below run; only the rollback check at the end does.
        Dim nodes As System.Windows.Forms.TreeNode = e.Node.Parent
        Dim TabelaExiste As Boolean = False
        Dim UploadFeito As Boolean = False


        'Clicking in the parent node from the current parent
        If Not IsNothing(nodes) Then

            ' A click on any child of nCConfig opens or focuses the configuration form and reloads
            ' its controls. A False result from FunBlnUpdateControlsC200 is reported and sets
            ' UploadFeito, which triggers the rollback at the end of this handler.
            If nodes.Name = "nCConfig" Then

                'Showing the frm
                If Not (MGE_CheckIsFormOpened("frmC200_Config")) Then
                    frmC200_Config.Show()
                Else
                    frmC200_Config.Focus()
                End If

                TabelaExiste = frmC200_Config.FunBlnUpdateControlsC200
                If Not TabelaExiste Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    UploadFeito = True
                End If


            ElseIf e.Node.Name = "nCConfig" Then

                'Showing the frm
                If Not (MGE_CheckIsFormOpened("frmC200_Config")) Then
                    frmC200_Config.Show()
                Else
                    frmC200_Config.Focus()
                End If

                TabelaExiste = frmC200_Config.FunBlnUpdateControlsC200
                If Not TabelaExiste Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    UploadFeito = True
                End If

            ElseIf e.Node.Name = "nVizualizarStatus" Then

                If Not MGE_CheckIsFormOpened("frmC200_MonitoraStatus") Then
                    ' The And is bitwise: the test passes when gintOnLineStatus shares a set bit
                    ' with gcstOnlineState. While online, only the global flag is raised instead
                    ' of showing the form here.
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowfrmMonitoraAlarmeC200 = True
                    Else
                        frmC200_MonitoraStatus.Show()
                    End If
                Else
                    frmC200_MonitoraStatus.Focus()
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


            ElseIf e.Node.Name = "nCommunication" Then

                'Checking if the form is already opened or not
                If Not MGE_CheckIsFormOpened("frmC200_Dwl_Up") Then

                    ' Offline, the modal frmOnline dialog is shown, and the online menu and
                    ' toolbar entries are updated after it closes. Online, only the flag is
                    ' raised.
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowfrmC200_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If

                    'Each child node click, its forms will be focused
                Else
                    ' If the form is already open while offline, it is closed and the connection
                    ' dialog is shown again.
                    If gintOnLineStatus And gcstOnlineState Then
                        frmC200_Dwl_Up.Focus()
                    Else
                        frmC200_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If

                End If
            End If

        End If

        'Checking if the frmDWLUP window were closed and data already uploaded, so on typCOM the data will be shared, retreating to the previous situation without saving the data (same situation as before the UPLOAD).
        If gblnUploading And UploadFeito Then
            MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração anterior como referência.", MsgBoxStyle.Information)

            'Updating the treeview
            Dim intCLP As Integer = 0
            Dim strNome As String = ""
            ' Sub_GetIDandNomeEqui fills strNome by reference, and strNome prefixes the table
            ' names: for a name N the tables are N_Config and N_Config_Atual.
            Call Mod_Comm.Sub_GetIDandNomeEqui(intCLP, strNome)

            'Deleting the table_Config
            ModSub_DeletaTabela(gdbTrab, strNome & "_Config")

            'Copy the backup table to table_Config, so the data will retreat to the previous situation
            ModSub_CopiaTabela(strNome & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strNome & "_Config")

            'Deleting the table_Config_Atual
            ModSub_DeletaTabela(gdbTrab, strNome & "_Config_Atual")


            'Turn off communication
            gintOnLineStatus = 0
            ' By this point N_Config holds the copy of N_Config_Atual and the backup is gone; the
            ' status is then cleared and the application goes offline.
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()
            gblnStopLooking = False


        End If
    End Sub

    '------------------------------------------------------------------------------------------
    Private Sub Sub_AtualizaArray()

        'Reset all value
        gstrucPropTela = Nothing

        'Criando o array com base no banco de dados

        Dim scrString As String
        Dim objRs As DAO.Recordset

        ' Rebuilds gstrucPropTela from TelasDef after it was reset to Nothing above. Each row
        ' grows the array with ReDim Preserve up to its Indice, so the final length is the largest
        ' Indice plus one. Any Indice missing from the table leaves a default element.
        scrString = "SELECT * FROM TelasDef Order by Indice ASC ;"

        objRs = gdbTrab.OpenRecordset(scrString, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not objRs.EOF Then

            Dim strNome As String
            Dim intIndice As Integer
            Dim strComentario As String
            Dim run As Boolean
            Do While Not objRs.EOF

                strNome = objRs.Fields("Nome").Value
                intIndice = objRs.Fields("Indice").Value
                strComentario = objRs.Fields("Comentario").Value
                run = objRs.Fields("Run").Value
                ' ReDim Preserve keeps the rows already copied; with Indice 0, 1 and 2 the array
                ' grows to lengths 1, 2 and 3.
                ReDim Preserve gstrucPropTela(intIndice)

                ' Every element receives the default frmScreen instance, so loaded screens share
                ' one form object until a later handler assigns a new frmScreen.
                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = strNome
                gstrucPropTela(intIndice).sstrDescTela = strComentario
                gstrucPropTela(intIndice).run = run

                objRs.MoveNext()

            Loop

        End If
        objRs.Close()

    End Sub

    ''' <summary>
    ''' Runs before the selection changes. While the configuration form is open, its values are
    ''' written to the database before AfterSelect loads another node. The change is never
    ''' cancelled, even when saving fails.
    ''' </summary>
    Private Sub trwC200Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwC200Config.BeforeSelect

        Dim node As TreeNode = Nothing

        'Verificando qual o node atual que está sendo clicado  e o pai dele
        node = trwC200Config.SelectedNode

        ' On the very first selection no node is selected yet, so there is nothing to save.
        If IsNothing(node) Then
            Exit Sub
        End If


        If MGE_CheckIsFormOpened("frmC200_Config") Then
            Dim blnSalvarDB As Boolean = frmC200_Config.FunBlnSalvarConfigDB_C200()
            If Not blnSalvarDB Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Handles clicks on a node, including a click on the node that is already selected, which
    ''' raises no AfterSelect. Left clicks repeat the open/focus logic of AfterSelect; right clicks
    ''' configure the screen context menu.
    ''' </summary>
    Private Sub trwC200Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwC200Config.NodeMouseClick

        'Comportamento: 
        '1- Clicando apenas uma vez no node pai, o formulário é aberto e o node pai recebe foco, no caso da tela Explorer, não exite forms abertos, apenas há forms que compõem a subdivisão do node pai.
        '2- Clicando-se novamente no node pai, outro formulário é aberto, deixando todos os outros abertos anteriormente pelo usuário e dando-lhes foco, no caso, o frmExplorer recebe foco.
        '3- Clicando nos nodes filhos, o SellaTra verifica se o formulário do node já foi aberto, caso sim, este formulário obtém foco, caso contrário, o formulário é aberto e obtém foco.

        Dim aCount As Integer
        Dim Child_Index As Int16 = e.Node.Index
        Dim node As TreeNode = trwC200Config.SelectedNode
        Dim nodes As System.Windows.Forms.TreeNode = node.Parent
        Dim tNode As TreeNode = e.Node
        Dim cParent As TreeNode = tNode.Parent
        Dim snode As Short
        aCount = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Left clicks act only when the clicked node's Name equals that of the selected node;
            ' any other selection change is left to AfterSelect.
            If node.Name <> tNode.Name Then
                Exit Sub
            Else
                With frmC200_Config

                    'Checking if it is already opened
                    If Not IsNothing(cParent) Then

                        If cParent.Name = "nCConfig" Then

                            'Showing the frm
                            If Not (MGE_CheckIsFormOpened("frmC200_Config")) Then
                                frmC200_Config.Show()
                            Else
                                frmC200_Config.Focus()
                            End If
                            ' A False result only shows a message here; unlike AfterSelect, no
                            ' rollback flag is set.
                            Dim TabelaExiste As Boolean = frmC200_Config.FunBlnUpdateControlsC200
                            If Not TabelaExiste Then
                                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                            End If

                        ElseIf tNode.Name = "nCConfig" Then

                            'Showing the frm
                            If Not (MGE_CheckIsFormOpened("frmC200_Config")) Then
                                frmC200_Config.Show()
                            Else
                                frmC200_Config.Focus()
                            End If

                            Dim TabelaExiste As Boolean = frmC200_Config.FunBlnUpdateControlsC200
                            If Not TabelaExiste Then
                                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                            End If

                        ElseIf e.Node.Name = "nVizualizarStatus" Then

                            If Not MGE_CheckIsFormOpened("frmC200_MonitoraStatus") Then
                                If gintOnLineStatus And gcstOnlineState Then
                                    gblnShowfrmMonitoraAlarmeC200 = True
                                Else
                                    frmC200_MonitoraStatus.Show()
                                End If
                            Else
                                frmC200_MonitoraStatus.Focus()
                            End If


                        ElseIf tNode.Name = "nMonitoringModbus" Then

                            If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                If gintOnLineStatus And gcstOnlineState Then
                                    gblnShowFormMonitoracao = True
                                Else
                                    frmmonitoracao.Show()
                                End If
                            Else
                                frmmonitoracao.Focus()
                            End If


                        ElseIf tNode.Name = "nCommunication" Then

                        End If


                    End If
                End With
            End If


        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            snode = tNode.Index
            snode = snode + 1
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

            ' Menu items were first unchecked and disabled, then are re-enabled by node kind. The
            ' nAnimation folder allows only a new screen. A Tela_ node allows delete and edit,
            ' plus run or stop. Any other node hides every item.
            If tNode.Name.StartsWith("nAnima") Then
                trwC200Config.SelectedNode = tNode
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf tNode.Name.StartsWith("Tela") Then
                trwC200Config.SelectedNode = tNode
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' Run and stop are offered only when gintOnLineStatus is nonzero. The node
                ' position selects the array entry: a running screen offers stop, an idle one
                ' offers run.
                If gintOnLineStatus <> 0 Then

                    'Verificando se o form já está em execução
                    If gstrucPropTela(tNode.Index).run Then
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
            ' The menu becomes the form's context menu on every right click, whichever branch ran.
            Me.ContextMenuStrip = MnuKM710_Animation

        End If


    End Sub

    ''' <summary>
    ''' Shows or hides every item of the screen context menu. Visible is separate from the Enabled
    ''' flags the caller sets, so hidden items keep their enabled state.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)

        Dim I As Integer
        Dim inCount As Integer
        I = 0
        inCount = 0

        For I = inCount To MnuKM710_Animation.Items.Count - 1

            MnuKM710_Animation.Items(I).Visible = pblnControl

        Next

    End Sub

    ''' <summary>
    ''' Appends a new screen under the nAnimation folder. The new index is the current child count:
    ''' with screens 0 to 2 present, the new one gets index 3, node name Tela_3, array slot 3 and
    ''' TelasDef row Indice 3.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click


        Dim nodes As TreeNode
        Dim scrTela As String
        Dim strNodes As String

        Dim intIndice As Integer

        If trwC200Config.SelectedNode.Name.StartsWith("nAnima") Then


            nodes = trwC200Config.SelectedNode
            'Parent
            Dim nodeParent As TreeNode = nodes.Parent
            intIndice = nodes.Nodes.Count

            ' GiveNameTela starts its search at the new index and returns the first free display
            ' name, for example Tela 3, or Tela 4 if Tela 3 is already used.
            scrTela = GiveNameTela(intIndice)
            strNodes = scrTela
            nodes.Nodes.Add(strNodes)

            nodes.Nodes(intIndice).Name = "Tela_" & intIndice

            ' Expand the node to display the newly added node.
            nodes.ExpandAll()

            'Resizing and putting new values
            ReDim Preserve gstrucPropTela(intIndice)
            ' ReDim Preserve has just grown the array by one slot; only the name is set before the
            ' property dialog opens.
            gstrucPropTela(intIndice).sstrNomeTela = scrTela

            'Updating the global variable
            ginSelectScreeen = intIndice

            'Defining property with default values
            frmScreenPropriedade.txtName.Text = scrTela
            ' The dialog receives the index through fintIndex. Whatever the array holds once the
            ' modal dialog closes is used for the form title and the inserted row.
            frmScreenPropriedade.fintIndex = intIndice
            frmScreenPropriedade.ShowDialog()

            'Default value
            gstrucPropTela(intIndice).frmTela = New frmScreen
            ' Each new screen gets its own frmScreen instance named Tela_<index>, the name later
            ' used to find it as an open form.
            gstrucPropTela(intIndice).frmTela.Name = "Tela_" & intIndice
            gstrucPropTela(intIndice).frmTela.Text = gstrucPropTela(intIndice).sstrNomeTela
            gstrucPropTela(intIndice).frmTela.Show()

            ' Values are passed as query parameters. If(x, "") turns a Nothing name or description
            ' into an empty string, which also covers GiveNameTela returning Nothing when every
            ' candidate name is taken.
            Dim qdfTela As DAO.QueryDef = gdbTrab.CreateQueryDef("", "INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ([pIndice], [pNome], [pComentario]);")
            qdfTela.Parameters("pIndice").Value = intIndice
            qdfTela.Parameters("pNome").Value = If(gstrucPropTela(intIndice).sstrNomeTela, "")
            qdfTela.Parameters("pComentario").Value = If(gstrucPropTela(intIndice).sstrDescTela, "")
            qdfTela.Execute()
            qdfTela.Close()

            ' The main form is told of a change only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks the names Tela n, Tela n+1 and so on up to Tela 200 against TelasDef, one query each,
    ''' and returns the first absent name. If every candidate exists, or n is above 200, the
    ''' function returns Nothing, the default for an unassigned String result.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim i As Integer
        Dim strNome As String
        Dim scrString As String
        Dim objRs As DAO.Recordset

        For i = pintTelaProp To 200

            strNome = "Tela " & i

            scrString = "SELECT * FROM TelasDef WHERE Nome = '" & strNome & "' ; "
            objRs = gdbTrab.OpenRecordset(scrString, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' An existing row means the name is taken, so the loop moves on to the next number.
            If Not objRs.EOF Then

            Else
                GiveNameTela = strNome
                ' The recordset is closed here because Exit For skips the Close after the If.
                objRs.Close()
                Exit For
            End If
            objRs.Close()

        Next

    End Function

    ''' <summary>
    ''' Edits the selected screen. Its position gives the array slot and the TelasDef Indice. The
    ''' property dialog runs, then the screen form is reopened or focused before its title, name and
    ''' database row are refreshed.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        If trwC200Config.SelectedNode.Name.StartsWith("Tela") Then

            Dim node As TreeNode = trwC200Config.SelectedNode
            'Parent
            Dim nodeParent As TreeNode = node.Parent
            Dim intIndice As Integer = node.Index

            'Defining property with default values
            frmScreenPropriedade.txtName.Text = gstrucPropTela(intIndice).sstrNomeTela
            frmScreenPropriedade.fintIndex = intIndice
            frmScreenPropriedade.ShowDialog()

            'Updating the global variable
            ginSelectScreeen = intIndice

            ' The open check uses the form's current Name; if the form is not found, a new
            ' frmScreen replaces the stored one and is shown.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(intIndice).frmTela.Name) Then
                gstrucPropTela(intIndice).frmTela = New frmScreen
                gstrucPropTela(intIndice).frmTela.Show()
            Else
                With gstrucPropTela(intIndice)
                    .frmTela.Focus()
                End With
            End If

            gstrucPropTela(intIndice).frmTela.Text = gstrucPropTela(intIndice).sstrNomeTela
            ' Name is reset to Tela_<index> so the next open check finds this form.
            gstrucPropTela(intIndice).frmTela.Name = "Tela_" & intIndice

            ' Indice in the WHERE clause comes from the node position. Setting Indice to the same
            ' value leaves the key unchanged, while Nome and Comentario take the array values.
            Dim qdfTela As DAO.QueryDef = gdbTrab.CreateQueryDef("", "UPDATE TelasDef SET Indice = [pIndice], Nome = [pNome] , Comentario = [pComentario]  WHERE Indice = " & intIndice & "; ")
            qdfTela.Parameters("pIndice").Value = intIndice
            qdfTela.Parameters("pNome").Value = If(gstrucPropTela(intIndice).sstrNomeTela, "")
            qdfTela.Parameters("pComentario").Value = If(gstrucPropTela(intIndice).sstrDescTela, "")
            qdfTela.Execute()
            qdfTela.Close()

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If


    End Sub


    ''' <summary>
    ''' Deletes the selected screen and closes the gap it leaves in the tree, the array and both
    ''' tables, so every later screen moves down by one index.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        If trwC200Config.SelectedNode.Name.StartsWith("Tela") Then

            Dim nodes As TreeNode = trwC200Config.SelectedNode
            Dim intIndice As Integer = nodes.Index


            nodes.Remove()

            ' The form is closed through the index read before the node was removed.
            gstrucPropTela(intIndice).frmTela.Close()

            'Deleting from the array 
            Dim ArrayCopy As Object = gstrucPropTela
            Dim I As Int16
            ' ArrayCopy refers to the same array, not a copy. The ascending loop reads slot I + 1
            ' before overwriting it, so entries shift down in place. With four screens and index 1
            ' deleted, slots 1 and 2 take the old 2 and 3, and slot 3 keeps a duplicate of old 3.
            For I = 0 To gstrucPropTela.Length - 1
                If I >= intIndice Then
                    If I <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(I) = ArrayCopy(I + 1)
                    End If
                End If
            Next
            ArrayCopy = gstrucPropTela
            ' ArrayCopy keeps the shifted full-length array while gstrucPropTela is recreated one
            ' shorter. Value is the length minus 2, used as the new upper bound: 2 in the
            ' four-screen example, and -1 when the last screen is deleted, which gives an empty
            ' array.
            Dim Value As Int16 = ArrayCopy.Length - 2

            'Resizing the array, so the last value will be deleted
            ReDim gstrucPropTela(Value)

            'Updating the control array
            For I = 0 To gstrucPropTela.Length - 1
                ' Entries are copied back from the kept array, and visible forms are renamed to
                ' their new index so the name-based open check still matches.
                gstrucPropTela(I) = ArrayCopy(I)
                If gstrucPropTela(I).frmTela.Visible Then
                    gstrucPropTela(I).frmTela.Name = "Tela_" & I
                End If
            Next
            ArrayCopy = Nothing

            ' The row and its TelaControleDef controls are deleted first, then higher indices are
            ' decremented. For example, rows 2 and 3 become 1 and 2, matching the new node
            ' positions.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & intIndice & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intIndice & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & intIndice & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & intIndice & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in the array and in TelasDef, where -1 is the Access
    ''' value for True, then calls Sub_RunAnimation with True.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim nodes As TreeNode = trwC200Config.SelectedNode
        Dim intIndice As Integer = nodes.Index

        ' The node position is both the array index and the TelasDef Indice, as elsewhere in this
        ' form.
        gstrucPropTela(intIndice).run = True
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & intIndice & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Stops the selected screen the same way, storing 0 (False) in Run and passing False to
    ''' Sub_RunAnimation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click

        Dim nodes As TreeNode = trwC200Config.SelectedNode
        Dim intIndice As Integer = nodes.Index

        gstrucPropTela(intIndice).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & intIndice & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(False)

    End Sub

End Class
