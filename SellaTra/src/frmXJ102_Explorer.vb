''' <summary>
''' Drives the equipment explorer window: a tree whose nodes open the configuration, status, Modbus
''' monitoring, chart and communication windows, and whose animation branch lists user screens
''' stored in the TelasDef table. The global array gstrucPropTela mirrors that table, so array entry
''' i, tree child i and the row with Indice = i describe the same screen. The add, edit, delete, run
''' and stop handlers keep all three in step. Selection events save the configuration form before
''' the node changes and refresh it afterwards. A failed refresh during an upload restores the
''' previous configuration and goes offline.
''' </summary>
Public Class frmXJ102_Explorer
#Region "Funções gerais do form"
    Private Sub frmXJ102_Explorer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Puts the configuration menu and toolbar button back in the state they had before Load
        ' changed them; the flag arguments here are the reverse of the call made in Load.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    ''' <summary>
    ''' Titles the window and the root node with the equipment name, opens the configuration form,
    ''' and sets the online monitoring bit. It then fills the animation branch from TelasDef and
    ''' rebuilds the screen array. The tree and the array are filled from the same query, so their
    ''' positions line up.
    ''' </summary>
    Private Sub frmXJ102_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim mode1 As System.Windows.Forms.TreeNode

        Dim mobjNodeFilho As Object
        Dim mNodeFilho As System.Windows.Forms.TreeNode
        Dim mintNodesCount As Integer
        Dim sSql As String
        Dim rst As DAO.Recordset
        Dim intIndice As Integer
        Dim strNome As String


        'pega o nome e coloca na tela 
        Dim intIDEqui As Integer = 0
        Dim strNome1 As String = String.Empty

        ' Both arguments are filled in by the call; only the name is used here.
        Call Sub_GetIDandNomeEqui(intIDEqui, strNome1)
        Me.Text = strNome1 & " Explorer"
        Me.trwXJ102Config.Nodes.Item("XJ102").Text = strNome1

        Me.trwXJ102Config.ExpandAll()
        mNodeFilho = trwXJ102Config.Nodes(0)
        mintNodesCount = mNodeFilho.GetNodeCount(True)

        ' Starts on the first child of the root so that a configuration page is shown as soon as
        ' the explorer opens.
        Me.trwXJ102Config.SelectedNode = trwXJ102Config.Nodes(0).Nodes(0)

        ' Shows the form the first time; if it is already open it only brings it to the front, so
        ' a second instance is never created.
        If MGE_CheckIsFormOpened("frmXJ102_Config") = False Then
            frmXJ102_Config.Show()
        Else
            frmXJ102_Config.Focus()
        End If

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        
        ' When any online bit is set, the monitor-all flag is added; otherwise it is masked out,
        ' so an offline status stays without it.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = (gintOnLineStatus Or gcstOLMonitAllXJ102)
        Else
            gintOnLineStatus = (gintOnLineStatus And Not gcstOLMonitAllXJ102)
        End If
        'carregando as telas

        mobjNodeFilho = Me.trwXJ102Config.Nodes.Find("nAnimation", True)
        ' Find returns an array of matches; the first match is taken as the parent for the screen
        ' nodes.
        mode1 = mobjNodeFilho(0)

        If IsNothing(mode1) = False Then
            ' Ordering by Indice matters because each row's Indice is used below as the position
            ' of the node that was just added.
            sSql = "SELECT * FROM TelasDef Order by Indice ASC ;"

            'Abre o recordset
            rst = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            'Verifica se eof
            If rst.EOF Then
            Else
                Do While Not rst.EOF
                    strNome = rst.Fields(("Nome")).Value
                    intIndice = rst.Fields(("Indice")).Value
                    mode1.Nodes.Add(strNome)
                    ' Relies on Indice values running 0, 1, 2 with no gaps. For example, the third
                    ' row added sits at position 2 and must have Indice 2, or the wrong node is
                    ' renamed or the index falls out of range.
                    mode1.Nodes.Item(intIndice).Name = "Tela_" & intIndice
                    rst.MoveNext()
                Loop
            End If
            rst.Close()

            mode1.ExpandAll()
        End If
        ' Rebuilds gstrucPropTela from the same table, so array entry i matches tree child i.
        Call Sub_AtualizaArray()

    End Sub

    ''' <summary>
    ''' Makes the explorer a child window of the main form and ensures the main form is visible to
    ''' host it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub
