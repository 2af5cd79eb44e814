''' <summary>
''' Drives the device configuration as an MDI child built around a TreeView. Selecting or clicking a
''' channel node saves the outgoing channel and loads the incoming one through frmXm210AlarmeConfig,
''' with channel number = node Index + 1. Other named nodes open or focus monitoring, chart and
''' communication forms; while the online status bit is set, most of them only raise a global
''' request flag. Copy stores a source channel in fintCanalCopiadoXM210, and the two paste paths
''' copy its _Config and _Alarm rows onto one channel or onto all of them. Screen nodes under the
''' animation node are kept aligned by index with the gstrucPropTela array and the Indice column of
''' TelasDef: Load builds them from the table, and the New, Edit, Delete, Run and Stop commands
''' update all three together.
''' </summary>
Public Class frmXM210Explorer

    ''' <summary>
    ''' One-based number of the channel picked with Copy, or 0 while nothing has been copied. The
    ''' right-click handler disables both paste items at 0. Both paste functions use this channel's
    ''' _Config and _Alarm rows as their source.
    ''' </summary>
    Private fintCanalCopiadoXM210 As Short = 0

    Private Sub frmXM210Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' On close, frmMain.sub_AjustaMenuToolBar receives the mnuConfiguracao item and its
        ' _tbToolBar_Configuracao button with the same flag pair, so the main window's menu and
        ' toolbar change together.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    ''' <summary>
    ''' Fills the explorer when it first loads. It expands the tree, selects the first third-level
    ''' node and opens the alarm form on its channel panel. It then appends one child per TelasDef
    ''' row under the node named nAnimation and finally calls Sub_AtualizaArray.
    ''' </summary>
    Private Sub frmXM210Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim Ntreenode As TreeNode
        Dim m_nc As Object
        Dim nodeUsado As TreeNode

        '------------------------------------------------------
        ' Expande a todos os nós da Tree View
        '------------------------------------------------------
        trwXM210Config.ExpandAll()

        '------------------------------------------------------
        '   obtem o primeiro nó e obtem o numero de nós do mesmo
        '------------------------------------------------------
        nodeUsado = trwXM210Config.Nodes.Item(0)
        Dim resultPPArray As Integer = nodeUsado.GetNodeCount(True)

        '------------------------------------------------------------------------
        ' Seleciona por default o elemento Canal 1 da Tree View e Abri o Form Alarme.
        '------------------------------------------------------------------------

        trwXM210Config.SelectedNode = trwXM210Config.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0)

        ' The selection just made raises BeforeSelect and AfterSelect, so the channel handlers
        ' have already run. The alarm form is still shown or focused here and then forced onto its
        ' channel panel.
        If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
            frmXm210AlarmeConfig.Show()
        Else
            frmXm210AlarmeConfig.Focus()
        End If

        ' Abre o frmalarmes com as propriedades referentes ao Canal 1
        With frmXm210AlarmeConfig
            ' Unlike the tree handlers, Load does not move panelConfigCanal onto lblMark. It only
            ' shows the channel panel and hides the alarm panel.
            .panelConfigCanal.Visible = True
            .panelAlarm.Visible = False
        End With

        '----------------------------------------------------
        ' Obtem o nó Animação
        '---------------------------------------------------
        m_nc = trwXM210Config.Nodes.Find("nAnimation", True)
        ' Nodes.Find searches the whole tree by Name and returns an array. Taking element 0
        ' requires at least one node named nAnimation.
        nodeUsado = m_nc(0)

        '---------------------------------------------------
        ' Caso o nó tenha subnós incluir os nos existentes na tree View
        '---------------------------------------------------
        If IsNothing(nodeUsado) = False Then

            Dim resultSql As String
            Dim RecordSet As DAO.Recordset
            Dim indexTelaProp As Integer
            Dim nameTelaProp As String
            ' Rows come in ascending Indice, so each new child lands at position Indice and
            ' Item(indexTelaProp) names it Tela_<Indice>. Indice must therefore run 0, 1, 2 with
            ' no gaps. Rows 0 and 2 alone would make Item(2) fail, because only two children
            ' exist.
            resultSql = "SELECT * FROM TelasDef Order by Indice ASC ;"
            RecordSet = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' With no rows in TelasDef the loop never runs and the animation node stays without
            ' children, though the recordset is still closed below.
            If RecordSet.EOF = False Then

                While RecordSet.EOF = False

                    nameTelaProp = RecordSet.Fields("Nome").Value
                    indexTelaProp = RecordSet.Fields("Indice").Value

                    ' Add appends at the end, so the new child's position equals the number of
                    ' rows already read.
                    nodeUsado.Nodes.Add(nameTelaProp)
                    nodeUsado.Nodes.Item(indexTelaProp).Name = "Tela_" & indexTelaProp

                    RecordSet.MoveNext()
                End While
            End If
            RecordSet.Close()

            nodeUsado.ExpandAll()
        End If

        '--------------------------------
        ' Atualiza as propriedades da animação
        '--------------------------------

        Call Sub_AtualizaArray()

    End Sub

    ''' <summary>
    ''' Routes the newly selected node by Name. Root nodes have no parent and do nothing. A node
    ''' whose parent is nCConfig is a channel: the third child (Index 2) loads channel 3 into
    ''' frmXm210AlarmeConfig. The remaining names open or focus their forms. While online, most of
    ''' them only set a global request flag instead of showing the form.
    ''' </summary>
    Private Sub trwXM210Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwXM210Config.AfterSelect
        '------------------------------------------------------
        Dim nContaCanal As Short
        Dim bResult As Boolean
        '------------------------------------------------------

        Dim node_parent As TreeNode
        ' Index is zero-based within the parent. It becomes the one-based channel number only
        ' after the +1 in the channel branches.
        nContaCanal = e.Node.Index
        node_parent = e.Node.Parent

        With frmXm210AlarmeConfig
            ' A root node has Parent Nothing and falls through every branch, so selecting one
            ' leaves all forms as they are.
            If IsNothing(node_parent) = False Then
                If node_parent.Name = "nCConfig" Then

                    ' This branch checks the form by its Name property, the others by the literal
                    ' 'frmXm210AlarmeConfig'. Both must stay equal for MGE_CheckIsFormOpened to
                    ' answer the same way.
                    If MGE_CheckIsFormOpened(frmXm210AlarmeConfig.Name) = False Then
                        frmXm210AlarmeConfig.Show()
                    Else
                        frmXm210AlarmeConfig.Focus()
                    End If

                    ' The panel swap and the move onto lblMark happen only when the channel panel
                    ' is hidden, so a panel already on show keeps its current location.
                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If
                    nContaCanal = nContaCanal + 1
                    ' FunBlnGetBDDadosCanal fills the alarm form with the channel's stored data. A
                    ' False result is reported with the channel number, e.g. 3 for Index 2.
                    bResult = frmXm210AlarmeConfig.FunBlnGetBDDadosCanal(nContaCanal)
                    If bResult = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & nContaCanal, MsgBoxStyle.Critical)
                    End If
                ElseIf e.Node.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                        frmXm210AlarmeConfig.Show()
                    Else
                        frmXm210AlarmeConfig.Focus()
                    End If
                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    nContaCanal = nContaCanal + 1
                    bResult = frmXm210AlarmeConfig.FunBlnGetBDDadosCanal(nContaCanal)
                    If bResult = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & nContaCanal, MsgBoxStyle.Critical)
                    End If
                ElseIf e.Node.Name = "nAlarmeSaida" Then
                    If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                        frmXm210AlarmeConfig.Show()
                    Else
                        frmXm210AlarmeConfig.Focus()
                    End If

                    If .panelAlarm.Visible = False Then
                        ' Here Location is set before Visible, so the alarm panel appears already
                        ' placed at lblMark.
                        .panelAlarm.Location = .lblMark.Location
                        .panelAlarm.Visible = True
                        .panelConfigCanal.Visible = False
                    End If
                ElseIf e.Node.Name = "nAlarmeStatus" Then

                    If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then
                        ' gintOnLineStatus And gcstOnlineState is a bitwise test, and any nonzero
                        ' result counts as True. While online the monitor form is not shown here;
                        ' gblnShowfrmMonitoraAlarme is set instead.
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowfrmMonitoraAlarme = True
                        Else
                            frmMonit_Alarmes.Show()
                        End If
                    Else
                        frmMonit_Alarmes.Focus()
                    End If
                ElseIf e.Node.Name = "nMonitoringModbus" Then
                    ' Same online rule as the alarm monitor, with gblnShowFormMonitoracao as the
                    ' request flag for the frmmonitoracao form.
                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        frmmonitoracao.Focus()
                    End If
                ElseIf e.Node.Name = "nGrafico" Then
                    ' Same online rule for the chart form, through gblnShowFormGrafico.
                    If MGE_CheckIsFormOpened("frmXM210_Chart") = False Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowFormGrafico = True
                        Else
                            frmXM210_Chart.Show()
                        End If
                    Else
                        frmXM210_Chart.Focus()
                    End If
                ElseIf e.Node.Name = "nCommunication" Then
                    ' Communication node. When the transfer form is closed and the device is
                    ' offline, frmOnline is shown modally, so the call after it runs only once
                    ' that dialog is dismissed. That call passes MnuGoOnline and _tbToolBar_Online
                    ' to frmMain.sub_AjustaMenuToolBar.
                    If MGE_CheckIsFormOpened("frmXM210_Dwl_Up") = False Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowfrmXM210_Dwl_Up = True
                        Else
                            '------------------------------------------------------------------
                            ' Abre e inicializa a comunicação com o XM-210
                            '------------------------------------------------------------------
                            frmOnline.ShowDialog()
                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                        End If
                    Else
                        ' If the transfer form is already open, it is focused while online.
                        ' Offline, it is closed before the same modal frmOnline sequence runs.
                        If (gintOnLineStatus And gcstOnlineState) Then
                            frmXM210_Dwl_Up.Focus()
                        Else
                            frmXM210_Dwl_Up.Close()
                            '------------------------------------------------------------------
                            ' Abre e inicializa a comunicação com o XM-210
                            '------------------------------------------------------------------
                            frmOnline.ShowDialog()
                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Constructor for the MDI child. InitializeComponent must run first so the menu items exist
    ''' before InicializaMenuPopUp attaches handlers to them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        '---------------------------------------
        'Seta o Form como um  Child Form
        '---------------------------------------
        Me.MdiParent = frmMain
        ' frmMain was set as MdiParent just above and is shown here, so creating the explorer also
        ' brings up the main window.
        Call frmMain.Show()

        Call InicializaMenuPopUp()

    End Sub
    ''' <summary>
    ''' Attaches MnuCopiar, MnuColar and MnuColarTodos to their Click handlers at run time; it is
    ''' called from the constructor after the designer setup.
    ''' </summary>
    Private Sub InicializaMenuPopUp()

        AddHandler Me.MnuCopiar.Click, AddressOf Me.MnuCopiar_Click
        AddHandler Me.MnuColar.Click, AddressOf Me.MnuColar_Click
        AddHandler Me.MnuColarTodos.Click, AddressOf Me.MnuColarTodos_Click
    End Sub
    ''' <summary>
    ''' Runs while the old node is still SelectedNode, so it stores the outgoing state before
    ''' AfterSelect loads the new node. If the alarm form is open, it first saves the channel held
    ''' in its fintCanal. When the outgoing node is a channel or the nCConfig node, it saves again
    ''' as channel Index + 1. The handler never sets e.Cancel, so the selection always proceeds.
    ''' </summary>
    Private Sub trwXM210Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwXM210Config.BeforeSelect
        '------------------------------------------------------
        Dim StrTelaName As String
        Dim Ntreenode As TreeNode
        Dim node_parent As TreeNode
        Dim nextNode As TreeNode
        Dim nContaCanal As Integer
        Dim bResult As Boolean
        '------------------------------------------------------

        Ntreenode = trwXM210Config.SelectedNode
        ' With no node selected there is nothing outgoing to save.
        If IsNothing(Ntreenode) Then Exit Sub

        node_parent = Ntreenode.Parent
        StrTelaName = Ntreenode.Text
        '--------------------------------------------------------
        '--------------------------------------------------------
        If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") Then

            ' fintCanal is read from the alarm form itself, so this first save targets whichever
            ' channel that form currently holds.
            nContaCanal = frmXm210AlarmeConfig.fintCanal
            bResult = frmXm210AlarmeConfig.FunBlnSalvarBDDadosCanal(nContaCanal)
            If bResult = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & Ntreenode.Index, MsgBoxStyle.Critical)
            End If

        End If

        '--------------------------------------------------------
        With frmXm210AlarmeConfig
            ' AndAlso keeps Parent.Name from being read on Nothing for a root node. The inner Or
            ' accepts either a channel child or the nCConfig node itself.
            If IsNothing(node_parent) = False AndAlso (node_parent.Name = "nCConfig" Or Ntreenode.Name = "nCConfig") Then

                If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                    ' If the alarm form is closed there is no form data to save, so the handler
                    ' leaves.
                    Exit Sub
                Else
                    ' The alarm form is brought forward and reset to its channel panel before the
                    ' second save for channel Index + 1.
                    frmXm210AlarmeConfig.Focus()
                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False

                        ' Abre o frmalarmes com as propriedades referentes ao Canal 1
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    '-------------------------------------------------------------------
                    ' Seleciona na tree View o próximo canal a direita do nó selecionado
                    '-------------------------------------------------------------------
                    nContaCanal = Ntreenode.Index + 1

                    ' Recebendo propriedade
                    bResult = frmXm210AlarmeConfig.FunBlnSalvarBDDadosCanal(nContaCanal)
                    If bResult = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & Ntreenode.Index, MsgBoxStyle.Critical)
                    End If

                End If
            End If
        End With

    End Sub

    Private Sub trwXM210Config_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trwXM210Config.KeyDown

    End Sub

    ''' <summary>
    ''' Handles mouse clicks on nodes. A left click repeats the AfterSelect routing, but only when
    ''' the clicked node has the same Name as SelectedNode. A right click prepares two context
    ''' menus. The copy/paste menu is keyed on the selected node. The screen menu is keyed on the
    ''' clicked node, which then becomes the selection.
    ''' </summary>
    Private Sub trwXM210Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwXM210Config.NodeMouseClick


        '------------------------------------------------------
        Dim StrTelaName As String
        Dim Ntreenode As TreeNode
        Dim nextNode As TreeNode
        Dim node_parent As TreeNode
        Dim NewtreeNode As TreeNode
        Dim nodeIndexTela As Short 'Integer
        '------------------------------------------------------

        Ntreenode = trwXM210Config.SelectedNode
        ' Parent is read without a Nothing check, so the handler expects a node to be selected
        ' already.
        node_parent = Ntreenode.Parent
        NewtreeNode = e.Node
        nextNode = NewtreeNode.Parent

        ' nodeIndexTela starts as the clicked node's zero-based Index and becomes the channel
        ' number after +1 in the channel branches.
        nodeIndexTela = NewtreeNode.Index
        Dim nindexCanal As Integer 'Short
        nindexCanal = 0
        Dim Setou_O_Alcance_DE_Medida As Boolean
        Dim Retirou_A_Calibração3Pto As Boolean
        Dim bResult As Boolean
        Dim intindex As Short

        '-----------------
        If e.Button = MouseButtons.Left Then
            ' Nodes are compared by Name, not by reference, so a click on a node whose Name
            ' differs from the selected node's leaves here.
            If Ntreenode.Name <> NewtreeNode.Name Then
                Exit Sub
            End If

            With frmXm210AlarmeConfig
                ' From here the branches mirror AfterSelect, using the clicked node's parent
                ' (nextNode) and its Name.
                If IsNothing(nextNode) = False Then
                    If nextNode.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                            frmXm210AlarmeConfig.Show()
                        Else
                            frmXm210AlarmeConfig.Focus()
                        End If

                        ' As in AfterSelect, the channel panel moves onto lblMark only when it was
                        ' hidden.
                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False

                            ' Abre o frmalarmes com as propriedades referentes ao Canal 1
                            .panelConfigCanal.Location = .lblMark.Location
                        End If

                        '-------------------------------------------------------------------
                        ' Seleciona na tree View o próximo canal a direita do nó selecionado
                        '-------------------------------------------------------------------
                        nodeIndexTela = nodeIndexTela + 1

                        ' Recebendo propriedade
                        Setou_O_Alcance_DE_Medida = frmXm210AlarmeConfig.FunBlnGetBDDadosCanal(nodeIndexTela)
                        ' The load result goes into a Boolean, and a False result is reported with
                        ' the one-based channel, e.g. 1 for the first child.
                        If Setou_O_Alcance_DE_Medida = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & nodeIndexTela, MsgBoxStyle.Critical)
                        End If

                    ElseIf NewtreeNode.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                            frmXm210AlarmeConfig.Show()
                        Else
                            frmXm210AlarmeConfig.Focus()
                        End If

                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False

                            ' Abre o frmalarmes com as propriedades referentes ao Canal 1
                            .panelConfigCanal.Location = .lblMark.Location
                        End If

                        '-------------------------------------------------------------------
                        ' Seleciona na tree View o próximo canal a direita do nó selecionado
                        '-------------------------------------------------------------------
                        nodeIndexTela = nodeIndexTela + 1

                        ' Recebendo propriedade
                        Retirou_A_Calibração3Pto = frmXm210AlarmeConfig.FunBlnGetBDDadosCanal(nodeIndexTela)
                        If Retirou_A_Calibração3Pto = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & nodeIndexTela, MsgBoxStyle.Critical)
                        End If

                    ElseIf NewtreeNode.Name = "nAlarmeSaida" Then
                        If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                            frmXm210AlarmeConfig.Show()
                        Else
                            frmXm210AlarmeConfig.Focus()
                        End If

                        If .panelAlarm.Visible = False Then
                            .panelAlarm.Location = .lblMark.Location
                            .panelAlarm.Visible = True
                            .panelConfigCanal.Visible = False
                        End If
                    ElseIf NewtreeNode.Name = "nAlarmeStatus" Then

                        ' Offline, the alarm monitor is opened or focused. Online, only
                        ' gblnShowfrmMonitoraAlarme is set, matching AfterSelect.
                        If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then
                            If (gintOnLineStatus And gcstOnlineState) Then
                                gblnShowfrmMonitoraAlarme = True
                            Else
                                frmMonit_Alarmes.Show()
                            End If
                        Else
                            frmMonit_Alarmes.Focus()
                        End If
                    ElseIf NewtreeNode.Name = "nMonitoringModbus" Then

                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If (gintOnLineStatus And gcstOnlineState) Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf NewtreeNode.Name = "nGrafico" Then

                        ' The chart form follows the same rule: flag while online, show or focus
                        ' otherwise.
                        If MGE_CheckIsFormOpened("frmXM210_Chart") = False Then
                            If (gintOnLineStatus And gcstOnlineState) Then
                                gblnShowFormGrafico = True
                            Else
                                frmXM210_Chart.Show()
                            End If
                        Else
                            frmXM210_Chart.Focus()
                        End If

                    ElseIf NewtreeNode.Name = "nCommunication" Then
                        If MGE_CheckIsFormOpened("frmXM210_Dwl_Up") = False Then
                            If (gintOnLineStatus And gcstOnlineState) Then
                                gblnShowfrmXM210_Dwl_Up = True
                            Else
                                '------------------------------------------------------------------
                                ' Abre e inicializa a comunicação com o XM-210
                                '------------------------------------------------------------------
                                frmOnline.ShowDialog()
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If
                        Else
                            ' An open transfer form is focused while online. Offline, it is closed
                            ' and the modal frmOnline sequence runs, as in AfterSelect.
                            If (gintOnLineStatus And gcstOnlineState) Then
                                frmXM210_Dwl_Up.Focus()
                            Else
                                frmXM210_Dwl_Up.Close()
                                '------------------------------------------------------------------
                                ' Abre e inicializa a comunicação com o XM-210
                                '------------------------------------------------------------------
                                frmOnline.ShowDialog()
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If


                        End If
                    End If
                End If
            End With

            '-----------------------------------------
            ' Testa se é menu POP UP Control
            '-----------------------------------------
        ElseIf e.Button = MouseButtons.Right Then

            'Capturando o nome de nó
            intindex = Ntreenode.Index
            ' intindex is the one-based channel of the selected node, not of the right-clicked
            ' node. With Index 4 selected it is 5, used for the save and the Copy label.
            intindex = intindex + 1
            ' Recebendo propriedade

            With frmXm210AlarmeConfig
                ' Copy/paste items are shown only when the clicked node has a parent and the
                ' selected node is a channel or the nCConfig node. In every other case all of that
                ' menu's items are hidden.
                If IsNothing(nextNode) = False Then
                    If (IsNothing(node_parent) = False AndAlso node_parent.Name = "nCConfig") Or Ntreenode.Name = "nCConfig" Then

                        ' Makes every item of MnuXM210_CopyPaste visible before its Enabled state
                        ' and text are set below.
                        Call Sub_HabilitaDesabilitaMenuPopUp(Me.MnuXM210_CopyPaste, True)

                        ' Recebendo propriedade
                        If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = True Then
                            ' While the alarm form is open, the selected channel is saved through
                            ' FunBlnSalvarBDDadosCanal before the menu opens. The paste functions
                            ' later read the source channel from the database rows, not from the
                            ' form.
                            bResult = frmXm210AlarmeConfig.FunBlnSalvarBDDadosCanal(intindex)
                            If bResult = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & NewtreeNode.Index, MsgBoxStyle.Critical)
                            End If
                        End If
                        ' Labels come from GetStrings with the resource number offset by
                        ' gintLanguage, followed by the channel: resource 227 + gintLanguage, then
                        ' ': 5' for channel 5.
                        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & intindex
                        ' Paste and Paste All are enabled only after a Copy has stored a nonzero
                        ' channel, and both labels name that source channel.
                        If fintCanalCopiadoXM210 <> 0 Then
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
                        ' Pasting a channel onto itself is blocked. When the selected channel
                        ' equals the copied one, Paste is disabled while Paste All keeps the state
                        ' set above.
                        If fintCanalCopiadoXM210 = intindex Then
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoXM210
                        End If
                        ' Attaches the copy/paste menu as the form's ContextMenuStrip. The
                        ' animation branch below replaces it when the clicked node is a screen
                        ' node.
                        Me.ContextMenuStrip = MnuXM210_CopyPaste
                    Else

                        Call Sub_HabilitaDesabilitaMenuPopUp(Me.MnuXM210_CopyPaste, False)

                    End If
                Else
                    ' A click on a root node hides every copy/paste item.
                    Call Sub_HabilitaDesabilitaMenuPopUp(Me.MnuXM210_CopyPaste, False)

                End If
            End With
            '----------------------------------------
            ' Teste do MenuPopUp para Animação
            '-----------------------------------------
            If (NewtreeNode.Name.StartsWith("nAnima") Or NewtreeNode.Name.StartsWith("Tela")) Then
                ' Inicialmente disabaila todos os menu pop up

                Me.MnuDeletar.Checked = False
                Me.MnuEditar.Checked = False
                Me.MnuNovo.Checked = False
                Me.MnuRun.Checked = False
                Me.mnuParar.Checked = False

                ' All five screen commands are unchecked and disabled first, so each branch below
                ' only enables what applies to the clicked node.
                Me.MnuDeletar.Enabled = False
                Me.MnuEditar.Enabled = False
                Me.MnuNovo.Enabled = False
                Me.MnuRun.Enabled = False
                Me.mnuParar.Enabled = False

                ' The screen commands act on SelectedNode, so the clicked node is selected.
                Me.trwXM210Config.SelectedNode = NewtreeNode

                '------------------------------------
                ' Tratamento do nó nAnimação
                '------------------------------------
                If NewtreeNode.Name.StartsWith("nAnima") Then
                    ' On the animation node itself only New is enabled. The other four commands
                    ' act on a Tela_ child, which their handlers identify through SelectedNode.
                    Call Sub_HabilitaDesabilitaMenuPopUp(Me.MnuXM210_Animation, True)

                    Me.MnuDeletar.Enabled = False
                    Me.MnuEditar.Enabled = False
                    Me.MnuRun.Enabled = False
                    Me.MnuNovo.Enabled = True
                    Me.mnuParar.Enabled = False

                    '------------------------------------
                    ' Tratamento do nó Telas
                    '------------------------------------
                ElseIf NewtreeNode.Name.StartsWith("Tela") Then

                    ' On a Tela_ node, Edit and Delete are enabled whether or not the device is
                    ' online; New stays with the animation node.
                    Me.MnuDeletar.Enabled = True
                    Me.MnuEditar.Enabled = True
                    Me.MnuNovo.Enabled = False

                    ' Run and Stop need the device online, so with gintOnLineStatus at 0 both stay
                    ' disabled. Online, the run flag in gstrucPropTela at the node's position
                    ' enables exactly one of them: a running screen offers Stop, a stopped one
                    ' offers Run.
                    If gintOnLineStatus = 0 Then
                        Me.MnuRun.Enabled = False
                        Me.mnuParar.Enabled = False
                    Else
                        If gstrucPropTela(NewtreeNode.Index).run = True Then
                            Me.MnuRun.Enabled = False
                            Me.mnuParar.Enabled = True
                        Else
                            Me.MnuRun.Enabled = True
                            Me.mnuParar.Enabled = False
                        End If
                    End If
                Else
                    Call Sub_HabilitaDesabilitaMenuPopUp(Me.MnuXM210_Animation, False)

                End If
                ' The screen menu replaces any copy/paste menu attached earlier during this click.
                Me.ContextMenuStrip = MnuXM210_Animation
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the given menu to pblnControl.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal MnuXM210_Animation As Object, ByVal pblnControl As Boolean)
        Dim mintContaMenuPopUp As Integer
        ' The parameter is typed Object, so Items is bound at run time. Any menu exposing an Items
        ' collection works, whatever the parameter is named.
        For mintContaMenuPopUp = 0 To MnuXM210_Animation.Items.Count - 1
            MnuXM210_Animation.Items.Item(mintContaMenuPopUp).Visible = pblnControl
        Next

    End Sub
    '-----------------------------------------------------------------------------
    ' Esta função armazena e obtem as propriedades do arquivo em disco
    '-----------------------------------------------------------------------------
    Private Sub SaveAndGetDataDB(ByVal nextNode As TreeNode)
        '------------------------------------------------------
        Dim newNode As TreeNode
        ' Combines the two selection steps for a move from SelectedNode to nextNode. It first
        ' saves the outgoing channel as BeforeSelect does, then routes nextNode by Name as
        ' AfterSelect routes a new selection.
        Dim Ntreenode As TreeNode
        Dim StrTelaName As String
        Dim nodeIndexTela As Short
        Dim nContaCanal As Integer
        Dim bResult As Boolean
        '------------------------------------------------------

        Ntreenode = trwXM210Config.SelectedNode
        ' Without a current selection, neither the save nor the load for nextNode takes place.
        If IsNothing(Ntreenode) Then Exit Sub

        newNode = Ntreenode.Parent
        StrTelaName = Ntreenode.Text
        '--------------------------------------------------------
        '--------------------------------------------------------
        If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") Then

            ' As in BeforeSelect, the first save targets the alarm form's own fintCanal.
            nContaCanal = frmXm210AlarmeConfig.fintCanal
            bResult = frmXm210AlarmeConfig.FunBlnSalvarBDDadosCanal(nContaCanal)
            If bResult = False Then
                MsgBox("Não foi possível salvar os dados dos canal: " & Ntreenode.Index, MsgBoxStyle.Critical)
            End If

        End If

        '--------------------------------------------------------
        '--------------------------------------------------------
        With frmXm210AlarmeConfig
            ' Same outgoing rule as BeforeSelect: channel Index + 1 of SelectedNode is saved when
            ' that node is a channel or the nCConfig node.
            If IsNothing(newNode) = False AndAlso (newNode.Name = "nCConfig" Or Ntreenode.Name = "nCConfig") Then

                If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                    Exit Sub
                Else
                    frmXm210AlarmeConfig.Focus()
                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False

                        ' Abre o frmalarmes com as propriedades referentes ao Canal 1
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    '-------------------------------------------------------------------
                    ' Seleciona na tree View o próximo canal a direita do nó selecionado
                    '-------------------------------------------------------------------
                    nContaCanal = Ntreenode.Index + 1

                    ' Recebendo propriedade
                    bResult = frmXm210AlarmeConfig.FunBlnSalvarBDDadosCanal(nContaCanal)
                    If bResult = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & Ntreenode.Index, MsgBoxStyle.Critical)
                    End If

                End If
            End If
        End With

        '-----------------------------------------
        ' Se for alarme obtem as propriedades no banco de dados
        '------------------------------------------
        Dim newTreeNode As TreeNode
        Dim nextNodeEnter As TreeNode
        Dim newtreeNode2 As TreeNode
        Dim node_parent2 As TreeNode
        '------------------------------------------------------
        '------------------------------------------------------
        newTreeNode = nextNode
        ' nextNode must not be Nothing, because its Index and Parent are read directly.
        nodeIndexTela = newTreeNode.Index
        nextNodeEnter = newTreeNode.Parent

        With frmXm210AlarmeConfig
            If IsNothing(nextNodeEnter) = False Then
                ' Loading side: a child of nCConfig loads channel Index + 1 of nextNode, so Index
                ' 0 loads channel 1.
                If nextNodeEnter.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened(frmXm210AlarmeConfig.Name) = False Then
                        frmXm210AlarmeConfig.Show()
                    Else
                        frmXm210AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False

                        ' Abre o frmalarmes com as propriedades referentes ao Canal 1
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    '----------------------------------------------------------------------------
                    ' Caso seja um alarme, seleciona o alarme correspondente do alarme atual
                    '----------------------------------------------------------------------------
                    nodeIndexTela = nodeIndexTela + 1

                    ' Loads the incoming channel from the database into the alarm form, the
                    ' counterpart of the save for the outgoing channel above.
                    bResult = frmXm210AlarmeConfig.FunBlnGetBDDadosCanal(nodeIndexTela)
                    If bResult = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & nodeIndexTela, MsgBoxStyle.Critical)
                    End If
                ElseIf newTreeNode.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                        frmXm210AlarmeConfig.Show()
                    Else
                        frmXm210AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False

                        ' Abre o frmalarmes com as propriedades referentes ao Canal 1
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    '-------------------------------------------------------------------
                    ' Seleciona na tree View o próximo canal a direita do nó selecionado
                    '-------------------------------------------------------------------
                    nodeIndexTela = nodeIndexTela + 1

                    ' Recebendo propriedade
                    Dim m_eS As Boolean
                    ' The nCConfig node itself loads channel Index + 1 of its own position among
                    ' its siblings.
                    m_eS = frmXm210AlarmeConfig.FunBlnGetBDDadosCanal(nodeIndexTela)
                    If m_eS = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & nodeIndexTela, MsgBoxStyle.Critical)
                    End If

                ElseIf newTreeNode.Name = "nAlarmeSaida" Then
                    If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") = False Then
                        frmXm210AlarmeConfig.Show()
                    Else
                        frmXm210AlarmeConfig.Focus()
                    End If

                    If .panelAlarm.Visible = False Then
                        .panelAlarm.Location = .lblMark.Location
                        .panelAlarm.Visible = True
                        .panelConfigCanal.Visible = False
                    End If

                ElseIf newTreeNode.Name = "nAlarmeStatus" Then

                    ' Monitor, chart and communication nodes follow the AfterSelect online rule:
                    ' set a global request flag while online, show or focus the form otherwise.
                    If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowfrmMonitoraAlarme = True
                        Else
                            frmMonit_Alarmes.Show()
                        End If
                    Else
                        frmMonit_Alarmes.Focus()
                    End If
                ElseIf newTreeNode.Name = "nMonitoringModbus" Then
                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        frmmonitoracao.Focus()
                    End If
                ElseIf newTreeNode.Name = "nGrafico" Then
                    If MGE_CheckIsFormOpened("frmXM210_Chart") = False Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowFormGrafico = True
                        Else
                            frmXM210_Chart.Show()
                        End If
                    Else
                        frmXM210_Chart.Focus()
                    End If
                ElseIf newTreeNode.Name = "nCommunication" Then
                    ' Communication is handled as in AfterSelect, including the modal frmOnline
                    ' dialog and the menu/toolbar call while offline.
                    If MGE_CheckIsFormOpened("frmXM210_Dwl_Up") = False Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowfrmXM210_Dwl_Up = True
                        Else
                            '------------------------------------------------------------------
                            ' Abre e inicializa a comunicação com o XM-210
                            '------------------------------------------------------------------
                            frmOnline.ShowDialog()
                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                        End If
                    Else
                        If (gintOnLineStatus And gcstOnlineState) Then
                            frmXM210_Dwl_Up.Focus()
                        Else
                            frmXM210_Dwl_Up.Close()
                            '------------------------------------------------------------------
                            ' Abre e inicializa a comunicação com o XM-210
                            '------------------------------------------------------------------
                            frmOnline.ShowDialog()
                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    End If
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Pastes the copied channel onto the selected one. The work runs only when the item's
    ''' CheckState is Checked. The state is reset to Unchecked both on failure and after success.
    ''' After a successful paste the alarm form reloads the target channel, and its title becomes
    ''' gstrEquip followed by ': Canal' and the channel number.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColar.Click
        If MnuColar.CheckState = CheckState.Checked Then
            Dim bRESULT As Boolean = FunBlnColarCanal()
            ' A failed paste shows a generic message and skips both the reload and the title
            ' update.
            If bRESULT = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColar.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                ' Reloads channel Index + 1 so the alarm form reflects the rows FunBlnColarCanal
                ' has just written.
                bRESULT = frmXm210AlarmeConfig.FunBlnGetBDDadosCanal(trwXM210Config.SelectedNode.Index + 1)
                If bRESULT = False Then
                    MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoXM210, MsgBoxStyle.Critical)
                End If

            End If

            ' The title uses Index + 1, so a selected node at Index 2 gives '...: Canal 3'.
            Dim i As Short = trwXM210Config.SelectedNode.Index
            i = i + 1
            frmXm210AlarmeConfig.Text = gstrEquip & ": Canal " & i
            ' Resetting to Unchecked means the next click runs the paste only once the item is
            ' Checked again.
            MnuColar.CheckState = CheckState.Unchecked

        End If
    End Sub

    ''' <summary>
    ''' Records the selected node's one-based channel as the copy source and enables Paste. Nothing
    ''' is read from the database until a paste runs.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click
        Dim i As Short = Me.trwXM210Config.SelectedNode.Index
        Dim TotalInput As Integer = 0
        Dim IdEquip As String = ""
        Call Sub_GetIDandNomeEqui(TotalInput, IdEquip)
        i = i + 1
        ' i is 0 only when Index was -1. Any real child index gives 1 or more, so the Else branch
        ' records the copy.
        If i = 0 Then
            MnuColar.Enabled = False
        Else
            MnuColar.Enabled = True
            ' The Copy label shows the source, e.g. resource 227 + gintLanguage followed by ': 3'
            ' for a node at Index 2.
            MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & i
            fintCanalCopiadoXM210 = i
        End If

    End Sub


    ''' <summary>
    ''' Same Checked guard, reload and title update as Paste, but through FunBlnColarTodosCanais,
    ''' which writes the copied settings to many channels.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click
        If MnuColarTodos.CheckState = CheckState.Checked Then
            Dim bRESULT As Boolean
            bRESULT = FunBlnColarTodosCanais()
            If bRESULT = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                ' The reload targets the selected channel. It shows pasted values only if that
                ' channel's rows fell within the updated set, e.g. not channel 6 after a type-16
                ' paste limited to 1..4.
                bRESULT = frmXm210AlarmeConfig.FunBlnGetBDDadosCanal(trwXM210Config.SelectedNode.Index + 1)
                If bRESULT = False Then
                    MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoXM210, MsgBoxStyle.Critical)
                End If

            End If

            Dim i As Short = trwXM210Config.SelectedNode.Index
            i = i + 1
            frmXm210AlarmeConfig.Text = gstrEquip & ": Canal " & i
            MnuColarTodos.CheckState = CheckState.Unchecked

        End If
    End Sub

    ''' <summary>
    ''' Copies one channel's settings to all channels in two phases. It reads six config fields of
    ''' fintCanalCopiadoXM210 from &lt;IdEquip&gt;_Config and writes them into every config row.
    ''' When the source has sensor type 16 and the user confirms, only rows 1 to 4 are written. It
    ''' then reads alarms 1 and 2 of the source from &lt;IdEquip&gt;_Alarm and writes them to
    ''' channels 1 through the count from MCO_FunInt_GetTotalInput. It returns True after all
    ''' writes, False if the user declines.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean
        Dim Resulta As Boolean = False

        Dim TotalInput As Integer = 0
        Dim IdEquip As String = ""
        ' IdEquip from Sub_GetIDandNomeEqui prefixes both table names, so an IdEquip of X targets
        ' X_Config and X_Alarm.
        Call Sub_GetIDandNomeEqui(TotalInput, IdEquip)

        '----------------------------------
        ' Variaveis de configuração de canais
        '----------------------------------
        Dim nTypeSensor As Integer
        Dim nOffset As Single
        Dim nCasaDec As Integer
        Dim nIndMin As Single '4
        Dim nIndMax As Single '20
        Dim nFreqScale As Single

        ' Declared with upper bound 2, so indices 0 to 2 exist. Only 1 and 2 are used, matching
        ' the Alarme column values queried below.
        Dim nCondAlarm(2) As Integer '1 or 2
        Dim nHisterese(2) As Single '1 or 2
        Dim nEspera(2) As Single '1 or 2
        Dim nSetPoint(2) As Single '1 or 2

        Dim resultSql As String
        Dim recordsetCanais As DAO.Recordset

        Dim recordsetAlarme As DAO.Recordset
        Dim Canal_Proximo As Integer
        Dim Canal_Anterior As Integer

        ' variavel para Contar os canais de 1 até a última entrada
        Dim nContaCanal As Integer
        Dim nUltimoCanal As Integer

        '--------------------------------------------
        '---------------------------------------------------
        ' Obtem as propriedades do canal copiado n canal copiado
        ' Obtem os parametros basicos do último alarme
        '---------------------------------------------------
        nTypeSensor = 0 'def XM-210
        ' A Null field or a missing source row leaves these defaults of 0. nCasaDec has no
        ' explicit reset and relies on Integer's default of 0.
        nOffset = 0
        Canal_Proximo = 0
        nIndMax = 0
        nIndMin = 0
        Canal_Anterior = 0
        nFreqScale = 0

        '---------------------------------------------------

        Dim indexalarme As Byte
        resultSql = "SELECT * FROM " & IdEquip & "_Config WHERE IndexCanal = " & fintCanalCopiadoXM210 & " ;"
        recordsetCanais = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Only the first matching row is read. Each IsNot DBNull.Value test keeps a Null from
        ' being assigned to a numeric variable, which would throw at run time.
        If recordsetCanais.EOF = False Then
            If recordsetCanais.Fields("TipoSensor").Value IsNot DBNull.Value Then
                nTypeSensor = recordsetCanais.Fields("TipoSensor").Value
            End If
            If recordsetCanais.Fields("Offset").Value IsNot DBNull.Value Then
                nOffset = recordsetCanais.Fields("Offset").Value
            End If
            If recordsetCanais.Fields("PDecimal").Value IsNot DBNull.Value Then
                nCasaDec = recordsetCanais.Fields("PDecimal").Value
            End If
            If recordsetCanais.Fields("Ind_Min").Value IsNot DBNull.Value Then
                nIndMin = recordsetCanais.Fields("Ind_Min").Value
            End If
            If recordsetCanais.Fields("Ind_Max").Value IsNot DBNull.Value Then
                nIndMax = recordsetCanais.Fields("Ind_Max").Value
            End If
            If recordsetCanais.Fields("FreqMaxUnEng").Value IsNot DBNull.Value Then
                nFreqScale = recordsetCanais.Fields("FreqMaxUnEng").Value
            End If
        End If
        recordsetCanais.Close()

        '----------------------------------------------------
        ' Realiza checagem de tipo de sensor. Apenas permite colar tipo de sensor igual a Frequencia para canais 1..4.
        '----------------------------------------------------
        If nTypeSensor = 16 Then
            '"0 Indefinido" , "1 1 a 5 V" , "2 0 a 5 V" , "3 1 a 10 V" , "4 0 a 10 V", "5 -5V a +5V", "6 0 a 20 mA ", "7 4 a 20 mA " ," Termopar J","Termopar K", "Termopar B","Termopar E","Termopar T","Termopar R","Termopar S","Resistência", "Frequencia" ," Contato Seco")
            If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Clicando em 'Sim' os tipo de entrada Freqüência sera colado para os canais 1 a 4. Clicando em 'Não' será abortada a operação.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' For sensor type 16, which the prompt calls frequency, Yes narrows the update to
                ' IndexCanal 1 through 4. No leaves the function before any write, returning its
                ' default False.
                resultSql = "SELECT * FROM " & IdEquip & "_Config WHERE IndexCanal >= 1 AND IndexCanal <= 4 ;"
            Else
                Exit Function
            End If
        Else
            ' Any other sensor type updates every row of the config table, including the source
            ' channel, which receives its own values again.
            resultSql = "SELECT * FROM " & IdEquip & "_Config ;"
        End If

        '-------------------------------------
        ' Atualizando as propriedades
        '-------------------------------------
        recordsetCanais = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Rows are opened as a dynaset so Edit and Update can change them in place. MoveNext runs
        ' until EOF, so each selected row is written once.
        If recordsetCanais.EOF = False Then
            While recordsetCanais.EOF = False

                ' Insere os parametros para cada canal
                recordsetCanais.Edit()
                recordsetCanais.Fields("TipoSensor").Value = nTypeSensor
                recordsetCanais.Fields("Offset").Value = nOffset
                recordsetCanais.Fields("PDecimal").Value = nCasaDec
                recordsetCanais.Fields("Ind_Min").Value = nIndMin
                recordsetCanais.Fields("Ind_Max").Value = nIndMax
                recordsetCanais.Fields("FreqMaxUnEng").Value = nFreqScale
                recordsetCanais.Update(1) 'dbUpdateRegular

                recordsetCanais.MoveNext()
            End While
        End If
        recordsetCanais.Close()

        '---------------------------------------------------
        ' Obtem os parametros do último alarme
        '---------------------------------------------------
        For indexalarme = 1 To 2
            ' One lookup per alarm number. A missing alarm row or Null field leaves its slot at 0,
            ' and those zeros are still written to the targets below.
            resultSql = "SELECT * FROM " & IdEquip & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoXM210 & " and Alarme = " & indexalarme & ";"
            recordsetAlarme = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If recordsetAlarme.EOF = False Then
                If recordsetAlarme.Fields("Histerese").Value IsNot DBNull.Value Then
                    nHisterese(indexalarme) = recordsetAlarme.Fields("Histerese").Value
                End If
                If recordsetAlarme.Fields("Cond_Alarme").Value IsNot DBNull.Value Then
                    nCondAlarm(indexalarme) = recordsetAlarme.Fields("Cond_Alarme").Value
                End If
                If recordsetAlarme.Fields("Espera").Value IsNot DBNull.Value Then
                    nEspera(indexalarme) = recordsetAlarme.Fields("Espera").Value
                End If
                If recordsetAlarme.Fields("SetPoint").Value IsNot DBNull.Value Then
                    nSetPoint(indexalarme) = recordsetAlarme.Fields("SetPoint").Value
                End If
            End If
            recordsetAlarme.Close()
        Next

        ' The upper channel bound comes from MCO_FunInt_GetTotalInput applied to TotalInput, not
        ' from the config rows. A result of 8 means alarms 1 and 2 on channels 1 to 8, 16 lookups
        ' in all.
        nUltimoCanal = Mod_Comm.MCO_FunInt_GetTotalInput(TotalInput)
        nContaCanal = 0
        ' This loop does not apply the 1..4 limit used for config rows, so alarm values reach
        ' every channel up to the bound even when the source sensor type is 16.
        For nContaCanal = 1 To nUltimoCanal
            '
            For indexalarme = 1 To 2
                resultSql = "SELECT * FROM " & IdEquip & "_Alarm WHERE IndexCanal = " & nContaCanal & " and Alarme = " & indexalarme & ";"
                recordsetAlarme = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' Insere os alarmes
                If recordsetAlarme.EOF = False Then
                    ' Only existing alarm rows are edited; a channel without a row for that alarm
                    ' number gets nothing inserted.
                    recordsetAlarme.Edit()
                    recordsetAlarme.Fields("Histerese").Value = nHisterese(indexalarme)
                    recordsetAlarme.Fields("Cond_Alarme").Value = nCondAlarm(indexalarme)
                    recordsetAlarme.Fields("Espera").Value = nEspera(indexalarme)
                    recordsetAlarme.Fields("SetPoint").Value = nSetPoint(indexalarme)
                    recordsetAlarme.Update(1) 'dbUpdateRegular
                End If
                recordsetAlarme.Close()
            Next

        Next

        '-------------------------
        ' Atualizando BD
        '-------------------------
        Resulta = True

        '--------------------------------

        FunBlnColarTodosCanais = Resulta
    End Function
    ''' <summary>
    ''' Copies the copied channel's six config fields and both alarms onto one target, the selected
    ''' node's Index + 1. A source of sensor type 16 may only go to targets 1 to 4. Pasting source 2
    ''' onto the node at Index 5 means target 6, so a message appears and the function returns False
    ''' with nothing written. Otherwise it returns True after writing whichever target rows exist.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean
        Dim Resulta As Boolean = False

        '----------------------------------
        ' Localizar canal destino
        '----------------------------------
        Dim Canal_Destino As Short
        Canal_Destino = trwXM210Config.SelectedNode.Index
        ' The target channel is one-based, so a selected node at Index 0 pastes into channel 1.
        Canal_Destino = Canal_Destino + 1


        Dim TotalInput As Integer = 0
        Dim IdEquip As String = ""
        Call Sub_GetIDandNomeEqui(TotalInput, IdEquip)

        '----------------------------------
        ' Variaveis de configuração de canais
        '----------------------------------
        Dim nTypeSensor As Integer
        Dim nOffset As Single
        Dim nCasaDec As Integer
        Dim nIndMin As Single '4
        Dim nIndMax As Single '20
        Dim nFreqScale As Single

        Dim nCondAlarm(2) As Integer '1 or 2
        Dim nHisterese(2) As Single '1 or 2
        Dim nEspera(2) As Single '1 or 2
        Dim nSetPoint(2) As Single '1 or 2

        Dim resultSql As String
        Dim recordsetCanais As DAO.Recordset

        Dim recordsetAlarme As DAO.Recordset
        Dim Canal_Proximo As Integer
        Dim Canal_Anterior As Integer

        ' variavel para Contar os canais de 1 até a última entrada
        Dim nContaCanal As Integer
        Dim nUltimoCanal As Integer

        '--------------------------------------------
        ' Checa se está copiando um canal entre 1-4, caso seja é permitido apenas entre canal 1-4.
        ' PROBLEMA: Somente canais 1-4 podem usar o sensor encoder, por isso na copia do canal 1-4 caso o canal seja encoder, impede
        ' que sejam configurados mais de um canal como encoder.

        '---------------------------------------------------
        ' Obtem as propriedades do canal copiado n canal copiado
        ' Obtem os parametros basicos do último alarme
        '---------------------------------------------------
        nTypeSensor = 0 'def XM-210
        nOffset = 0
        Canal_Proximo = 0
        nIndMax = 0
        nIndMin = 0
        Canal_Anterior = 0
        nFreqScale = 0

        '---------------------------------------------------
        ' Obtem as propriedades do canal copiado
        '---------------------------------------------------
        Dim indexalarme As Byte
        resultSql = "SELECT * FROM " & IdEquip & "_Config WHERE IndexCanal = " & fintCanalCopiadoXM210 & " ;"
        recordsetCanais = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Same Null-guarded read of the source config row as in the paste-to-all function, with 0
        ' kept for missing values.
        If recordsetCanais.EOF = False Then
            If recordsetCanais.Fields("TipoSensor").Value IsNot DBNull.Value Then
                nTypeSensor = recordsetCanais.Fields("TipoSensor").Value
            End If
            If recordsetCanais.Fields("Offset").Value IsNot DBNull.Value Then
                nOffset = recordsetCanais.Fields("Offset").Value
            End If
            If recordsetCanais.Fields("PDecimal").Value IsNot DBNull.Value Then
                nCasaDec = recordsetCanais.Fields("PDecimal").Value
            End If
            If recordsetCanais.Fields("Ind_Min").Value IsNot DBNull.Value Then
                nIndMin = recordsetCanais.Fields("Ind_Min").Value
            End If
            If recordsetCanais.Fields("Ind_Max").Value IsNot DBNull.Value Then
                nIndMax = recordsetCanais.Fields("Ind_Max").Value
            End If
            If recordsetCanais.Fields("FreqMaxUnEng").Value IsNot DBNull.Value Then
                nFreqScale = recordsetCanais.Fields("FreqMaxUnEng").Value
            End If
        End If
        recordsetCanais.Close()

        '----------------------------------------------------
        ' Caso seja freguencia, colar somente para os canais de 1 a 4.
        '----------------------------------------------------
        If nTypeSensor = 16 Then
            '"0 Indefinido" , "1 1 a 5 V" , "2 0 a 5 V" , "3 1 a 10 V" , "4 0 a 10 V", "5 -5V a +5V", "6 0 a 20 mA ", "7 4 a 20 mA " ," Termopar J","Termopar K", "Termopar B","Termopar E","Termopar T","Termopar R","Termopar S","Resistência", "Frequencia" ," Contato Seco")
            If Canal_Destino > 4 Then
                ' An Information box offers only an OK button, so this comparison holds when it is
                ' dismissed and the function exits with its default False.
                If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Desta forma não é possível colar para o canal " & Canal_Destino & " .Esta operação será abortada.", MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Exit Function
                End If
            End If
        Else
            resultSql = "SELECT * FROM " & IdEquip & "_Config ;"

        End If

        ' The target row is chosen by IndexCanal. If none exists nothing is written here, and the
        ' function still goes on to the alarms.
        resultSql = "SELECT * FROM " & IdEquip & "_Config WHERE IndexCanal = " & Canal_Destino & ";"
        recordsetCanais = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If recordsetCanais.EOF = False Then

            '-------------------------------------
            ' Atualizando as propriedades
            '-------------------------------------
            ' Insere os parametros para cada canal
            recordsetCanais.Edit()
            ' Writes the same six fields as the paste-to-all function, but to the single target
            ' row, in one Edit and Update.
            recordsetCanais.Fields("TipoSensor").Value = nTypeSensor
            recordsetCanais.Fields("Offset").Value = nOffset
            recordsetCanais.Fields("PDecimal").Value = nCasaDec
            recordsetCanais.Fields("Ind_Min").Value = nIndMin
            recordsetCanais.Fields("Ind_Max").Value = nIndMax
            recordsetCanais.Fields("FreqMaxUnEng").Value = nFreqScale
            recordsetCanais.Update(1) 'dbUpdateRegular
            recordsetCanais.MoveNext()

        End If
        recordsetCanais.Close()

        '---------------------------------------------------
        ' Obtem os parametros do último alarme
        '---------------------------------------------------
        For indexalarme = 1 To 2
            ' Same per-alarm read as in the paste-to-all function, with zeros for absent rows or
            ' Null fields.
            resultSql = "SELECT * FROM " & IdEquip & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoXM210 & " and Alarme = " & indexalarme & ";"
            recordsetAlarme = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If recordsetAlarme.EOF = False Then
                If recordsetAlarme.Fields("Histerese").Value IsNot DBNull.Value Then
                    nHisterese(indexalarme) = recordsetAlarme.Fields("Histerese").Value
                End If
                If recordsetAlarme.Fields("Cond_Alarme").Value IsNot DBNull.Value Then
                    nCondAlarm(indexalarme) = recordsetAlarme.Fields("Cond_Alarme").Value
                End If
                If recordsetAlarme.Fields("Espera").Value IsNot DBNull.Value Then
                    nEspera(indexalarme) = recordsetAlarme.Fields("Espera").Value
                End If
                If recordsetAlarme.Fields("SetPoint").Value IsNot DBNull.Value Then
                    nSetPoint(indexalarme) = recordsetAlarme.Fields("SetPoint").Value
                End If
            End If
            recordsetAlarme.Close()
        Next

        nUltimoCanal = Mod_Comm.MCO_FunInt_GetTotalInput(TotalInput)
        nContaCanal = 0
        ' Writes alarms 1 and 2 onto Canal_Destino only, editing rows that already exist and
        ' skipping absent ones.
        For indexalarme = 1 To 2
            resultSql = "SELECT * FROM " & IdEquip & "_Alarm WHERE IndexCanal = " & Canal_Destino & " and Alarme = " & indexalarme & ";"
            recordsetAlarme = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If recordsetAlarme.EOF = False Then
                recordsetAlarme.Edit()
                recordsetAlarme.Fields("Histerese").Value = nHisterese(indexalarme)
                recordsetAlarme.Fields("Cond_Alarme").Value = nCondAlarm(indexalarme)
                recordsetAlarme.Fields("Espera").Value = nEspera(indexalarme)
                recordsetAlarme.Fields("SetPoint").Value = nSetPoint(indexalarme)
                recordsetAlarme.Update(1) 'dbUpdateRegular
            End If
            recordsetAlarme.Close()
        Next

        '-------------------------
        ' Atualizando BD
        '-------------------------
        Resulta = True

        ' Reaching the end gives True. The earlier exit for a type-16 source onto a channel above
        ' 4 leaves the function's default False.
        FunBlnColarCanal = Resulta
    End Function

    Private Sub MnuXM210_CopyPaste_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuXM210_CopyPaste.Opening

    End Sub

    ''' <summary>
    ''' Adds a screen under the animation node. The new position equals the current child count, so
    ''' three screens at 0 to 2 give position 3. That index serves at once for the node name Tela_3,
    ''' the gstrucPropTela slot, the properties dialog, a new frmScreen window and the inserted
    ''' TelasDef row, which keeps the three stores aligned.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        '------------------------------------------------------
        Dim StrTelaName As String
        Dim Ntreenode As TreeNode
        Dim newNode As TreeNode
        Dim newtreeNode2 As TreeNode
        Dim node_parent As TreeNode
        Dim nodeIndexTela As Integer
        '------------------------------------------------------

        If Me.trwXM210Config.SelectedNode.Name.StartsWith("nAnima") = False Then Exit Sub
        '-------------------------------------
        ' Selecionando tela ativa na Tree View
        '-------------------------------------
        newNode = Me.trwXM210Config.SelectedNode

        '-------------------------------------
        ' Selecionando o nó Pai da tela ativa
        '-------------------------------------
        node_parent = newNode.Parent

        '-------------------------------------
        ' Obtendo o índice da nova tela
        '-------------------------------------
        nodeIndexTela = newNode.Nodes.Count

        '--------------------------------------
        ' Obt&m o nome da tela a ser inserida
        '--------------------------------------
        StrTelaName = GiveNameTela(nodeIndexTela)

        '------------------------------------------------------------------
        ' Insere a nova tela na tree view
        '------------------------------------------------------------------
        newNode.Nodes.Add(StrTelaName)
        ' Add appends, so Item(nodeIndexTela) is the node just added. It gets the Tela_ name that
        ' the right-click handler and the other screen commands test for.
        newNode.Nodes.Item(nodeIndexTela).Name = "Tela_" & nodeIndexTela
        newNode.ExpandAll()
        '--------------------------------
        ' Atualizando o array de propriedades
        '--------------------------------
        ReDim Preserve gstrucPropTela(nodeIndexTela)
        ' ReDim Preserve just above grows the array to nodeIndexTela + 1 slots, keeping existing
        ' entries. The new slot's name is set before the properties dialog opens.
        gstrucPropTela(nodeIndexTela).sstrNomeTela = StrTelaName

        '----------------------------------------------------------------
        ' Envia o índice da tela e abre o propriedades da tela
        '----------------------------------------------------------------
        ginSelectScreeen = nodeIndexTela
        ' The dialog receives the name and index, and ginSelectScreeen holds the same index.
        ' ShowDialog blocks, so the window below is created only after the dialog closes.
        frmScreenPropriedade.txtName.Text = StrTelaName
        frmScreenPropriedade.fintIndex = nodeIndexTela
        frmScreenPropriedade.ShowDialog()

        '-----------------------------------------------
        ' Abre o novo formulário para a nova tela
        '-----------------------------------------------
        gstrucPropTela(nodeIndexTela).frmTela = New frmScreen
        '-----------------------------------------------
        ' Atualiza informações do novo formulário
        '-----------------------------------------------

        gstrucPropTela(nodeIndexTela).frmTela.Name = "Tela_" & nodeIndexTela
        ' The window title takes sstrNomeTela as it stands after the dialog, while the tree node
        ' keeps the generated text added earlier.
        gstrucPropTela(nodeIndexTela).frmTela.Text = gstrucPropTela(nodeIndexTela).sstrNomeTela
        '--------------------------------
        ' Abre a nova tela
        '--------------------------------
        gstrucPropTela(nodeIndexTela).frmTela.Show()
        ' update DB
        Call gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & nodeIndexTela & "','" & Replace(gstrucPropTela(nodeIndexTela).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(nodeIndexTela).sstrDescTela, "'", "''") & "' );")
        '--------------------------------------------------
        ' Indica que o arquivo foi modificado
        '--------------------------------------------------
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            ' The TelasDef insert above doubles single quotes in name and description so they stay
            ' inside their SQL string literals. The change flag is raised only when gobjFileStatus
            ' reports an opened or saved file.
            Call frmMain.Sub_IndicarMudanca(True)
        End If
    End Sub
    '----------------------------------------------
    ' Obtem o nome da tela para inserir na tree view
    '----------------------------------------------
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        ' Tries 'Tela n' for n from pintTelaProp up to 200 and returns the first caption with no
        ' TelasDef row of that Nome. Lower numbers are never tried: with 'Tela 3' taken and index
        ' 3, the result is 'Tela 4'. If every candidate is taken, the loop ends without an
        ' assignment and the function returns Nothing.
        Dim StrTelaName As String
        Dim StrTelaCaption As String
        Dim resultSql As String
        Dim recordsetTela As DAO.Recordset

        For i As Integer = pintTelaProp To 200
            StrTelaCaption = "Tela " & i
            resultSql = "SELECT * FROM TelasDef WHERE Nome = '" & StrTelaCaption & "' ; "
            recordsetTela = gdbTrab.OpenRecordset(resultSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' An empty recordset means the caption is free. The recordset is closed before
            ' returning on that path and after each taken name otherwise.
            If recordsetTela.EOF = False Then
            Else
                GiveNameTela = StrTelaCaption
                recordsetTela.Close()
                Exit Function
            End If
            recordsetTela.Close()
        Next i

    End Function

    ''' <summary>
    ''' Edits the selected Tela_ screen. The properties dialog receives its stored name and index.
    ''' The screen's window is then reopened if closed, or focused. Its title and Name are refreshed
    ''' from gstrucPropTela, and the TelasDef row with the same Indice is rewritten.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        '------------------------------------------------------
        Dim StrTelaName As String
        Dim Ntreenode As TreeNode
        Dim newNode As TreeNode
        Dim newtreeNode2 As TreeNode
        Dim node_parent As TreeNode
        Dim nodeIndexTela As Integer
        '------------------------------------------------------

        If Me.trwXM210Config.SelectedNode.Name.StartsWith("Tela") = False Then Exit Sub
        '-------------------------------------
        ' Selecionando tela ativa na Tree View
        '-------------------------------------
        newNode = Me.trwXM210Config.SelectedNode

        '-------------------------------------
        ' Selecionando o nó Pai da tela ativa
        '-------------------------------------
        node_parent = newNode.Parent

        '-------------------------------------
        ' Obtendo o índice da tela
        '-------------------------------------
        nodeIndexTela = newNode.Index

        '----------------------------------------------------------------
        ' Envia o índice da tela e abre o propriedades da tela
        '----------------------------------------------------------------
        frmScreenPropriedade.txtName.Text = gstrucPropTela(nodeIndexTela).sstrNomeTela
        ' ShowDialog blocks until the dialog closes. The window and database are then updated from
        ' gstrucPropTela values as they stand after it.
        frmScreenPropriedade.fintIndex = nodeIndexTela
        frmScreenPropriedade.ShowDialog()
        ginSelectScreeen = nodeIndexTela

        '----------------------------------------------------------------
        ' Verifica se o fomulário não foi fechado
        '----------------------------------------------------------------
        If MGE_CheckIsFormOpened(gstrucPropTela(nodeIndexTela).frmTela.Name) = False Then
            ' A replacement frmScreen is created when the stored window's Name is not reported
            ' open. Its Name is set to Tela_<index> just below, after Show.
            gstrucPropTela(nodeIndexTela).frmTela = New frmScreen
            gstrucPropTela(nodeIndexTela).frmTela.Show()
        Else
            gstrucPropTela(nodeIndexTela).frmTela.Focus()
        End If

        ' Title and Name are reapplied on both paths, so a reused window also picks up a renamed
        ' screen.
        gstrucPropTela(nodeIndexTela).frmTela.Text = gstrucPropTela(nodeIndexTela).sstrNomeTela
        gstrucPropTela(nodeIndexTela).frmTela.Name = "Tela_" & nodeIndexTela

        '---------------------------------------
        ' Salva a tela no banco de dados
        '---------------------------------------
        Call gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & nodeIndexTela & "', Nome = '" & Replace(gstrucPropTela(nodeIndexTela).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(nodeIndexTela).sstrDescTela, "'", "''") & "'  WHERE Indice = " & nodeIndexTela & "; ")
        '--------------------------------------------------
        ' Indica que o arquivo foi modificado
        '--------------------------------------------------
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            ' The UPDATE above matches on Indice = nodeIndexTela, so it relies on TelasDef Indice
            ' following node positions. The change flag follows the same rule as the New command.
            Call frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected screen and closes the gap in all three stores. The node is removed and
    ''' its window closed. Later gstrucPropTela entries shift down and the array shrinks by one.
    ''' Higher TelasDef and TelaControleDef indices are renumbered down. With screens 0 to 3,
    ''' deleting 1 moves entries 2 and 3 to 1 and 2, leaves array indices 0 to 2, and turns database
    ''' Indice 2 and 3 into 1 and 2.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        '---------------------------------------------
        ' Desativa as animações da Machine conectada quando seleciona esta opção
        '----------------------------------------------
        Dim Ntreenode As TreeNode
        Dim nodeIndexTela As Integer
        Dim mintScreenLoops As Short
        Dim objPropTela As Object
        ' Only Tela_ nodes can be deleted; the animation node and all others leave here.
        If Me.trwXM210Config.SelectedNode.Name.StartsWith("Tela") = False Then
            Exit Sub
        Else
            Ntreenode = Me.trwXM210Config.SelectedNode
            ' The index is captured first and drives the array and database steps after the node
            ' has been removed.
            nodeIndexTela = Ntreenode.Index
            Ntreenode.Remove()

            ' The window is closed through the old index before any shifting, while the slot still
            ' holds the deleted screen.
            gstrucPropTela(nodeIndexTela).frmTela.Close()
            '--------------------------------------------------
            ' Apaga '(rola) o array de propriedades das telas a esquerda
            '--------------------------------------------------
            objPropTela = gstrucPropTela
            ' objPropTela refers to the same array, not a copy, so the shift works in place. Going
            ' upward, slot i + 1 is read before it is overwritten. The last slot is skipped
            ' because it has no successor and is dropped by the resize.
            For mintScreenLoops = 0 To gstrucPropTela.Length - 1
                If mintScreenLoops < nodeIndexTela Or mintScreenLoops = gstrucPropTela.Length - 1 Then
                Else
                    gstrucPropTela(mintScreenLoops) = objPropTela(mintScreenLoops + 1)
                End If
            Next
            '------------------------------------------
            ' Redim o array de propriedades
            '------------------------------------------
            Dim nOld_Len As Short
            objPropTela = gstrucPropTela
            ' Length - 2 is the new upper bound, one element fewer: 4 entries become bounds 0 to
            ' 2. A single remaining entry gives bound -1, an empty array.
            nOld_Len = objPropTela.Length - 2
            gstrucPropTela = Nothing
            ' ReDim without Preserve creates a fresh array. objPropTela still refers to the old
            ' one, which the loop copies from.
            ReDim gstrucPropTela(nOld_Len)
            For mintScreenLoops = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(mintScreenLoops) = objPropTela(mintScreenLoops)

                ' Visible windows are renamed Tela_<new index> so their names match the renumbered
                ' node and array slot.
                If gstrucPropTela(mintScreenLoops).frmTela.Visible = True Then
                    gstrucPropTela(mintScreenLoops).frmTela.Name = "Tela_" & mintScreenLoops
                End If
            Next
            objPropTela = Nothing
            '---------------------------------------------

            '----------------------------------------------------------------
            '
            'Eliminar Screen no Configuration Data
            '
            '-----------------------------------------------
            Call gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & nodeIndexTela & "; ")
            ' The deleted screen's rows go first; then higher Indice and IndiceTela values drop by
            ' one, matching the array shift above.
            Call gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & nodeIndexTela & " ; ")
            Call gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & nodeIndexTela & "; ")
            Call gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & nodeIndexTela & " ; ")

            '--------------------------------------------------
            ' Indica que o arquivo foi modificado
            '--------------------------------------------------
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in three places. Its run flag in gstrucPropTela at the
    ''' node's Index is set, its node text gets a ' [Running]' suffix, and its TelasDef row gets Run
    ''' = -1, which is Access True. It then calls Sub_RunAnimation(True).
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim Ntreenode As TreeNode
        Dim nodeIndexTela As Integer

        Ntreenode = Me.trwXM210Config.SelectedNode
        ' The selected node's Index is used directly; the right-click menu enables Run only on a
        ' stopped Tela_ node while online.
        nodeIndexTela = Ntreenode.Index

        gstrucPropTela(nodeIndexTela).run = True
        ' The suffix is appended to the current text, and only Stop rebuilds the text from
        ' sstrNomeTela.
        Ntreenode.Text = Ntreenode.Text & " [Running]"

        Call gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & nodeIndexTela & "; ")

        '--------------------------------------------------
        ' Indica que o arquivo foi modificado
        '--------------------------------------------------
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        '--------------------------------------------
        ' Ajusta the Screens loop when the file is open & inser the tableDef Data and the screen
        '--------------------------------------------
        Call Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' Reverses Run. It clears the flag and restores the node text from sstrNomeTela, which drops
    ''' the suffix. It then writes Run = 0 and calls Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim Ntreenode As TreeNode
        Dim nodeIndexTela As Integer

        Ntreenode = Me.trwXM210Config.SelectedNode
        nodeIndexTela = Ntreenode.Index

        gstrucPropTela(nodeIndexTela).run = False
        Ntreenode.Text = gstrucPropTela(nodeIndexTela).sstrNomeTela

        ' Run = 0 stores False in the screen's TelasDef row, keyed on Indice as in the other
        ' screen commands.
        Call gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & nodeIndexTela & "; ")
        '--------------------------------------------------
        ' Indica que o arquivo foi modificado
        '--------------------------------------------------
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(False)
    End Sub
End Class
