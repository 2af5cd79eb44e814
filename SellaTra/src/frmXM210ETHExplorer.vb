' Drives an MDI tree view for one device. Selecting or clicking a node saves the channel shown in
' frmXM210ETHAlarmeConfig, then loads the newly chosen channel or opens the alarm, monitoring,
' chart or communication form; when online, some of these only set a global flag. A channel node
' maps to the channel number node Index plus one, and that number keys the tables named after the
' device with _Config and _Alarm. A right-click menu copies one channel's sensor and alarm
' settings onto one or all channels. Screen nodes under the animation node stay in step, index by
' index, with gstrucPropTela and the TelasDef table.
Imports DAO


Public Class frmXM210ETHExplorer

#Region "Atributes"
    ''' <summary>
    ''' Channel number (1-based) last chosen with Copiar, read as the paste source by
    ''' FunBlnColarCanal and FunBlnColarTodosCanais; 0 means nothing has been copied and keeps both
    ''' paste items disabled on the next right-click.
    ''' </summary>
    Dim fintCanalCopiadoXM210ETH As Int16 = 0
#End Region


#Region "Events"

    ''' <summary>
    ''' Hands the configuration menu item and its toolbar button to frmMain.sub_AjustaMenuToolBar
    ''' when the explorer closes, passing the same flag pair (True, False) for the menu item and for
    ''' the toolbar button.
    ''' </summary>
    Private Sub frmXM210ETHExplorer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, _
                        frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    ''' <summary>
    ''' Builds the first view: expands the tree, selects the first grandchild of the root, brings up
    ''' frmXM210ETHAlarmeConfig on its channel panel, then appends one child per TelasDef row under
    ''' the node named nAnimation before calling Sub_AtualizaArray.
    ''' </summary>
    Private Sub frmXM210ETHExplorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        trwXM210ETHConfig.ExpandAll()
        Dim trwNodeConfigParentP11 As TreeNode
        Dim trwNodeCollectionP12 As Object
        Dim trwNodeCount As Integer
        trwNodeConfigParentP11 = trwXM210ETHConfig.Nodes(0)
        trwNodeCount = trwNodeConfigParentP11.GetNodeCount(True)
        ' Assigning SelectedNode raises BeforeSelect and AfterSelect, so the dispatch in those
        ' handlers runs here for this node before the config form is shown below.
        trwXM210ETHConfig.SelectedNode = _
            trwXM210ETHConfig.Nodes(0).Nodes(0).Nodes(0)
        ' The open-form check is by form name; an already open config form is focused instead of
        ' being shown again.
        If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
            frmXM210ETHAlarmeConfig.Show()
        Else
            frmXM210ETHAlarmeConfig.Focus()
        End If

        Dim trwNexibiLeuxAnima As TreeNode
        Dim trwNodeAnimationDB As DAO.Recordset
        Dim strQuery As String
        Dim intJ As Integer
        Dim strNomeAnima As String
        With frmXM210ETHAlarmeConfig
            ' Starts the config form on the channel panel with the alarm panel hidden; every
            ' handler in this class keeps exactly one of the two panels visible.
            .panelConfigCanal.Visible = True
            .panelAlarm.Visible = False
        End With
        ' Find with True as its second argument searches the whole tree and returns an array of
        ' matches; element 0 is the first node named nAnimation.
        trwNodeCollectionP12 = trwXM210ETHConfig.Nodes.Find("nAnimation", True)
        trwNexibiLeuxAnima = trwNodeCollectionP12(0)
        If Not IsNothing(trwNexibiLeuxAnima) Then
            ' Rows come in Indice order, so each new child is added at the position equal to its
            ' Indice.
            strQuery = "SELECT * FROM TelasDef Order by Indice ASC ;"
            trwNodeAnimationDB = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)
            If Not trwNodeAnimationDB.EOF Then
                While Not trwNodeAnimationDB.EOF
                    strNomeAnima = trwNodeAnimationDB.Fields("Nome").Value
                    intJ = trwNodeAnimationDB.Fields("Indice").Value
                    trwNexibiLeuxAnima.Nodes.Add(strNomeAnima)
                    ' Nodes(intJ) addresses the child by position, so this relies on Indice
                    ' running 0, 1, 2 with no gaps and on the node starting empty; rows with
                    ' Indice 0, 1, 2 give children named Tela_0, Tela_1, Tela_2. The Tela prefix
                    ' is what NodeMouseClick and the screen menu handlers test for.
                    With trwNexibiLeuxAnima.Nodes(intJ)
                        .Name = "Tela_" & CStr(intJ)
                    End With
                    trwNodeAnimationDB.MoveNext()
                End While
            End If
            ' The Close sits outside the EOF test, so the recordset is closed on both the empty
            ' and the non-empty path.
            trwNodeAnimationDB.Close()
            trwNexibiLeuxAnima.ExpandAll()
        End If
        Sub_AtualizaArray()
    End Sub

    ''' <summary>
    ''' Runs after the selection has changed and acts on e.Node: it loads the channel for a channel
    ''' node or opens the form tied to a named node. A node with no parent, such as the root, falls
    ''' through every branch and nothing happens. BeforeSelect has already saved the previous
    ''' channel, so this handler only reads from the database.
    ''' </summary>
    Private Sub trwXM210ETHConfig_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwXM210ETHConfig.AfterSelect
        Dim trwNode As TreeNode
        Dim trwNodeParent As TreeNode
        Dim sintIndexEquipCanal As Int16
        Dim blnSalvarBandoDados As Boolean
        Dim blnLerBandoDados As Boolean
        ' The tree index is 0-based; it is turned into the 1-based channel number just before the
        ' database read.
        sintIndexEquipCanal = e.Node.Index
        trwNodeParent = e.Node.Parent
        With frmXM210ETHAlarmeConfig
            If Not IsNothing(trwNodeParent) Then
                ' Children of nCConfig are channels: the second child (Index 1) loads channel 2.
                If trwNodeParent.Name = "nCConfig" Then

                    If Not MGE_CheckIsFormOpened(frmXM210ETHAlarmeConfig.Name) Then
                        frmXM210ETHAlarmeConfig.Show()
                    Else
                        frmXM210ETHAlarmeConfig.Focus()
                    End If
                    ' Switching back from the alarm panel also moves the channel panel onto
                    ' lblMark's location, the shared anchor both panels are placed on.
                    If Not .panelConfigCanal.Visible Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If
                    sintIndexEquipCanal += 1
                    ' FunBlnGetBDDadosCanal fills the config form from the database for this
                    ' channel; a False return raises a message box with the channel number.
                    blnLerBandoDados = frmXM210ETHAlarmeConfig.FunBlnGetBDDadosCanal(sintIndexEquipCanal)
                    If blnLerBandoDados = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & CInt(sintIndexEquipCanal), MsgBoxStyle.Critical)
                    End If

                ElseIf e.Node.Name = "nCConfig" Then

                    ' Selecting nCConfig itself also loads a channel, using the nCConfig node's
                    ' own Index plus one.
                    If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                        frmXM210ETHAlarmeConfig.Show()
                    Else
                        frmXM210ETHAlarmeConfig.Focus()
                    End If
                    If Not .panelConfigCanal.Visible Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If
                    sintIndexEquipCanal += 1
                    blnLerBandoDados = frmXM210ETHAlarmeConfig.FunBlnGetBDDadosCanal(sintIndexEquipCanal)
                    If blnLerBandoDados = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & CInt(sintIndexEquipCanal), MsgBoxStyle.Critical)
                    End If

                ElseIf e.Node.Name = "nAlarmeSaida" Then

                    ' Only the panel swap happens for the alarm output node; no channel is loaded
                    ' or saved here.
                    If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                        frmXM210ETHAlarmeConfig.Show()
                    Else
                        frmXM210ETHAlarmeConfig.Focus()
                    End If
                    If Not .panelAlarm.Visible Then
                        .panelAlarm.Location = .lblMark.Location
                        .panelAlarm.Visible = True
                        .panelConfigCanal.Visible = False
                    End If
                ElseIf e.Node.Name = "nAlarmeStatus" Then
                    If Not MGE_CheckIsFormOpened("frmMonit_Alarmes") Then
                        ' gintOnLineStatus And gcstOnlineState is a bitwise test, and any nonzero
                        ' result counts as online. When online, the form is not opened here; only
                        ' gblnShowfrmMonitoraAlarme is set. When offline, the form is shown
                        ' directly.
                        If gintOnLineStatus And gcstOnlineState Then
                            gblnShowfrmMonitoraAlarme = True
                        Else
                            Call frmMonit_Alarmes.Show()
                        End If
                    Else
                        Call frmMonit_Alarmes.Focus()
                    End If
                ElseIf e.Node.Name = "nMonitoringModbus" Then
                    If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                        ' Same online rule as the alarm status branch, with
                        ' gblnShowFormMonitoracao as the flag.
                        If gintOnLineStatus And gcstOnlineState Then
                            gblnShowFormMonitoracao = True
                        Else
                            Call frmmonitoracao.Show()
                        End If
                    Else
                        Call frmmonitoracao.Focus()
                    End If
                ElseIf e.Node.Name = "nGrafico" Then
                    If Not MGE_CheckIsFormOpened("frmXM210ETH_Chart") Then
                        ' Same online rule again, with gblnShowFormGrafico as the flag for the
                        ' chart form.
                        If gintOnLineStatus And gcstOnlineState Then
                            gblnShowFormGrafico = True
                        Else
                            Call frmXM210ETH_Chart.Show()
                        End If
                    Else
                        Call frmXM210ETH_Chart.Focus()
                    End If

                ElseIf e.Node.Name = "nCommunication" Then
                    ' Communication handles the states the other way round: online sets
                    ' gblnShowfrmXM210ETH_Dwl_Up, while offline opens frmOnline modally and
                    ' afterwards passes MnuGoOnline and the online toolbar button to
                    ' sub_AjustaMenuToolBar.
                    If Not MGE_CheckIsFormOpened("frmXM210ETH_Dwl_Up") Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowfrmXM210ETH_Dwl_Up = True
                        Else
                            Call frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    Else
                        If (gintOnLineStatus And gcstOnlineState) Then
                            Call frmXM210ETH_Dwl_Up.Focus()
                        Else
                            ' When offline, an open transfer form is closed before the modal
                            ' frmOnline dialog is shown.
                            frmXM210ETH_Dwl_Up.Close()
                            Call frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    End If
                End If
            End If
        End With

    End Sub

#End Region

#Region "Construtores"

    ''' <summary>
    ''' Makes this form an MDI child of frmMain, shows frmMain, then wires the copy/paste menu
    ''' items.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmMain
        frmMain.Show()

        Call InicializaMenuPopUp()

    End Sub