#End Region
#Region "Menu trwXJ102Config"
    ''' <summary>
    ''' Routes a newly selected node to its window. Configuration nodes also refresh the
    ''' configuration form's controls and flag a cancel when that fails. Status, monitoring and
    ''' chart nodes open their window directly when offline. When online, they only raise a global
    ''' show flag for other code to act on.
    ''' </summary>
    Private Sub trwXJ102Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwXJ102Config.AfterSelect
        Dim mintNodeIndex As Short
        Dim objNodeParent As System.Windows.Forms.TreeNode
        Dim mblnUpdate As Boolean
        Dim mblnCancel As Boolean
        Dim intIDEqui As Integer
        Dim strNome As String

        mintNodeIndex = e.Node.Index
        objNodeParent = e.Node.Parent
        mblnUpdate = False
        mblnCancel = False

        ' Root nodes have no parent and open nothing.
        If IsNothing(objNodeParent) = True Then

        Else
            ' Any child under the configuration branch refreshes the same configuration form, as
            ' does the branch node itself below.
            If objNodeParent.Name = "nCConfig" Then
                If MGE_CheckIsFormOpened("frmXJ102_Config") = False Then
                    frmXJ102_Config.Show()
                Else
                    frmXJ102_Config.Focus()
                End If
                mblnUpdate = frmXJ102_Config.FunBlnUpdateControlsXJ102()
                If mblnUpdate = False Then
                    Call MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    mblnCancel = True
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                If MGE_CheckIsFormOpened("frmXJ102_Config") = False Then
                    frmXJ102_Config.Show()
                Else
                    frmXJ102_Config.Focus()
                End If
                mblnUpdate = frmXJ102_Config.FunBlnUpdateControlsXJ102()
                If mblnUpdate = False Then
                    Call MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    mblnCancel = True
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then

                If MGE_CheckIsFormOpened("frmXJ102_MonitoraStatus") = False Then
                    ' gcstOnlineState is tested as a bit mask: any shared bit counts as online.
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowfrmMonitoraAlarmeXJ102 = True
                    Else
                        frmXJ102_MonitoraStatus.Show()
                    End If
                Else
                    frmXJ102_MonitoraStatus.Focus()
                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If
            ElseIf e.Node.Name = "nGrafico" Then
                If MGE_CheckIsFormOpened("frmXJ102_Chart") = False Then
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowFormGrafico = True
                    Else
                        frmXJ102_Chart.Show()
                    End If
                Else
                    frmXJ102_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' Offline, the communication node opens the modal go-online dialog instead of the
                ' transfer window, then enables the go-online menu and toolbar entry.
                If MGE_CheckIsFormOpened("frmXJ102_Dwl_Up") = False Then
                    If gintOnLineStatus And gcstOnlineState Then
                        gblnShowfrmXJ102_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If gintOnLineStatus And gcstOnlineState Then
                        frmXJ102_Dwl_Up.Focus()
                    Else
                        ' An open transfer window is closed while offline, so the user goes
                        ' through the online dialog again.
                        frmXJ102_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If
            End If
        End If

        ' Runs only when an upload is in progress and refreshing the configuration controls failed
        ' above. The uploaded working table is thrown away.
        If gblnUploading = True And mblnCancel = True Then

            Call MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração anterior como referência.", MsgBoxStyle.Information)

            intIDEqui = 0
            strNome = String.Empty

            ' The equipment name prefixes the table names used below, so it must be fetched first.
            Call Sub_GetIDandNomeEqui(intIDEqui, strNome)
            'deleta o db de trab
            ModSub_DeletaTabela(gdbTrab, strNome & "_Config")
            'copia do archivo de atual para o db de trab que e o atual
            ModSub_CopiaTabela(strNome & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strNome & "_Config")
            'deleta o db de trab
            ModSub_DeletaTabela(gdbTrab, strNome & "_Config_Atual")

            ' Clearing every status bit and calling go-offline leaves the program disconnected
            ' with the restored configuration as reference.
            gintOnLineStatus = 0
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()
            gblnStopLooking = False

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef. Each row fills the entry at its Indice with the name,
    ''' comment and run flag, and points frmTela at the default frmScreen instance. If the table is
    ''' empty, the loop never runs and the array stays erased.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        Dim sSql As String
        Dim rst As DAO.Recordset
        Dim intIndice As Integer
        Dim strNome As String
        Dim strDesc As String
        Dim Run As Boolean
        'delecao do vetor para zero
        Erase gstrucPropTela

        sSql = "SELECT * FROM TelasDef Order by Indice ASC ;"

        'Abre o recordset
        rst = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Verifica se eof
        If Not rst.EOF Then

            Do While Not rst.EOF

                strNome = rst.Fields(("Nome")).Value
                intIndice = rst.Fields(("Indice")).Value
                strDesc = rst.Fields(("Comentario")).Value
                Run = rst.Fields(("Run")).Value

                ' Grows the array to the current Indice while keeping earlier entries. With
                ' ascending order and rows 0, 1, 2, the bounds go 0, 1, 2.
                ReDim Preserve gstrucPropTela(intIndice)

                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = strNome
                gstrucPropTela(intIndice).sstrDescTela = strDesc
                gstrucPropTela(intIndice).run = Run

                rst.MoveNext()
            Loop
        End If

        rst.Close()

    End Sub
    ''' <summary>
    ''' Fires before the selection moves, so the configuration form is written to the database while
    ''' it still holds the page being left. Nothing is saved when no node is selected yet, as at
    ''' first load.
    ''' </summary>
    Private Sub trwXJ102Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwXJ102Config.BeforeSelect
        Dim mobjNode As System.Windows.Forms.TreeNode
        Dim mblnUpdate As Boolean

        mobjNode = Me.trwXJ102Config.SelectedNode
        
        If IsNothing(mobjNode) = True Then
            Exit Sub
        End If

        If MGE_CheckIsFormOpened("frmXJ102_Config") = True Then
            mblnUpdate = frmXJ102_Config.FunBlnSalvarConfigDB_XJ102()
            If mblnUpdate = False Then
                Call MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Left click repeats the AfterSelect routing, but only when the clicked node is already the
    ''' selected one; clicking a different node is left to AfterSelect. Right click prepares the
    ''' popup menu for the clicked node.
    ''' </summary>
    Private Sub trwXJ102Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwXJ102Config.NodeMouseClick
        Dim mobjNodeFilho As System.Windows.Forms.TreeNode
        Dim mobjNodePai As System.Windows.Forms.TreeNode
        Dim mobjNodeMae As System.Windows.Forms.TreeNode
        Dim mintNodeIndex As Short
        Dim mintCount As Short
        Dim mintContNow As Integer
        Dim mblnUpdate As Boolean
        Dim mblnUpdate2 As Boolean

        mobjNodeFilho = Me.trwXJ102Config.SelectedNode
        mobjNodePai = mobjNodeFilho.Parent
        mobjNodeMae = e.Node.Parent
        mintNodeIndex = e.Node.Index
        mintContNow = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Nodes are compared by Name, so a click on the node that is already selected passes;
            ' any other node exits here.
            If mobjNodeFilho.Name <> e.Node.Name Then
                Exit Sub
            End If

            With frmXJ102_Config
                If IsNothing(mobjNodeMae) = False Then
                    If mobjNodeMae.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmXJ102_Config") = False Then
                            frmXJ102_Config.Show()
                        Else
                            frmXJ102_Config.Focus()
                        End If
                        mblnUpdate = frmXJ102_Config.FunBlnUpdateControlsXJ102()
                        If mblnUpdate = False Then
                            Call MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmXJ102_Config") = False Then
                            frmXJ102_Config.Show()
                        Else
                            frmXJ102_Config.Focus()
                        End If
                        mblnUpdate2 = frmXJ102_Config.FunBlnUpdateControlsXJ102()
                        If mblnUpdate2 = False Then
                            Call MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If MGE_CheckIsFormOpened("frmXJ102_MonitoraStatus") = False Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowfrmMonitoraAlarmeXJ102 = True
                            Else
                                frmXJ102_MonitoraStatus.Show()
                            End If
                        Else
                            frmXJ102_MonitoraStatus.Focus()
                        End If
                    ElseIf e.Node.Name = "nMonitoringModbus" Then
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf e.Node.Name = "nGrafico" Then
                        If MGE_CheckIsFormOpened("frmXJ102_Chart") = False Then
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowFormGrafico = True
                            Else
                                frmXJ102_Chart.Show()
                            End If
                        Else
                            frmXJ102_Chart.Focus()
                        End If
                    ElseIf e.Node.Name = "nCommunication" Then
                        
                    End If
                End If
            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            'procurando posição 
            mintCount = mintNodeIndex
            ' The computed position is not used further in this handler.
            mintCount += 1

            'deschequea os menus
            MnuDeletar.Checked = False
            MnuEditar.Checked = False
            MnuNovo.Checked = False
            MnuRun.Checked = False
            mnuParar.Checked = False

            'Desabilita Opções
            Me.MnuDeletar.Enabled = False
            Me.MnuEditar.Enabled = False
            Me.MnuNovo.Enabled = False
            Me.MnuRun.Enabled = False
            Me.mnuParar.Enabled = False

            'verificando se é o Nodo animação
            If e.Node.Name.StartsWith("nAnima") Then
                ' Right click does not change the selection by itself. Selecting here lets the
                ' menu handlers act on SelectedNode.
                trwXJ102Config.SelectedNode = e.Node
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                Me.MnuDeletar.Enabled = False
                Me.MnuEditar.Enabled = False
                Me.MnuRun.Enabled = False
                Me.MnuNovo.Enabled = True
                Me.mnuParar.Enabled = False
            ElseIf e.Node.Name.StartsWith("Tela") Then
                trwXJ102Config.SelectedNode = e.Node
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                'habilitar
                Me.MnuDeletar.Enabled = True
                Me.MnuEditar.Enabled = True
                Me.MnuNovo.Enabled = False
                If gintOnLineStatus <> 0 Then
                    ' The node's position is used as the array index, which holds while tree
                    ' children and array entries stay aligned.
                    If gstrucPropTela(e.Node.Index).run = True Then
                        Me.MnuRun.Enabled = False
                        Me.mnuParar.Enabled = True
                    Else
                        Me.MnuRun.Enabled = True
                        Me.mnuParar.Enabled = False
                    End If
                Else
                    Me.MnuRun.Enabled = False
                    Me.mnuParar.Enabled = False
                End If
            Else
                ' Any other node hides all popup items, so the menu shows nothing.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            ' The menu is attached to the form rather than to the tree.
            Me.ContextMenuStrip = MnuKM710_Animation
        End If
    End Sub
    ''' <summary>
    ''' Sets the visibility of every item in the animation popup menu to the given value.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim pintINT As Integer
        Dim pintcontador As Integer

        pintINT = 0
        pintcontador = 0

        For pintINT = 0 To (MnuKM710_Animation.Items.Count - 1)
            MnuKM710_Animation.Items(pintINT).Visible = pblnControl
        Next
    End Sub

    ''' <summary>
    ''' Adds a screen at the end of the animation branch. The new index equals the current child
    ''' count, so with 3 screens (0 to 2) the new one is index 3. That index is used for the node
    ''' name, the array entry, the window name and the TelasDef row.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
       
        Dim mNodePai As System.Windows.Forms.TreeNode
        Dim mNodeFilho As System.Windows.Forms.TreeNode
        Dim mintCount As Integer
        Dim mstrName As String

        'verifica se é nodo certo
        If (Not trwXJ102Config.SelectedNode.Name.StartsWith("nAnima")) Then
            Exit Sub
        End If

        mNodeFilho = Me.trwXJ102Config.SelectedNode
        mNodePai = mNodeFilho.Parent

        'procurando posição 
        mintCount = mNodeFilho.Nodes.Count
        ' The name search starts at the new index, so the first try for index 3 is "Tela 3".
        mstrName = GiveNameTela(mintCount)

        'adic dados 
        mNodeFilho.Nodes.Add(mstrName)
        mNodeFilho.Nodes.Item(mintCount).Name = "Tela_" & mintCount
        mNodeFilho.ExpandAll()

        'crio annimação
        ReDim Preserve gstrucPropTela(mintCount)
        gstrucPropTela(mintCount).sstrNomeTela = mstrName

        'crio variável global
        ginSelectScreeen = mintCount
        'pass nome
        frmScreenPropriedade.txtName.Text = mstrName
        frmScreenPropriedade.fintIndex = mintCount
        ' The dialog is modal, so the window below is built only after it closes, and it reads the
        ' title from the array entry at that point.
        frmScreenPropriedade.ShowDialog()

        gstrucPropTela(mintCount).frmTela = New frmScreen
        gstrucPropTela(mintCount).frmTela.Name = "Tela_" & mintCount
        gstrucPropTela(mintCount).frmTela.Text = gstrucPropTela(mintCount).sstrNomeTela
        gstrucPropTela(mintCount).frmTela.Show()

        'salva dos dados no db Trab
        gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & mintCount & "','" & Replace(gstrucPropTela(mintCount).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(mintCount).sstrDescTela, "'", "''") & "' );")

        'verifica se é necessario salvar 
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub
    ''' <summary>
    ''' Returns the first name "Tela n", with n from the given value up to 200, that no TelasDef row
    ''' uses. For example, if "Tela 3" exists but "Tela 4" does not, a call with 3 returns "Tela 4".
    ''' If every name up to 200 is taken, the loop ends without an assignment and the result is
    ''' Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim inti As Integer
        Dim strName As String = String.Empty
        Dim mSSql As String
        Dim rst As DAO.Recordset

        For inti = pintTelaProp To 200
            
            strName = "Tela " & inti
            'examina base de dados 
            mSSql = "SELECT * FROM TelasDef WHERE Nome = '" & strName & "' ; "

            'Abre o recordset
            rst = gdbTrab.OpenRecordset(mSSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            'Verifica se eof
            If rst.EOF Then
                GiveNameTela = strName

                ' The recordset is closed on both paths: here before leaving the loop, and after
                ' the If when the name is taken.
                rst.Close()

                Exit For
            End If
            rst.Close()
        Next

    End Function
    ''' <summary>
    ''' Opens the properties dialog for the selected screen, then shows or focuses its window. It
    ''' finally writes the name and comment back to that screen's TelasDef row.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim mNodePai As System.Windows.Forms.TreeNode
        Dim mNodeFilho As System.Windows.Forms.TreeNode
        Dim mintIndexFilho As Integer


        'verifica se é nodo certo
        If trwXJ102Config.SelectedNode.Name.StartsWith("Tela") = False Then
            Exit Sub
        End If

        mNodeFilho = Me.trwXJ102Config.SelectedNode
        mNodePai = mNodeFilho.Parent

        'procurando posição 
        mintIndexFilho = mNodeFilho.Index
        'saco nome 
        frmScreenPropriedade.txtName.Text = gstrucPropTela(mintIndexFilho).sstrNomeTela
        frmScreenPropriedade.fintIndex = mintIndexFilho
        frmScreenPropriedade.ShowDialog()

        'global var
        ginSelectScreeen = mintIndexFilho

        ' The window is looked up by name. If it is not open, a fresh frmScreen replaces the
        ' stored one before its title and name are set below.
        If MGE_CheckIsFormOpened(gstrucPropTela(mintIndexFilho).frmTela.Name) = False Then
            gstrucPropTela(mintIndexFilho).frmTela = New frmScreen
            gstrucPropTela(mintIndexFilho).frmTela.Show()
        Else
            gstrucPropTela(mintIndexFilho).frmTela.Focus()
        End If

        gstrucPropTela(mintIndexFilho).frmTela.Text = gstrucPropTela(mintIndexFilho).sstrNomeTela
        gstrucPropTela(mintIndexFilho).frmTela.Name = "Tela_" & mintIndexFilho

        'atualizar base de dados 
        gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & mintIndexFilho & "', Nome = '" & Replace(gstrucPropTela(mintIndexFilho).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(mintIndexFilho).sstrDescTela, "'", "''") & "'  WHERE Indice = " & mintIndexFilho & "; ")

        'verifica se é necessario salvar 
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub
    ''' <summary>
    ''' Removes the selected screen from the tree, the array and the database. Everything after it
    ''' then shifts down one place so positions stay contiguous. For example, with screens 0 to 3,
    ''' deleting 1 moves 2 to 1 and 3 to 2, leaving 0 to 2 in all three places.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim mblnRet As Short
        Dim mNodeFilho As System.Windows.Forms.TreeNode
        Dim mintIndexFilho As Integer
        Dim mintRowIndex As Short
        Dim mintColIndex As Short
        Dim mintRowMax As Short
        Dim mintColMax As Short
        Dim NotObjeto As Object
        Dim malUpperBand As Short

        'verifica se é nodo certo
        If trwXJ102Config.SelectedNode.Name.StartsWith("Tela") = False Then
            Exit Sub
        End If

        'encontra select nodo
        mNodeFilho = Me.trwXJ102Config.SelectedNode
        mintIndexFilho = mNodeFilho.Index
        'deletado nodo filho
        mNodeFilho.Remove()

        'fecha janela
        gstrucPropTela(mintIndexFilho).frmTela.Close()
        'fecha estrutura
        NotObjeto = gstrucPropTela
        ' Entries from the deleted index up to the second-to-last take the next entry's value; the
        ' last slot keeps a duplicate, which the shrink below drops.
        For malUpperBand = 0 To gstrucPropTela.Length - 1 Step 1
            If (malUpperBand >= mintIndexFilho) AndAlso malUpperBand <> (gstrucPropTela.Length() - 1) Then
                gstrucPropTela(malUpperBand) = NotObjeto(malUpperBand + 1)
            End If
        Next

        NotObjeto = gstrucPropTela
        ' Upper bound Length - 2 leaves one entry fewer. Four entries (bounds 0 to 3) become three
        ' (bounds 0 to 2).
        mintRowMax = NotObjeto.Length - 2

        ' After Erase, NotObjeto still holds the shifted old array and is copied back entry by
        ' entry into the new, smaller one.
        Erase gstrucPropTela
        ReDim gstrucPropTela(mintRowMax)

        For mintColIndex = 0 To gstrucPropTela.Length - 1 Step 1
            gstrucPropTela(mintColIndex) = NotObjeto(mintColIndex)
            If gstrucPropTela(mintColIndex).frmTela.Visible = True Then
                ' Visible windows are renamed to their new position, so lookups by "Tela_" & index
                ' still find them.
                gstrucPropTela(mintColIndex).frmTela.Name = "Tela_" & mintColIndex
            End If
        Next
        NotObjeto = Nothing

        'Verifica se existe configuração a deletar
        gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & mintIndexFilho & "; ")
        gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & mintIndexFilho & " ; ")

        gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & mintIndexFilho & "; ")
        gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & mintIndexFilho & " ; ")

        'verifica se é necessario salvar 
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub
    ''' <summary>
    ''' Sets the run flag for the selected screen in the array and in TelasDef, with -1 as the
    ''' database's true value. It then marks the file changed and starts the animation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim mNodeFilho As System.Windows.Forms.TreeNode
        Dim mintIndexFilho As Integer

        mNodeFilho = Me.trwXJ102Config.SelectedNode
        mintIndexFilho = mNodeFilho.Index

        gstrucPropTela(mintIndexFilho).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & mintIndexFilho & "; ")

        'verifica se é necessario salvar 
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(True)
    End Sub
    ''' <summary>
    ''' Clears the run flag for the selected screen in the array and in TelasDef, with 0 as false.
    ''' It then marks the file changed and stops the animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim mNodeFilho As System.Windows.Forms.TreeNode
        Dim mintIndexFilho As Integer

        mNodeFilho = Me.trwXJ102Config.SelectedNode
        mintIndexFilho = mNodeFilho.Index

        gstrucPropTela(mintIndexFilho).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & mintIndexFilho & "; ")

        'verifica se é necessario salvar 
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(False)
    End Sub

#End Region
End Class
