''' <summary>
''' Acts as the MDI tree-view navigator for configuring an I200 device: each tree node opens,
''' focuses or flags one of the configuration, status, monitoring, chart or upload/download windows,
''' and the "nAnimation" branch lists user-defined animation screens. Screen definitions are kept in
''' three places at once (the TelasDef table in gdbTrab, the child nodes under "nAnimation", and the
''' global array gstrucPropTela), and a screen's tree position, array slot and Indice value are all
''' the same number. Load fills the tree and array from TelasDef, and the context-menu handlers add,
''' edit, delete, run or stop a screen by changing all three stores together. BeforeSelect saves the
''' configuration form before the selection moves, and AfterSelect then refreshes it, so a save
''' always comes before the following refresh.
''' </summary>
Public Class frmI200_Explorer
    Private Sub frmI200_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Undoes the menu and toolbar state that Load set, passing the two flags in the opposite
        ' order (True, False instead of False, True).
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    ''' <summary>
    ''' Order matters here: the tree must be expanded and given a selection before the animation
    ''' screens are added, and the global screen array is rebuilt last so that it matches the nodes
    ''' just created.
    ''' </summary>
    Private Sub frmI200_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Automatically expands all existing nodes. 
        trwI200Config.ExpandAll()
        Dim n As TreeNode = trwI200Config.Nodes.Item(0)
        Dim intNodecount As Integer = n.GetNodeCount(True)
        ' Selects the first child of the first root node, which raises BeforeSelect and
        ' AfterSelect before the rest of Load runs.
        trwI200Config.SelectedNode = trwI200Config.Nodes.Item(0).Nodes.Item(0)

        If MGE_CheckIsFormOpened("frmI200_Config") = False Then
            frmI200_Config.Show()
        Else
            frmI200_Config.Focus()
        End If

        ' Disables the Configuration menu and toolbar entries while this explorer is open, and
        ' FormClosed enables them again.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        ' Find searches every level of the tree for the "nAnimation" node, and each screen row
        ' from TelasDef becomes a child of that node.
        Dim objCollection As Object = trwI200Config.Nodes.Find("nAnimation", True)
        Dim Rno As TreeNode = objCollection(0)
        If Not IsNothing(Rno) Then
            Dim StrSql As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(StrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intIndice As Integer
            Dim strNome As String

            If rs.EOF = False Then
                Do While rs.EOF = False
                    strNome = rs.Fields("Nome").Value
                    intIndice = rs.Fields("Indice").Value

                    Rno.Nodes.Add(strNome)
                    ' The node at position Indice gets the name, so the Indice values read in
                    ' ascending order must be 0, 1, 2 and so on with no gaps, matching the order
                    ' the nodes are added.
                    Rno.Nodes.Item(intIndice).Name = "Tela_" & intIndice
                    rs.MoveNext()

                Loop
            End If
            rs.Close()
            Rno.ExpandAll()
        End If

        ' Loads the same TelasDef rows into gstrucPropTela, so array slot i describes the child
        ' node at position i.
        Sub_AtualizaArray()
    End Sub


    Sub New()

        ' Chame InitializeComponent() ao inicializar essa tela
        InitializeComponent()
        ' Makes this form a child window of frmMain, and frmMain is shown so the child has a
        ' visible parent.
        MdiParent = frmMain
        frmMain.Show()


    End Sub


    ''' <summary>
    ''' Reacts to a new selection. For a node under "nCConfig", or that node itself, it opens or
    ''' focuses the configuration form and refreshes its controls. The other named nodes open or
    ''' focus their own windows, or only set a global flag when the device is online.
    ''' </summary>
    Private Sub trwI200Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwI200Config.AfterSelect


        Dim sho_img As Short = e.Node.Index

        Dim n As TreeNode = e.Node.Parent
        Dim blnUpdateSucesso, blnIsCancel As Boolean
        blnUpdateSucesso = False
        blnIsCancel = False

        ' Root nodes have no parent and trigger nothing.
        If IsNothing(n) Then Exit Sub
        If n.Name = "nCConfig" Then
            If MGE_CheckIsFormOpened("frmI200_Config") = False Then
                frmI200_Config.Show()
            Else
                frmI200_Config.Focus()
            End If

            blnUpdateSucesso = frmI200_Config.FunBlnUpdateControlsI200()

            If blnUpdateSucesso = False Then
                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                blnIsCancel = True
            End If

        ElseIf e.Node.Name = "nCConfig" Then
            If MGE_CheckIsFormOpened("frmI200_Config") = False Then
                frmI200_Config.Show()
            Else
                frmI200_Config.Focus()
            End If

            blnUpdateSucesso = frmI200_Config.FunBlnUpdateControlsI200()

            If blnUpdateSucesso = False Then
                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                blnIsCancel = True
            End If

        ElseIf e.Node.Name = "nVizualizarStatus" Then
            If MGE_CheckIsFormOpened("frmI200_MonitoraStatus") = False Then
                ' A bitwise And with the online flag: a nonzero result counts as True, and in that
                ' case only the global request flag is set and no form is shown here.
                If gintOnLineStatus And eintonline.eonline Then
                    gblnShowfrmMonitoraAlarmeI200 = True
                Else
                    frmI200_MonitoraStatus.Show()
                End If

            Else
                frmI200_MonitoraStatus.Focus()
            End If
        ElseIf e.Node.Name = "nMonitoringModbus" Then
            If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                If gintOnLineStatus And eintonline.eonline Then
                    gblnShowFormMonitoracao = True
                Else
                    frmmonitoracao.Show()
                End If
            Else
                frmmonitoracao.Focus()
            End If

        ElseIf e.Node.Name = "nGrafico" Then
            If MGE_CheckIsFormOpened("frmI200_Chart") = False Then
                If gintOnLineStatus And eintonline.eonline Then
                    gblnShowFormGrafico = True
                Else
                    frmI200_Chart.Show()
                End If
            Else
                frmI200_Chart.Focus()
            End If
        ElseIf e.Node.Name = "nCommunication" Then
            If MGE_CheckIsFormOpened("frmI200_Dwl_Up") = False Then
                If gintOnLineStatus And eintonline.eonline Then
                    gblnShowfrmI200_Dwl_Up = True
                Else

                    ' When offline, the upload/download node opens the go-online dialog modally
                    ' and then enables the Go Online menu and toolbar entries.
                    frmOnline.ShowDialog()
                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                End If
            Else
                ' If the form is already open but the device has gone offline, the form is closed
                ' and the go-online dialog is shown again.
                If gintOnLineStatus And eintonline.eonline Then
                    frmI200_Dwl_Up.Focus()
                Else
                    frmI200_Dwl_Up.Close()
                    frmOnline.ShowDialog()
                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                End If
            End If

        End If
        ' Runs only when an upload is in progress and the configuration refresh above failed. The
        ' device's "_Config_Atual" table, which holds the previous configuration, is copied back
        ' over "_Config" and then deleted, and the application returns to offline.
        If gblnUploading And blnIsCancel = True Then
            MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração anterior como referência.", MsgBoxStyle.Information)

            Dim intIdEqui As Integer = 0
            Dim strDevice As String = ""
            ' Fills intIdEqui and strDevice by reference, and strDevice is the prefix of the
            ' device's configuration table names.
            Sub_GetIDandNomeEqui(intIdEqui, strDevice)
            'again exclude from trab existing tables

            Call ModSub_DeletaTabela(gdbTrab, strDevice & "_Config")
            Call ModSub_CopiaTabela(strDevice & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strDevice & "_Config")
            Call ModSub_DeletaTabela(gdbTrab, strDevice & "_Config_Atual")
            ' The status is set to offline before sub_GoOffline and the menu update run, so that
            ' they see the new state.
            gintOnLineStatus = eintonline.eoffline
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)

            frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef. For each row the array grows to Indice + 1 slots with
    ''' its contents kept, so rows with Indice 0, 1, 2 give an array of length 3.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        Dim rs As DAO.Recordset
        Dim StrSql As String
        Dim strName As String
        Dim intIndice As Integer
        Dim strComments As String
        Dim boolRun As Boolean
        ' Clears the array first so that screens left over from an earlier load do not remain.
        Erase gstrucPropTela

        StrSql = "SELECT * FROM TelasDef Order by Indice ASC ;"

        rs = gdbTrab.OpenRecordset(StrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then
            Do While rs.EOF = False
                strName = rs.Fields("Nome").Value
                intIndice = rs.Fields("Indice").Value
                strComments = rs.Fields("Comentario").Value
                boolRun = rs.Fields("Run").Value
                ReDim Preserve gstrucPropTela(intIndice)
                ' Every slot starts with the default frmScreen instance. New and edited screens
                ' replace it with their own frmScreen object.
                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = strName
                gstrucPropTela(intIndice).sstrDescTela = strComments
                gstrucPropTela(intIndice).run = boolRun
                rs.MoveNext()
            Loop

        End If
        rs.Close()
    End Sub
    ''' <summary>
    ''' Runs before the selection changes. If the configuration form is open, its data is saved to
    ''' the database, so edits are kept before AfterSelect refreshes the controls for the next node.
    ''' </summary>
    Private Sub trwI200Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwI200Config.BeforeSelect
        Dim nodCurrent As TreeNode

        nodCurrent = trwI200Config.SelectedNode

        ' On the first selection no node is selected yet, so there is nothing to save.
        If IsNothing(nodCurrent) = True Then
            Exit Sub
        End If

        If MGE_CheckIsFormOpened("frmI200_Config") = True Then
            Dim blnSaveSucesso As Boolean
            blnSaveSucesso = frmI200_Config.FunBlnSalvarConfigDB_I200()
            If blnSaveSucesso = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Left click: acts only when the clicked node has the same name as the selected node, and
    ''' opens the matching window the same way AfterSelect does. Right click: prepares the context
    ''' menu for the kind of node that was clicked.
    ''' </summary>
    Private Sub trwI200Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwI200Config.NodeMouseClick
        Dim sho_img As Short
        Dim N1 As TreeNode
        Dim blnUpdateSucesso As Boolean
        Dim intQntUpdate As Integer
        N1 = trwI200Config.SelectedNode
        ' N1 is the currently selected node and NC the clicked node. N2 and PC are their parents.
        Dim N2 As TreeNode = N1.Parent

        Dim NC As TreeNode = e.Node
        Dim PC As TreeNode = NC.Parent

        Dim ImgClick As Short = NC.Index

        intQntUpdate = 0
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            With N1

                ' A click on a node that is not the selected one is left to the selection events.
                If N1.Name <> NC.Name Then
                    Exit Sub
                End If
                Dim MdiParentForm As frmI200_Config

                MdiParentForm = frmI200_Config
                ' A click on a root node does nothing.
                If IsNothing(PC) = True Then

                ElseIf PC.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmI200_Config") = False Then
                        frmI200_Config.Show()
                    Else
                        frmI200_Config.Focus()
                    End If

                    blnUpdateSucesso = frmI200_Config.FunBlnUpdateControlsI200()

                    If blnUpdateSucesso = False Then
                        MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    End If

                ElseIf NC.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmI200_Config") = False Then
                        frmI200_Config.Show()
                    Else
                        frmI200_Config.Focus()
                    End If

                    blnUpdateSucesso = frmI200_Config.FunBlnUpdateControlsI200()

                    If blnUpdateSucesso = False Then
                        MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    End If

                ElseIf e.Node.Name = "nVizualizarStatus" Then
                    If MGE_CheckIsFormOpened("frmI200_MonitoraStatus") = False Then
                        If gintOnLineStatus And eintonline.eonline Then
                            gblnShowfrmMonitoraAlarmeI200 = True
                        Else
                            frmI200_MonitoraStatus.Show()
                        End If

                    Else
                        frmI200_MonitoraStatus.Focus()
                    End If
                ElseIf NC.Name = "nMonitoringModbus" Then
                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                        If gintOnLineStatus And eintonline.eonline Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        frmmonitoracao.Focus()
                    End If

                ElseIf NC.Name = "nGrafico" Then
                    If MGE_CheckIsFormOpened("frmI200_Chart") = False Then
                        If gintOnLineStatus And eintonline.eonline Then
                            gblnShowFormGrafico = True
                        Else
                            frmI200_Chart.Show()
                        End If
                    Else
                        frmI200_Chart.Focus()
                    End If
                ElseIf NC.Name = "nCommunication" Then


                End If
                MdiParentForm = Nothing

            End With


        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then

            sho_img = NC.Index
            sho_img = sho_img + 1
            ' Every popup item is unchecked and disabled first, and the branches below then enable
            ' only the items that apply to this node.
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

            ' The "nAnimation" node only allows creating a new screen. Making it the selected node
            ' lets MnuNovo_Click find it.
            If NC.Name.StartsWith("nAnima") Then
                trwI200Config.SelectedNode = NC
                Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False

            ElseIf NC.Name.StartsWith("Tela") Then
                trwI200Config.SelectedNode = NC
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                ' Run and Stop are offered only while online, and only one of them at a time,
                ' based on the screen's run flag. The flag is looked up by node position, which is
                ' also its array slot.
                If gintOnLineStatus Then
                    If gstrucPropTela(NC.Index).run = True Then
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
                ' Any other node hides every popup item, so the menu shows nothing.
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            ' The context menu is attached to the whole form, so it opens on a right click
            ' anywhere on the form.
            Me.ContextMenuStrip = MnuKM710_Animation

        End If

    End Sub
    ''' <summary>
    ''' Shows or hides every item of the animation popup menu, starting from the first item.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim xx As Integer = 0
        Dim xx2 As Integer = 0

        For xx = xx2 To MnuKM710_Animation.Items.Count - 1
            MnuKM710_Animation.Items(xx).Visible = pblnControl
        Next

    End Sub

    ''' <summary>
    ''' Adds a screen at the end of the "nAnimation" list. With three screens (0 to 2), the new one
    ''' gets index 3, node name "Tela_3", and the first free name from "Tela 3" upward.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim NC As TreeNode
        If trwI200Config.SelectedNode.Name.StartsWith("nAnima") Then
            NC = trwI200Config.SelectedNode
            Dim PC As TreeNode = NC.Parent
            Dim index As Integer = NC.Nodes.Count
            Dim newScreenName As String
            newScreenName = GiveNameTela(index) 'GiveNameTela already checks in DB if the screen nickname to be is available.

            NC.Nodes.Add(newScreenName)
            NC.Nodes.Item(index).Name = "Tela_" & index
            NC.ExpandAll()
            ' Grows the array to index + 1 slots with existing entries kept. This relies on the
            ' array length matching the number of child nodes.
            ReDim Preserve gstrucPropTela(index)
            gstrucPropTela(index).sstrNomeTela = newScreenName
            ginSelectScreeen = index
            frmScreenPropriedade.txtName.Text = newScreenName
            frmScreenPropriedade.fintIndex = index
            ' The properties dialog is modal, so the screen form is created only after it closes,
            ' using the name stored in the array.
            frmScreenPropriedade.ShowDialog()
            gstrucPropTela(index).frmTela = New frmScreen()
            gstrucPropTela(index).frmTela.Name = "Tela_" & index
            gstrucPropTela(index).frmTela.Text = gstrucPropTela(index).sstrNomeTela
            gstrucPropTela(index).frmTela.Show()

            ' Single quotes in the name and comment are doubled so they stay inside the SQL string
            ' literals. The row's Indice equals the node position and array slot.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & index & "','" & Replace(gstrucPropTela(index).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(index).sstrDescTela, "'", "''") & "' );")
            ' The document is flagged as changed only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tries "Tela n", "Tela n+1" and so on up to "Tela 200". Each name is checked with a query on
    ''' TelasDef, and the first name that has no row is returned.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim intFor As Integer
        Dim strNome As String
        Dim strSql As String
        Dim rsTest As DAO.Recordset

        For intFor = pintTelaProp To 200
            strNome = "Tela " & intFor
            strSql = "SELECT * FROM TelasDef WHERE Nome = '" & strNome & "' ; "
            rsTest = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rsTest.EOF = False Then

            Else
                GiveNameTela = strNome
                rsTest.Close()
                Exit For

            End If
            rsTest.Close()
        Next

    End Function


    ''' <summary>
    ''' Edits the selected screen's properties, reopens its form if it is closed or focuses it if
    ''' open, then writes the name and comment back to the TelasDef row with the same Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim NC As TreeNode
        If trwI200Config.SelectedNode.Name.StartsWith("Tela") Then
            NC = trwI200Config.SelectedNode
            Dim PC As TreeNode = NC.Parent
            Dim index As Integer = NC.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(index).sstrNomeTela
            frmScreenPropriedade.fintIndex = index
            frmScreenPropriedade.ShowDialog()
            ginSelectScreeen = index
            ' An open form is identified by its Name, which is "Tela_" plus its index.
            If MGE_CheckIsFormOpened(gstrucPropTela(index).frmTela.Name) = False Then
                gstrucPropTela(index).frmTela = New frmScreen
                gstrucPropTela(index).frmTela.Show()
            Else
                gstrucPropTela(index).frmTela.Focus()
            End If
            gstrucPropTela(index).frmTela.Text = gstrucPropTela(index).sstrNomeTela
            gstrucPropTela(index).frmTela.Name = "Tela_" & index
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & index & "', Nome = '" & Replace(gstrucPropTela(index).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(index).sstrDescTela, "'", "''") & "'  WHERE Indice = " & index & "; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes a screen from the tree, the array and the database, then shifts every later screen
    ''' down by one so that positions, slots and Indice values stay matched.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim NC As TreeNode
        Dim objAux As Object
        If trwI200Config.SelectedNode.Name.StartsWith("Tela") Then
            NC = trwI200Config.SelectedNode
            Dim index As Integer = NC.Index

            NC.Remove()
            Dim i As Short
            gstrucPropTela(index).frmTela.Close()
            objAux = gstrucPropTela
            ' Moves each entry after the deleted slot one place forward. For a length of 4 with
            ' slot 1 deleted, the result is [0, 2, 3, 3], and the final duplicate is dropped
            ' below.
            For i = 0 To gstrucPropTela.Length - 1

                If i >= index Then
                    If i <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(i) = objAux(i + 1)
                    End If
                End If
            Next
            ' Copies the shifted entries into a new array one slot shorter, so [0, 2, 3, 3]
            ' becomes [0, 2, 3].
            objAux = gstrucPropTela
            Dim shoUBound As Short = objAux.Length - 2
            Dim shoCont As Short
            Erase gstrucPropTela
            ReDim gstrucPropTela(shoUBound)
            For shoCont = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(shoCont) = objAux(shoCont)
                ' Visible screen forms are renamed to their new slot so that lookups by "Tela_"
                ' plus the index still find them.
                If gstrucPropTela(shoCont).frmTela.Visible = True Then
                    gstrucPropTela(shoCont).frmTela.Name = "Tela_" & shoCont
                End If
            Next
            objAux = Nothing


            ' The screen's row and its control rows are deleted before the later rows are
            ' renumbered. Otherwise the row renumbered into this Indice would be deleted too.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & index & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & index & " ; ")

            ' Moves Indice and IndiceTela down by one for every later screen, matching the shift
            ' in the tree and the array.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & index & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & index & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If


    End Sub


    ''' <summary>
    ''' Marks the selected screen as running in memory and in TelasDef, with -1 stored as the
    ''' database's True, then starts the animation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim N1 As TreeNode = trwI200Config.SelectedNode

        Dim index As Integer = N1.Index

        gstrucPropTela(index).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & index & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' Marks the selected screen as stopped in memory and in TelasDef, with 0 stored as False, then
    ''' stops the animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click


        Dim N1 As TreeNode = trwI200Config.SelectedNode

        Dim index As Integer = N1.Index

        gstrucPropTela(index).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & index & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(False)
    End Sub

End Class
