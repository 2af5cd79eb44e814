''' <summary>
''' Tree-based explorer window for KM710 configuration that opens or focuses related child forms
''' when nodes are selected or clicked, and manages a list of animation screens. Each screen's
''' position under the nAnimation node is also its index in the shared gstrucPropTela array and its
''' Indice in the TelasDef table. Load fills the tree and the array from the table, and the
''' context-menu handlers keep all three in step. BeforeSelect saves open configuration data,
''' AfterSelect dispatches on the node name, and NodeMouseClick repeats that dispatch when the
''' selected node is clicked again and builds the right-click menu.
''' </summary>
Public Class frmKM710_Explorer

    Private Sub NTabStrip1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BindingSource1_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Restores the configuration menu and toolbar with the same call made on load, but with its
    ''' boolean arguments swapped.
    ''' </summary>
    Private Sub frmKM710_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    Private Sub frmKM710_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim nodo_AnimationTmp As TreeNode
        Dim logico As Boolean
        Dim Num_Nodos As Integer

        With Me.trwKM710Config

            .ExpandAll() ' Expand all TreeView Nodes
            Num_Nodos = .Nodes(0).GetNodeCount(True)
            ' Selects the first child of the first root node, so the tree must hold at least one
            ' root with one child or this line throws.
            .SelectedNode = .Nodes(0).Nodes(0)

        End With


        ' Each child form is shown if it is not yet open and focused otherwise; the same pair of
        ' forms is opened whenever a configuration node is chosen.
        If Not (MGE_CheckIsFormOpened("frmKM710_Config")) Then
            frmKM710_Config.Show()

        Else
            frmKM710_Config.Focus()
        End If

        If Not (MGE_CheckIsFormOpened("frmKM710_ConfigR")) Then
            frmKM710_ConfigR.Show()
        Else
            frmKM710_ConfigR.Focus()
        End If

        ' Any nonzero online status sets the KM710 monitor-all bit; otherwise that bit is cleared
        ' with And Not, which leaves every other bit unchanged.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitAllKM710
        Else
            gintOnLineStatus = gintOnLineStatus And Not gcstOLMonitAllKM710
        End If

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' Find searches the whole tree for nodes named nAnimation and takes the first match; the
        ' screen nodes are added beneath it.
        nodo_AnimationTmp = Me.trwKM710Config.Nodes.Find("nAnimation", True)(0)

        If Not IsNothing(nodo_AnimationTmp) Then
            Dim sSql As String
            Dim rs As DAO.Recordset
            sSql = "SELECT * FROM TelasDef Order by Indice ASC ;"
            rs = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then
                Dim Nometela As String
                Dim Indice As Integer


                ' Each TelasDef row becomes a child node. Item(Indice) names the node just added,
                ' which relies on the rows, read in ascending Indice, holding 0, 1, 2 and so on
                ' without gaps: with rows 0 and 1, the first Add lands at position 0 and is named
                ' Tela_0, the second at position 1 and is named Tela_1.
                While Not rs.EOF
                    Nometela = rs.Fields("Nome").Value
                    Indice = rs.Fields("Indice").Value
                    nodo_AnimationTmp.Nodes.Add(Nometela)
                    nodo_AnimationTmp.Nodes.Item(Indice).Name = "Tela_" & Indice
                    rs.MoveNext()
                End While

            End If
            rs.Close()

            nodo_AnimationTmp.ExpandAll()

        End If

        ' Builds gstrucPropTela from the same table, so its positions line up with the nodes just
        ' created.
        Call Sub_AtualizaArray()


    End Sub
    ''' <summary>
    ''' Rebuilds the shared screen array from TelasDef. The array is cleared first and then grown
    ''' with ReDim Preserve up to each row's Indice, so its final length is the last Indice plus
    ''' one; rows 0, 1 and 2 give lengths 1, 2 and 3 in turn. Each entry points frmTela at the
    ''' frmScreen default instance and copies the name, comment and run flag.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        gstrucPropTela = Nothing

        Dim sSql As String
        Dim rs As DAO.Recordset
        sSql = "SELECT * FROM TelasDef Order by Indice ASC ;"
        rs = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            Dim Nometela As String
            Dim Indice As Integer
            Dim desc As String
            Dim run As Boolean

            While Not rs.EOF
                Nometela = rs.Fields("Nome").Value
                Indice = rs.Fields("Indice").Value
                desc = rs.Fields("Comentario").Value
                run = rs.Fields("Run").Value

                ReDim Preserve gstrucPropTela(Indice)
                gstrucPropTela(Indice).frmTela = frmScreen

                gstrucPropTela(Indice).sstrNomeTela = Nometela
                gstrucPropTela(Indice).sstrDescTela = desc
                gstrucPropTela(Indice).run = run

                rs.MoveNext()

            End While

        End If
        rs.Close()

    End Sub
    ''' <summary>
    ''' Makes this form an MDI child of frmMain and shows frmMain, so the main window is displayed
    ''' whenever this form is constructed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Dispatches on the newly selected node's name, and root nodes, which have no parent, are
    ''' ignored. Config nodes open both config forms and then ask frmKM710_ConfigR to refresh its
    ''' controls. For other entries whose form is closed, a set online state bit only raises a
    ''' global flag instead of showing the form, and when offline the form is shown directly. An
    ''' already open form is focused.
    ''' </summary>
    Private Sub trwKM710Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwKM710Config.AfterSelect

        Dim nodoSelected As TreeNode
        Dim NodoParent As TreeNode
        Dim logico As Boolean

        NodoParent = e.Node.Parent

        If Not IsNothing(NodoParent) Then

            ' A child of nCConfig and nCConfig itself follow the same path.
            If (NodoParent.Name = "nCConfig") Then

                If Not (MGE_CheckIsFormOpened("frmKM710_Config")) Then
                    frmKM710_Config.Show()
                Else
                    frmKM710_Config.Focus()
                End If

                If Not (MGE_CheckIsFormOpened("frmKM710_ConfigR")) Then
                    frmKM710_ConfigR.Show()
                Else
                    frmKM710_ConfigR.Focus()
                End If

                ' The refresh runs only after both forms are open or focused; a False result is
                ' reported and the handler stops.
                logico = frmKM710_ConfigR.FunBlnUpdateControlsKM710()

                If (logico = False) Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", vbCritical)
                    Exit Sub
                End If


            ElseIf (e.Node.Name = "nCConfig") Then

                If Not (MGE_CheckIsFormOpened("frmKM710_Config")) Then
                    frmKM710_Config.Show()
                Else
                    frmKM710_Config.Focus()
                End If

                If Not (MGE_CheckIsFormOpened("frmKM710_ConfigR")) Then
                    frmKM710_ConfigR.Show()
                Else
                    frmKM710_ConfigR.Focus()
                End If


                logico = frmKM710_ConfigR.FunBlnUpdateControlsKM710()

                If (logico = False) Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", vbCritical)
                    Exit Sub
                End If

            ElseIf (e.Node.Name = "nVizualizarStatus") Then

                If Not (MGE_CheckIsFormOpened("frmKM710_MonitoraStatus")) Then
                    ' And with gcstOnlineState is nonzero only when that bit is set in the status.
                    If (gintOnLineStatus And gcstOnlineState) Then

                        gblnShowfrmMonitoraAlarmeKM710 = True

                    Else

                        frmKM710_MonitoraStatus.Show()

                    End If
                Else
                    frmKM710_MonitoraStatus.Focus()
                End If


            ElseIf (e.Node.Name = "nMonitoringModbus") Then
                If Not (MGE_CheckIsFormOpened("frmmonitoracao")) Then
                    If (gintOnLineStatus And gcstOnlineState) Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If


            ElseIf (e.Node.Name = "nKMVirtual") Then

                If Not (MGE_CheckIsFormOpened("frmKM710_Config")) Then
                    If (gintOnLineStatus And gcstOnlineState) Then

                        gblnShowfrmKMVirtual = True

                    Else

                        frmKM710_Config.Show()

                    End If
                Else
                    frmKM710_Config.Focus()
                End If

            ElseIf (e.Node.Name = "nGrafico") Then

                If Not (MGE_CheckIsFormOpened("frmKM710_Chart")) Then
                    If (gintOnLineStatus And gcstOnlineState) Then

                        gblnShowFormGrafico = True

                    Else

                        frmKM710_Chart.Show()

                    End If
                Else

                    frmKM710_Chart.Focus()
                    frmKM710_Chart.Focus()

                End If


            ElseIf (e.Node.Name = "nCommunication") Then
                ' While online, the window is requested through a global flag. While offline, the
                ' modal frmOnline dialog is shown first and the online menu and toolbar entry are
                ' adjusted afterwards. An already open window is kept while online, but when
                ' offline it is closed and replaced by the dialog.
                If Not (MGE_CheckIsFormOpened("frmKM710_Dwl_Up")) Then
                    If (gintOnLineStatus And gcstOnlineState) Then

                        gblnShowfrmKM710_Dwl_Up = True

                    Else

                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                    End If
                Else

                    If (gintOnLineStatus And gcstOnlineState) Then

                        frmKM710_Dwl_Up.Focus()

                    Else

                        frmKM710_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                    End If


                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs before the selection moves away from the current node: if frmKM710_ConfigR is open, its
    ''' data is saved to the database. A failed save only shows a message, because e.Cancel is left
    ''' unchanged and the new node is still selected. Nothing happens while no node is selected.
    ''' </summary>
    Private Sub trwKM710Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwKM710Config.BeforeSelect

        Dim nodoSelected As TreeNode
        Dim logico As Boolean

        nodoSelected = Me.trwKM710Config.SelectedNode

        If IsNothing(nodoSelected) Then
            Exit Sub
        End If

        If (MGE_CheckIsFormOpened("frmKM710_ConfigR")) Then

            logico = frmKM710_ConfigR.FunBlnSalvarConfigDB_KM710()

            If (logico = False) Then
                MsgBox("Não foi possível salvar os dados da configuração.", vbCritical)
                Exit Sub
            End If
        End If


    End Sub


    Private Sub trwKM710Config_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trwKM710Config.Click

        If (e.Button = Windows.Forms.MouseButtons.Right) Then

        End If

    End Sub

    ''' <summary>
    ''' A left click acts only when the clicked node has the same Name as the selected node, which
    ''' happens when the already selected node is clicked again; a click on another node is left to
    ''' the selection events. It then repeats the AfterSelect dispatch, without the nKMVirtual
    ''' branch. A right click prepares the context menu for the animation nodes.
    ''' </summary>
    Private Sub trwKM710Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwKM710Config.NodeMouseClick

        Dim nodoSelected As TreeNode
        Dim NodoParent As TreeNode
        Dim SelectNodoClicked As TreeNode
        Dim NodoParentClick As TreeNode
        Dim subindex As Short
        Dim intTela As Integer
        Dim blnFlag As Boolean
        Dim logico As Boolean

        ' SelectedNode is expected to be set here, since Load selects a node before any click can
        ' arrive.
        nodoSelected = Me.trwKM710Config.SelectedNode
        NodoParent = nodoSelected.Parent
        SelectNodoClicked = e.Node
        NodoParentClick = SelectNodoClicked.Parent

        subindex = SelectNodoClicked.Index
        intTela = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then

            If (nodoSelected.Name <> SelectNodoClicked.Name) Then
                'Controle para selecionar o Path                
                Exit Sub
            End If

            With frmKM710_Config

                If Not IsNothing(NodoParentClick) Then
                    If (NodoParentClick.Name = "nCConfig") Then

                        If Not (MGE_CheckIsFormOpened("frmKM710_Config")) Then
                            frmKM710_Config.Show()
                        Else
                            frmKM710_Config.Focus()
                        End If

                        If Not (MGE_CheckIsFormOpened("frmKM710_ConfigR")) Then
                            frmKM710_ConfigR.Show()
                        Else
                            frmKM710_ConfigR.Focus()
                        End If

                        blnFlag = frmKM710_ConfigR.FunBlnUpdateControlsKM710()

                        If (blnFlag = False) Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", vbCritical)
                            Exit Sub
                        End If


                    ElseIf (SelectNodoClicked.Name = "nCConfig") Then

                        If Not (MGE_CheckIsFormOpened("frmKM710_Config")) Then
                            frmKM710_Config.Show()
                        Else
                            frmKM710_Config.Focus()
                        End If

                        If Not (MGE_CheckIsFormOpened("frmKM710_ConfigR")) Then
                            frmKM710_ConfigR.Show()
                        Else
                            frmKM710_ConfigR.Focus()
                        End If


                        logico = frmKM710_ConfigR.FunBlnUpdateControlsKM710()

                        If (logico = False) Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", vbCritical)
                            Exit Sub
                        End If

                    ElseIf (e.Node.Name = "nVizualizarStatus") Then

                        If Not (MGE_CheckIsFormOpened("frmKM710_MonitoraStatus")) Then
                            If (gintOnLineStatus And gcstOnlineState) Then

                                gblnShowfrmMonitoraAlarmeKM710 = True

                            Else

                                frmKM710_MonitoraStatus.Show()

                            End If
                        Else
                            frmKM710_MonitoraStatus.Focus()
                        End If


                    ElseIf (SelectNodoClicked.Name = "nMonitoringModbus") Then
                        If Not (MGE_CheckIsFormOpened("frmmonitoracao")) Then
                            If (gintOnLineStatus And gcstOnlineState) Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If


                    ElseIf (SelectNodoClicked.Name = "nGrafico") Then


                        If Not (MGE_CheckIsFormOpened("frmKM710_Chart")) Then
                            If (gintOnLineStatus And gcstOnlineState) Then

                                gblnShowFormGrafico = True

                            Else

                                frmKM710_Chart.Show()

                            End If
                        Else

                            frmKM710_Chart.Focus()

                        End If


                    ElseIf (SelectNodoClicked.Name = "nCommunication") Then
                        If Not (MGE_CheckIsFormOpened("frmKM710_Dwl_Up")) Then
                            If (gintOnLineStatus And gcstOnlineState) Then

                                gblnShowfrmKM710_Dwl_Up = True

                            Else

                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                            End If
                        Else

                            If (gintOnLineStatus And gcstOnlineState) Then

                                frmKM710_Dwl_Up.Focus()

                            Else

                                frmKM710_Dwl_Up.Close()
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                            End If

                        End If
                    End If

                End If

            End With

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            'Controle para selecionar o Path

            subindex = SelectNodoClicked.Index
            subindex = subindex + 1

            ' All popup items start unchecked and disabled, so each right click rebuilds their
            ' state from scratch.
            Me.MnuDeletar.Checked = False
            Me.MnuEditar.Checked = False
            Me.MnuNovo.Checked = False
            Me.MnuRun.Checked = False
            Me.mnuParar.Checked = False
            Me.MnuDeletar.Enabled = False
            Me.MnuEditar.Enabled = False
            Me.MnuNovo.Enabled = False
            Me.MnuRun.Enabled = False
            Me.mnuParar.Enabled = False

            ' The nAnimation node makes every item visible but enables only Novo, since new
            ' screens are created under it.
            If (SelectNodoClicked.Name.StartsWith("nAnima")) Then
                Me.trwKM710Config.SelectedNode = SelectNodoClicked

                Call Sub_HabilitaDesabilitaMenuPopUp(True)

                Me.MnuDeletar.Enabled = False
                Me.MnuEditar.Enabled = False
                Me.MnuRun.Enabled = False
                Me.MnuNovo.Enabled = True
                Me.mnuParar.Enabled = False


            ElseIf (SelectNodoClicked.Name.StartsWith("Tela")) Then
                ' Screen nodes allow edit and delete. Run and Stop are offered only while the
                ' online status is nonzero, and then only one of them is enabled, chosen by the
                ' run flag in the gstrucPropTela entry at the node's position. For a running
                ' screen, Parar is enabled and Run is disabled.
                Me.trwKM710Config.SelectedNode = SelectNodoClicked
                Call Sub_HabilitaDesabilitaMenuPopUp(True)

                Me.MnuDeletar.Enabled = True
                Me.MnuEditar.Enabled = True
                Me.MnuNovo.Enabled = False


                If (gintOnLineStatus <> 0) Then 'online
                    If gstrucPropTela(SelectNodoClicked.Index).run = True Then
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

                ' Any other node hides every popup item.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)

            End If

            ' The same menu is attached to the form on every right click; which of its items are
            ' visible and enabled was decided above.
            Me.ContextMenuStrip = Me.MnuKM710_Animation


        End If


    End Sub
    ''' <summary>
    ''' Shows or hides every item of the animation popup menu; the caller sets each item's enabled
    ''' state separately.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)

        Dim intControle As Integer

        intControle = 0

        For intControle = 0 To MnuKM710_Animation.Items.Count - 1

            MnuKM710_Animation.Items(intControle).Visible = pblnControl

        Next intControle

    End Sub

    Private Sub MnuKM710_CopyPaste_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuKM710_Animation.Opening

    End Sub

    ''' <summary>
    ''' Adds a new screen under the selected nAnimation node. Its index is the current child count,
    ''' so with three screens the new one gets index 3, node name Tela_3 and array entry 3. The form
    ''' title and the INSERT read gstrucPropTela after the modal properties dialog closes, so they
    ''' use whatever that entry holds at that point.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        Dim nodeSelected As TreeNode
        Dim nodeSelectedParent As TreeNode
        Dim intTeste As Integer
        Dim TelaProp As String

        If (Me.trwKM710Config.SelectedNode.Name.StartsWith("nAnima") = True) Then

            nodeSelected = Me.trwKM710Config.SelectedNode
            nodeSelectedParent = nodeSelected.Parent

            intTeste = nodeSelected.Nodes.Count

            ' The display name comes from GiveNameTela, which can return a number above the index
            ' when that name is already taken.
            TelaProp = GiveNameTela(intTeste)
            nodeSelected.Nodes.Add(TelaProp)
            nodeSelected.Nodes.Item(intTeste).Name = "Tela_" & intTeste

            nodeSelected.ExpandAll()

            ' Grows the shared array by one entry so it stays aligned with the tree children.
            ReDim Preserve gstrucPropTela(intTeste)

            gstrucPropTela(intTeste).sstrNomeTela = TelaProp

            ' Records the new index in the global selected-screen variable before the dialog
            ' opens.
            ginSelectScreeen = intTeste

            frmScreenPropriedade.txtName.Text = TelaProp
            frmScreenPropriedade.fintIndex = intTeste

            frmScreenPropriedade.ShowDialog()

            gstrucPropTela(intTeste).frmTela = New frmScreen
            gstrucPropTela(intTeste).frmTela.Name = "Tela_" & intTeste
            gstrucPropTela(intTeste).frmTela.Text = gstrucPropTela(intTeste).sstrNomeTela
            gstrucPropTela(intTeste).frmTela.Show()

            ' Single quotes in the name and the comment are doubled so the SQL string literal
            ' stays intact.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & intTeste & _
                                                              "','" & Replace(gstrucPropTela(intTeste).sstrNomeTela, "'", "''") & _
                                                              "','" & Replace(gstrucPropTela(intTeste).sstrDescTela, "'", "''") & "' );")


            ' The main form is told about the change only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Returns the first name of the form Tela N, for N from pintTelaProp up to 200, that no
    ''' TelasDef row uses: starting at 3, if Tela 3 exists and Tela 4 does not, it returns Tela 4.
    ''' If every candidate is taken, or if pintTelaProp is above 200, no assignment runs and the
    ''' function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim intControlGrafico As Integer
        Dim sSql As String
        Dim rs As DAO.Recordset
        Dim Nometela As String

        For intControlGrafico = pintTelaProp To 200

            Nometela = "Tela " & intControlGrafico
            sSql = "SELECT * FROM TelasDef WHERE Nome = '" & Nometela & "' ; "
            rs = gdbTrab.OpenRecordset(sSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' A found row means the name is taken, so the recordset is closed and the next number
            ' is tried.
            If Not rs.EOF Then
            Else
                GiveNameTela = Nometela
                rs.Close()
                Exit For
            End If

            rs.Close()

        Next

    End Function

    ''' <summary>
    ''' Edits the selected screen, whose tree position is both its array index and its Indice in
    ''' TelasDef. After the modal dialog closes, the screen form is recreated if no open form
    ''' carries its Name and focused otherwise. It is then retitled, renamed to Tela_ plus the
    ''' index, and written back with UPDATE.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        Dim nodeSelected As TreeNode
        Dim nodeSelectedParent As TreeNode
        Dim intTeste As Integer
        Dim TelaProp As String

        If (Me.trwKM710Config.SelectedNode.Name.StartsWith("Tela") = True) Then

            nodeSelected = Me.trwKM710Config.SelectedNode
            nodeSelectedParent = nodeSelected.Parent

            intTeste = nodeSelected.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(intTeste).sstrNomeTela
            frmScreenPropriedade.fintIndex = intTeste

            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = intTeste

            ' Whether the form is open is checked by the Name stored in the entry, which this code
            ' sets to Tela_ plus the index.
            If Not (MGE_CheckIsFormOpened(gstrucPropTela(intTeste).frmTela.Name)) Then
                gstrucPropTela(intTeste).frmTela = New frmScreen
                gstrucPropTela(intTeste).frmTela.Show()
            Else
                gstrucPropTela(intTeste).frmTela.Focus()
            End If


            gstrucPropTela(intTeste).frmTela.Text = gstrucPropTela(intTeste).sstrNomeTela
            gstrucPropTela(intTeste).frmTela.Name = "Tela_" & intTeste

            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & intTeste & "', Nome = '" & Replace(gstrucPropTela(intTeste).sstrNomeTela, "'", "''") & _
                                        "' , Comentario = '" & Replace(gstrucPropTela(intTeste).sstrDescTela, "'", "''") & _
                                        "'  WHERE Indice = " & intTeste & "; ")


            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Deletes the selected screen from the tree, the shared array and both tables, and shifts
    ''' every later screen down by one. With four screens and index 1 deleted, entries 2 and 3 move
    ''' to 1 and 2, the array shrinks from four entries to three, and the TelasDef and
    ''' TelaControleDef rows above 1 are renumbered down.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        Dim nodeSelected As TreeNode
        Dim intTelaApagar As Integer
        Dim intFor As Short
        Dim newArray As Object
        Dim shoNewLenght As Short
        Dim shoFor As Short

        If (Me.trwKM710Config.SelectedNode.Name.StartsWith("Tela") = True) Then

            nodeSelected = Me.trwKM710Config.SelectedNode
            intTelaApagar = nodeSelected.Index

            nodeSelected.Remove()
            gstrucPropTela(intTelaApagar).frmTela.Close()

            ' Assigning the array to an Object copies the reference, not the elements, so this
            ' loop shifts within the same array. It still works because each slot intFor+1 is read
            ' before it is overwritten.
            newArray = gstrucPropTela

            For intFor = 0 To gstrucPropTela.Length - 1
                If intFor >= intTelaApagar Then
                    If Not intFor = gstrucPropTela.Length - 1 Then
                        gstrucPropTela(intFor) = newArray(intFor + 1)
                    End If
                End If
            Next

            newArray = gstrucPropTela
            ' The new upper bound is the old length minus 2, which leaves one entry fewer; the
            ' last entry, now a duplicate, is dropped.
            shoNewLenght = newArray.Length - 2
            gstrucPropTela = Nothing

            ReDim gstrucPropTela(shoNewLenght)

            ' Surviving entries are copied back, and visible screen forms are renamed to their new
            ' index.
            For shoFor = 0 To gstrucPropTela.Length - 1

                gstrucPropTela(shoFor) = newArray(shoFor)

                If (gstrucPropTela(shoFor).frmTela.Visible = True) Then
                    gstrucPropTela(shoFor).frmTela.Name = "Tela_" & shoFor
                End If

            Next shoFor

            newArray = Nothing

            ' Rows are deleted before the renumbering; in the other order, the row at
            ' intTelaApagar+1 would first move to the deleted index and then be removed along with
            ' it.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & intTelaApagar & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intTelaApagar & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & intTelaApagar & "; ")

            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & intTelaApagar & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in the array and in TelasDef, where -1 is the database
    ''' True value, then starts the animation through Sub_RunAnimation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim intNodeofTela As TreeNode
        Dim intIndiceTela As Integer

        intNodeofTela = Me.trwKM710Config.SelectedNode
        intIndiceTela = intNodeofTela.Index

        gstrucPropTela(intIndiceTela).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & intIndiceTela & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' Mirror of MnuRun_Click: clears the run flag, stores 0 in TelasDef and stops the animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click

        Dim intNodeofTela As TreeNode
        Dim intIndiceTela As Integer

        intNodeofTela = Me.trwKM710Config.SelectedNode
        intIndiceTela = intNodeofTela.Index

        gstrucPropTela(intIndiceTela).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & intIndiceTela & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)

    End Sub


End Class