#End Region

#Region "Subs"

    ''' <summary>
    ''' Attaches the Copiar, Colar and ColarTodos items of the copy/paste context menu to their
    ''' click handlers in this class.
    ''' </summary>
    Private Sub InicializaMenuPopUp()
        AddHandler Me.MnuCopiar.Click, AddressOf MnuCopiar_Click
        AddHandler Me.MnuColar.Click, AddressOf MnuColar_Click
        AddHandler Me.MnuColarTodos.Click, AddressOf MnuColarTodos_Click

    End Sub

    ''' <summary>
    ''' Runs before the selection moves, while SelectedNode is still the old node, so it saves what
    ''' the user was editing before AfterSelect loads the next channel. The open config form is
    ''' saved first under its own fintCanal. Then, if the old node is a channel or nCConfig, it is
    ''' saved again under that node's Index plus one. With the config form closed, nothing is saved.
    ''' </summary>
    Private Sub trwXM210ETHConfig_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwXM210ETHConfig.BeforeSelect
        Dim trwNodeSelected As TreeNode
        Dim trwNodeParent As System.Windows.Forms.TreeNode
        Dim strNameTelaParent As String
        Dim strNameTelaSelected As String
        Dim intCanal As Integer
        Dim blnSalvarBandoDados As Boolean

        trwNodeSelected = trwXM210ETHConfig.SelectedNode
        ' With no node selected there is no channel to save.
        If IsNothing(trwNodeSelected) Then Return
        trwNodeParent = trwNodeSelected.Parent
        strNameTelaSelected = trwNodeSelected.Text
        If MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") = True Then
            intCanal = frmXM210ETHAlarmeConfig.fintCanal
            blnSalvarBandoDados = frmXM210ETHAlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal)
            If blnSalvarBandoDados = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & CInt(trwNodeSelected.Index), _
                 MsgBoxStyle.Critical)
            End If
        End If


        With frmXM210ETHAlarmeConfig
            If Not IsNothing(trwNodeParent) Then
                If trwNodeParent.Name = "nCConfig" Or trwNodeSelected.Name = "nCConfig" Then
                    If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                        Exit Sub
                    Else
                        frmXM210ETHAlarmeConfig.Focus()
                    End If
                    If Not .panelConfigCanal.Visible Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If
                    ' The old node's index becomes the channel to save; for example, an old node
                    ' at Index 4 is saved as channel 5.
                    intCanal = trwNodeSelected.Index + 1
                    blnSalvarBandoDados = frmXM210ETHAlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal)
                    If blnSalvarBandoDados = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & CInt(trwNodeSelected.Index), _
                         MsgBoxStyle.Critical)
                    End If
                End If
            End If
        End With

    End Sub

    Private Sub trwXM210ETHConfig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trwXM210ETHConfig.KeyDown

    End Sub

    Private Sub trwXM210ETHConfig_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trwXM210ETHConfig.MouseWheel

    End Sub

    ''' <summary>
    ''' Left clicks repeat the AfterSelect dispatch, but only when the clicked node's Name equals
    ''' the selected node's, so clicking the current node again reloads its channel or reopens its
    ''' form. Right clicks build the context menus: copy/paste for channel nodes, and screen
    ''' commands for animation and screen nodes.
    ''' </summary>
    Private Sub trwXM210ETHConfig_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwXM210ETHConfig.NodeMouseClick

        Dim trwNodeSelected As TreeNode
        Dim trwNodeConfParent As TreeNode
        Dim trwNodeMouseClicked As TreeNode
        Dim trwNodeMouseClickParent As TreeNode
        Dim sintIndexMouseClickNode As Int16
        Dim sintIndexSelectedNode As Integer
        Dim blnSavaBDConfigCanParent As Boolean
        Dim blnSavaBDConfigCanClicked As Boolean
        Dim blnSavarBancoDados As Boolean
        Dim intCanal As Integer
        ' SelectedNode is read before the button is checked; the right-click branch takes the
        ' channel number from it, not from the clicked node.
        trwNodeSelected = trwXM210ETHConfig.SelectedNode
        trwNodeConfParent = trwNodeSelected.Parent
        trwNodeMouseClicked = e.Node
        trwNodeMouseClickParent = trwNodeMouseClicked.Parent
        sintIndexMouseClickNode = trwNodeMouseClicked.Index
        sintIndexSelectedNode = 0
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Names are compared, not node identity; a different name ends the handler.
            If trwNodeSelected.Name <> trwNodeMouseClicked.Name Then
                Exit Sub
            Else
                With frmXM210ETHAlarmeConfig
                    If Not IsNothing(trwNodeMouseClickParent) Then
                        If trwNodeMouseClickParent.Name = "nCConfig" Then

                            If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                                frmXM210ETHAlarmeConfig.Show()
                            Else
                                frmXM210ETHAlarmeConfig.Focus()
                            End If
                            If Not .panelConfigCanal.Visible Then
                                .panelConfigCanal.Visible = True
                                .panelAlarm.Visible = False
                                .panelConfigCanal.Location = .lblMark.Location
                            End If
                            ' Converts the clicked node's 0-based Index to the channel number;
                            ' Index 0 reads channel 1.
                            sintIndexMouseClickNode = sintIndexMouseClickNode + 1
                            blnSavarBancoDados = frmXM210ETHAlarmeConfig.FunBlnGetBDDadosCanal(sintIndexMouseClickNode)
                            If blnSavarBancoDados = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & CInt(sintIndexMouseClickNode), _
                                 MsgBoxStyle.Critical)
                            End If

                        ElseIf trwNodeMouseClicked.Name = "nCConfig" Then

                            If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                                frmXM210ETHAlarmeConfig.Show()
                            Else
                                frmXM210ETHAlarmeConfig.Focus()
                            End If
                            If Not .panelConfigCanal.Visible Then
                                .panelConfigCanal.Visible = True
                                .panelAlarm.Visible = False
                                .panelConfigCanal.Location = .lblMark.Location
                            End If
                            sintIndexMouseClickNode = sintIndexMouseClickNode + 1
                            blnSavaBDConfigCanClicked = frmXM210ETHAlarmeConfig.FunBlnGetBDDadosCanal(sintIndexMouseClickNode)
                            If blnSavaBDConfigCanClicked = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & CInt(sintIndexMouseClickNode), _
                                 MsgBoxStyle.Critical)
                            End If

                        ElseIf trwNodeMouseClicked.Name = "nAlarmeSaida" Then

                            If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                                frmXM210ETHAlarmeConfig.Show()
                            Else
                                frmXM210ETHAlarmeConfig.Focus()
                            End If
                            If Not .panelAlarm.Visible Then
                                .panelAlarm.Location = .lblMark.Location
                                .panelAlarm.Visible = True
                                .panelConfigCanal.Visible = False
                            End If
                        ElseIf trwNodeMouseClicked.Name = "nAlarmeStatus" Then
                            If Not MGE_CheckIsFormOpened("frmMonit_Alarmes") Then
                                If gintOnLineStatus And gcstOnlineState Then
                                    gblnShowfrmMonitoraAlarme = True
                                Else
                                    Call frmMonit_Alarmes.Show()
                                End If
                            Else
                                Call frmMonit_Alarmes.Focus()
                            End If
                        ElseIf trwNodeMouseClicked.Name = "nMonitoringModbus" Then
                            If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                If gintOnLineStatus And gcstOnlineState Then
                                    gblnShowFormMonitoracao = True
                                Else
                                    Call frmmonitoracao.Show()
                                End If
                            Else
                                Call frmmonitoracao.Focus()
                            End If
                        ElseIf trwNodeMouseClicked.Name = "nGrafico" Then
                            If Not MGE_CheckIsFormOpened("frmXM210ETH_Chart") Then
                                If gintOnLineStatus And gcstOnlineState Then
                                    gblnShowFormGrafico = True
                                Else
                                    Call frmXM210ETH_Chart.Show()
                                End If
                            Else
                                Call frmXM210ETH_Chart.Focus()
                            End If

                        ElseIf trwNodeMouseClicked.Name = "nCommunication" Then
                            If Not MGE_CheckIsFormOpened("frmXM210ETH_Dwl_Up") Then
                                If (gintOnLineStatus And gcstOnlineState) Then
                                    gblnShowfrmXM210ETH_Dwl_Up = True
                                Else
                                    Call frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                End If
                            Else
                                If (gintOnLineStatus And gcstOnlineState) Then
                                    Call frmXM210ETH_Dwl_Up.Focus()
                                Else
                                    frmXM210ETH_Dwl_Up.Close()
                                    Call frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                End If
                            End If
                        End If
                    End If
                End With
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            ' The channel number for the menu comes from the selected node; a selected Index 2
            ' gives channel 3, both in the Copiar text and in the save below.
            sintIndexSelectedNode = trwNodeSelected.Index
            sintIndexSelectedNode = sintIndexSelectedNode + 1
            With frmXM210ETHAlarmeConfig
                If Not IsNothing(trwNodeMouseClickParent) Then
                    ' The copy/paste items are shown only when the selected node is a channel (a
                    ' child of nCConfig) or nCConfig itself; otherwise they are hidden.
                    If (Not IsNothing(trwNodeConfParent) AndAlso trwNodeConfParent.Name = "nCConfig") Or trwNodeSelected.Name = "nCConfig" Then
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuXM210ETH_CopyPaste, True)
                        ' Saves the current channel before a copy or paste can read or overwrite
                        ' its rows, so edits still in the config form reach the database first.
                        If MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                            blnSavarBancoDados = frmXM210ETHAlarmeConfig.FunBlnSalvarBDDadosCanal(sintIndexSelectedNode)
                            If blnSavarBancoDados = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & CInt(trwNodeMouseClicked.Index), _
                                 MsgBoxStyle.Critical)
                            End If
                        End If


                        ' Menu texts come from GetStrings with an id offset by gintLanguage,
                        ' followed by the channel number.
                        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & sintIndexSelectedNode

                        ' A copied channel enables both paste items and names it in their text;
                        ' after copying channel 3, each item reads its paste label followed by ":
                        ' 3".
                        If (fintCanalCopiadoXM210ETH <> 0) Then
                            MnuColar.Enabled = True
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & CInt(fintCanalCopiadoXM210ETH)
                            MnuColarTodos.Enabled = True
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & CInt(fintCanalCopiadoXM210ETH) & " " & GetStrings(229 + gintLanguage)
                        Else
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": "
                            MnuColarTodos.Enabled = False
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & CInt(fintCanalCopiadoXM210ETH) & " " & GetStrings(229 + gintLanguage)
                        End If
                        ' Pasting a channel onto itself is blocked by disabling Colar when the
                        ' selected channel equals the copied one; ColarTodos stays enabled in that
                        ' case.
                        If fintCanalCopiadoXM210ETH = sintIndexSelectedNode Then
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & CInt(fintCanalCopiadoXM210ETH)
                        End If
                        ' The menu is assigned to the form's ContextMenuStrip, not to the tree's.
                        Me.ContextMenuStrip = MnuXM210ETH_CopyPaste
                    Else
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuXM210ETH_CopyPaste, False)
                    End If
                Else
                    Call Sub_HabilitaDesabilitaMenuPopUp(MnuXM210ETH_CopyPaste, False)
                End If
            End With
            ' Screen handling runs after the copy/paste part, so for nAnima and Tela nodes the
            ' form's context menu ends up as MnuXM210ETH_Animation. Every screen command is first
            ' unchecked and disabled, then enabled according to the kind of node.
            If trwNodeMouseClicked.Name.StartsWith("nAnima") Or trwNodeMouseClicked.Name.StartsWith("Tela") Then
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
                ' The screen commands act on SelectedNode, so the clicked node is selected.
                trwXM210ETHConfig.SelectedNode = trwNodeMouseClicked
                ' The animation root node allows only creating a new screen.
                If trwNodeMouseClicked.Name.StartsWith("nAnima") Then
                    Call Sub_HabilitaDesabilitaMenuPopUp(MnuXM210ETH_Animation, True)
                    MnuDeletar.Enabled = False
                    MnuEditar.Enabled = False
                    MnuRun.Enabled = False
                    MnuNovo.Enabled = True
                    mnuParar.Enabled = False
                ElseIf trwNodeMouseClicked.Name.StartsWith("Tela") Then
                    MnuDeletar.Enabled = True
                    MnuEditar.Enabled = True
                    MnuNovo.Enabled = False
                    ' Run and stop need gintOnLineStatus to be nonzero. Then exactly one of them
                    ' is enabled, chosen by the run flag of the gstrucPropTela entry at the node's
                    ' Index, which relies on tree order and array order matching.
                    If gintOnLineStatus Then
                        If gstrucPropTela(trwNodeMouseClicked.Index).run = True Then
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
                    Call Sub_HabilitaDesabilitaMenuPopUp(MnuXM210ETH_Animation, False)
                End If
                Me.ContextMenuStrip = MnuXM210ETH_Animation
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the given menu to pblnControl.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal MnuXM210ETH_Animation As Object, ByVal pblnControl As Boolean)
        ' The menu is taken as Object, so Items is resolved at run time. The parameter's name
        ' matches the animation menu field, but the menu that changes is whichever one is passed
        ' in, such as MnuXM210ETH_CopyPaste.
        Dim intI As Integer = 0
        Dim intJ As Integer = 0
        For intI = 0 To MnuXM210ETH_Animation.Items.Count - 1
            MnuXM210ETH_Animation.Items(intI).Visible = pblnControl
        Next
    End Sub

    ''' <summary>
    ''' Does in one call what BeforeSelect and AfterSelect do as a pair: it first saves the channel
    ''' of the currently selected node, then loads the channel of trwNode or opens the form tied to
    ''' its name. trwNode must not be Nothing, since its Index and Parent are read directly.
    ''' </summary>
    Private Sub SaveAndGetDataDB(ByVal trwNode As TreeNode)
        Dim trwNodeSelected As TreeNode
        Dim trwNodeConfiParent As TreeNode
        Dim trwNodeParent As TreeNode
        Dim sintIndexEquipCanal As Int16
        Dim strNameTelaParent As String
        Dim strNameTelaSelected As String
        Dim intCanal As Integer
        Dim blnSalvarBandoDados As Boolean
        Dim blnLerBandoDados As Boolean
        trwNodeSelected = trwXM210ETHConfig.SelectedNode
        If IsNothing(trwNodeSelected) Then Exit Sub
        trwNodeConfiParent = trwNodeSelected.Parent
        strNameTelaSelected = trwNodeSelected.Text
        ' Saves under the config form's own fintCanal first, then again under the selected node's
        ' channel, in the same order BeforeSelect uses.
        If MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") = True Then
            intCanal = frmXM210ETHAlarmeConfig.fintCanal
            blnSalvarBandoDados = frmXM210ETHAlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal)
            If blnSalvarBandoDados = False Then
                MsgBox("Não foi possível salvar os dados dos canal: " & CInt(trwNodeSelected.Index), _
                 MsgBoxStyle.Critical)
            End If
        End If
        With frmXM210ETHAlarmeConfig
            If Not IsNothing(trwNodeConfiParent) Then
                If trwNodeConfiParent.Name = "nCConfig" Or trwNodeSelected.Name = "nCConfig" Then
                    If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                        Exit Sub
                    Else
                        frmXM210ETHAlarmeConfig.Focus()
                    End If
                    If Not .panelConfigCanal.Visible Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If
                    intCanal = trwNodeSelected.Index + 1
                    blnSalvarBandoDados = frmXM210ETHAlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal)
                    If blnSalvarBandoDados = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & CInt(trwNodeSelected.Index), _
                         MsgBoxStyle.Critical)
                    End If
                End If
            End If
        End With

        ' From here on, the given node drives the dispatch rather than the selection, and its
        ' 0-based Index is converted to a channel below.
        trwNodeParent = trwNode
        sintIndexEquipCanal = trwNodeParent.Index
        trwNodeParent = trwNodeParent.Parent
        With frmXM210ETHAlarmeConfig
            If Not IsNothing(trwNodeParent) Then
                If trwNodeParent.Name = "nCConfig" Then

                    If Not MGE_CheckIsFormOpened(frmXM210ETHAlarmeConfig.Name) Then
                        frmXM210ETHAlarmeConfig.Show()
                    Else
                        frmXM210ETHAlarmeConfig.Focus()
                    End If
                    If Not .panelConfigCanal.Visible Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If
                    ' For example, a given node at Index 3 under nCConfig loads channel 4 into the
                    ' config form.
                    sintIndexEquipCanal = sintIndexEquipCanal + 1
                    blnLerBandoDados = frmXM210ETHAlarmeConfig.FunBlnGetBDDadosCanal(sintIndexEquipCanal)
                    If blnLerBandoDados = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & CInt(sintIndexEquipCanal), _
                         MsgBoxStyle.Critical)
                    End If
                ElseIf trwNode.Name = "nCConfig" Then

                    If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                        frmXM210ETHAlarmeConfig.Show()
                    Else
                        frmXM210ETHAlarmeConfig.Focus()
                    End If
                    If Not .panelConfigCanal.Visible Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If
                    sintIndexEquipCanal = sintIndexEquipCanal + 1
                    blnLerBandoDados = frmXM210ETHAlarmeConfig.FunBlnGetBDDadosCanal(sintIndexEquipCanal)
                    If blnLerBandoDados = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & CInt(sintIndexEquipCanal), _
                         MsgBoxStyle.Critical)
                    End If
                ElseIf trwNode.Name = "nAlarmeSaida" Then

                    If Not MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                        frmXM210ETHAlarmeConfig.Show()
                    Else
                        frmXM210ETHAlarmeConfig.Focus()
                    End If
                    If Not .panelAlarm.Visible Then
                        .panelAlarm.Location = .lblMark.Location
                        .panelAlarm.Visible = True
                        .panelConfigCanal.Visible = False
                    End If
                ElseIf trwNode.Name = "nAlarmeStatus" Then
                    If Not MGE_CheckIsFormOpened("frmMonit_Alarmes") Then
                        If gintOnLineStatus And gcstOnlineState Then
                            gblnShowfrmMonitoraAlarme = True
                        Else
                            Call frmMonit_Alarmes.Show()
                        End If
                    Else
                        Call frmMonit_Alarmes.Focus()
                    End If
                ElseIf trwNode.Name = "nMonitoringModbus" Then
                    If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                        If gintOnLineStatus And gcstOnlineState Then
                            gblnShowFormMonitoracao = True
                        Else
                            Call frmmonitoracao.Show()
                        End If
                    Else
                        Call frmmonitoracao.Focus()
                    End If
                ElseIf trwNode.Name = "nGrafico" Then
                    If Not MGE_CheckIsFormOpened("frmXM210ETH_Chart") Then
                        If gintOnLineStatus And gcstOnlineState Then
                            gblnShowFormGrafico = True
                        Else
                            Call frmXM210ETH_Chart.Show()
                        End If
                    Else
                        Call frmXM210ETH_Chart.Focus()
                    End If

                ElseIf trwNode.Name = "nCommunication" Then
                    If Not MGE_CheckIsFormOpened("frmXM210ETH_Dwl_Up") Then
                        If (gintOnLineStatus And gcstOnlineState) Then
                            gblnShowfrmXM210ETH_Dwl_Up = True
                        Else
                            Call frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    Else
                        If (gintOnLineStatus And gcstOnlineState) Then
                            Call frmXM210ETH_Dwl_Up.Focus()
                        Else
                            frmXM210ETH_Dwl_Up.Close()
                            Call frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Pastes the copied channel onto the selected one. It acts only while the item's CheckState is
    ''' Checked and resets it to Unchecked on both the failure path and the success path.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuColar.Click

        Dim blnColarCanal As Boolean
        Dim blnGetDataConfig As Boolean

        If MnuColar.CheckState = CheckState.Checked Then

            ' FunBlnColarCanal writes the copied sensor and alarm fields into the selected
            ' channel's rows; False means it aborted, as when a frequency type would go above
            ' channel 4.
            blnColarCanal = FunBlnColarCanal()
            If blnColarCanal = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColar.CheckState = CheckState.Unchecked
                Exit Sub
            End If
            ' Reloads the target channel, which now holds the copied fields, into the config form.
            blnGetDataConfig = frmXM210ETHAlarmeConfig.FunBlnGetBDDadosCanal(trwXM210ETHConfig.SelectedNode.Index + 1)
            If blnGetDataConfig = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & CInt(fintCanalCopiadoXM210ETH), _
                 MsgBoxStyle.Critical)
            End If

            ' Retitles the config form with gstrEquip and the 1-based channel; a selected Index 5
            ' shows "Canal 6".
            Dim sintIndexCanal As Int16 = trwXM210ETHConfig.SelectedNode.Index
            sintIndexCanal = sintIndexCanal + 1
            frmXM210ETHAlarmeConfig.Text = gstrEquip & ": " & "Canal " & CInt(sintIndexCanal)
            MnuColar.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Records the selected channel, as Index plus one, as the paste source and enables Colar.
    ''' Nothing is read from the database at copy time; the paste functions read the source rows
    ''' when they run, so whatever that channel holds at paste time is what gets pasted.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click

        Dim intIndexEquipP255 As Integer
        Dim strNameEquipP256 As String
        Dim intCanal As Integer


        intCanal = trwXM210ETHConfig.SelectedNode.Index

        intIndexEquipP255 = 0
        strNameEquipP256 = ""

        Call Sub_GetIDandNomeEqui(intIndexEquipP255, strNameEquipP256)

        intCanal = intCanal + 1

        If intCanal = 0 Then

            MnuColar.Enabled = False

        Else
            MnuColar.Enabled = True
            MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & intCanal
            ' Stored as a number; selecting Index 1 stores 2, and the next right-click uses it to
            ' fill the paste item texts.
            fintCanalCopiadoXM210ETH = intCanal
        End If

    End Sub

    ''' <summary>
    ''' Same flow as MnuColar_Click, but pastes the source channel to all channels. Afterwards the
    ''' form is reloaded with the selected channel.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click
        Dim blnColarCanal As Boolean
        Dim sintIndexCanal As Int16

        ' Same CheckState gate as Colar: the handler acts only when the item is Checked and leaves
        ' it Unchecked afterwards.
        If MnuColarTodos.CheckState = CheckState.Checked Then

            blnColarCanal = FunBlnColarTodosCanais()

            If blnColarCanal = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            End If

            ' Only the selected channel is reloaded into the config form; the other channels
            ' change in the database alone.
            blnColarCanal = frmXM210ETHAlarmeConfig.FunBlnGetBDDadosCanal(trwXM210ETHConfig.SelectedNode.Index + 1)
            If blnColarCanal = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & CInt(fintCanalCopiadoXM210ETH), _
                 MsgBoxStyle.Critical)
            End If

            sintIndexCanal = trwXM210ETHConfig.SelectedNode.Index
            sintIndexCanal = sintIndexCanal + 1
            With frmXM210ETHAlarmeConfig
                .Text = gstrEquip & ": " & "Canal " & CInt(sintIndexCanal)
            End With
            MnuColarTodos.CheckState = CheckState.Unchecked

        End If
    End Sub


    ''' <summary>
    ''' Copies the source channel's sensor fields (TipoSensor, Offset, PDecimal, Ind_Min, Ind_Max,
    ''' FreqMaxUnEng) and both of its alarms onto other channels. Returns True when it reaches the
    ''' end and False when the user declines the frequency prompt. A NULL column or a missing source
    ''' row leaves the value at 0, so a missing row pastes zeros.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean

        Dim blnReturn As Boolean = False
        Dim intI As Int32
        Dim intIndexEquip As Integer = 0
        Dim strNameEquip As String = ""

        ' Sub_GetIDandNomeEqui fills the device index and name by reference; the name prefixes the
        ' table names, so a device named X uses X_Config and X_Alarm.
        Call Sub_GetIDandNomeEqui(intIndexEquip, strNameEquip)

        Dim intTipoSensor As Int32 = 0
        Dim singOffset As Single = 0.0F
        Dim intIndPDecimal As Int32 = 0
        Dim singIndMin As Single = 0.0F
        Dim singIndMax As Single = 0.0F
        Dim singFreqMaxUnEng As Single = 0.0F
        ' Arrays declared with (2) span 0 to 2; only positions 1 and 2 are used, one per alarm
        ' number.
        Dim aintCondicao(2) As Integer
        Dim asingHisterese(2) As Single
        Dim asinTempo(2) As Single
        Dim asingSetPoint(2) As Single
        Dim rstRecordsetBDCanalCopiado As Recordset
        Dim rstRecordsetBD As Recordset
        Dim intTotalEntrada As Integer
        Dim strQuery As String


        ' Reads the source channel's config row, selected by IndexCanal.
        strQuery = "SELECT * FROM " & strNameEquip & "_Config " & "WHERE " & _
           "IndexCanal = " & CInt(fintCanalCopiadoXM210ETH) & " ;"

        rstRecordsetBDCanalCopiado = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstRecordsetBDCanalCopiado.EOF Then

            If rstRecordsetBDCanalCopiado.Fields("TipoSensor").Value IsNot DBNull.Value Then intTipoSensor = CInt(rstRecordsetBDCanalCopiado.Fields("TipoSensor").Value)
            If rstRecordsetBDCanalCopiado.Fields("Offset").Value IsNot DBNull.Value Then singOffset = CSng(rstRecordsetBDCanalCopiado.Fields("Offset").Value)
            If rstRecordsetBDCanalCopiado.Fields("PDecimal").Value IsNot DBNull.Value Then intIndPDecimal = CInt(rstRecordsetBDCanalCopiado.Fields("PDecimal").Value)
            If rstRecordsetBDCanalCopiado.Fields("Ind_Min").Value IsNot DBNull.Value Then singIndMin = CSng(rstRecordsetBDCanalCopiado.Fields("Ind_Min").Value)
            If rstRecordsetBDCanalCopiado.Fields("Ind_Max").Value IsNot DBNull.Value Then singIndMax = CSng(rstRecordsetBDCanalCopiado.Fields("Ind_Max").Value)
            If rstRecordsetBDCanalCopiado.Fields("FreqMaxUnEng").Value IsNot DBNull.Value Then singFreqMaxUnEng = CSng(rstRecordsetBDCanalCopiado.Fields("FreqMaxUnEng").Value)

        End If

        rstRecordsetBDCanalCopiado.Close()
        ' Type 16 is the type the message calls frequency, which it states is defined only for
        ' channels 1 to 4. Yes narrows the target to IndexCanal 1 to 4. No jumps to GoOut with
        ' blnReturn still False, so the caller also shows its failure message.
        If intTipoSensor = 16 Then
            If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os " & _
                       "canais 1 a 4. Clicando em 'Sim' os tipo de entrada Freqüência sera colado para os canais " & _
                       "1 a 4. Clicando em 'Não' será abortada a operação.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                strQuery = "SELECT * FROM " & strNameEquip & "_Config " & "WHERE " & _
                    "IndexCanal >= 1 AND IndexCanal <= 4 ;"
            Else
                GoTo GoOut
            End If
        Else
            ' Any other type is written to every row of the config table, the source row included.
            strQuery = "SELECT * FROM " & strNameEquip & "_Config ;"
        End If
        rstRecordsetBD = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)
        If Not rstRecordsetBD.EOF Then
            ' Each row goes through Edit, the field writes and Update; Update with dbUpdateRegular
            ' commits the row before MoveNext advances.
            While Not rstRecordsetBD.EOF
                rstRecordsetBD.Edit()
                rstRecordsetBD.Fields("TipoSensor").Value = intTipoSensor
                rstRecordsetBD.Fields("Offset").Value = singOffset
                rstRecordsetBD.Fields("PDecimal").Value = intIndPDecimal
                rstRecordsetBD.Fields("Ind_Min").Value = singIndMin
                rstRecordsetBD.Fields("Ind_Max").Value = singIndMax
                rstRecordsetBD.Fields("FreqMaxUnEng").Value = singFreqMaxUnEng
                rstRecordsetBD.Update(UpdateTypeEnum.dbUpdateRegular, False)
                rstRecordsetBD.MoveNext()
            End While
        End If
        rstRecordsetBD.Close()

        ' Collects both alarms of the source channel, matching on IndexCanal and on Alarme 1 or 2.
        For intI = 1 To 2

            strQuery = "SELECT * FROM " & strNameEquip & "_Alarm " & "WHERE " & _
               "IndexCanal = " & CInt(fintCanalCopiadoXM210ETH) & " and Alarme = " & intI & ";"

            rstRecordsetBDCanalCopiado = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

            If Not rstRecordsetBDCanalCopiado.EOF Then

                If rstRecordsetBDCanalCopiado.Fields("Histerese").Value IsNot DBNull.Value Then asingHisterese(intI) = CSng(rstRecordsetBDCanalCopiado.Fields("Histerese").Value)
                If rstRecordsetBDCanalCopiado.Fields("Cond_Alarme").Value IsNot DBNull.Value Then aintCondicao(intI) = CInt(rstRecordsetBDCanalCopiado.Fields("Cond_Alarme").Value)
                If rstRecordsetBDCanalCopiado.Fields("Espera").Value IsNot DBNull.Value Then asinTempo(intI) = CSng(rstRecordsetBDCanalCopiado.Fields("Espera").Value)
                If rstRecordsetBDCanalCopiado.Fields("SetPoint").Value IsNot DBNull.Value Then asingSetPoint(intI) = CSng(rstRecordsetBDCanalCopiado.Fields("SetPoint").Value)

            End If

            rstRecordsetBDCanalCopiado.Close()

        Next

        ' The range of alarm targets comes from MCO_FunInt_GetTotalInput for this device, not from
        ' the config rows updated above, and it is not narrowed to channels 1 to 4 in the
        ' frequency case.
        intTotalEntrada = MCO_FunInt_GetTotalInput(intIndexEquip)

        ' One query runs per channel and alarm; with 8 inputs this opens 16 recordsets, each
        ' closed before the next. A channel and alarm pair with no row is skipped.
        For intI = 1 To intTotalEntrada

            For intJ As Integer = 1 To 2

                strQuery = "SELECT * FROM " & strNameEquip & "_Alarm " & "WHERE " & _
                   "IndexCanal = " & CInt(intI) & " and Alarme = " & intJ & ";"

                rstRecordsetBD = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

                If Not rstRecordsetBD.EOF Then
                    rstRecordsetBD.Edit()
                    rstRecordsetBD.Fields("Histerese").Value = asingHisterese(intJ)
                    rstRecordsetBD.Fields("Cond_Alarme").Value = aintCondicao(intJ)
                    rstRecordsetBD.Fields("Espera").Value = asinTempo(intJ)
                    rstRecordsetBD.Fields("SetPoint").Value = asingSetPoint(intJ)
                    rstRecordsetBD.Update(UpdateTypeEnum.dbUpdateRegular, False)

                End If

                rstRecordsetBD.Close()


            Next
        Next
        ' Only the full path sets True; GoOut is reached with False only from the declined prompt.
        blnReturn = True
