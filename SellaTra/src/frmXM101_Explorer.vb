' Shows the device's configuration tree as an MDI child and turns node selections and clicks into
' opening or focusing other forms. When gintOnLineStatus And gcstOnlineState is nonzero, some
' entries only raise a global flag instead of showing their form. Load builds the tree in a fixed
' order: it removes the multimeter entry for some equipment ids, adds one child per TelasDef row
' under the animation node, then rebuilds gstrucPropTela from the same table. The right-click menu
' adds, edits, deletes, runs or stops screens. Each of those handlers depends on one index being
' the same in three places: the tree node's Index, the gstrucPropTela slot and TelasDef.Indice.
Imports DAO.DBEngine


Public Class frmXM101_Explorer

#Region " Funções Auxiliares "

    ''' <summary>
    ''' Passes the opposite flag pairs to the ones passed at the end of Load, for the same
    ''' configuration menu and toolbar.
    ''' </summary>
    Private Sub frmXM101_Explorer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '|globais

        'principal
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, _
                                            False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    ''' <summary>
    ''' Order matters here: the tree is pruned and selected first, the configuration form is opened,
    ''' then screen nodes are added from TelasDef, and only after that is the global screen array
    ''' rebuilt.
    ''' </summary>
    Private Sub frmXM101_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '|globais
        Dim pintIdEqui As Integer
        Dim pstrDescEqui As String

        ' If Sub_GetIDandNomeEqui leaves these unchanged, the id stays 0 and the multimeter node
        ' is kept.
        pintIdEqui = 0
        pstrDescEqui = ""


        'obter modelo de equipamento
        Sub_GetIDandNomeEqui(pintIdEqui, pstrDescEqui)

        'expandir explorer
        trwXM101Config.ExpandAll()

        'caso o equipamento nao possua o multimetro
        If pintIdEqui = 14 Or _
           pintIdEqui = 15 Then

            'deletar opcao de menu
            Dim pNode As TreeNode
            ' Precondition: a child keyed "nMultimetro" must exist under the first root node,
            ' because the result of the key lookup is used without a check.
            pNode = trwXM101Config.Nodes(0).Nodes("nMultimetro")
            pNode.Remove()

        End If

        Dim pRootNode As TreeNode
        Dim pintRootNodeCount As Integer

        'pegar root node
        'pai = "NÓ/Node 0
        pRootNode = trwXM101Config.Nodes(0)
        'pegar total de nós filhos de "NÓ/Node 0"
        pintRootNodeCount = pRootNode.GetNodeCount(True)

        'selecionar o primeiro node
        trwXM101Config.SelectedNode = trwXM101Config.Nodes(0).Nodes(0)
        
        'exibir tela principal caso nao esteja exibida
        If MGE_CheckIsFormOpened("frmXM101_Config") = False Then

            'exibir tela de configuração
            frmXM101_Config.Show()

        Else
            'passar foco
            frmXM101_Config.Focus()
        End If

        ' Runs after the configuration form is shown. It passes the flag pairs that FormClosed
        ' later reverses.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, _
                                            True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        Dim pstrSqlTela As String
        Dim prstTelasDef As DAO.Recordset
        Dim pintIndice As Integer
        Dim pstrNome As String

        Dim pobjChart As Object

        ' Find with True searches the whole tree by Name and returns an array of matches. Only the
        ' first match receives the screen nodes.
        pobjChart = trwXM101Config.Nodes.Find("nAnimation", True)

        pRootNode = pobjChart(0)

        If IsNothing(pRootNode) = False Then

            ' The query is sorted by Indice ascending so that child nodes are added in index
            ' order.
            pstrSqlTela = "SELECT * FROM TelasDef Order by Indice ASC ;"

            prstTelasDef = gdbTrab.OpenRecordset(pstrSqlTela, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If prstTelasDef.EOF = False Then

                While prstTelasDef.EOF = False

                    pstrNome = prstTelasDef.Fields("Nome").Value
                    pintIndice = prstTelasDef.Fields("Indice").Value

                    pRootNode.Nodes.Add(pstrNome)
                    ' Names the node just added by looking it up through Indice rather than using
                    ' the value Add returns. This relies on the animation node starting with no
                    ' children and on Indice running 0, 1, 2 and so on with no gaps. For example,
                    ' rows 0 "Tela 0" and 1 "Tela 1" become nodes Tela_0 and Tela_1.
                    pRootNode.Nodes(pintIndice).Name = "Tela_" & pintIndice

                    prstTelasDef.MoveNext()

                End While

            End If

            prstTelasDef.Close()

            pRootNode.ExpandAll()

        End If

        ' Called after the tree is filled, so each gstrucPropTela slot lines up with the child
        ' node at the same Index.
        Sub_AtualizaArray()


    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef. Clearing it to Nothing first removes slots left over
    ''' from an earlier load, and ReDim Preserve then creates a new array.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        gstrucPropTela = Nothing

        Dim pstrSqlTela As String
        Dim prstTelasDef As DAO.Recordset
        Dim pintIndice As Integer
        Dim pstrNome As String

        pstrSqlTela = "SELECT * FROM TelasDef Order by Indice ASC ;"

        prstTelasDef = gdbTrab.OpenRecordset(pstrSqlTela, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If prstTelasDef.EOF = False Then

            While prstTelasDef.EOF = False

                Dim pstrComentario As String
                Dim pblnRun As Boolean

                pstrNome = prstTelasDef.Fields("Nome").Value
                pintIndice = prstTelasDef.Fields("Indice").Value
                pstrComentario = prstTelasDef.Fields("Comentario").Value
                ' Rows arrive in ascending Indice, so each ReDim Preserve grows the array up to
                ' the current Indice; rows 0, 1 and 2 leave UBound 2. Every slot's frmTela is set
                ' to the same default frmScreen instance, not to a form of its own.
                pblnRun = prstTelasDef.Fields("Run").Value

                'incrementar struct
                ReDim Preserve gstrucPropTela(pintIndice)

                'incluir toda a estrutura da nova tela
                gstrucPropTela(pintIndice).frmTela = frmScreen
                gstrucPropTela(pintIndice).sstrNomeTela = pstrNome
                gstrucPropTela(pintIndice).sstrDescTela = pstrComentario
                gstrucPropTela(pintIndice).run = pblnRun

                prstTelasDef.MoveNext()

            End While

        End If

        prstTelasDef.Close()

    End Sub

    ''' <summary>
    ''' Setting MdiParent to frmMain and showing it means that creating this form also brings up the
    ''' main window.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub


#End Region

#Region " Controles dos menus Pop Up "


    ''' <summary>
    ''' Dispatches on the selected node's Name, or on its parent's Name, to open or focus the
    ''' matching form. NodeMouseClick repeats this same dispatch for left clicks.
    ''' </summary>
    Private Sub trwXM101Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwXM101Config.AfterSelect

        '|variáveis locais
        Dim pshtNodeIndex As Short
        Dim pNodoPai As TreeNode
        pshtNodeIndex = e.Node.Index
        pNodoPai = e.Node.Parent

        ' Root nodes have no parent and open nothing.
        If IsNothing(pNodoPai) = True Then

            Exit Sub
        End If

        'if parent
        If pNodoPai.Name = "nCConfig" Then

            'exibir tela de configuração
            If MGE_CheckIsFormOpened("frmXM101_Config") = False Then

                'exibir tela de configuração
                frmXM101_Config.Show()

            Else
                'passar foco
                frmXM101_Config.Focus()
            End If

            ' Any child of nCConfig, and nCConfig itself, refreshes the configuration form's
            ' controls after the form is shown or focused. A False result only produces the
            ' message box.
            Dim pblnRet As Boolean
            pblnRet = frmXM101_Config.FunBlnUpdateControlsXM101()

            If pblnRet = False Then
                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
            End If

        ElseIf e.Node.Name = "nCConfig" Then

            'exibir tela de configuração
            If MGE_CheckIsFormOpened("frmXM101_Config") = False Then

                'exibir tela de configuração
                frmXM101_Config.Show()

            Else
                'passar foco
                frmXM101_Config.Focus()
            End If

            Dim pblnRet As Boolean
            pblnRet = frmXM101_Config.FunBlnUpdateControlsXM101()

            If pblnRet = False Then
                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ElseIf e.Node.Name = "nMultimetro" Then


            'exibir tela do multimetro
            If MGE_CheckIsFormOpened("frmXM101_MonitPot") = False Then

                'exibir tela do multimetro
                frmXM101_MonitPot.Show()

            Else
                'passar foco
                frmXM101_MonitPot.Focus()
            End If

            Dim pblnRet As Boolean
            ' The multimeter entry also refreshes frmXM101_Config's controls, not the multimeter
            ' form's.
            pblnRet = frmXM101_Config.FunBlnUpdateControlsXM101()

            If pblnRet = False Then
                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ElseIf e.Node.Name = "nVizualizarStatus" Then

            'verificara se window ja esta aberta
            'caso nao esteja, abrir window
            If MGE_CheckIsFormOpened("frmXM101_MonitoraStatus") = False Then

                'caso esteja OnLine, 
                If gintOnLineStatus And gcstOnlineState Then

                    'apresentar tela
                    gblnShowfrmMonitoraAlarmeXM101 = True

                Else

                    'abrir tela
                    frmXM101_MonitoraStatus.Show()

                End If


            Else
                'setar foco
                frmXM101_MonitoraStatus.Focus()

            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ElseIf e.Node.Name = "nMonitoringModbus" Then

            'verificar se window ja esta aberta
            'caso nao esteja, abrir window
            If MGE_CheckIsFormOpened("frmmonitoracao") = False Then

                'caso esteja OnLine, 
                If gintOnLineStatus And gcstOnlineState Then

                    'apresentar tela
                    gblnShowFormMonitoracao = True

                Else

                    ' Offline, the Modbus monitoring form is shown here. Online, only
                    ' gblnShowFormMonitoracao is raised and nothing here shows the form. The
                    ' status entry above follows the same pattern with
                    ' gblnShowfrmMonitoraAlarmeXM101.
                    frmmonitoracao.Show()

                End If

            Else

                'ja esta aberta
                frmmonitoracao.Focus()

            End If


            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ElseIf e.Node.Name = "nGrafico" Then

            ' The chart entry follows the same pattern: if the form is open it only gets focus; if
            ' not, online raises gblnShowFormGrafico and offline shows frmXM101_Chart.
            If MGE_CheckIsFormOpened("frmXM101_Chart") = False Then

                'caso esteja OnLine, 
                If gintOnLineStatus And gcstOnlineState Then

                    'apresentar tela
                    gblnShowFormGrafico = True

                Else

                    frmXM101_Chart.Show()

                End If

            Else

                'janela ja esta aberta
                frmXM101_Chart.Focus()

            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ElseIf e.Node.Name = "nCommunication" Then


            'verificar se window ja esta aberta
            'caso nao esteja, abrir window
            If MGE_CheckIsFormOpened("frmXM101_Dwl_Up") = False Then

                'caso esteja OnLine, 
                If gintOnLineStatus And gcstOnlineState Then


                    'apresentar tela
                    gblnShowfrmXM101_Dwl_Up = True

                Else

                    'abrir tela
                    frmOnline.ShowDialog()
                    ' Runs once the modal frmOnline dialog has closed, whatever that dialog's
                    ' result, and adjusts the Go Online menu and toolbar.
                    Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, _
                                  True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                End If



            Else

                ' An open frmXM101_Dwl_Up is kept only while online. Offline, it is closed and the
                ' online dialog is shown instead.
                If gintOnLineStatus And gcstOnlineState Then

                    'janela ja esta aberta
                    frmXM101_Dwl_Up.Focus()

                Else

                    'fechar janela
                    frmXM101_Dwl_Up.Close()

                    'abrir tela
                    frmOnline.ShowDialog()
                    Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, _
                                  True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                End If


            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves the configuration form's data before the selection moves, so that the AfterSelect that
    ''' follows refreshes controls from saved data. e.Cancel is never set, so the selection still
    ''' changes when the save fails.
    ''' </summary>
    Private Sub trwXM101Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwXM101Config.BeforeSelect

        '|variáveis locais
        Dim pNode As TreeNode

        pNode = trwXM101Config.SelectedNode

        ' Nothing is saved on the first selection, when no node is selected yet.
        If IsNothing(pNode) = True Then

            Exit Sub
        End If

        'salvar configuracao caso a tela esteja aberta
        If MGE_CheckIsFormOpened("frmXM101_Config") = True Then

            If frmXM101_Config.FunBlnSalvarConfigDB_XM101() = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Left click repeats the AfterSelect dispatch, but only for the node that is already selected,
    ''' so clicking that node again can reopen its form. Right click prepares the context menu
    ''' according to the kind of node clicked.
    ''' </summary>
    Private Sub trwXM101Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwXM101Config.NodeMouseClick

        '|variáveis locais
        Dim pNodoOnline As TreeNode
        Dim pNodoOnlinePai As TreeNode


        Dim pNodoConfigOffline As TreeNode
        Dim pNodoConfigOflinePai As TreeNode

        Dim pintNumRandomIndex As Integer


        pNodoOnline = trwXM101Config.SelectedNode
        pNodoOnlinePai = pNodoOnline.Parent

        pNodoConfigOffline = e.Node
        pNodoConfigOflinePai = pNodoConfigOffline.Parent
        Dim pshtNodeIndex As Short
        pshtNodeIndex = e.Node.Index

        pintNumRandomIndex = 0


        '|seleção do botão de seleção esquerda do mouse
        If e.Button = Windows.Forms.MouseButtons.Left Then

            'se o node selecionado atualmente for diferente do node clicado
            If pNodoOnline.Name <> e.Node.Name Then

                ' The comparison is by Name, so a click only counts when the clicked node's Name
                ' matches the selected node's Name.
                Exit Sub

            End If

            With frmXM101_Config

                '-------------------------------------------------------------------------------------
                'if parent
                If IsNothing(pNodoConfigOflinePai) = False Then


                    If pNodoConfigOflinePai.Name = "nCConfig" Then

                        'exibir tela de configuração
                        If MGE_CheckIsFormOpened("frmXM101_Config") = False Then

                            'exibir tela de configuração
                            frmXM101_Config.Show()

                        Else
                            'passar foco
                            frmXM101_Config.Focus()
                        End If

                        ' Same handling as the nCConfig branch of AfterSelect: show or focus the
                        ' form, then refresh its controls.
                        Dim pblnRet As Boolean
                        pblnRet = frmXM101_Config.FunBlnUpdateControlsXM101()

                        If pblnRet = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                    ElseIf e.Node.Name = "nCConfig" Then

                        'exibir tela de configuração
                        If MGE_CheckIsFormOpened("frmXM101_Config") = False Then

                            'exibir tela de configuração
                            frmXM101_Config.Show()

                        Else
                            'passar foco
                            frmXM101_Config.Focus()
                        End If

                        Dim pblnRet As Boolean
                        pblnRet = frmXM101_Config.FunBlnUpdateControlsXM101()

                        If pblnRet = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    ElseIf e.Node.Name = "nMultimetro" Then

                        'exibir tela do multimetro
                        If MGE_CheckIsFormOpened("frmXM101_MonitPot") = False Then

                            'exibir tela do multimetro
                            frmXM101_MonitPot.Show()

                        Else
                            'passar foco
                            frmXM101_MonitPot.Focus()
                        End If

                        ' As in AfterSelect, the multimeter entry refreshes frmXM101_Config's
                        ' controls.
                        Dim pblnRet As Boolean
                        pblnRet = frmXM101_Config.FunBlnUpdateControlsXM101()

                        If pblnRet = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    ElseIf e.Node.Name = "nVizualizarStatus" Then

                        'verificara se window ja esta aberta
                        'caso nao esteja, abrir window
                        If MGE_CheckIsFormOpened("frmXM101_MonitoraStatus") = False Then

                            'caso esteja OnLine, 
                            If gintOnLineStatus And gcstOnlineState Then

                                'apresentar tela
                                gblnShowfrmMonitoraAlarmeXM101 = True

                            Else

                                'abrir tela
                                frmXM101_MonitoraStatus.Show()

                            End If


                        Else
                            'setar foco
                            frmXM101_MonitoraStatus.Focus()

                        End If

                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    ElseIf e.Node.Name = "nMonitoringModbus" Then

                        'verificar se window ja esta aberta
                        'caso nao esteja, abrir window
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then

                            'caso esteja OnLine, 
                            If gintOnLineStatus And gcstOnlineState Then

                                'apresentar tela
                                gblnShowFormMonitoracao = True

                            Else

                                ' Offline branch of the Modbus monitoring entry; online only sets
                                ' gblnShowFormMonitoracao.
                                frmmonitoracao.Show()

                            End If

                        Else

                            'ja esta aberta
                            frmmonitoracao.Focus()

                        End If


                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    ElseIf e.Node.Name = "nGrafico" Then

                        If MGE_CheckIsFormOpened("frmXM101_Chart") = False Then

                            'caso esteja OnLine, 
                            If gintOnLineStatus And gcstOnlineState Then

                                'apresentar tela
                                gblnShowFormGrafico = True

                            Else

                                ' Offline branch of the chart entry; online only sets
                                ' gblnShowFormGrafico.
                                frmXM101_Chart.Show()

                            End If

                        Else

                            'janela ja esta aberta
                            frmXM101_Chart.Focus()

                        End If

                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    ElseIf e.Node.Name = "nCommunication" Then


                        'verificar se window ja esta aberta
                        'caso nao esteja, abrir window
                        If MGE_CheckIsFormOpened("frmXM101_Dwl_Up") = False Then

                            'caso esteja OnLine, 
                            If gintOnLineStatus And gcstOnlineState Then


                                'apresentar tela
                                gblnShowfrmXM101_Dwl_Up = True

                            Else

                                'abrir tela
                                frmOnline.ShowDialog()
                                ' Runs after the modal online dialog closes, as in the AfterSelect
                                ' version.
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, _
                                              True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                            End If



                        Else

                            ' An open download/upload form is kept only while online; otherwise it
                            ' is closed and the online dialog opens.
                            If gintOnLineStatus And gcstOnlineState Then

                                'janela ja esta aberta
                                frmXM101_Dwl_Up.Focus()

                            Else

                                'fechar janela
                                frmXM101_Dwl_Up.Close()

                                'abrir tela
                                frmOnline.ShowDialog()
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, _
                                              True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                            End If


                        End If

                    End If

                End If


            End With


            '|seleção do botão de seleção direita do mouse
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            Dim pshtIndiceFilho As Short
            pshtIndiceFilho = e.Node.Index
            pshtIndiceFilho = pshtIndiceFilho + 1

            ' Every menu item is unchecked and disabled first, so each node kind below enables
            ' only the items that apply to it.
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

            ' A right click does not change a TreeView's selection, so it is set here. The menu
            ' handlers read SelectedNode, not the clicked node. The animation parent allows only
            ' Novo.
            If e.Node.Name.StartsWith("nAnima") Then
                trwXM101Config.SelectedNode = e.Node

                'ajusta menu do modelo
                Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False

            ElseIf e.Node.Name.StartsWith("Tela") Then
                trwXM101Config.SelectedNode = e.Node
                Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' Here any nonzero gintOnLineStatus counts as online, unlike the And test used
                ' elsewhere. For example, a running screen that is online enables only Parar.
                If gintOnLineStatus <> 0 Then

                    If gstrucPropTela(e.Node.Index).run = True Then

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

                ' Other nodes hide every item. The menu is still assigned to the form as its
                ' ContextMenuStrip after this If block, on every right click.
                Sub_HabilitaDesabilitaMenuPopUp(False)


            End If


            'Ajusta o Contexto atribuído a treeview
            Me.ContextMenuStrip = MnuXM101_Animation

        End If

    End Sub

    ''' <summary>
    ''' Sets Visible on every item of MnuXM101_Animation to the given value. Enabled states are
    ''' handled separately by the caller. An empty menu makes the loop run zero times.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)

        Dim pintCount As Integer
        pintCount = 0
        Dim pintIndex As Integer

        pintIndex = 0
        'varrer tantos itens cadastrados
        For pintCount = pintIndex To MnuXM101_Animation.Items.Count - 1

            MnuXM101_Animation.Items.Item(pintCount).Visible = pblnControl

        Next

    End Sub

    ''' <summary>
    ''' Appends a new screen at the end of the animation node. The new screen's index is the current
    ''' child count, used for the node, the array slot and the TelasDef row.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        '|globais
        If trwXM101Config.SelectedNode.Name.StartsWith("nAnima") = False Then
            Exit Sub
        End If
        '|local

        'obter node selecionado
        Dim pNodoSelect As TreeNode
        pNodoSelect = trwXM101Config.SelectedNode

        Dim pNode As TreeNode
        pNode = pNodoSelect.Parent

        Dim pintCount As Integer
        ' With three screens, pintCount is 3, so the new node is Tela_3 and the array grows to
        ' UBound 3.
        pintCount = pNodoSelect.Nodes.Count
        Dim pstrNomeTela As String

        ' The search for a free name starts at the new index, so the name's number can be higher
        ' than the index when lower names are taken.
        pstrNomeTela = GiveNameTela(pintCount)

        '|seta nome no treeView
        pNodoSelect.Nodes.Add(pstrNomeTela)
        pNodoSelect.Nodes(pintCount).Name = "Tela_" & CStr(pintCount)

        pNodoSelect.ExpandAll()

        '|seta nome no array
        ReDim Preserve gstrucPropTela(pintCount)
        gstrucPropTela(pintCount).sstrNomeTela = pstrNomeTela

        'abre propriedade para inclusão de descricao da tela

        'carrega index da tela a ser exibida
        ginSelectScreeen = pintCount

        frmScreenPropriedade.txtName.Text = pstrNomeTela
        frmScreenPropriedade.fintIndex = pintCount

        ' The dialog is modal, so the screen form below is created only after it closes. The
        ' description written to TelasDef comes from sstrDescTela, which nothing in this method
        ' assigns.
        frmScreenPropriedade.ShowDialog()

        ' Each new screen gets its own frmScreen instance, named Tela_n to match its tree node.
        gstrucPropTela(pintCount).frmTela = New frmScreen
        gstrucPropTela(pintCount).frmTela.Name = "Tela_" & pintCount
        gstrucPropTela(pintCount).frmTela.Text = gstrucPropTela(pintCount).sstrNomeTela
        gstrucPropTela(pintCount).frmTela.Show()


        ' Single quotes in the name and description are doubled so the SQL string literal stays
        ' intact. Run is not listed, so the row takes the column's default. Sub_IndicarMudanca is
        ' called afterwards only when a file is open or has been saved.
        gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & pintCount & _
                        "','" & Replace(gstrucPropTela(pintCount).sstrNomeTela, "'", "''") & "','" & _
                        Replace(gstrucPropTela(pintCount).sstrDescTela, "'", "''") & "' );")
        'caso algum arquivo tenha sido aberto
        If gobjFileStatus.FileOpened = True Or _
           gobjFileStatus.FileSaved = True Then

            'indicar que houve mudanca
            Call frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub


    ''' <summary>
    ''' Returns the first name "Tela n" not already present in TelasDef.Nome, trying n from
    ''' pintTelaProp up to 200. For example, starting at 2 with "Tela 2" taken and "Tela 3" free
    ''' gives "Tela 3". If none is free, or pintTelaProp is over 200, pstrNome is never assigned and
    ''' Nothing is returned.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        '|globais
        Dim pstrNome As String

        '|local

        For pintIndex = pintTelaProp To 200

            Dim prstTelasDef As DAO.Recordset

            Dim pstrNomeTela As String
            pstrNomeTela = "Tela " & CStr(pintIndex)

            Dim pstrSql As String
            ' The candidate name is built only from "Tela " and a number, so it contains no quote
            ' that would need escaping.
            pstrSql = "SELECT * FROM TelasDef WHERE Nome = '" & pstrNomeTela & "' ; "

            prstTelasDef = gdbTrab.OpenRecordset(pstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' No matching row means the name is unused. The recordset is closed on both paths
            ' before the loop moves on or stops.
            If prstTelasDef.EOF = True Then

                pstrNome = pstrNomeTela
                prstTelasDef.Close()
                Exit For
            End If
            prstTelasDef.Close()

        Next pintIndex

        GiveNameTela = pstrNome

    End Function

    ''' <summary>
    ''' Edits the selected screen. The node's Index is used as both the array slot and the TelasDef
    ''' Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        '|globais

        If trwXM101Config.SelectedNode.Name.StartsWith("Tela") = False Then
            Exit Sub
        End If

        '|local
        Dim pNodoSelect As TreeNode
        pNodoSelect = trwXM101Config.SelectedNode

        Dim pNode As TreeNode
        pNode = pNodoSelect.Parent

        Dim pintCount As Integer
        pintCount = pNodoSelect.Index

        frmScreenPropriedade.txtName.Text = gstrucPropTela(pintCount).sstrNomeTela
        frmScreenPropriedade.fintIndex = pintCount
        ' Modal, so the title and name are applied only after the properties dialog closes.
        frmScreenPropriedade.ShowDialog()

        ginSelectScreeen = pintCount

        ' If no form with the stored name is open, a new frmScreen replaces the slot's form and is
        ' given its title and name just below.
        If MGE_CheckIsFormOpened(gstrucPropTela(pintCount).frmTela.Name) = False Then
            gstrucPropTela(pintCount).frmTela = New frmScreen
            gstrucPropTela(pintCount).frmTela.Show()

        Else
            'focando a tela
            gstrucPropTela(pintCount).frmTela.Focus()

        End If

        gstrucPropTela(pintCount).frmTela.Text = gstrucPropTela(pintCount).sstrNomeTela
        gstrucPropTela(pintCount).frmTela.Name = "Tela_" & pintCount

        ' Rewrites Indice with its own value and updates the name and description of the row
        ' matching it. Quotes are doubled as in MnuNovo_Click.
        gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & pintCount & "', Nome = '" & Replace(gstrucPropTela(pintCount).sstrNomeTela, "'", "''") & "' ," & _
                        " Comentario = '" & Replace(gstrucPropTela(pintCount).sstrDescTela, "'", "''") & "'  WHERE Indice = " & pintCount & "; ")
        'caso algum arquivo tenha sido aberto
        If gobjFileStatus.FileOpened = True Or _
           gobjFileStatus.FileSaved = True Then

            'indicar que houve mudanca
            Call frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub
    ''' <summary>
    ''' Deleting a screen removes its node, closes its form, then shifts every later array slot and
    ''' every later TelasDef and TelaControleDef row down by one. This keeps node Index, array slot
    ''' and Indice equal.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        '|globais

        If trwXM101Config.SelectedNode.Name.StartsWith("Tela") = False Then
            Exit Sub
        End If

        '|local
        Dim pNodoSelect As TreeNode
        pNodoSelect = trwXM101Config.SelectedNode

        Dim pint As Integer
        pint = pNodoSelect.Index

        pNodoSelect.Remove()

        'fecha tela
        gstrucPropTela(pint).frmTela.Close()

        ' tempStruc refers to the same array rather than a copy. The loop still works because each
        ' slot reads from the slot after it, which has not been overwritten yet.
        Dim tempStruc As Object
        tempStruc = gstrucPropTela
        'substituir as telas nas posicões 
        Dim pintCount As Short
        Dim mintBound As Short

        ' With UBound 3 and pint 1, slot 1 takes slot 2 and slot 2 takes slot 3. Slot 3 is left as
        ' a duplicate and is dropped by the resize below.
        For mintBound = 0 To CShort(UBound(gstrucPropTela))
            If mintBound >= pint Then
                If mintBound <> UBound(gstrucPropTela) Then
                    gstrucPropTela(mintBound) = tempStruc(mintBound + 1)
                End If
            End If
        Next
        tempStruc = gstrucPropTela
        ' Length minus 2 is the new upper bound: four slots give UBound 2. Deleting the only
        ' screen gives -1, which makes an empty array, and the copy loop then runs zero times.
        pintCount = CShort(tempStruc.Length - 2)
        'limpa array
        gstrucPropTela = Nothing

        ' ReDim without Preserve creates a new, smaller array, which is then filled from
        ' tempStruc.
        ReDim gstrucPropTela(pintCount)
        'atualizar o array
        For pintCount = 0 To CShort(UBound(gstrucPropTela))
            gstrucPropTela(pintCount) = tempStruc(pintCount)
            ' Only screens whose forms are visible are renamed to Tela_n for their new position.
            If gstrucPropTela(pintCount).frmTela.Visible = True Then
                gstrucPropTela(pintCount).frmTela.Name = "Tela_" & CStr(pintCount)
            End If
        Next pintCount

        tempStruc = Nothing

        ' The row and its controls are deleted first, then higher indices are lowered. For
        ' example, deleting 1 from 0 to 3 leaves 0 to 2, matching the tree and the array.
        gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & pint & "; ")
        gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & pint & " ; ")
        gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & pint & "; ")
        gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & pint & " ; ")

        'caso algum arquivo tenha sido aberto
        If gobjFileStatus.FileOpened = True Or _
           gobjFileStatus.FileSaved = True Then

            'indicar que houve mudanca
            Call frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub


    ''' <summary>
    ''' Marks the selected screen as running in both the array and TelasDef; -1 is the value stored
    ''' as True. Sub_RunAnimation(True) is then called.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click


        '|local
        Dim pNodoSelect As TreeNode
        pNodoSelect = trwXM101Config.SelectedNode

        Dim pintCount As Integer
        pintCount = pNodoSelect.Index

        gstrucPropTela(pintCount).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & pintCount & "; ")

        'caso algum arquivo tenha sido aberto
        If gobjFileStatus.FileOpened = True Or _
           gobjFileStatus.FileSaved = True Then

            'indicar que houve mudanca
            Call frmMain.Sub_IndicarMudanca(True)
        End If


        Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' The reverse of MnuRun_Click: it clears the run flag, stores 0 in TelasDef and calls
    ''' Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click


        '|local
        Dim pNodoSelect As TreeNode
        pNodoSelect = trwXM101Config.SelectedNode

        Dim pintCount As Integer
        pintCount = pNodoSelect.Index

        gstrucPropTela(pintCount).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & pintCount & "; ")

        'caso algum arquivo tenha sido aberto
        If gobjFileStatus.FileOpened = True Or _
           gobjFileStatus.FileSaved = True Then

            'indicar que houve mudanca
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)

    End Sub

#End Region

 

End Class
