''' <summary>
''' Shows one XM112 unit as a tree inside the main MDI window and opens the matching tool window for
''' whichever node is picked. On load it names the root after the unit, opens the configuration
''' window and fills the animation branch from the TelasDef table. It also mirrors each screen row
''' into gstrucPropTela, so tree child n, array slot n and TelasDef.Indice n describe the same
''' screen. Before a selection changes, BeforeSelect saves the configuration window, and AfterSelect
''' then refreshes it or opens the other windows. While online, the status, Modbus and chart windows
''' are not shown directly; a global flag is set instead. The right-click menu creates, edits,
''' deletes, runs and stops screens, and each of these keeps the tree, the array and both screen
''' tables in step.
''' </summary>
Public Class frmXM112_Explorer

    ' Forma de configuração das telas.
    ' Formas de configuração para XM112: Configuração, Vizualizar Status(Alarmes), Trend, Animação e Communicação.
    Private Sub frmXM112_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Passes the same menu and toolbar items as Load but with the pair of booleans reversed
        ' (True, False here, False, True in Load), returning the configuration entries to their
        ' state before the explorer opened.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub


    Private Sub frmXM112_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Celem As Integer = 0
        Dim CelemID As String = String.Empty
        Dim nNode As System.Windows.Forms.TreeNode
        Dim o As Object
        Dim trwNode As TreeNode
        Dim NodeCount As Integer
        Dim rsUsr As DAO.Recordset
        Dim strSQL As String
        Dim CelemIds As Integer
        Dim CelemName As String

        ' CelemID, as left by this call, supplies the window title, the root node text and the
        ' table names used in the upload rollback.
        Sub_GetIDandNomeEqui(Celem, CelemID)
        Me.Text = CelemID + " " + "Explorer"
        ' The designer tree must contain a root node keyed "XM112"; without it the lookup returns
        ' Nothing and setting Text throws.
        trwXM112Config.Nodes("XM112").Text = CelemID
        trwXM112Config.ExpandAll()

        trwNode = trwXM112Config.Nodes(0)
        NodeCount = trwNode.GetNodeCount(True)


        ' Setting SelectedNode raises BeforeSelect and AfterSelect, so the configuration save and
        ' refresh logic already runs during loading.
        trwXM112Config.SelectedNode = trwXM112Config.Nodes(0).Nodes(0)

        ' Abre forma de Configuração
        If Not MGE_CheckIsFormOpened("frmXM112_Config") Then
            ' a fomularío não está carregada
            ' vamos carrega-la e mostra-la
            frmXM112_Config.Show()
        Else
            ' o formulário já está carregado
            frmXM112_Config.Focus()
        End If

        ' Atualiza menu
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        'Permite que o nó da configuração possa ser selecionado para VIEW/EDIT o breaksheet
        If gintOnLineStatus > 0 Then
            ' When any online bit is set, this also sets the gcstOLMonitAllXM112 bit; otherwise
            ' "And Not" clears only that bit and leaves the others, so a status of 0 stays 0.
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitAllXM112
        Else
            gintOnLineStatus = gintOnLineStatus And Not gcstOLMonitAllXM112
        End If


        'Mostra telas registradas no banco de dados
        o = trwXM112Config.Nodes.Find("nAnimation", True)
        ' Find with True searches every level and returns an array; its first match becomes the
        ' parent of the screen nodes, so a node named nAnimation must exist before o(0) is read.
        nNode = o(0)

        If Not IsNothing(nNode) Then

            ' Ascending Indice order makes each new child land at the position equal to its
            ' Indice, provided the stored indices run 0, 1, 2… with no gaps.
            strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"

            rsUsr = gdbTrab.OpenRecordset(strSQL)
            If Not rsUsr.EOF Then
                Do Until rsUsr.EOF

                    CelemName = rsUsr.Fields("Nome").Value
                    CelemIds = rsUsr.Fields("Indice").Value
                    nNode.Nodes.Add(CelemName)
                    ' The child just added is addressed by its Indice as a position, so Indice
                    ' must equal the child count before the Add. The "Tela_" prefix is what the
                    ' right-click and menu handlers test with StartsWith("Tela").
                    nNode.Nodes(CelemIds).Name = "Tela_" & CelemIds
                    rsUsr.MoveNext()
                    'Loop through the table
                Loop
            End If
            rsUsr.Close()
            nNode.ExpandAll()
        End If
        ' Runs after the tree is filled so the array is rebuilt from the same ordered rows,
        ' keeping array slot and node position matched.
        Sub_AtualizaArray()
    End Sub

    ''' <summary>
    ''' Makes the form a child of the default frmMain instance and shows that instance, so the
    ''' explorer always appears inside the main window.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Acts only on nodes that have a parent, so the root does nothing here. The child node's Name
    ''' chooses which window is shown or focused. A failed configuration refresh sets a flag that
    ''' triggers the upload rollback at the end.
    ''' </summary>
    Private Sub trwXM112Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwXM112Config.AfterSelect
        Dim shIndex As Int16 = e.Node.Index
        Dim nParentNode As System.Windows.Forms.TreeNode = e.Node.Parent
        Dim blnControl As Boolean = False
        Dim blnFlagPrevUploadConfig As Boolean = False
        Dim Celem As Integer = 0
        Dim CelemID As String = String.Empty
        If Not IsNothing(nParentNode) Then
            If nParentNode.Name = "nCConfig" Then
                ' Executa rotina para que possa carregar configuração
                If Not MGE_CheckIsFormOpened("frmXM112_Config") Then
                    ' a fomularío não está carregada
                    ' vamos carrega-la e mostra-la
                    frmXM112_Config.Show()
                Else
                    ' o formulário já está carregado
                    frmXM112_Config.Focus()
                End If
                ' The configuration window is shown or focused first, so its controls exist before
                ' they are refreshed; False means not every value could be loaded.
                blnControl = frmXM112_Config.FunBlnUpdateControlsXM112()
                If Not blnControl Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    ' This flag only has an effect when an upload is in progress, checked at the
                    ' end of the method.
                    blnFlagPrevUploadConfig = True
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                ' Executa rotina para que possa carregar configuração
                If Not MGE_CheckIsFormOpened("frmXM112_Config") Then
                    ' a fomularío não está carregada
                    ' vamos carrega-la e mostra-la
                    frmXM112_Config.Show()
                Else
                    ' o formulário já está carregado
                    frmXM112_Config.Focus()
                End If
                blnControl = frmXM112_Config.FunBlnUpdateControlsXM112()
                If Not blnControl Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnFlagPrevUploadConfig = True
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                ' Executa rotina para que possa carregar Forma
                If Not MGE_CheckIsFormOpened("frmXM112_MonitoraStatus") Then
                    ' a fomularío não está carregada
                    ' vamos carrega-la e mostra-la
                    If (gintOnLineStatus And gcstOnlineState) Then
                        ' The And gives a nonzero Integer when the online bit is set, and VB
                        ' treats that as True. Showing the window is then left to code that reads
                        ' this flag.
                        gblnShowfrmMonitoraAlarmeXM112 = True
                    Else
                        frmXM112_MonitoraStatus.Show()
                    End If
                Else
                    ' o formulário já está carregado
                    frmXM112_MonitoraStatus.Focus()
                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                ' Executa rotina para que possa carregar Forma
                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    ' a fomularío não está carregada
                    ' vamos carrega-la e mostra-la
                    If (gintOnLineStatus And gcstOnlineState) Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    ' o formulário já está carregado
                    frmmonitoracao.Focus()
                End If
            ElseIf e.Node.Name = "nGrafico" Then
                ' Executa rotina para que possa carregar Forma
                If Not MGE_CheckIsFormOpened("frmXM112_Chart") Then
                    ' a fomularío não está carregada
                    ' vamos carrega-la e mostra-la
                    If (gintOnLineStatus And gcstOnlineState) Then
                        gblnShowFormGrafico = True
                    Else
                        frmXM112_Chart.Show()
                    End If
                Else
                    ' o formulário já está carregado
                    frmXM112_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' Executa rotina para que possa carregar Forma
                If Not MGE_CheckIsFormOpened("frmXM112_Dwl_Up") Then
                    ' a fomularío não está carregada
                    ' vamos carrega-la e mostra-la
                    If (gintOnLineStatus And gcstOnlineState) Then
                        gblnShowfrmXM112_Dwl_Up = True
                    Else
                        ' Offline, the connection dialog is shown modally; the menu is updated
                        ' only after the dialog closes.
                        frmOnline.ShowDialog()
                        ' Atualiza menu
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    ' o formulário já está carregado
                    If gintOnLineStatus And gcstOnlineState Then
                        ' Already open and online: only focus. Offline, the open window is closed
                        ' and the connection dialog is shown again.
                        frmXM112_Dwl_Up.Focus()
                    Else
                        ' vamos descarregar se estiver esperando por algo
                        frmXM112_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        ' Atualiza menu
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If
            End If
        End If
        ' Rollback after a failed refresh during upload. The current configuration table is
        ' deleted, the saved copy is copied back under its name, and then the copy is dropped. For
        ' an ID of X01 this deletes X01_Config, copies X01_Config_Atual into X01_Config, then
        ' deletes X01_Config_Atual. The copy must come before the last delete.
        If gblnUploading And blnFlagPrevUploadConfig Then
            MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração anterior como referência.", _
                        vbInformation)
            ' Deleta tabela de configuração atual
            Sub_GetIDandNomeEqui(Celem, CelemID)
            ModSub_DeletaTabela(gdbTrab, CelemID + "_Config")
            ' Copia a tabela de configuração de trabalho atual para a de configuração
            ModSub_CopiaTabela(CelemID + "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", CelemID + "_Config")
            ' Deleta tabela de configuração Atual
            ModSub_DeletaTabela(gdbTrab, CelemID + "_Config_Atual")
            ' Clearing the whole status word also clears gcstOLMonitAllXM112 and every other
            ' online bit before the main form goes offline.
            gintOnLineStatus = 0            ' Partindo do pressuposto que está offline
            ' Atualiza menu
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef. Because rows arrive in ascending Indice order, each
    ''' ReDim Preserve grows the array to that Indice, so the upper bound ends at the largest
    ''' Indice. An empty table leaves the array Nothing after Erase.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        Dim rsUsr As DAO.Recordset
        Dim strSQL As String
        Dim CelemIds As Integer
        Dim CelemName As String
        Dim RunStatus As Boolean


        Erase gstrucPropTela

        strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"

        rsUsr = gdbTrab.OpenRecordset(strSQL)
        If Not rsUsr.EOF Then
            Do Until rsUsr.EOF

                Dim strDescription As String

                CelemName = rsUsr.Fields("Nome").Value
                CelemIds = rsUsr.Fields("Indice").Value
                strDescription = rsUsr.Fields("Comentario").Value
                ' Run is read as a Boolean; TelasDef stores it as -1 or 0, the values written by
                ' the Run and Stop handlers.
                RunStatus = rsUsr.Fields("Run").Value

                ReDim Preserve gstrucPropTela(CelemIds)
                ' Using the class name refers to the default frmScreen instance, so every slot
                ' shares that one window until the new or edit handler assigns its own instance.
                gstrucPropTela(CelemIds).frmTela = frmScreen
                gstrucPropTela(CelemIds).sstrNomeTela = CelemName
                gstrucPropTela(CelemIds).sstrDescTela = strDescription
                gstrucPropTela(CelemIds).run = RunStatus

                rsUsr.MoveNext()
                'Loop through the table
            Loop

        End If
        rsUsr.Close()

    End Sub

    ''' <summary>
    ''' Saves the configuration window's values while the old node is still selected, so edits are
    ''' stored before AfterSelect refreshes the controls. On the first selection there is no current
    ''' node and nothing is saved. A failed save is only reported; the selection is not cancelled.
    ''' </summary>
    Private Sub trwXM112Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwXM112Config.BeforeSelect
        Dim nActiveNode As System.Windows.Forms.TreeNode = trwXM112Config.SelectedNode
        Dim blnControl As Boolean
        If IsNothing(nActiveNode) Then Exit Sub

        ' Verificar rotina para salvar configuração do nó anterior
        If MGE_CheckIsFormOpened("frmXM112_Config") Then
            blnControl = frmXM112_Config.FunBlnSalvarConfigDB_XM112()
            If Not blnControl Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A left click continues only when the clicked node has the same Name as the current
    ''' selection, repeating AfterSelect's open or focus logic for an already selected node; no
    ''' upload rollback happens on this path. A right click prepares the screen context menu.
    ''' </summary>
    Private Sub trwXM112Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwXM112Config.NodeMouseClick
        Dim blnControl As Boolean
        Dim nActiveNode As System.Windows.Forms.TreeNode = trwXM112Config.SelectedNode
        ' Reading Parent here requires a node to be selected already; Load sets one before the
        ' user can click.
        Dim nActiveParentNode As System.Windows.Forms.TreeNode = nActiveNode.Parent
        Dim nSelNode As System.Windows.Forms.TreeNode = e.Node
        Dim nSelParentNode As System.Windows.Forms.TreeNode = nSelNode.Parent
        Dim shIndex As Int16 = nSelNode.Index

        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Sem mudar seleção não entra no evento
            If nActiveNode.Name <> nSelNode.Name Then
                Exit Sub
            End If


            With frmXM112_Config
                If Not IsNothing(nSelParentNode) Then
                    If nSelParentNode.Name = "nCConfig" Then
                        ' Executa rotina para que possa carregar configuração
                        If Not MGE_CheckIsFormOpened("frmXM112_Config") Then
                            ' a fomularío não está carregada
                            ' vamos carrega-la e mostra-la
                            frmXM112_Config.Show()
                        Else
                            ' o formulário já está carregado
                            frmXM112_Config.Focus()
                        End If
                        blnControl = frmXM112_Config.FunBlnUpdateControlsXM112()
                        If Not blnControl Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf nSelNode.Name = "nCConfig" Then
                        ' Executa rotina para que possa carregar configuração
                        If Not MGE_CheckIsFormOpened("frmXM112_Config") Then
                            ' a fomularío não está carregada
                            ' vamos carrega-la e mostra-la
                            frmXM112_Config.Show()
                        Else
                            ' o formulário já está carregado
                            frmXM112_Config.Focus()
                        End If
                        blnControl = frmXM112_Config.FunBlnUpdateControlsXM112()
                        If Not blnControl Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        ' Executa rotina para que possa carregar Forma
                        If Not MGE_CheckIsFormOpened("frmXM112_MonitoraStatus") Then
                            ' a fomularío não está carregada
                            ' vamos carrega-la e mostra-la
                            If (gintOnLineStatus And gcstOnlineState) Then
                                gblnShowfrmMonitoraAlarmeXM112 = True
                            Else
                                frmXM112_MonitoraStatus.Show()
                            End If
                        Else
                            ' o formulário já está carregado
                            frmXM112_MonitoraStatus.Focus()
                        End If
                    ElseIf nSelNode.Name = "nMonitoringModbus" Then
                        ' Executa rotina para que possa carregar Forma
                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            ' a fomularío não está carregada
                            ' vamos carrega-la e mostra-la
                            If (gintOnLineStatus And gcstOnlineState) Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            ' o formulário já está carregado
                            frmmonitoracao.Focus()
                        End If
                    ElseIf nSelNode.Name = "nGrafico" Then
                        ' Executa rotina para que possa carregar Forma
                        If Not MGE_CheckIsFormOpened("frmXM112_Chart") Then
                            ' a fomularío não está carregada
                            ' vamos carrega-la e mostra-la
                            If (gintOnLineStatus And gcstOnlineState) Then
                                gblnShowFormGrafico = True
                            Else
                                frmXM112_Chart.Show()
                            End If
                        Else
                            ' o formulário já está carregado
                            frmXM112_Chart.Focus()
                        End If
                    ElseIf nSelNode.Name = "nCommunication" Then
                    End If
                End If
            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            shIndex += 1
            ' All five items start unchecked and disabled, so only the enables set below for the
            ' clicked node kind apply.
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

            ' On the animation branch node only "new screen" is allowed. Selecting the node here
            ' raises the select events and makes the menu handlers act on this node, because they
            ' read SelectedNode.
            If nSelNode.Name.StartsWith("nAnima") Then
                trwXM112Config.SelectedNode = nSelNode
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf nSelNode.Name.StartsWith("Tela") Then
                trwXM112Config.SelectedNode = nSelNode
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                If Not gintOnLineStatus = 0 Then
                    If gstrucPropTela(nSelNode.Index).run = True Then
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
                ' Any other node hides every menu item instead of only disabling them.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            ' The menu is attached to the form, not the tree, and stays attached after this click.
            Me.ContextMenuStrip = MnuKM710_Animation
        End If

    End Sub

    ''' <summary>
    ''' Sets only Visible on every item; which items are enabled is decided by the caller
    ''' afterwards.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)

        Dim i As Integer = 0

        For i = 0 To (MnuKM710_Animation.Items.Count - 1)
            MnuKM710_Animation.Items(i).Visible = pblnControl
        Next i
    End Sub

    ''' <summary>
    ''' Doubles each single quote so text such as Tank's becomes Tank''s and stays inside the quoted
    ''' SQL string literal.
    ''' </summary>
    Private Function FunStrTextoSQL(ByVal pstrValor As String) As String
        Return Replace(pstrValor, "'", "''")
    End Function


    ''' <summary>
    ''' Appends a screen at the end: the new index is the current child count. With screens 0 to 2,
    ''' the new one gets index 3 and node name Tela_3, and the array grows to upper bound 3.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim nSelNode As System.Windows.Forms.TreeNode
        Dim nSelNodeParent As System.Windows.Forms.TreeNode
        Dim AutoTelaName As String

        If trwXM112Config.SelectedNode.Name.StartsWith("nAnima") Then

            nSelNode = trwXM112Config.SelectedNode
            nSelNodeParent = nSelNode.Parent
            Dim nIndexNode As Integer = nSelNode.Nodes.Count
            ' The suggested name starts its search at the new index, so with three screens the
            ' first name tried is "Tela 3".
            AutoTelaName = GiveNameTela(nIndexNode)

            nSelNode.Nodes.Add(AutoTelaName)
            nSelNode.Nodes(nIndexNode).Name = "Tela_" & nIndexNode
            nSelNode.ExpandAll()
            ReDim Preserve gstrucPropTela(nIndexNode)
            gstrucPropTela(nIndexNode).sstrNomeTela = AutoTelaName
            'Novo form Screen opened para entrada de propriedades da tela
            ginSelectScreeen = nIndexNode
            frmScreenPropriedade.txtName.Text = AutoTelaName
            frmScreenPropriedade.fintIndex = nIndexNode
            ' The dialog is modal; the name and description written below are read from the array
            ' slot only after it closes.
            frmScreenPropriedade.ShowDialog()

            ' Each screen gets its own frmScreen instance, replacing the shared default one, and
            ' is named Tela_n so the edit handler can find it again.
            gstrucPropTela(nIndexNode).frmTela = New frmScreen()
            gstrucPropTela(nIndexNode).frmTela.Name = "Tela_" & nIndexNode
            gstrucPropTela(nIndexNode).frmTela.Text = gstrucPropTela(nIndexNode).sstrNomeTela
            gstrucPropTela(nIndexNode).frmTela.Show()

            'Baco de dados update
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & nIndexNode & "','" & FunStrTextoSQL(gstrucPropTela(nIndexNode).sstrNomeTela) & "','" & FunStrTextoSQL(gstrucPropTela(nIndexNode).sstrDescTela) & "' );")
            ' The main form is told of an unsaved change only when a file is open or has been
            ' saved; the same check follows every database change in this form.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the first name "Tela n", from the given number up to 200, that no TelasDef row uses.
    ''' With "Tela 2" taken and a start of 2, it returns "Tela 3". If every name through "Tela 200"
    ''' exists, the loop ends without a Return and the result is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim ConfigTelaRs As DAO.Recordset
        Dim i As Integer
        Dim TelaPropName As String
        Dim StrSQL As String

        For i = pintTelaProp To 200
            TelaPropName = "Tela " & i
            StrSQL = "SELECT * FROM TelasDef WHERE Nome = '" & TelaPropName & "' ; "
            ConfigTelaRs = gdbTrab.OpenRecordset(StrSQL)
            ' A row found means the name is taken; the empty branch lets the loop move on to the
            ' next number.
            If Not ConfigTelaRs.EOF Then
            Else
                ConfigTelaRs.Close()
                Return (TelaPropName)
            End If
            ConfigTelaRs.Close()
        Next

    End Function

    ''' <summary>
    ''' Opens the properties dialog with the screen's current name. It then reopens or focuses the
    ''' screen window, refreshes its title and name from the array, and writes the name and
    ''' description back to the TelasDef row with the same Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        Dim nSelNode As System.Windows.Forms.TreeNode
        Dim nSelNodeParent As System.Windows.Forms.TreeNode
        Dim sIndexNode As Integer

        If trwXM112Config.SelectedNode.Name.StartsWith("Tela") Then

            nSelNode = trwXM112Config.SelectedNode
            nSelNodeParent = nSelNode.Parent
            sIndexNode = nSelNode.Index 'get selecte node index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(sIndexNode).sstrNomeTela
            frmScreenPropriedade.fintIndex = sIndexNode
            frmScreenPropriedade.ShowDialog()


            ginSelectScreeen = sIndexNode

            ' The window is looked up by its Name, Tela_n, set when it was created. If that window
            ' is not open, a fresh instance takes its place in the slot.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(sIndexNode).frmTela.Name) Then
                gstrucPropTela(sIndexNode).frmTela = New frmScreen()
                gstrucPropTela(sIndexNode).frmTela.Show()
            Else
                gstrucPropTela(sIndexNode).frmTela.Focus()
            End If

            gstrucPropTela(sIndexNode).frmTela.Text = gstrucPropTela(sIndexNode).sstrNomeTela
            gstrucPropTela(sIndexNode).frmTela.Name = "Tela_" & sIndexNode

            'Update banco de dados
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & sIndexNode & "', Nome = '" & FunStrTextoSQL(gstrucPropTela(sIndexNode).sstrNomeTela) & "' , Comentario = '" & FunStrTextoSQL(gstrucPropTela(sIndexNode).sstrDescTela) & "' " & _
            " WHERE Indice = " & sIndexNode & "; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes a screen and closes the gap. Slots after it move down one, the array shrinks by one,
    ''' and every higher Indice in both tables drops by one. With screens 0 to 3, deleting 1 moves 2
    ''' and 3 to 1 and 2 in the tree, array and tables.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim nSelNode As System.Windows.Forms.TreeNode
        Dim UpNodeIndex, DowNodeIndex As Int16
        Dim sIndexNode As Integer
        Dim i As Int16
        Dim my_Control As Object

        If trwXM112Config.SelectedNode.Name.StartsWith("Tela") Then

            nSelNode = trwXM112Config.SelectedNode
            sIndexNode = nSelNode.Index 'get selecte node index
            nSelNode.Remove()

            With gstrucPropTela(sIndexNode)
                .frmTela.Close()
            End With

            ' Arrays are reference types, so my_Control is the same array. Shifting in ascending
            ' order reads slot i+1 before anything overwrites it.
            my_Control = gstrucPropTela
            For i = 0 To gstrucPropTela.Length - 1
                If i >= sIndexNode Then
                    If (Not i = gstrucPropTela.Length - 1) Then
                        gstrucPropTela(i) = my_Control(i + 1)
                    End If
                End If
            Next

            my_Control = gstrucPropTela
            ' The old length minus two is the new upper bound, one element fewer: a length of 4
            ' gives upper bound 2, so three slots.
            UpNodeIndex = my_Control.Length - 2

            ' Erase clears only the variable; the old contents stay reachable through my_Control
            ' for the copy below.
            Erase gstrucPropTela

            ReDim gstrucPropTela(UpNodeIndex)

            For i = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(i) = my_Control(i)

                ' Only visible windows are renamed to their new position, and MnuEditar finds open
                ' windows by that name.
                If gstrucPropTela(i).frmTela.Visible = True Then
                    gstrucPropTela(i).frmTela.Name = "Tela_" & i
                End If
            Next
            my_Control = Nothing

            'Update do banco de dados para deletar linha em telasdef e demais informações das mesma select delete from expression and delete do banco.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & sIndexNode & "; ")

            ' Control rows belonging to the deleted screen are keyed by IndiceTela and go with it;
            ' the rows of later screens are renumbered next.
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & sIndexNode & " ; ")

            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & sIndexNode & "; ")

            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & sIndexNode & " ; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Marks the selected screen as running in both the array and TelasDef; -1 is the stored True.
    ''' The menu enables this only while online and while the screen is stopped.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim nSelNode As System.Windows.Forms.TreeNode
        Dim sIndexNode As Integer

        nSelNode = trwXM112Config.SelectedNode
        sIndexNode = nSelNode.Index 'get selecte node index

        gstrucPropTela(sIndexNode).run = True
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & sIndexNode & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)

        End If

        Sub_RunAnimation(True)
    End Sub
    ''' <summary>
    ''' Mirror of the run handler: it stores False and 0, then tells the animation to stop.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim nSelNode As System.Windows.Forms.TreeNode
        Dim sIndexNode As Integer

        nSelNode = trwXM112Config.SelectedNode
        sIndexNode = nSelNode.Index 'get selecte node index
        gstrucPropTela(sIndexNode).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & sIndexNode & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(False)

    End Sub


End Class