GoOut:
        Return blnReturn

    End Function

    ''' <summary>
    ''' Copies the source channel's sensor and alarm fields onto the selected channel only, which is
    ''' the selected node's Index plus one. Returns False only when a frequency type would be pasted
    ''' above channel 4.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean

        Dim blnReturn As Boolean = False
        Dim intI As Int32
        Dim sintIndexCanal As Int16
        Dim intIndexEquip As Integer
        sintIndexCanal = trwXM210ETHConfig.SelectedNode.Index
        sintIndexCanal = sintIndexCanal + 1

        intIndexEquip = 0
        Dim strNameEquip As String = ""

        Call Sub_GetIDandNomeEqui(intIndexEquip, strNameEquip)

        Dim intTipoSensor As Int32 = 0
        Dim singOffset As Single = 0.0F
        Dim intIndPDecimal As Int32 = 0
        Dim singIndMin As Single = 0.0F
        Dim singIndMax As Single = 0.0F
        Dim singFreqMaxUnEng As Single = 0.0F
        Dim aintCondicao(2) As Integer
        Dim asingHisterese(2) As Single
        Dim asinTempo(2) As Single
        Dim asingSetPoint(2) As Single
        Dim rstRecordsetBD As Recordset
        Dim rstRecordsetBDCanalCopiado As Recordset
        Dim intTotalEntrada As Integer
        Dim strQuery As String


        strQuery = "SELECT * FROM " & strNameEquip & "_Config " & "WHERE " & _
           "IndexCanal = " & CInt(fintCanalCopiadoXM210ETH) & " ;"

        rstRecordsetBDCanalCopiado = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstRecordsetBDCanalCopiado.EOF Then

            If rstRecordsetBDCanalCopiado.Fields("TipoSensor").Value IsNot DBNull.Value Then intTipoSensor = CInt(rstRecordsetBDCanalCopiado.Fields("TipoSensor").Value)
            If rstRecordsetBDCanalCopiado.Fields("Offset").Value IsNot DBNull.Value Then singOffset = CSng(rstRecordsetBDCanalCopiado.Fields("Offset").Value)
            If rstRecordsetBDCanalCopiado.Fields("PDecimal").Value IsNot DBNull.Value Then intIndPDecimal = CInt(rstRecordsetBDCanalCopiado.Fields("PDecimal").Value)
            If rstRecordsetBDCanalCopiado.Fields("Ind_Min").Value IsNot DBNull.Value Then singIndMin = CSng(rstRecordsetBDCanalCopiado.Fields("Ind_Min").Value)
            If rstRecordsetBDCanalCopiado.Fields("Ind_Max").Value IsNot DBNull.Value Then singIndMax = CSng(rstRecordsetBDCanalCopiado.Fields("Ind_Max").Value)
            If rstRecordsetBDCanalCopiado.Fields("FreqMaxUnEng").Value IsNot DBNull.Value Then singFreqMaxUnEng = CSng(rstRecordsetBDCanalCopiado.Fields("FreqMaxUnEng").Value)

        End If

        rstRecordsetBDCanalCopiado.Close()
        ' Type 16, frequency according to the message, may go only to channels 1 to 4. Copying
        ' channel 2 of type 16 onto channel 6 aborts, while pasting it onto channel 3 proceeds. An
        ' Information box has only an OK button, so its result is OK and the jump to GoOut always
        ' happens.
        If intTipoSensor = 16 Then
            If sintIndexCanal > 4 Then
                If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os " & _
                           "canais 1 a 4. Desta forma não é possível colar para o canal " & CInt(sintIndexCanal) & _
                             " .Esta operação será abortada.", _
                          MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    GoTo GoOut
                End If
            End If
        Else
            strQuery = "SELECT * FROM " & strNameEquip & "_Config ;"
        End If

        ' Targets only the selected channel's config row, whatever the type.
        strQuery = "SELECT * FROM " & strNameEquip & "_Config " & "WHERE " & _
            "IndexCanal = " & CInt(sintIndexCanal) & ";"

        rstRecordsetBD = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstRecordsetBD.EOF Then

            rstRecordsetBD.Edit()

            rstRecordsetBD.Fields("TipoSensor").Value = intTipoSensor
            rstRecordsetBD.Fields("Offset").Value = singOffset
            rstRecordsetBD.Fields("PDecimal").Value = intIndPDecimal
            rstRecordsetBD.Fields("Ind_Min").Value = singIndMin
            rstRecordsetBD.Fields("Ind_Max").Value = singIndMax
            rstRecordsetBD.Fields("FreqMaxUnEng").Value = singFreqMaxUnEng
            rstRecordsetBD.Update(UpdateTypeEnum.dbUpdateRegular, False)
            rstRecordsetBD.MoveNext()
        End If
        rstRecordsetBD.Close()

        ' Reads alarms 1 and 2 of the source channel into slots 1 and 2 of the arrays.
        For intI = 1 To 2

            strQuery = "SELECT * FROM " & strNameEquip & "_Alarm " & "WHERE " & _
               "IndexCanal = " & CInt(fintCanalCopiadoXM210ETH) & " and Alarme = " & intI & ";"

            rstRecordsetBDCanalCopiado = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

            If Not rstRecordsetBDCanalCopiado.EOF Then

                If rstRecordsetBDCanalCopiado.Fields("Histerese").Value IsNot DBNull.Value Then asingHisterese(intI) = CSng(rstRecordsetBDCanalCopiado.Fields("Histerese").Value)
                If rstRecordsetBDCanalCopiado.Fields("Cond_Alarme").Value IsNot DBNull.Value Then aintCondicao(intI) = CInt(rstRecordsetBDCanalCopiado.Fields("Cond_Alarme").Value)
                If rstRecordsetBDCanalCopiado.Fields("Espera").Value IsNot DBNull.Value Then asinTempo(intI) = CSng(rstRecordsetBDCanalCopiado.Fields("Espera").Value)
                If rstRecordsetBDCanalCopiado.Fields("SetPoint").Value IsNot DBNull.Value Then asingSetPoint(intI) = CSng(rstRecordsetBDCanalCopiado.Fields("SetPoint").Value)

            End If

            rstRecordsetBDCanalCopiado.Close()

        Next

        intTotalEntrada = MCO_FunInt_GetTotalInput(intIndexEquip)

        ' Writes both alarms to the target channel; a missing alarm row for that channel is
        ' skipped without an error.
        For intJ As Integer = 1 To 2

            strQuery = "SELECT * FROM " & strNameEquip & "_Alarm " & "WHERE " & _
               "IndexCanal = " & CInt(sintIndexCanal) & " and Alarme = " & intJ & ";"

            rstRecordsetBD = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

            If Not rstRecordsetBD.EOF Then
                rstRecordsetBD.Edit()
                rstRecordsetBD.Fields("Histerese").Value = asingHisterese(intJ)
                rstRecordsetBD.Fields("Cond_Alarme").Value = aintCondicao(intJ)
                rstRecordsetBD.Fields("Espera").Value = asinTempo(intJ)
                rstRecordsetBD.Fields("SetPoint").Value = asingSetPoint(intJ)
                rstRecordsetBD.Update(UpdateTypeEnum.dbUpdateRegular, False)

            End If

            rstRecordsetBD.Close()
        Next
        blnReturn = True
