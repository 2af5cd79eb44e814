Public Class frmSD3000_Explorer

    ' Forma de configuração das telas.
    ' Formas de configuração para SD3000: Configuração, Status, Monitoração, Trend, Data Log,
    ' Comunicação e Animação.
    Private Sub frmSD3000_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Restores the Configuração menu and toolbar, the call of Load with the flags swapped.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    Private Sub frmSD3000_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = String.Empty
        Dim nAnimation As System.Windows.Forms.TreeNode
        Dim rsTelas As DAO.Recordset
        Dim intIndice As Integer

        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        Me.Text = strNomeEqui & " Explorer"
        ' Only the Text changes; the node keeps the Name "SD3000".
        trwSD3000Config.Nodes("SD3000").Text = strNomeEqui
        trwSD3000Config.ExpandAll()

        ' Selecting the Configuração node raises BeforeSelect and AfterSelect, which open and fill
        ' frmSD3000_Config.
        trwSD3000Config.SelectedNode = trwSD3000Config.Nodes(0).Nodes("nCConfig")

        ' Atualiza menu
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' Keeps the cyclic poll of the SD3000 running while online (bit 1024).
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitAllSD3000
        Else
            gintOnLineStatus = gintOnLineStatus And Not gcstOLMonitAllSD3000
        End If

        'Mostra telas registradas no banco de dados. Node n under nAnimation is TelasDef Indice n.
        nAnimation = trwSD3000Config.Nodes(0).Nodes("nAnimation")
        rsTelas = gdbTrab.OpenRecordset("SELECT * FROM TelasDef Order by Indice ASC ;", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do Until rsTelas.EOF
            intIndice = rsTelas.Fields("Indice").Value
            nAnimation.Nodes.Add("Tela_" & intIndice, CStr(rsTelas.Fields("Nome").Value))
            rsTelas.MoveNext()
        Loop
        rsTelas.Close()
        nAnimation.ExpandAll()

        Sub_AtualizaArray()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

        sub_UpdateLanguage_frmSD3000_Explorer()
    End Sub

    ''' <summary>
    ''' Node captions in the current language, with the ids of the menu and toolbar items that open
    ''' the same windows. The root (model name) and Animação keep their text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmSD3000_Explorer()
        Try
            With trwSD3000Config.Nodes(0)
                .Nodes("nCConfig").Text = Replace(GetStrings(7 + gintLanguage), "&", "")
                .Nodes("nVizualizarStatus").Text = Replace(GetStrings(32 + gintLanguage), "&", "")
                .Nodes("nMonitoringModbus").Text = Replace(GetStrings(150 + gintLanguage), "&", "")
                .Nodes("nGrafico").Text = Replace(GetStrings(120 + gintLanguage), "&", "")
                .Nodes("nDataLog").Text = GetStrings(630 + gintLanguage)
                .Nodes("nCommunication").Text = Replace(GetStrings(5 + gintLanguage), "&", "")
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub trwSD3000Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwSD3000Config.AfterSelect
        Dim blnFlagPrevUploadConfig As Boolean = False
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = String.Empty

        ' The root node has no parent, so selecting it does nothing here.
        If IsNothing(e.Node.Parent) Then Exit Sub

        If e.Node.Name = "nCommunication" Then
            If (gintOnLineStatus And gcstOnlineState) <> 0 Then
                If MGE_CheckIsFormOpened("frmSD3000_Dwl_Up") Then
                    frmSD3000_Dwl_Up.Focus()
                Else
                    gblnShowfrmSD3000_Dwl_Up = True
                End If
            Else
                ' Offline: a transfer window left open is closed and the online dialog is shown.
                If MGE_CheckIsFormOpened("frmSD3000_Dwl_Up") Then frmSD3000_Dwl_Up.Close()
                frmOnline.ShowDialog()
                ' Atualiza menu
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
            End If
        Else
            blnFlagPrevUploadConfig = Not FunBlnAbreNo(e.Node.Name)
        End If

        ' An upload that could not be loaded into the form is discarded: _Config is restored from
        ' _Config_Atual and the program goes offline.
        If gblnUploading And blnFlagPrevUploadConfig Then
            MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração anterior como referência.", _
                        vbInformation)
            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            ModSub_DeletaTabela(gdbTrab, strNomeEqui + "_Config")
            ModSub_CopiaTabela(strNomeEqui + "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEqui + "_Config")
            ModSub_DeletaTabela(gdbTrab, strNomeEqui + "_Config_Atual")
            gintOnLineStatus = 0            ' Partindo do pressuposto que está offline
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If

    End Sub

    ''' <summary>
    ''' Opens (or focuses) the window of a node. While online, windows other than the configuration
    ''' are only requested through their gblnShow flag (frmMain.tmrFormShow opens them). Returns
    ''' False when the configuration could not be loaded into the form.
    ''' </summary>
    Private Function FunBlnAbreNo(ByVal pstrNo As String) As Boolean
        FunBlnAbreNo = True
        Select Case pstrNo
            Case "nCConfig"
                If Not MGE_CheckIsFormOpened("frmSD3000_Config") Then
                    frmSD3000_Config.Show()
                Else
                    frmSD3000_Config.Focus()
                End If
                If Not frmSD3000_Config.FunBlnUpdateControlsSD3000() Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    FunBlnAbreNo = False
                End If
            Case "nVizualizarStatus"
                If MGE_CheckIsFormOpened("frmSD3000_MonitoraStatus") Then
                    frmSD3000_MonitoraStatus.Focus()
                ElseIf (gintOnLineStatus And gcstOnlineState) <> 0 Then
                    gblnShowfrmMonitoraAlarmeSD3000 = True
                Else
                    frmSD3000_MonitoraStatus.Show()
                End If
            Case "nMonitoringModbus"
                If MGE_CheckIsFormOpened("frmmonitoracao") Then
                    frmmonitoracao.Focus()
                ElseIf (gintOnLineStatus And gcstOnlineState) <> 0 Then
                    gblnShowFormMonitoracao = True
                Else
                    frmmonitoracao.Show()
                End If
            Case "nGrafico"
                If MGE_CheckIsFormOpened("frmSD3000_Chart") Then
                    frmSD3000_Chart.Focus()
                ElseIf (gintOnLineStatus And gcstOnlineState) <> 0 Then
                    gblnShowFormGrafico = True
                Else
                    frmSD3000_Chart.Show()
                End If
            Case "nDataLog"
                ' Online the data log opens through tmrFormShow case 30.
                If MGE_CheckIsFormOpened("frmSD3000_DataLog") Then
                    frmSD3000_DataLog.Focus()
                ElseIf (gintOnLineStatus And gcstOnlineState) <> 0 Then
                    gblnShowfrmSD3000_DataLog = True
                Else
                    frmSD3000_DataLog.Show()
                End If
        End Select
    End Function

    Private Sub Sub_AtualizaArray()
        Dim rsTelas As DAO.Recordset
        Dim intIndice As Integer

        ' Rebuilt from the same ordered query as the tree, so element n describes tree child n.
        Erase gstrucPropTela
        rsTelas = gdbTrab.OpenRecordset("SELECT * FROM TelasDef Order by Indice ASC ;", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do Until rsTelas.EOF
            intIndice = rsTelas.Fields("Indice").Value
            ReDim Preserve gstrucPropTela(intIndice)
            ' Every loaded entry gets the shared default frmScreen instance.
            gstrucPropTela(intIndice).frmTela = frmScreen
            gstrucPropTela(intIndice).sstrNomeTela = rsTelas.Fields("Nome").Value
            gstrucPropTela(intIndice).sstrDescTela = rsTelas.Fields("Comentario").Value
            gstrucPropTela(intIndice).run = rsTelas.Fields("Run").Value
            rsTelas.MoveNext()
        Loop
        rsTelas.Close()
    End Sub

    ''' <summary>
    ''' Whenever the configuration form is open, it is saved before any selection change. A failed
    ''' save only shows a message, and the selection still changes.
    ''' </summary>
    Private Sub trwSD3000Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwSD3000Config.BeforeSelect
        If IsNothing(trwSD3000Config.SelectedNode) Then Exit Sub

        If MGE_CheckIsFormOpened("frmSD3000_Config") Then
            If Not frmSD3000_Config.FunBlnSalvarConfigDB_SD3000() Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    Private Sub trwSD3000Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwSD3000Config.NodeMouseClick
        Dim nSelNode As System.Windows.Forms.TreeNode = e.Node
        Dim blnRun As Boolean

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A click on the node already selected reopens its window (AfterSelect does not fire).
            If nSelNode Is trwSD3000Config.SelectedNode And Not IsNothing(nSelNode.Parent) _
                And nSelNode.Name <> "nCommunication" Then
                FunBlnAbreNo(nSelNode.Name)
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' Every item is disabled first, so only the branch below decides what can be used.
            Sub_HabilitaDesabilitaMenuPopUp(True)
            MnuNovo.Enabled = False
            MnuEditar.Enabled = False
            MnuDeletar.Enabled = False
            MnuRun.Enabled = False
            mnuParar.Enabled = False

            If nSelNode.Name.StartsWith("nAnima") Then
                trwSD3000Config.SelectedNode = nSelNode
                MnuNovo.Enabled = True
            ElseIf nSelNode.Name.StartsWith("Tela") Then
                trwSD3000Config.SelectedNode = nSelNode
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                ' Run and Parar are offered only while online, the one matching the run state.
                If gintOnLineStatus <> 0 Then
                    blnRun = gstrucPropTela(nSelNode.Index).run
                    MnuRun.Enabled = Not blnRun
                    mnuParar.Enabled = blnRun
                End If
            Else
                ' For any other node the whole menu is hidden rather than disabled.
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            trwSD3000Config.ContextMenuStrip = MnuSD3000_Animation
        End If

    End Sub

    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim i As Integer

        For i = 0 To (MnuSD3000_Animation.Items.Count - 1)
            MnuSD3000_Animation.Items(i).Visible = pblnControl
        Next i
    End Sub

    ''' <summary>
    ''' Runs a TelasDef/TelaControleDef statement with [pIndice] and, when given, [pNome] and
    ''' [pComentario] as parameters.
    ''' </summary>
    Private Sub Sub_ExecutaSQLTela(ByVal pstrSQL As String, ByVal pintIndice As Integer, _
                                   Optional ByVal pstrNome As String = Nothing, Optional ByVal pstrComentario As String = Nothing)
        Dim qdfTela As DAO.QueryDef = gdbTrab.CreateQueryDef("", pstrSQL)

        qdfTela.Parameters("pIndice").Value = pintIndice
        If pstrNome IsNot Nothing Then qdfTela.Parameters("pNome").Value = pstrNome
        If pstrComentario IsNot Nothing Then qdfTela.Parameters("pComentario").Value = pstrComentario
        qdfTela.Execute()
        qdfTela.Close()

        ' The change indicator is set only when a file is open or has been saved.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
    End Sub

    ''' <summary>
    ''' Returns the first name "Tela n", n from pintTelaProp to 200, no screen of the tree uses
    ''' (the tree holds every TelasDef name).
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim i As Integer
        Dim nTela As System.Windows.Forms.TreeNode
        Dim blnUsado As Boolean

        For i = pintTelaProp To 200
            blnUsado = False
            For Each nTela In trwSD3000Config.Nodes(0).Nodes("nAnimation").Nodes
                If nTela.Text = "Tela " & i Then blnUsado = True
            Next
            If Not blnUsado Then Return "Tela " & i
        Next
        Return "Tela " & pintTelaProp
    End Function

    Private Sub MnuNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim nSelNode As System.Windows.Forms.TreeNode = trwSD3000Config.SelectedNode
        Dim intIndice As Integer
        Dim strNomeTela As String

        If nSelNode.Name.StartsWith("nAnima") Then
            ' The new screen goes last, so its index is the current child count.
            intIndice = nSelNode.Nodes.Count
            strNomeTela = GiveNameTela(intIndice)

            nSelNode.Nodes.Add("Tela_" & intIndice, strNomeTela)
            nSelNode.ExpandAll()
            ReDim Preserve gstrucPropTela(intIndice)
            gstrucPropTela(intIndice).sstrNomeTela = strNomeTela
            'Novo form Screen opened para entrada de propriedades da tela
            ginSelectScreeen = intIndice
            frmScreenPropriedade.txtName.Text = strNomeTela
            frmScreenPropriedade.fintIndex = intIndice
            frmScreenPropriedade.ShowDialog()

            ' Each new screen gets its own frmScreen instance, named like its tree node.
            gstrucPropTela(intIndice).frmTela = New frmScreen()
            gstrucPropTela(intIndice).frmTela.Name = "Tela_" & intIndice
            gstrucPropTela(intIndice).frmTela.Text = gstrucPropTela(intIndice).sstrNomeTela
            gstrucPropTela(intIndice).frmTela.Show()

            Sub_ExecutaSQLTela("INSERT INTO TelasDef (Indice, Nome, Comentario, Run) VALUES ([pIndice], [pNome], [pComentario], 0);", _
                intIndice, If(gstrucPropTela(intIndice).sstrNomeTela, ""), If(gstrucPropTela(intIndice).sstrDescTela, ""))
        End If
    End Sub

    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim nSelNode As System.Windows.Forms.TreeNode = trwSD3000Config.SelectedNode
        Dim intIndice As Integer

        If nSelNode.Name.StartsWith("Tela") Then
            intIndice = nSelNode.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(intIndice).sstrNomeTela
            frmScreenPropriedade.fintIndex = intIndice
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = intIndice
            ' The open screen is found by its Name "Tela_" & index.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(intIndice).frmTela.Name) Then
                gstrucPropTela(intIndice).frmTela = New frmScreen()
                gstrucPropTela(intIndice).frmTela.Show()
            Else
                gstrucPropTela(intIndice).frmTela.Focus()
            End If
            gstrucPropTela(intIndice).frmTela.Text = gstrucPropTela(intIndice).sstrNomeTela
            gstrucPropTela(intIndice).frmTela.Name = "Tela_" & intIndice

            Sub_ExecutaSQLTela("UPDATE TelasDef SET Nome = [pNome], Comentario = [pComentario] WHERE Indice = [pIndice];", _
                intIndice, If(gstrucPropTela(intIndice).sstrNomeTela, ""), If(gstrucPropTela(intIndice).sstrDescTela, ""))
        End If
    End Sub

    Private Sub MnuDeletar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim nSelNode As System.Windows.Forms.TreeNode = trwSD3000Config.SelectedNode
        Dim intIndice As Integer
        Dim i As Integer

        If nSelNode.Name.StartsWith("Tela") Then
            intIndice = nSelNode.Index
            nSelNode.Remove()
            gstrucPropTela(intIndice).frmTela.Close()

            ' Later screens move down one place in the array and in the tree names, and their open
            ' forms are renamed to their new index.
            For i = intIndice To UBound(gstrucPropTela) - 1
                gstrucPropTela(i) = gstrucPropTela(i + 1)
                trwSD3000Config.Nodes(0).Nodes("nAnimation").Nodes(i).Name = "Tela_" & i
                If gstrucPropTela(i).frmTela.Visible Then gstrucPropTela(i).frmTela.Name = "Tela_" & i
            Next
            ' Upper bound -1 leaves an empty array when the only screen was deleted.
            ReDim Preserve gstrucPropTela(UBound(gstrucPropTela) - 1)

            ' Rows are renumbered after the DELETEs, so TelasDef.Indice and
            ' TelaControleDef.IndiceTela stay equal to the tree position.
            Sub_ExecutaSQLTela("DELETE * FROM TelasDef WHERE Indice = [pIndice];", intIndice)
            Sub_ExecutaSQLTela("DELETE * FROM TelaControleDef WHERE IndiceTela = [pIndice];", intIndice)
            Sub_ExecutaSQLTela("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > [pIndice];", intIndice)
            Sub_ExecutaSQLTela("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > [pIndice];", intIndice)
        End If
    End Sub

    Private Sub MnuRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim intIndice As Integer = trwSD3000Config.SelectedNode.Index

        gstrucPropTela(intIndice).run = True
        ' -1 is true in the Run field.
        Sub_ExecutaSQLTela("UPDATE TelasDef SET Run = -1 WHERE Indice = [pIndice];", intIndice)
        Sub_RunAnimation(True)
    End Sub

    Private Sub mnuParar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim intIndice As Integer = trwSD3000Config.SelectedNode.Index

        gstrucPropTela(intIndice).run = False
        Sub_ExecutaSQLTela("UPDATE TelasDef SET Run = 0 WHERE Indice = [pIndice];", intIndice)
        Sub_RunAnimation(False)
    End Sub

End Class
