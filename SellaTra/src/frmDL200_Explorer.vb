Public Class frmDL200_Explorer

    ''' <summary>
    ''' Holds the 1-based channel number last chosen with Copiar. 0 means nothing has been copied,
    ''' which keeps both paste items disabled in the right-click handler.
    ''' </summary>
    Private fintCanalCopiadoXM210 As Int16 = 0


#Region "Form Basic Operation"

    ''' <summary>
    ''' The menu items exist only after InitializeComponent, so InicializaMenuPopUp must come after
    ''' it. MdiParent uses the frmMain default instance, which is shown before this form appears.
    ''' </summary>
    Sub New()

        '   Inicializa componentes
        InitializeComponent()

        '   Indicar que este form é filho
        Me.MdiParent = frmMain

        frmMain.Show()

        InicializaMenuPopUp()

    End Sub

    Private Sub InicializaMenuPopUp()
        AddHandler MnuCopiar.Click, AddressOf MnuCopiar_Click
        AddHandler MnuColar.Click, AddressOf MnuColar_Click
        AddHandler MnuColarTodos.Click, AddressOf MnuColarTodos_Click
    End Sub

#End Region

#Region " Eventos Form"

    ''' <summary>
    ''' On close, frmMain.sub_AjustaMenuToolBar is called for mnuConfiguracao and
    ''' _tbToolBar_Configuracao, so the main window's menu and toolbar follow this form's lifetime.
    ''' </summary>
    Private Sub frmDL200_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, _
                                frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    ''' <summary>
    ''' Selects DL200 &gt; Configuração &gt; Regra 1 by position, so this depends on the node order
    ''' built in InitializeComponent. The config window is then shown, or focused if already open.
    ''' </summary>
    Private Sub frmDL200_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '------------------------------------------------------------------------------------------------
        '   Carrega o nó principal da árvore e todos seus subnós
        '   O node raiz é indexado com 0 e o primeiro subnó também é indexado com 0
        '   1 - Coloca o pré-configuração relativo ao canal 1
        '------------------------------------------------------------------------------------------------
        Me.trwDL200Config.ExpandAll()

        '    O índice do nó é ordem de aparecimento. O primeiro é nó = 0, o segundo
        '    nó = 1 aninhado no anterior e assim por diante
        '------------------------------------------------------------------------------------------------
        Dim lNode As TreeNode = trwDL200Config.Nodes(0)
        Dim intChannelTreeCount As Integer = lNode.GetNodeCount(True)

        'Seleciona nó da regra 1
        Me.trwDL200Config.SelectedNode = Me.trwDL200Config.Nodes(0).Nodes(0).Nodes(0)

        ' Visualiza a janela na primeira vez, não abre se já estiver aberta
        If Not MGE_CheckIsFormOpened("frmDL200_Config") Then
            frmDL200_Config.Show()
        Else
            frmDL200_Config.Focus()
        End If

    End Sub

#End Region