GoOut:

        Return blnReturn
    End Function

    Private Sub MnuXM210ETH_CopyPaste_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuXM210ETH_CopyPaste.Opening

    End Sub


    ''' <summary>
    ''' Adds a new screen under the nAnima node. The new index is the current child count, so
    ''' screens stay numbered 0 to n-1 across the tree, gstrucPropTela and TelasDef. With three
    ''' screens, the new one gets index 3 and the node name Tela_3, and its display name is the
    ''' first free "Tela n" starting from n = 3.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim trwNode As TreeNode
        Dim trwNodeParent As TreeNode
        Dim intTelaProp As Int32
        Dim strNomeTela As String
        If trwXM210ETHConfig.SelectedNode.Name.StartsWith("nAnima") Then
            trwNode = trwXM210ETHConfig.SelectedNode
            trwNodeParent = trwNode.Parent
            intTelaProp = trwNode.Nodes.Count
            strNomeTela = GiveNameTela(intTelaProp)
            trwNode.Nodes.Add(strNomeTela)
            With trwNode.Nodes(intTelaProp)
                .Name = "Tela_" & CStr(intTelaProp)
            End With
            trwNode.ExpandAll()
            ' ReDim Preserve grows the array to upper bound intTelaProp while keeping the existing
            ' entries, so the slot for the new screen exists before it is filled.
            ReDim Preserve gstrucPropTela(intTelaProp)
            gstrucPropTela(intTelaProp).sstrNomeTela = strNomeTela
            ' ginSelectScreeen and frmScreenPropriedade.fintIndex carry the new screen's index
            ' into the modal properties dialog opened below.
            ginSelectScreeen = intTelaProp
            frmScreenPropriedade.txtName.Text = strNomeTela
            frmScreenPropriedade.fintIndex = intTelaProp
            frmScreenPropriedade.ShowDialog()
            ' The screen form is created after the dialog closes and takes its caption from
            ' sstrNomeTela as it stands at that point.
            gstrucPropTela(intTelaProp).frmTela = New frmScreen
            gstrucPropTela(intTelaProp).frmTela.Name = "Tela_" & CStr(intTelaProp)
            gstrucPropTela(intTelaProp).frmTela.Text = gstrucPropTela(intTelaProp).sstrNomeTela
            gstrucPropTela(intTelaProp).frmTela.Show()

            ' Text values pass through FunStrTextoSql so that embedded quotes do not end the SQL
            ' string literal.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) " & _
                                            "VALUES ('" & CStr(intTelaProp) & "','" & _
                                                          FunStrTextoSql(gstrucPropTela(intTelaProp).sstrNomeTela) & "','" & _
                                                          FunStrTextoSql(gstrucPropTela(intTelaProp).sstrDescTela) & "' );")
            ' The main form is told of a change only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote for use inside a quoted SQL literal; A'B becomes A''B.
    ''' </summary>
    Private Function FunStrTextoSql(ByVal pstrTexto As String) As String
        Return Replace(pstrTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Returns the first name "Tela i" that has no TelasDef row, trying i from pintTelaProp up to
    ''' 200 with one query per try. If every name in that range is taken, the function name is never
    ''' assigned and it returns Nothing. Starting from 2, with "Tela 2" taken and "Tela 3" free, it
    ''' returns "Tela 3".
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Int32) As String
        Dim rstRecordsetAnimaDB As Recordset
        Dim strNomeAnima As String
        Dim strQuery As String
        For i As Integer = pintTelaProp To 200
            strNomeAnima = "Tela " & CStr(i)
            strQuery = "SELECT * FROM TelasDef WHERE Nome = '" & strNomeAnima & "' ; "
            rstRecordsetAnimaDB = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

            If rstRecordsetAnimaDB.EOF Then
                GiveNameTela = strNomeAnima
                rstRecordsetAnimaDB.Close()
                Exit For
            End If
            rstRecordsetAnimaDB.Close()
        Next i
    End Function

    ''' <summary>
    ''' Edits the selected screen. It reopens the properties dialog for the screen's index,
    ''' recreates the screen form if no open form has its name, then writes the name and description
    ''' back to the TelasDef row with the same Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim trwNode As TreeNode
        Dim trwNodeParent As TreeNode
        Dim intTelaProp As Int32
        If trwXM210ETHConfig.SelectedNode.Name.StartsWith("Tela") Then
            trwNode = trwXM210ETHConfig.SelectedNode
            trwNodeParent = trwNode.Parent
            intTelaProp = trwNode.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(intTelaProp).sstrNomeTela
            frmScreenPropriedade.fintIndex = intTelaProp
            frmScreenPropriedade.ShowDialog()
            ginSelectScreeen = intTelaProp
            ' The open-form check is by name, so a closed screen gets a fresh frmScreen and an
            ' open one is focused.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(intTelaProp).frmTela.Name) Then
                gstrucPropTela(intTelaProp).frmTela = New frmScreen
                gstrucPropTela(intTelaProp).frmTela.Show()
            Else
                gstrucPropTela(intTelaProp).frmTela.Focus()
            End If
            gstrucPropTela(intTelaProp).frmTela.Text = gstrucPropTela(intTelaProp).sstrNomeTela
            gstrucPropTela(intTelaProp).frmTela.Name = "Tela_" & CStr(intTelaProp)
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & CStr(intTelaProp) & "', Nome = '" & _
                                                         FunStrTextoSql(gstrucPropTela(intTelaProp).sstrNomeTela) & "' , " & _
                                                         "Comentario = '" & _
                                                         FunStrTextoSql(gstrucPropTela(intTelaProp).sstrDescTela) & "' " & _
                                                         " WHERE Indice = " & CStr(intTelaProp) & "; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected screen and closes the gap it leaves. Higher array entries and database
    ''' indices move down by one, so node Index, array index and Indice stay equal. Deleting screen
    ''' 1 of four moves the old screens 2 and 3 to positions 1 and 2.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim trwNode As TreeNode
        Dim objTempColl
        Dim sintIndexTempColl As Int16
        Dim sintI As Int16
        Dim intIndexTela As Int32
        If trwXM210ETHConfig.SelectedNode.Name.StartsWith("Tela") Then
            trwNode = trwXM210ETHConfig.SelectedNode
            intIndexTela = trwNode.Index
            trwNode.Remove()
            gstrucPropTela(intIndexTela).frmTela.Close()
            ' Arrays are reference types, so objTempColl refers to the same array; walking upward
            ' reads each element i+1 before it is overwritten.
            objTempColl = gstrucPropTela
            For sintI = 0 To gstrucPropTela.Length - 1
                If (sintI >= intIndexTela) Then
                    If Not (sintI = (gstrucPropTela.Length - 1)) Then
                        gstrucPropTela(sintI) = objTempColl(sintI + 1)
                    End If
                End If
            Next
            objTempColl = gstrucPropTela
            ' The new upper bound is the old length minus 2, which leaves one element fewer; the
            ' last element, already copied down, is dropped.
            sintIndexTempColl = objTempColl.Length() - 2
            gstrucPropTela = Nothing
            ReDim gstrucPropTela(sintIndexTempColl)
            For sintI = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(sintI) = objTempColl(sintI)
                ' Visible screen forms are renamed to their new index so lookups by the Tela_n
                ' name keep matching. The tree nodes keep their old names, since the handlers test
                ' only the Tela prefix and use Index.
                If gstrucPropTela(sintI).frmTela.Visible Then
                    gstrucPropTela(sintI).frmTela.Name = "Tela_" & CStr(sintI)
                End If
            Next
            objTempColl = Nothing
            ' Removes the screen's row and its controls in TelaControleDef before renumbering, so
            ' the shifted rows do not collide with the deleted index.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & _
                            CStr(intIndexTela) & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & CStr(intIndexTela) & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & _
                                                         CStr(intIndexTela) & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & _
                                                         CStr(intIndexTela) & " ; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in the array, in the node text and in TelasDef, then
    ''' calls Sub_RunAnimation(True). Run = -1 is the Access value for True.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim trwNode As TreeNode
        Dim intTelaProp As Int32
        trwNode = trwXM210ETHConfig.SelectedNode
        intTelaProp = trwNode.Index
        gstrucPropTela(intTelaProp).run = True
        ' The suffix is appended to the current text; mnuParar_Click restores the stored name.
        trwNode.Text = trwNode.Text & " [Running]"
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & CStr(intTelaProp) & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Reverses MnuRun_Click: clears the run flag, restores the node text from sstrNomeTela, writes
    ''' Run = 0 and calls Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim trwNode As TreeNode
        Dim intTelaProp As Int32
        trwNode = trwXM210ETHConfig.SelectedNode
        intTelaProp = trwNode.Index
        gstrucPropTela(intTelaProp).run = False
        trwNode.Text = gstrucPropTela(intTelaProp).sstrNomeTela
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & CStr(intTelaProp) & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(False)

    End Sub

#End Region

End Class