#Region " Controles Drag and Drop"

    ''' <summary>
    ''' Node Index is 0-based within its parent, so the rule number is Index + 1. Selecting Regra 3
    ''' (Index 2) loads channel 3. Selecting Configuração itself (Index 0 under DL200) loads channel
    ''' 1. The root DL200 has no parent and does nothing.
    ''' </summary>
    Private Sub trwDL200Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) _
    Handles trwDL200Config.AfterSelect
        '-------------------------------------------------------------
        '   Executa uma mudança dinamicamente conforme o nó escolhido
        '-------------------------------------------------------------

        Dim intIndexCanal As Int16 = e.Node.Index
        Dim lAux As TreeNode = e.Node.Parent
        Dim blnOk As Boolean

        ' Verifica o nó selecionado e seu parente
        With frmDL200_Config

            If Not IsNothing(lAux) Then
                If lAux.Name = "nCConfig" Then

                    If Not MGE_CheckIsFormOpened(frmDL200_Config.Name) Then
                        frmDL200_Config.Show()
                    Else
                        frmDL200_Config.Focus()
                    End If
                    ' Obtém os dados do canal
                    intIndexCanal = intIndexCanal + 1
                    ' A failed load only shows the message. The title is still changed to the new
                    ' rule.
                    blnOk = frmDL200_Config.FunBlnGetBDDadosCanal(intIndexCanal)

                    ' Checa se houve problema ao salvar os dados
                    If Not blnOk Then
                        MsgBox("Não foi possível salvar os dados do Regra: " & intIndexCanal, _
                               vbCritical)
                    End If

                    frmDL200_Config.Text = "Regra: " & intIndexCanal

                ElseIf e.Node.Name = "nCConfig" Then

                    If Not MGE_CheckIsFormOpened("frmDL200_Config") Then
                        frmDL200_Config.Show()
                    Else
                        frmDL200_Config.Focus()
                    End If
                    ' Obtém os dados do canal
                    intIndexCanal = intIndexCanal + 1
                    blnOk = frmDL200_Config.FunBlnGetBDDadosCanal(intIndexCanal)

                    ' Checa se houve problema ao salvar os dados
                    If Not blnOk Then
                        MsgBox("Não foi possível salvar os dados do canal: " & intIndexCanal, _
                               vbCritical)
                    End If

                    frmDL200_Config.Text = "Regra: " & intIndexCanal


                ElseIf e.Node.Name = "nAlarmeStatus" Then
                    ' Verifica se o Form de configuração foi aberto
                    If Not MGE_CheckIsFormOpened("frmDL200_MonitoraStatus") Then
                        '   Se o datalogger estiver operando exibe uma msg de aviso
                        If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                            ' With the OnLine bit set and the window closed, the window is not
                            ' opened here; only gblnShowfrmMonitoraStatusDL200 is raised. The
                            ' other windows below follow the same rule with their own flags.
                            gblnShowfrmMonitoraStatusDL200 = True

                        Else
                            frmDL200_MonitoraStatus.Show()
                        End If
                    Else
                        frmDL200_MonitoraStatus.Focus()
                    End If

                ElseIf e.Node.Name = "nMonitoringModbus" Then
                    ' Verifica se o Form de configuração foi aberto
                    If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                        '   Se o datalogger estiver operando exibe uma msg de aviso
                        If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                            gblnShowFormMonitoracao = True

                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        frmmonitoracao.Focus()
                    End If

                ElseIf e.Node.Name = "nGrafico" Then
                    ' Verifica se o Form de configuração foi aberto
                    If Not MGE_CheckIsFormOpened("frmVBChartXM210") Then
                        '   Se o datalogger estiver operando exibe uma msg de aviso
                        If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                            gblnShowFormGrafico = True

                        Else
                            frmXM210_Chart.Show()
                        End If
                    Else
                        frmXM210_Chart.Focus()
                    End If

                ElseIf e.Node.Name = "nCommunication" Then
                    ' Verifica se o Form de configuração foi aberto
                    If Not MGE_CheckIsFormOpened("frmDL200_Comm") Then
                        '   Se o datalogger estiver operando exibe uma msg de aviso
                        If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                            gblnShowfrmDL200_Comm = True

                        Else
                            frmDL200_Comm.Show()
                        End If
                    Else
                        ' Already open and online, the window is only focused. Already open and
                        ' offline, it is closed and shown again.
                        If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                            frmDL200_Comm.Focus()
                        Else
                            ' Fecha o form e reabre
                            frmDL200_Comm.Close()
                            frmDL200_Comm.Show()
                        End If
                    End If
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Runs before the selection moves, so the rule currently shown in frmDL200_Config (its
    ''' fintCanal) is saved before AfterSelect loads the next one. A failed save only shows a
    ''' message. e.Cancel is never set, so the selection still changes.
    ''' </summary>
    Private Sub trwDL200Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwDL200Config.BeforeSelect
        Dim lNodeRoot As TreeNode
        Dim lNodeParent As TreeNode
        Dim strLastNodeSelected As String
        Dim lNodeSelected As TreeNode = trwDL200Config.SelectedNode
        Dim intIndexCanal As Integer
        Dim blnOK As Boolean

        ' Nothing is saved when no node has been selected yet.
        If IsNothing(lNodeSelected) Then Exit Sub

        ' Obtem o índice do nó raiz do nó selecionado
        lNodeParent = lNodeSelected.Parent
        strLastNodeSelected = lNodeSelected.Text

        If MGE_CheckIsFormOpened("frmDL200_Config") Then
            With frmDL200_Config
                intIndexCanal = .fintCanal
                blnOK = .FunBlnSalvarBDDadosCanal(intIndexCanal)
                If Not blnOK Then
                    MsgBox("Não foi possível salvar os dados da Regra: " & lNodeSelected.Index, vbCritical)
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Left clicks act only on a node whose Name equals the selected node's Name, and then save and
    ''' reload that rule. Right clicks prepare the copy/paste labels and, for nAnima or Tela nodes,
    ''' the animation menu.
    ''' </summary>
    Private Sub trwDL200Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwDL200Config.NodeMouseClick
        Dim lNodeParent As TreeNode
        Dim lNoderoot As TreeNode
        Dim lNodePointed As TreeNode
        Dim lNodeSelected As TreeNode = trwDL200Config.SelectedNode
        Dim lNoderoot_selected As TreeNode = lNodeSelected.Parent
        Dim lNode As TreeNode = e.Node
        lNodeParent = lNode.Parent
        Dim intIndexCanal As Int16 = lNode.Index

        Dim blnOk As Boolean
        Dim MbtnClicked As MouseButtons

        MbtnClicked = e.Button

        If MbtnClicked = MouseButtons.Left Then

            If Not lNodeSelected.Name = lNode.Name Then Exit Sub
            With frmDL200_Config
                If Not IsNothing(lNodeParent) Then ' O node clicado é o grupo raiz?

                    If lNodeParent.Name = "nCConfig" Then

                        If Not MGE_CheckIsFormOpened("frmDL200_Config") Then
                            frmDL200_Config.Show()
                        Else
                            frmDL200_Config.Focus()
                        End If
                        ' Example: a left click on the selected Regra 2 (Index 1) saves channel 2
                        ' and then reads it back.
                        intIndexCanal = intIndexCanal + 1
                        ' Salva os dados do canal anterior
                        blnOk = frmDL200_Config.FunBlnSalvarBDDadosCanal(intIndexCanal)
                        ' Checa se houve problema ao salvar os dados
                        If Not blnOk Then
                            MsgBox("Não foi possível salvar os dados do canal: " & lNode.Index, vbCritical)
                        End If
                        ' Obtém os dados pertinentes aos ajustes do Canal selecionado
                        blnOk = frmDL200_Config.FunBlnGetBDDadosCanal(intIndexCanal)
                        ' Checa se houve problema ao salvar os dados
                        If Not blnOk Then
                            MsgBox("Não foi possível salvar os dados do canal: " & intIndexCanal, _
                                   vbCritical)
                        End If
                    ElseIf lNode.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmDL200_Config") Then
                            frmDL200_Config.Show()
                        Else
                            frmDL200_Config.Focus()
                        End If
                        ' Salva os dados do canal
                        intIndexCanal = intIndexCanal + 1
                        ' Obtém os dados pertinentes aos ajustes do Canal selecionado
                        blnOk = frmDL200_Config.FunBlnGetBDDadosCanal(intIndexCanal)
                        ' Checa se houve problema ao salvar os dados
                        If Not blnOk Then
                            MsgBox("Não foi possível salvar os dados do canal: " & intIndexCanal, _
                                   vbCritical)
                        End If

                    ElseIf lNode.Name = "nAlarmeStatus" Then
                        ' Verifica se o Form de configuração foi aberto
                        If Not MGE_CheckIsFormOpened("frmDL200_MonitoraStatus") Then
                            '   Se o datalogger estiver operando exibe uma msg de aviso
                            If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                gblnShowfrmMonitoraStatusDL200 = True

                            Else
                                frmDL200_MonitoraStatus.Show()
                            End If
                        Else
                            frmDL200_MonitoraStatus.Focus()
                        End If

                    ElseIf lNode.Name = "nMonitoringModbus" Then
                        ' Verifica se o Form de configuração foi aberto
                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            '   Se o datalogger estiver operando exibe uma msg de aviso
                            If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                gblnShowFormMonitoracao = True

                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If

                    ElseIf lNode.Name = "nGrafico" Then
                        ' Verifica se o Form de configuração foi aberto
                        If Not MGE_CheckIsFormOpened("frmVBChartXM210") Then
                            '   Se o datalogger estiver operando exibe uma msg de aviso
                            If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                gblnShowFormGrafico = True

                            Else
                                frmVBChart.Show()
                            End If
                        Else
                            frmVBChart.Focus()
                        End If
                    ElseIf lNode.Name = "nCommunication" Then
                        ' Verifica se o Form de configuração foi aberto
                        If Not MGE_CheckIsFormOpened("frmDL200__Dwl_Up") Then
                            '   Se o datalogger estiver operando exibe uma msg de aviso
                            If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                gblnShowfrmDL200_Comm = True

                            Else
                                frmDL200_Comm.Show()
                            End If
                        Else
                            If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                frmDL200_Comm.Focus()
                            Else
                                ' Fecha o form e reabre
                                frmDL200_Comm.Close()
                                frmDL200_Comm.Show()
                            End If

                        End If
                    End If

                End If 'If Not IsNothing(lNodeParent) Then
            End With
        ElseIf MbtnClicked = MouseButtons.Right Then

            ' The right-click branch builds the copy/paste labels from the selected node, not the
            ' clicked one. With Regra 4 selected, the Copiar label shows 4.
            Dim intIndexCanalNodeSelected As Int16 = lNodeSelected.Index

            intIndexCanalNodeSelected = intIndexCanalNodeSelected + 1

            With frmDL200_Config

                If Not IsNothing(lNodeParent) Then ' O node clicado é o grupo raiz?

                    If (Not IsNothing(lNoderoot_selected) AndAlso lNoderoot_selected.Name = "nCConfig") OrElse lNodeSelected.Name = "nCConfig" Then
                        '   Habilita o menu e coloca o índice do canal copiado no menu

                        ' Salva os dados do canal anterior
                        blnOk = frmDL200_Config.FunBlnSalvarBDDadosCanal(intIndexCanalNodeSelected)
                        ' Checa se houve problema ao salvar os dados
                        If Not blnOk Then
                            MsgBox("Não foi possível salvar os dados do canal: " & lNode.Index, vbCritical)
                        End If
                        ' Verifica se possui somente um item em cada item do pop-up
                        '   e habilita o mesmo
                        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & intIndexCanalNodeSelected
                        ' The paste items stay disabled until Copiar has stored a channel.
                        If Not fintCanalCopiadoXM210 = 0 Then
                            MnuColar.Enabled = True
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoXM210
                            MnuColarTodos.Enabled = True
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoXM210 & " " & GetStrings(229 + gintLanguage)
                        Else
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": "
                            MnuColarTodos.Enabled = False
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoXM210 & " " & GetStrings(229 + gintLanguage)
                        End If

                        If fintCanalCopiadoXM210 = intIndexCanalNodeSelected Then
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoXM210
                        End If
                    End If

                End If 'If Not IsNothing(lNodeParent) Then
            End With

            ' Verifica qual o nó é clicado
            If lNode.Name.StartsWith("nAnima") Or lNode.Name.StartsWith("Tela") Then
                ' Desabilita itens que não estão ativos
                MnuDeletar.Checked = False
                ' Every check mark is cleared and every item disabled first, so only the items
                ' enabled below for nAnima or Tela nodes remain active.
                MnuEditar.Checked = False
                MnuNovo.Checked = False
                MnuRun.Checked = False
                mnuParar.Checked = False

                ' Desabilita todo o menu em primeiro lugar
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuNovo.Enabled = False
                MnuRun.Enabled = False
                mnuParar.Enabled = False

                If lNode.Name.StartsWith("nAnima") Then
                    Sub_HabilitaDesabilitaMenuPopUp(MnuXM210_Animation, True)
                    ' Verifica se existe alguma tela definida
                    MnuDeletar.Enabled = False
                    MnuEditar.Enabled = False
                    MnuRun.Enabled = False

                    MnuNovo.Enabled = True
                    mnuParar.Enabled = False
                ElseIf lNode.Name.StartsWith("Tela") Then
                    MnuDeletar.Enabled = True
                    MnuEditar.Enabled = True
                    MnuNovo.Enabled = False

                    ' Verifica se a datalogger está On-Line
                    If gintOnLineStatus Then
                        ' gstrucPropTela is indexed by the screen node's position under its
                        ' parent, which MnuNovo_Click and MnuDeletar_Click keep in step. The
                        ' online test here accepts any nonzero gintOnLineStatus, not only the
                        ' OnLine bit.
                        If gstrucPropTela(lNode.Index).run Then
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
                    Sub_HabilitaDesabilitaMenuPopUp(MnuXM210_Animation, False)
                End If
                ' Exibe o menu
                Me.ContextMenuStrip = MnuXM210_Animation
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets Visible on every item of MnuXM210_CopyPaste to pblnControl; Enabled is not touched.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal MnuXM210_Animation As Object, ByVal pblnControl As Boolean)
        Dim i As Integer = 0
        For i = 0 To MnuXM210_CopyPaste.Items.Count - 1
            MnuXM210_CopyPaste.Items.Item(i).Visible = pblnControl
        Next
    End Sub

    ''' <summary>
    ''' Saves the rule shown in frmDL200_Config, then saves the selected rule (Index + 1) when the
    ''' config window is open, and then loads or opens whatever lNodeSelected refers to. It leaves
    ''' early, without loading, when a rule node is selected but the config window is closed.
    ''' </summary>
    Private Sub SaveAndGetDataDB(ByVal lNodeSelected As TreeNode)
        Dim lNodeParent As TreeNode
        Dim lNodeRoot As TreeNode
            Dim lNodeSelected2 As TreeNode = trwDL200Config.SelectedNode
            If IsNothing(lNodeSelected2) Then Exit Sub

            ' Obtém o índice do nó raiz do nó selecionado
            lNodeParent = lNodeSelected2.Parent
            Dim strLastNodeSelected As String = lNodeSelected2.Text
            Dim intIndexCanal As Integer
            Dim lIndexCanal As Integer

            Dim blnOK As Boolean
            If MGE_CheckIsFormOpened("frmDL200_Config") Then
                With frmDL200_Config
                    intIndexCanal = .fintCanal
                    blnOK = .FunBlnSalvarBDDadosCanal(intIndexCanal)
                    If Not blnOK Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & lNodeSelected2.Index, vbCritical)
                    End If
                End With

            End If


            With frmDL200_Config

                If Not IsNothing(lNodeParent) Then
                    If lNodeParent.Name = "nCConfig" Or lNodeSelected2.Name = "nCConfig" Then
                        ' Verifica se o Form de configuração foi aberto
                        If Not MGE_CheckIsFormOpened("frmDL200_Config") Then

                            Exit Sub
                        Else
                            frmDL200_Config.Focus()
                            ' Salva os dados do canal
                            lIndexCanal = lNodeSelected2.Index + 1
                            blnOK = frmDL200_Config.FunBlnSalvarBDDadosCanal(lIndexCanal)
                            ' Checa se houve problema ao salvar os dados
                            If Not blnOK Then
                                MsgBox("Não foi possível salvar os dados dos canal: " & lNodeSelected2.Index, vbCritical)
                            End If
                        End If
                    End If
                End If

            End With

            With lNodeSelected
                Dim intIndexCanal2 As Int16 = .Index
                lNodeParent = .Parent

                With frmDL200_Config

                    If Not IsNothing(lNodeParent) Then ' O node clicado é o grupo raiz?

                        If lNodeParent.Name = "nCConfig" Then
                            ' Verifica se o Form Resolução foi aberto
                            If Not MGE_CheckIsFormOpened(frmDL200_Config.Name) Then
                                frmDL200_Config.Show()
                            Else
                                frmDL200_Config.Focus()
                            End If
                            ' Salva os dados do canal
                            intIndexCanal2 = intIndexCanal2 + 1
                            ' Obtém os dados pertinentes aos ajustes do Canal selecionado
                            Dim blnOK2 As Boolean = frmDL200_Config.FunBlnGetBDDadosCanal(intIndexCanal2)
                            ' Checa se houve problema ao salvar os dados
                            If Not blnOK2 Then
                                MsgBox("Não foi possível salvar os dados dos canal: " & intIndexCanal2, _
                                       vbCritical)
                            End If

                        ElseIf .Name = "nCConfig" Then
                            If Not MGE_CheckIsFormOpened("frmDL200_Config") Then
                                frmDL200_Config.Show()
                            Else
                                frmDL200_Config.Focus()
                            End If
                            ' Salva os dados do canal
                            intIndexCanal2 = intIndexCanal2 + 1
                            ' Obtém os dados pertinentes aos ajustes do Canal selecionado
                            Dim blnOK2 As Boolean = frmDL200_Config.FunBlnGetBDDadosCanal(intIndexCanal2)
                            ' Checa se houve problema ao salvar os dados
                            If Not blnOK2 Then
                                MsgBox("Não foi possível salvar os dados dos canal: " & intIndexCanal2, _
                                       vbCritical)
                            End If
                        ElseIf .Name = "nAlarmeStatus" Then
                            ' Verifica se o Form de Status foi aberto
                            If Not MGE_CheckIsFormOpened("frmDL200_MonitoraStatus") Then
                                '   Se o datalogger estiver operando exibe uma msg de aviso
                                If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                    gblnShowfrmMonitoraStatusDL200 = True

                                Else
                                    frmDL200_MonitoraStatus.Show()
                                End If
                            Else
                                frmDL200_MonitoraStatus.Focus()
                            End If

                        ElseIf .Name = "nMonitoringModbus" Then
                            ' Verifica se o Form de configuração foi aberto
                            If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                '   Se o datalogger estiver operando exibe uma msg de aviso
                                If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                    gblnShowFormMonitoracao = True

                                Else
                                    frmmonitoracao.Show()
                                End If
                            Else
                                frmmonitoracao.Focus()
                            End If

                        ElseIf .Name = "nCommunication" Then
                            ' Verifica se o Form de Comm foi aberto
                            If Not MGE_CheckIsFormOpened("frmDL200__Dwl_Up") Then
                                '   Se o datalogger estiver operando exibe uma msg de aviso
                                If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                    gblnShowfrmDL200_Comm = True

                                Else
                                    ' Offline with the window closed, this path shows frmOnline
                                    ' modally, unlike the tree handlers, which show frmDL200_Comm.
                                    frmOnline.ShowDialog()
                                End If
                            Else
                                If (gintOnLineStatus And EnumOnLineStatus.OnLine) Then
                                    frmDL200_Comm.Focus()
                                Else
                                    ' Fecha o form e reabre
                                    frmDL200_Comm.Close()
                                    frmDL200_Comm.Show()
                                End If
                            End If

                        End If
                    End If
                End With
            End With
    End Sub


    ''' <summary>
    ''' MnuColar has CheckOnClick, so the item is already Checked when this handler runs after a
    ''' click. Resetting it to Unchecked on both outcomes keeps the next click from unchecking it
    ''' and skipping the paste.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColar.Click
        If MnuColar.CheckState = CheckState.Checked Then
            Dim blnOk As Boolean = FunBlnColarCanal()
            ' Salva os dados do canal
            If Not blnOk Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColar.CheckState = CheckState.Unchecked
                Exit Sub
            Else



                ' Obtém os dados pertinentes aos ajustes do Canal selecionado
                blnOk = frmDL200_Config.FunBlnGetBDDadosCanal(CShort(trwDL200Config.SelectedNode.Index + 1))
                ' Checa se houve problema ao salvar os dados
                If Not blnOk Then
                    MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoXM210, vbCritical)
                End If

                ' Encontra o nó do canal selecionado e muda o titulo do form
                Dim lNodeSelected As TreeNode = trwDL200Config.SelectedNode
                ' The form title follows the selected node (Index + 1), prefixed with gstrEquip.
                Dim intCanalIndex As Int16 = CInt(lNodeSelected.Index)
                intCanalIndex = intCanalIndex + 1
                frmDL200_Config.Text = gstrEquip & ": Canal " & intCanalIndex
                MnuColar.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the 1-based position of the selected node; Regra 3 stores 3. The value is used as
    ''' IndexCanal in the paste queries.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click
        Dim lIndexCanal As Int16 = trwDL200Config.SelectedNode.Index
        Dim lIndexEqui As Integer = 0
        Dim lDescriptor As String = ""
        Sub_GetIDandNomeEqui(lIndexEqui, lDescriptor)
        lIndexCanal = lIndexCanal + 1
        If lIndexCanal = 0 Then
            MnuColar.Enabled = False
            Exit Sub
        End If
        MnuColar.Enabled = True
        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & lIndexCanal
        fintCanalCopiadoXM210 = lIndexCanal
    End Sub

    ''' <summary>
    ''' Same CheckOnClick rule as MnuColar: the item must be set back to Unchecked, or every second
    ''' click does nothing.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click
        If MnuColarTodos.CheckState = CheckState.Checked Then
            Dim blnOk As Boolean = FunBlnColarTodosCanais()
            ' Obtém os dados pertinentes aos ajustes do Canal selecionado
            blnOk = frmDL200_Config.FunBlnGetBDDadosCanal(CShort(trwDL200Config.SelectedNode.Index + 1))
            ' Checa se houve problema ao salvar os dados
            If Not blnOk Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                If Not blnOk Then
                    MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoXM210, vbCritical)
                End If


                ' Encontra o nó do canal selecionado e muda o titulo do form
                Dim lNodeSelected As TreeNode = trwDL200Config.SelectedNode
                Dim intCanalIndex As Int16 = CInt(lNodeSelected.Index)
                intCanalIndex = intCanalIndex + 1
                frmDL200_Config.Text = gstrEquip & ": Canal " & intCanalIndex
                MnuColarTodos.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub


    ''' <summary>
    ''' Copies the sensor settings of channel fintCanalCopiadoXM210 to every row of the _Config
    ''' table, source included, and its two alarms to every channel. Returns False only when the
    ''' user declines the frequency prompt, and then nothing is written. A missing source row leaves
    ''' every value at 0, and the zeros are still written.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean
        '----------------------------------------------------------------------------------------
        '   Function que cola um canal em todos os outros
        '----------------------------------------------------------------------------------------
        FunBlnColarTodosCanais = False

        Dim lIndexEqui As Integer = 0
        Dim lDescriptor As String = ""
        ' lDescriptor becomes the table prefix, giving the tables <lDescriptor>_Config and
        ' <lDescriptor>_Alarm. lIndexEqui selects the input count further down.
        Sub_GetIDandNomeEqui(lIndexEqui, lDescriptor)

        Dim i As Integer
        Dim j As Byte
        Dim intTipoEntradaAnalog As Integer = 0
        Dim intPontoDecimal As Integer = 0
        Dim intTipoAlarme_1 As Integer = 0
        Dim intTipoAlarme_2 As Integer = 0
        Dim strSQL As String

        ' Obtém os dados pertinentes aos ajustes do Canal selecionado

        ' Variáveis de captura dos dados do banco
        Dim fltFreqMax As Single = 0
        Dim intCondAlarme(2), lngTotalInput As Integer
        Dim fltDeadBand(2) As Single, _
            fltTime(2) As Single, _
            fltSetPoint(2) As Single, _
            rsChannelConfig As DAO.Recordset, rsChannelAlarm As DAO.Recordset, _
            fltOffSet As Single = 0, _
            fltIndiceMin As Single = 0, _
            fltIndiceMax As Single = 0
        Dim IndCanal As Integer

        '-------------------
        '   Carrega os dados
        '-------------------
        strSQL = "SELECT * FROM " & lDescriptor & "_Config WHERE IndexCanal = " & _
                fintCanalCopiadoXM210 & " ;"
        rsChannelConfig = gdbTrab.OpenRecordset(strSQL, _
                                               DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsChannelConfig.EOF Then

            ' Obtém os valores
            If Not IsDBNull(rsChannelConfig.Fields("TipoSensor").Value) Then
                intTipoEntradaAnalog = rsChannelConfig.Fields("TipoSensor").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Offset").Value) Then
                fltOffSet = rsChannelConfig.Fields("Offset").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("PDecimal").Value) Then
                intPontoDecimal = rsChannelConfig.Fields("PDecimal").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Ind_Min").Value) Then
                fltIndiceMin = rsChannelConfig.Fields("Ind_Min").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Ind_Max").Value) Then
                fltIndiceMax = rsChannelConfig.Fields("Ind_Max").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Alarme_1").Value) Then
                intTipoAlarme_1 = rsChannelConfig.Fields("Alarme_1").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Alarme_2").Value) Then
                intTipoAlarme_2 = rsChannelConfig.Fields("Alarme_2").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("FreqMaxUnEng").Value) Then
                fltFreqMax = rsChannelConfig.Fields("FreqMaxUnEng").Value
            End If

        End If
        rsChannelConfig.Close()

        ' TipoSensor 16 is the frequency input, which the message limits to channels 1 to 4.
        ' Answering Yes narrows the config update to those rows, the source row included.
        If intTipoEntradaAnalog = 16 Then
            If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada " & _
                "somente é definido para os canais 1 a 4. " & _
                "Clicando em 'Sim' os tipo de entrada Freqüência sera colado para os canais 1 a 4. " & _
                "Clicando em 'Não' será abortada a operação.", vbYesNo + vbQuestion) _
            = vbYes Then
                strSQL = "SELECT * FROM " & lDescriptor & "_Config WHERE IndexCanal >= 1 AND IndexCanal <= 4 ;"
            Else
                Exit Function
            End If
        Else
            strSQL = "SELECT * FROM " & lDescriptor & "_Config ;"
        End If

        '---------------------------
        '   Configura o novo Canal
        '---------------------------
        rsChannelConfig = gdbTrab.OpenRecordset(strSQL, _
                                               DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsChannelConfig.EOF Then

            Do Until rsChannelConfig.EOF

                rsChannelConfig.Edit()
                rsChannelConfig.Fields("TipoSensor").Value = intTipoEntradaAnalog
                rsChannelConfig.Fields("Offset").Value = fltOffSet
                rsChannelConfig.Fields("PDecimal").Value = intPontoDecimal
                rsChannelConfig.Fields("Ind_Min").Value = fltIndiceMin
                rsChannelConfig.Fields("Ind_Max").Value = fltIndiceMax
                rsChannelConfig.Fields("Alarme_1").Value = intTipoAlarme_1
                rsChannelConfig.Fields("Alarme_2").Value = intTipoAlarme_2
                rsChannelConfig.Fields("FreqMaxUnEng").Value = fltFreqMax
                ' Update(1, False) is a regular, unforced DAO update, applied row by row inside
                ' the loop.
                rsChannelConfig.Update(1, False)

                rsChannelConfig.MoveNext()
            Loop
        End If
        rsChannelConfig.Close()

        ' Copia os alarmes
        For j = 1 To 2

            ' Encontra o alarme para este canal
            strSQL = "SELECT * FROM " & lDescriptor & "_Alarm WHERE IndexCanal = " & _
                     fintCanalCopiadoXM210 & " and Alarme = " & j & ";"
            ' If the source has no row for alarm j, the arrays keep 0 for that alarm, and those
            ' zeros are still written to the targets.
            rsChannelAlarm = gdbTrab.OpenRecordset(strSQL, _
                                                   DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Adiciona para arrays para cópia assim não precisa reabrí-lo devido ao fato de possuir muitos canais
            If Not rsChannelAlarm.EOF Then
                If Not IsDBNull(rsChannelAlarm.Fields("Histerese").Value) Then
                    fltDeadBand(j) = rsChannelAlarm.Fields("Histerese").Value
                End If
                If Not IsDBNull(rsChannelAlarm.Fields("Cond_Alarme").Value) Then
                    intCondAlarme(j) = rsChannelAlarm.Fields("Cond_Alarme").Value
                End If
                If Not IsDBNull(rsChannelAlarm.Fields("Espera").Value) Then
                    fltTime(j) = rsChannelAlarm.Fields("Espera").Value
                End If
                If Not IsDBNull(rsChannelAlarm.Fields("SetPoint").Value) Then
                    fltSetPoint(j) = rsChannelAlarm.Fields("SetPoint").Value
                End If
            End If
            rsChannelAlarm.Close()
        Next j

        ' The alarm loop is not narrowed by the frequency choice. It runs over every channel from
        ' 1 to lngTotalInput and skips any channel without an _Alarm row for that alarm number.
        lngTotalInput = MCO_FunInt_GetTotalInput(lIndexEqui)

        '-------------------------
        '   Configura os Alarmes
        '-------------------------
        For IndCanal = 1 To lngTotalInput
            For j = 1 To 2
                'Guarda as configurações de alarme do canal anteriormente configurado
                strSQL = "SELECT * FROM " & lDescriptor & "_Alarm WHERE IndexCanal = " & _
                         IndCanal & " and Alarme = " & j & ";"
                rsChannelAlarm = gdbTrab.OpenRecordset(strSQL, _
                                                       DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rsChannelAlarm.EOF Then
                    rsChannelAlarm.Edit()
                    rsChannelAlarm.Fields("Histerese").Value = fltDeadBand(j)
                    rsChannelAlarm.Fields("Cond_Alarme").Value = intCondAlarme(j)
                    rsChannelAlarm.Fields("Espera").Value = fltTime(j)
                    rsChannelAlarm.Fields("SetPoint").Value = fltSetPoint(j)
                    rsChannelAlarm.Update(1, False)
                End If
                rsChannelAlarm.Close()
            Next
        Next IndCanal

        FunBlnColarTodosCanais = True

    End Function

    ''' <summary>
    ''' Copies the sensor settings and both alarms of channel fintCanalCopiadoXM210 onto the
    ''' selected rule (node Index + 1). A missing target row is skipped. Null source fields are
    ''' written as 0.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean
        '----------------------------------------------------------------------------------------
        '   Function que cola o canal copiado no canal selecionado
        '----------------------------------------------------------------------------------------
        FunBlnColarCanal = False

        Dim lIndexCanal As Int16 = trwDL200Config.SelectedNode.Index
        lIndexCanal = lIndexCanal + 1

        Dim lIndexEqui As Integer = 0
        Dim lDescriptor As String = ""
        Sub_GetIDandNomeEqui(lIndexEqui, lDescriptor)

        Dim j As Integer = 0
        Dim intTipoEntradaAnalog As Integer = 0
        Dim intPontoDecimal As Integer = 0
        Dim intTipoAlarme_1 As Integer = 0
        Dim intTipoAlarme_2 As Integer = 0
        Dim strSQL As String

        ' Obtém os dados pertinentes aos ajustes do Canal selecionado
        Dim rsChannelConfig As DAO.Recordset
        Dim rsChannelAlarm As DAO.Recordset

        ' Variáveis de captura dos dados do banco
        Dim fltFreqMax As Single = 0
        ' These arrays have bounds 0 to 2. Only 1 and 2 are used, matching the Alarme column
        ' values.
        Dim intCondAlarme(2), lngTotalInput As Integer
        Dim fltDeadBand(2) As Single, _
            fltTime(2) As Single, _
            fltSetPoint(2) As Single, _
            fltOffSet As Single = 0, _
            fltIndiceMin As Single = 0, _
            fltIndiceMax As Single = 0
        Dim IndCanal As Integer

        '-------------------
        '   Carrega os dados
        '-------------------
        strSQL = "SELECT * FROM " & lDescriptor & "_Config WHERE IndexCanal = " & _
                fintCanalCopiadoXM210 & " ;"
        rsChannelConfig = gdbTrab.OpenRecordset(strSQL, _
                                               DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsChannelConfig.EOF Then

            ' Obtém os valores
            If Not IsDBNull(rsChannelConfig.Fields("TipoSensor").Value) Then
                intTipoEntradaAnalog = rsChannelConfig.Fields("TipoSensor").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Offset").Value) Then
                fltOffSet = rsChannelConfig.Fields("Offset").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("PDecimal").Value) Then
                intPontoDecimal = rsChannelConfig.Fields("PDecimal").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Ind_Min").Value) Then
                fltIndiceMin = rsChannelConfig.Fields("Ind_Min").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Ind_Max").Value) Then
                fltIndiceMax = rsChannelConfig.Fields("Ind_Max").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Alarme_1").Value) Then
                intTipoAlarme_1 = rsChannelConfig.Fields("Alarme_1").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("Alarme_2").Value) Then
                intTipoAlarme_2 = rsChannelConfig.Fields("Alarme_2").Value
            End If

            If Not IsDBNull(rsChannelConfig.Fields("FreqMaxUnEng").Value) Then
                fltFreqMax = rsChannelConfig.Fields("FreqMaxUnEng").Value
            End If

        End If
        rsChannelConfig.Close()

        If intTipoEntradaAnalog = 16 Then
            ' An OK-only message box always returns Ok. A frequency source (TipoSensor 16) pasted
            ' to a channel above 4 therefore always leaves here with False, and nothing is
            ' written.
            If lIndexCanal > 4 Then
                If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada " & _
                                "somente é definido para os canais 1 a 4. Desta forma não é possível colar para o canal " _
                                & lIndexCanal & " .Esta operação será abortada.", vbInformation) _
                                = MsgBoxResult.Ok Then
                    Exit Function

                End If
            End If
        Else
            strSQL = "SELECT * FROM " & lDescriptor & "_Config ;"
        End If
        '---------------------------
        '   Configura o novo Canal
        '---------------------------
        strSQL = "SELECT * FROM " & lDescriptor & "_Config WHERE IndexCanal = " & lIndexCanal & ";"
        rsChannelConfig = gdbTrab.OpenRecordset(strSQL, _
                                               DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsChannelConfig.EOF Then
            rsChannelConfig.Edit()
            rsChannelConfig.Fields("TipoSensor").Value = intTipoEntradaAnalog
            rsChannelConfig.Fields("Offset").Value = fltOffSet
            rsChannelConfig.Fields("PDecimal").Value = intPontoDecimal
            rsChannelConfig.Fields("Ind_Min").Value = fltIndiceMin
            rsChannelConfig.Fields("Ind_Max").Value = fltIndiceMax
            rsChannelConfig.Fields("Alarme_1").Value = intTipoAlarme_1
            rsChannelConfig.Fields("Alarme_2").Value = intTipoAlarme_2
            rsChannelConfig.Fields("FreqMaxUnEng").Value = fltFreqMax
            rsChannelConfig.Update(1, False)

            rsChannelConfig.MoveNext()

        End If
        rsChannelConfig.Close()
        ' Copia os alarmes
        For j = 1 To 2

            ' Encontra o alarme para este canal
            strSQL = "SELECT * FROM " & lDescriptor & "_Alarm WHERE IndexCanal = " & _
                     fintCanalCopiadoXM210 & " and Alarme = " & j & ";"
            rsChannelAlarm = gdbTrab.OpenRecordset(strSQL, _
                                                   DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Adiciona para arrays para cópia assim não precisa reabrí-lo devido ao fato de possuir muitos canais
            If Not rsChannelAlarm.EOF Then
                If Not IsDBNull(rsChannelAlarm.Fields("Histerese").Value) Then
                    fltDeadBand(j) = rsChannelAlarm.Fields("Histerese").Value
                End If
                If Not IsDBNull(rsChannelAlarm.Fields("Cond_Alarme").Value) Then
                    intCondAlarme(j) = rsChannelAlarm.Fields("Cond_Alarme").Value
                End If
                If Not IsDBNull(rsChannelAlarm.Fields("Espera").Value) Then
                    fltTime(j) = rsChannelAlarm.Fields("Espera").Value
                End If
                If Not IsDBNull(rsChannelAlarm.Fields("SetPoint").Value) Then
                    fltSetPoint(j) = rsChannelAlarm.Fields("SetPoint").Value
                End If
            End If
            rsChannelAlarm.Close()
        Next j

        lngTotalInput = MCO_FunInt_GetTotalInput(lIndexEqui)

        '-------------------------
        '   Configura os Alarmes
        '-------------------------
        For IndCanal = 1 To 2
            'Guarda as configurações de alarme do canal anteriormente configurado
            strSQL = "SELECT * FROM " & lDescriptor & "_Alarm WHERE IndexCanal = " & _
                     lIndexCanal & " and Alarme = " & IndCanal & ";"
            ' Here IndCanal counts the alarm numbers 1 and 2 of the target channel, not channels.
            ' It indexes the arrays filled from the source alarms.
            rsChannelAlarm = gdbTrab.OpenRecordset(strSQL, _
                                                   DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rsChannelAlarm.EOF Then
                rsChannelAlarm.Edit()
                rsChannelAlarm.Fields("Histerese").Value = fltDeadBand(IndCanal)
                rsChannelAlarm.Fields("Cond_Alarme").Value = intCondAlarme(IndCanal)
                rsChannelAlarm.Fields("Espera").Value = fltTime(IndCanal)
                rsChannelAlarm.Fields("SetPoint").Value = fltSetPoint(IndCanal)
                rsChannelAlarm.Update(1, False)

            End If
            rsChannelAlarm.Close()
        Next

        FunBlnColarCanal = True


    End Function

    Private Sub MnuXM210_CopyPaste_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuXM210_CopyPaste.Opening

    End Sub

#End Region

#Region "Menu popup Animation"

    ''' <summary>
    ''' A new screen takes the index equal to the current child count of the nAnima node. With 3
    ''' screens it becomes node Tela_3 and gstrucPropTela(3), after ReDim Preserve grows the array
    ''' to 4 entries. The node text is the generated name, while the window title is read from
    ''' sstrNomeTela after the dialog has closed.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If trwDL200Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim lNodeAnimation As TreeNode = trwDL200Config.SelectedNode
            Dim lNode As TreeNode = lNodeAnimation.Parent
            ' Obtém o index do node (pai)
            Dim intNodeCount As Integer = lNodeAnimation.Nodes.Count
            ' Dá um nome padrão à nova tela
            Dim strNovaTela As String = GiveNameTela(intNodeCount)

            ' Adiciona o nó da nova tela
            lNodeAnimation.Nodes.Add(strNovaTela)

            ' Troca o nome do node para Tela_x
            lNodeAnimation.Nodes(intNodeCount).Name = "Tela_" & intNodeCount

            ' Expande toda a árvore de animação
            lNodeAnimation.ExpandAll()

            ' Ajusta o array de propriedades da tela
            ReDim Preserve gstrucPropTela(intNodeCount)

            ' Dá o nome à tela
            gstrucPropTela(intNodeCount).sstrNomeTela = strNovaTela

            ' Seleciona o índice
            ginSelectScreeen = intNodeCount

            ' Coloca o nome da tela no form de propriedades
            frmScreenPropriedade.txtName.Text = strNovaTela
            ' Define o índice
            frmScreenPropriedade.fintIndex = intNodeCount

            ' Solicita ao usuário que defina as propriedades da tela
            frmScreenPropriedade.ShowDialog()

            ' Cria uma nova tela
            gstrucPropTela(intNodeCount).frmTela = New frmScreen()

            ' Define o nome da tela como Tela_x
            gstrucPropTela(intNodeCount).frmTela.Name = "Tela_" & intNodeCount
            ' Dá um título à tela
            gstrucPropTela(intNodeCount).frmTela.Text = gstrucPropTela(intNodeCount).sstrNomeTela
            ' mostra a tela
            gstrucPropTela(intNodeCount).frmTela.Show()

            ' Salva e registra o nova tela de animação
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & intNodeCount & _
                            "','" & Replace(gstrucPropTela(intNodeCount).sstrNomeTela, "'", "''") & _
                            "','" & Replace(gstrucPropTela(intNodeCount).sstrDescTela, "'", "''") & "' );")
            ' The change flag in frmMain is raised only when gobjFileStatus reports a file as
            ' opened or saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Tries "Tela n" from pintTelaProp up to 200 and returns the first name not found in TelasDef.
    ''' With a count of 2 and "Tela 2" taken, it returns "Tela 3". If every name is taken, the loop
    ''' ends without assigning and the result is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        ' Verifica novo nome
        Dim intCount As Integer
        For intCount = pintTelaProp To 200
            Dim rsExistTela As DAO.Recordset
            Dim strNomeTela As String = "Tela " & intCount

            ' Verifica se o nome já existe
            Dim strSQLtsg As String = "SELECT * FROM TelasDef WHERE Nome = '" & strNomeTela & "' ; "

            rsExistTela = gdbTrab.OpenRecordset(strSQLtsg, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsExistTela.EOF Then
                GiveNameTela = strNomeTela
                rsExistTela.Close()
                Exit For
            End If
            rsExistTela.Close()

        Next
    End Function

    ''' <summary>
    ''' The screen index is the node's position. If the screen window was closed, a new frmScreen is
    ''' created for that slot. Its Name is reset to Tela_i so the open check finds it next time.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If trwDL200Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim lNode As TreeNode = trwDL200Config.SelectedNode
            Dim lNodeAnimation As TreeNode = lNode.Parent
            ' Obtém o index do node (pai)
            Dim intIndice As Integer = lNode.Index

            ' Permite ao usuário editar o nome da tela
            ' Coloca o nome da tela no form de propriedades
            frmScreenPropriedade.txtName.Text = gstrucPropTela(intIndice).sstrNomeTela
            ' Define o índice
            frmScreenPropriedade.fintIndex = intIndice
            ' Solicita ao usuário que defina as propriedades da tela
            frmScreenPropriedade.ShowDialog()

            ' Atualiza a tela
            ginSelectScreeen = intIndice
            If Not MGE_CheckIsFormOpened(gstrucPropTela(intIndice).frmTela.Name) Then
                gstrucPropTela(intIndice).frmTela = New frmScreen()
                gstrucPropTela(intIndice).frmTela.Show()
            Else
                gstrucPropTela(intIndice).frmTela.Focus()
            End If

            gstrucPropTela(intIndice).frmTela.Text = gstrucPropTela(intIndice).sstrNomeTela
            gstrucPropTela(intIndice).frmTela.Name = "Tela_" & intIndice

            ' Salva e registra a nova tela de animação
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & intIndice & _
                            "', Nome = '" & Replace(gstrucPropTela(intIndice).sstrNomeTela, "'", "''") & _
                            "' , Comentario = '" & Replace(gstrucPropTela(intIndice).sstrDescTela, "'", "''") & _
                            "'  WHERE Indice = " & intIndice & "; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Removes the node, closes the window, shifts later entries down by one and renames the
    ''' windows that are still visible. Then it deletes the TelasDef and TelaControleDef rows and
    ''' renumbers the higher indices to match the new positions.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If trwDL200Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim lNodeAnimation As TreeNode = trwDL200Config.SelectedNode
            Dim i As Int16
            Dim intIndice As Integer = lNodeAnimation.Index

            ' Deleta lógico
            lNodeAnimation.Remove()

            ' Deleta o formulário
            gstrucPropTela(intIndice).frmTela.Close()

            ' Remapeia
            Dim objPropTelaAux As Object = gstrucPropTela
            ' objPropTelaAux is the same array as gstrucPropTela, not a copy. The shift works only
            ' because it walks upward and reads entry i + 1 before that slot is overwritten. The
            ' last entry keeps its old value and is dropped by the resize below.
            For i = 0 To gstrucPropTela.Length - 1
                If i >= intIndice Then
                    If Not i = gstrucPropTela.Length - 1 Then
                        gstrucPropTela(i) = objPropTelaAux(i + 1)
                    End If
                End If
            Next

            ' retorna o array para seu tamanho original
            objPropTelaAux = gstrucPropTela
            ' objPropTelaAux now holds the shifted array, so its entries survive the Erase. A
            ' length of 4 gives newArraysize 2, a new array of 3 entries. Deleting the only screen
            ' gives an upper bound of -1, an empty array.
            Dim newArraysize As Int16 = objPropTelaAux.Length - 2

            Erase gstrucPropTela
            ReDim gstrucPropTela(newArraysize)

            ' Copia as telas e renomeia as formas
            For i = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(i) = objPropTelaAux(i)
                ' Only windows still visible get their Name reset to Tela_i, so their name matches
                ' their new array position for the open check in MnuEditar_Click.
                If gstrucPropTela(i).frmTela.Visible Then
                    gstrucPropTela(i).frmTela.Name = "Tela_" & i
                End If
            Next
            objPropTelaAux = Nothing

            ' Deleta ele da tabela 
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & intIndice & "; ")
            ' Deleta os alarmes
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intIndice & " ; ")

            ' Remapeia os demais níveis
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & intIndice & "; ")
            ' Both renumbering statements must run after the two DELETEs. If the shift ran first,
            ' screen intIndice + 1 would move down onto intIndice and be deleted too. Example:
            ' deleting Indice 1 out of 0..3 removes row 1, then rows 2 and 3 become 1 and 2.
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & intIndice & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Run = -1 is the database True value. The " [Running]" suffix is display only. mnuParar_Click
    ''' restores the text from sstrNomeTela rather than stripping the suffix.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim lNodeAnimation As TreeNode = trwDL200Config.SelectedNode
        Dim intIndice As Integer = lNodeAnimation.Index

        ' Coloca o status como run
        gstrucPropTela(intIndice).run = True

        ' Marca que está rodando
        lNodeAnimation.Text = lNodeAnimation.Text & " [Running]"

        ' Salva o status de execução da tela
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & intIndice & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(True)
    End Sub

    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim lNodeAnimation As TreeNode = trwDL200Config.SelectedNode
        Dim intIndice As Integer = lNodeAnimation.Index

        ' Coloca o status como stop
        gstrucPropTela(intIndice).run = False

        ' Remove a marca de execução
        lNodeAnimation.Text = gstrucPropTela(intIndice).sstrNomeTela

        ' Salva o status de execução da tela
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & intIndice & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)
    End Sub

#End Region

End Class
