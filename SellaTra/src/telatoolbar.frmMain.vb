' Runs the main MDI window's file and tool commands around a working Access database, Trab.mdb,
' which is held open in gdbTrab inside a per-instance DB_Inst_N folder. On load the window claims
' the first free DB_Inst_N folder, copies the template databases into it and opens them. New
' rebuilds Trab.mdb from Branco.mdb, cmdFileSave compacts Trab.mdb onto the job file path in
' gobjFileStatus, and Close resets the window. New and Close refuse to act while the online bit of
' gintOnLineStatus is set, and they offer to save first when gobjFileStatus shows unsaved work.
' Menu and toolbar captions come from GetStrings, offset by gintLanguage.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Management
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub MenuStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked

    End Sub

    ''' <summary>
    ''' Starts an empty job by replacing the working Trab.mdb with a fresh copy of the blank
    ''' template Branco.mdb, resetting the file status and status bar, and then showing the
    ''' equipment selection form.
    ''' </summary>
    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_New.Click, mnuFileNew.Click
        Try
            Dim rc As String
            Dim intCount As Integer
            Dim typFrmsToClose As Form()
            Dim strPathTrabMDB As String
            Dim strFileNewMDB As String
            Dim strFileTrabMDB As String
            Dim IntResp5 As MsgBoxResult

            ' gcstOnlineState is used as a bit mask, so this only blocks when that bit is set in
            ' gintOnLineStatus, whatever other bits are set.
            If (gintOnLineStatus And gcstOnlineState) <> 0 Then
                Call MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                'H6/H4: Desconectar Equipamento já conectado"  
                Exit Sub
            End If

            ' Prompts when a job is open and either has never been saved or was saved and modified
            ' since.
            If (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified = True) Then
                ' MsgBoxStyle.OkCancel (1) Or AbortRetryIgnore (2) gives 3, which is YesNoCancel,
                ' so the dialog offers Yes, No and Cancel; that is why Yes and Cancel are tested
                ' below and No falls through without saving.
                IntResp5 = MsgBox(GetStrings(180 + gintLanguage), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, GetStrings(195 + gintLanguage)) 'H5
                'Se o arquivo ainda não foi salvo

                If IntResp5 = MsgBoxResult.Yes Then
                    Call mnuFileSave_Click(mnuFileSave, New System.EventArgs())
                    ' Confirma que granvará arquivo de edição       
                ElseIf IntResp5 = MsgBoxResult.Cancel Then
                    ' Cancelado pelo usuário, não irá salvar o arquivo de JobBD
                    Exit Sub
                End If
            End If

            ' MdiChildren returns an array taken before the loop, so closing forms inside the loop
            ' does not shift the indexes being walked; frmLME200 is the only child left open.
            typFrmsToClose = Me.MdiChildren
            For intCount = 0 To (typFrmsToClose.Length - 1)
                If typFrmsToClose(intCount).Name <> "frmLME200" Then
                    typFrmsToClose(intCount).Close()
                End If

            Next
            rc = String.Empty
            strPathTrabMDB = String.Empty
            strFileTrabMDB = String.Empty
            ' Dir returns the file name only when the file exists and an empty string otherwise,
            ' and the text comparison makes the match case-insensitive.
            rc = Dir(gstrAppPathDB + "Trab.mdb")
            ' The open DAO database keeps Trab.mdb in use, so it must be closed before Kill can
            ' delete the file.
            gdbTrab.Close()

            If StrComp(rc, "Trab.mdb", CompareMethod.Text) = 0 Then
                Kill(gstrAppPathDB + "Trab.mdb")
            End If

            strFileNewMDB = gstrAppPathDB + "Branco.mdb"
            strFileTrabMDB = gstrAppPathDB + "Trab.mdb"
            ' Compacting Branco.mdb into Trab.mdb produces a new, empty working copy; the target
            ' must not exist, which is why the old Trab.mdb is deleted first.
            DAODBEngine_definst.CompactDatabase(strFileNewMDB, strFileTrabMDB)
            gdbTrab = DAODBEngine_definst.OpenDatabase(strFileTrabMDB)


            Call Sub_EnableMenusStart(False)

            'Desativa os menus de arquivos
            Call Sub_IndicarMudanca(False)

            ' With FileOpened and FileSaved both False, a later New or Close will not prompt to
            ' save, and a later save goes to CmdFileSaveAs.
            gobjFileStatus.FileOpened = False
            gobjFileStatus.FileSaved = False
            gobjFileStatus.FilePath = ""
            Me.Text = "SellaTra"

            stBarTitle.Text = Nothing
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = Nothing
            gintFlagControl = 0 'Para o não estado está no frmAlarmsMonitor   

            frmSelecEquip.Visible = False
            frmSelecEquip.Show()

        Catch Exp As Exception
            ' Any failure in the steps above ends here with a generic message, and whatever steps
            ' already ran are not undone.
            Call MsgBox("Erro interno. Por favor feche o aplicativo e abra-o novamente.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current job: it flushes equipment-specific data into Trab.mdb, stamps the end
    ''' date, and compacts Trab.mdb onto the job file path. A job that has never been saved is
    ''' handed to CmdFileSaveAs instead.
    ''' </summary>
    Sub cmdFileSave()
        Dim rc As String = String.Empty
        Dim strFilePath As String = String.Empty
        Dim cdlSave As New SaveFileDialog
        Dim strAppPathBD As String
        Dim strFileName As String
        Dim intIDLine As Integer
        Dim strLine As String
        Dim typFrms As Form
        strFileName = cdlSave.FileName
        Call Sub_GetIDandNomeEqui(intIDLine, strLine)

        ' The equipment ID from Sub_GetIDandNomeEqui picks one update routine, and some IDs share
        ' a routine (1, 5 and 6 for example). An ID not listed here, such as 3, calls nothing and
        ' goes straight to saving.
        Select Case intIDLine
            Case 1, 5, 6
                Call Mod_Sub_AtualizaDataBaseConfig()

            Case 2, 26
                Call Mod_AtualizaDBCanalXM210()

            Case 10
                Call Mod_AtualizaDBCanalI200()

            Case 11
                Call Mod_AtualizaDBCanalKM710()

            Case 12, 13, 14, 15
                Call Mod_AtualizaDBCanalXM101()

            Case 19, 34
                ' For IDs 19 and 34 the configuration is written only if frmSD3000_Config is open;
                ' otherwise nothing is flushed.
                If MGE_CheckIsFormOpened("frmSD3000_Config") Then
                    frmSD3000_Config.FunBlnSalvarConfigDB_SD3000()
                End If

            Case 22
                Call Mod_AtualizaDBCanalIM111()

            Case 24, 25
                Call Mod_AtualizaDBCanalXM112()

            Case 27
                Call Mod_AtualizaDBCanalI210()

            Case 30
                Call Mod_AtualizaDBCanalXJ102()

            Case 31
                Call Mod_AtualizaDBCanalXM152()
        End Select

        Try
            ' The update routines above run even on this path, so their data is already in
            ' Trab.mdb when CmdFileSaveAs takes over.
            If gobjFileStatus.FileSaved = False Then
                'SE O ARQUIVO AINDA NÃO FOI SALVO ANTES
                Call CmdFileSaveAs()
                'CHAMA A ROTINA QUE DÁ NOME AO ARQUIVO E CHAMA O BOTÃO CANCELAR
                Exit Sub
            End If


            Dim rsNHXML As DAO.Recordset
            ' Only the current row of Equipamento is edited, which is the first row on open. When
            ' the table is empty, no date is stamped.
            rsNHXML = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsNHXML.EOF = False Then
                rsNHXML.Edit()
                rsNHXML.Fields("DataFinal").Value = VB6.Format(System.DateTime.Now, "d/M/yy hh:mm:ss")

                ' The new DataFinal value is mirrored to the label on frmSelecEquip only while
                ' that form is open, so the screen matches the database.
                For Each typFrms In My.Application.OpenForms
                    Select Case typFrms.Name
                        Case "frmSelecEquip"
                            frmSelecEquip.lblDataFinalF.Text = rsNHXML.Fields("DataFinal").Value
                    End Select
                Next typFrms

                rsNHXML.Update()
            End If

            rsNHXML.Close()

            strFilePath = gobjFileStatus.FilePath
            strAppPathBD = gstrAppPathDB + "Trab.mdb"


            strFilePath = gobjFileStatus.FilePath
            rc = gobjFileStatus.FilePath
            ' DAO CompactDatabase will not write over an existing file, so the new copy is
            ' written beside the saved file and replaces it only after the compact succeeds.

            Dim stArray() As String = strFilePath.Split("\")
            Dim shIndex As Short
            Dim strFileNameMDB As String

            ' The last element after splitting on backslashes is the bare file name; for
            ' "D:\a\job.mdb" the upper bound is 2 and strFileNameMDB is "job.mdb", which is later
            ' shown in the status bar.
            shIndex = stArray.GetUpperBound(0)
            strFileNameMDB = stArray(shIndex)

            ' Trab.mdb must be closed before it can be compacted, and the Finally block below
            ' reopens it.
            gdbTrab.Close()
            Try
                ' A leftover .tmp file from an earlier failed save is removed, because the compact
                ' cannot write over an existing file.
                If Dir(strFilePath & ".tmp") <> "" Then Kill(strFilePath & ".tmp")
                DAODBEngine_definst.CompactDatabase(strAppPathBD, strFilePath & ".tmp")
                ' The old job file is deleted only after the compact has succeeded; if the compact
                ' throws, the existing saved file is left as it was.
                Kill(rc)    'DELETA O ARQUIVO ANTIGO
                Rename(strFilePath & ".tmp", strFilePath)
            Finally
                ' This runs on success and on failure, so gdbTrab is always reopened on Trab.mdb
                ' before any exception reaches the outer Catch.
                strFilePath = gstrAppPathDB + "Trab.mdb"
                gdbTrab = DAODBEngine_definst.OpenDatabase(strFilePath)
            End Try

            ' These updates run only when the compact, delete and rename all succeed; a failure
            ' skips them and leaves FileSaved unchanged.
            stBarTitle.Text = strFileNameMDB
            gobjFileStatus.FileSaved = True
            Call Sub_IndicarMudanca(False)
            Exit Sub

        Catch Exp As Exception
            Call MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Closes the current job: after the same online check and save prompt as New, it clears the
    ''' file status, title and status bar, and closes every MDI child form. Unlike New, this
    ''' includes frmLME200.
    ''' </summary>
    Private Sub mnuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click
        Dim Resp5 As MsgBoxResult
        Dim IDForm As Integer
        Dim typForm As Form()
        Dim intCount As Integer
        Dim blnExiste As Boolean
        Dim Count As System.Windows.Forms.Form

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            Call MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
            'H6/H4: Desconectar Equipamento já conectad
            Exit Sub
        End If

        If (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified = True) Then
            ' The combined style again shows Yes, No and Cancel; Yes saves before closing, No
            ' closes without saving, and Cancel keeps the job open.
            Resp5 = MsgBox(GetStrings(196 + gintLanguage), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
            If Resp5 = MsgBoxResult.Yes Then
                Call mnuFileSave_Click(mnuFileSave, New System.EventArgs())

            ElseIf Resp5 = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        Call Sub_EnableMenusStart(False)
        Call Sub_IndicarMudanca(False)
        Me.Text = "SellaTra"

        stBarTitle.Text = Nothing
        stBarLblEquip.Text = Nothing
        stBarLblOnOff.Text = Nothing

        gobjFileStatus.FileOpened = False

        ' Turns off Save As for the closed job, which load also does at startup.
        Call sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        typForm = Me.MdiChildren
        IDForm = 0
        gobjFileStatus.FilePath = ""
        ' Setting the screen properties structure to Nothing resets it to its default value.
        gstrucPropTela = Nothing

        If mnuHistoryFilePath1.Visible = True Then
            IDForm = 0
        End If

        For intCount = 0 To typForm.Length - 1
            typForm(intCount).Close()
        Next

        For Each Count In My.Application.OpenForms
            Select Case Count.Name
                Case "frmReportViewer"
                    blnExiste = True
            End Select
        Next Count

        ' The Ethernet port is set back to 502 whenever a job is closed.
        gintENPort = 502

    End Sub

    ''' <summary>
    ''' Print is wired to both the menu and the toolbar button, and it only ever shows the
    ''' not-available message.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_Print.Click, mnuFilePrint.Click
        Call MsgBox("Função não disponível para este equipamento!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Opens the monitoring form unless the equipment does not support it.
    ''' </summary>
    Private Sub MonitoringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonitoracao.Click, _tbToolBar_Monitoracao.Click
        Dim idEnum As Integer = 0
        Dim sNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(idEnum, sNomeEquip)

        ' Equipment ID 21 has no monitoring.
        If idEnum = 21 Then
            Call MsgBox("Função não disponível para este equipamento!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While online, the form is not shown here; the flag records the request for code that
        ' reads gblnShowFormMonitoracao. The menu and toolbar adjustment below runs in both cases.
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            gblnShowFormMonitoracao = True
        Else
            frmmonitoracao.Show()
        End If

        Call sub_AjustaMenuToolBar(mnuMonitoracao, Nothing, False, True, _tbToolBar_Monitoracao, Nothing, False, True)

    End Sub

    ''' <summary>
    ''' Startup sequence: it reads the language and settings, claims a private DB_Inst_N folder
    ''' holding copies of the template databases, opens them, sets serial defaults and the status
    ''' bar, and finally opens a file named on the command line. Any failure shows a message and
    ''' ends the process.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim gtypCulture As System.Globalization.CultureInfo
        Dim intContar As Integer                  'H4
        Dim intI As Integer
        Dim blnExiste As Boolean
        Dim bytResult As Boolean
        Dim strResult As String
        Try
            intI = 0
            gtypCulture = System.Globalization.CultureInfo.CreateSpecificCulture(System.Globalization.CultureInfo.CurrentUICulture.Name)
            ' The trailing backslash lets every later path be built by plain concatenation onto
            ' gstrAppPath.
            gstrAppPath = My.Application.Info.DirectoryPath & "\" 'H5
            Call Sub_GetLanguage()
            intI = 1
            ' ReDim (4) gives indexes 0 to 4, so five entries in each of the file history arrays.
            ReDim gstrFileHistoryName(4)
            ReDim gstrFileHistoryPath(4)
            Call Sub_INISetup()
            'carrega os registro do programada em variaves
            bytResult = False
            strResult = String.Empty
            Call Sub_GetDBLinguagemUsingADO(bytResult, strResult)
            'pegando do banco de dados da Microsoft Access

            intI = 2
            ' Sub_GetDBLinguagemUsingADO reports failure by setting bytResult to True, which is
            ' turned into an exception so the Catch below ends the application.
            If bytResult Then
                Throw New Exception("Exception Error. A aplicação será encerrada!")
            End If

            Call sub_UpdateLanguageMDI()
            'Configura a linnguagem dos menus
            intI = 3
            blnExiste = Nothing

            ' Clears leftover DB_Inst_1 to DB_Inst_100 folders. Constante.mdb is deleted first so
            ' that a copy still in use makes DeleteFile throw, and that folder is kept.
            For intContar = 1 To 100
                blnExiste = My.Computer.FileSystem.DirectoryExists(gstrAppPath & "DB_Inst_" & intContar)

                If blnExiste = True Then
                    Try
                        My.Computer.FileSystem.DeleteFile(gstrAppPath & "DB_Inst_" & intContar & "\Constante.mdb")
                        My.Computer.FileSystem.DeleteDirectory(gstrAppPath & "DB_Inst_" & intContar, FileIO.DeleteDirectoryOption.DeleteAllContents)

                    Catch ex As Exception

                        ' Error 53 is VB's file-not-found; a folder without Constante.mdb is
                        ' removed anyway, while other errors leave the folder in place.
                        If Err.Number = 53 Then
                            My.Computer.FileSystem.DeleteDirectory(gstrAppPath & "DB_Inst_" & intContar, FileIO.DeleteDirectoryOption.DeleteAllContents)

                        End If

                    End Try

                End If
            Next

            ' Claims the lowest-numbered folder that does not exist; if DB_Inst_1 survived the
            ' cleanup because it is in use and DB_Inst_2 is gone, this instance creates and uses
            ' DB_Inst_2.
            For intContar = 1 To 100
                blnExiste = My.Computer.FileSystem.DirectoryExists(gstrAppPath & "DB_Inst_" & intContar)

                If blnExiste = False Then
                    My.Computer.FileSystem.CreateDirectory(gstrAppPath & "DB_Inst_" & intContar)
                    My.Computer.FileSystem.CopyFile(gstrAppPath & "Constante.mdb", gstrAppPath & "DB_Inst_" & intContar & "\Constante.mdb")
                    My.Computer.FileSystem.CopyFile(gstrAppPath & "Branco.mdb", gstrAppPath & "DB_Inst_" & intContar & "\Branco.mdb")
                    gstrAppPathDB = gstrAppPath & "DB_Inst_" & intContar & "\"
                    Exit For
                End If
            Next

            ' blnExiste stays True only when all 100 folders already exist, so no private database
            ' folder was claimed.
            If blnExiste = True Then
                Throw New Exception("Não foi possível criar diretório. A aplicação será encerrada!")
            End If

            ' This runs only after gstrAppPathDB points at the newly created instance folder.
            Call sub_CriaDBTrab()

            intI = 4
            ' The per-instance copy of Constante.mdb is opened, not the one in the application
            ' folder.
            gdbConst = DAODBEngine_definst.OpenDatabase(gstrAppPathDB + "Constante.mdb")
            'Abre o banco de dados constante
            intI = 5
            ' Serial defaults of no parity, 19200 baud, port 1 and device ID 1 apply until changed
            ' elsewhere.
            gstrParidade = "NONE"
            'Define a paridade padrão
            gstrBaudRate = "19200"
            'Define a velocidade de comunição padão
            gstrNumPortaCom = "1"
            'Define a porta de comunição padão
            gbytID = 1
            stBarLblStatusIDEquip.Text = (GetStrings(68 + gintLanguage)) + " " & gbytID
            gblnAjustePadrao = True 'Ajusta seleção padrão do equipamento
            'Exibe a barra de status

            intI = 6
            sbStatusBar_Panel3.Visible = False
            'retira o panel3 do statusbar
            stBarTitle.Text = Nothing
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = "Offline"
            stBarLblStatusFileModify.Text = Nothing
            ' Connection types below tipoCONEXAO_ETHERNET are labelled SERIAL and all others
            ' ETHERNET.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                stBarLblStatusTypeComm.Text = "SERIAL"
            Else
                stBarLblStatusTypeComm.Text = "ETHERNET"
            End If
            sbarLbl_Rx.Visible = False
            sbarLbl_Tx.Visible = False
            stBarLblStatusBetaVersion.Visible = False

            Call Sub_EnableMenusStart(False)

            intI = 7
            Call sub_AjustaMenuToolBar(MnuDownload, Nothing, False, Nothing, _tbToolBar_Download, Nothing, False, Nothing)
            Call sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            Call sub_AjustaMenuToolBar(mnuFileSave, Nothing, False, Nothing, _tbToolBar_Save, Nothing, False, Nothing)

            Call sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' The Rx and Tx labels are handed to globals so other code can reach them.
            gbarLbl_Rx = sbarLbl_Rx
            gbarLbl_Tx = sbarLbl_Tx

            Dim strArray() As String  'H8
            ' Element 0 is the program path, so a job file can only arrive as element 1.
            strArray = Environment.GetCommandLineArgs()

            Mod_SubRegistraLogError("Argumento 1" + strArray(0))
            If strArray.Length > 1 Then
                Mod_SubRegistraLogError("Argumento 2" + strArray(1))
            End If


            ' A non-empty first argument is treated as a file path and opened as soon as startup
            ' finishes.
            If strArray.Length > 1 Then
                If strArray(1).Length > 0 Then
                    Call Sub_OpenFileByUser(strArray(1))
                End If
            End If
        Catch Exp As Exception
            ' End stops the whole process immediately, so any failure during startup ends the
            ' application.
            Call MsgBox("Exceção de programa. Favor entrar em contato com a LANNETOR Automação e informar o problema (b). " + vbLf + vbCr + Err.Description, MsgBoxStyle.Critical)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Sets menu and toolbar captions from GetStrings(base + gintLanguage). The same gintLanguage
    ''' offset is added to every base number, so all captions switch language together. Load calls
    ''' this after the language has been read, and it can be called again after gintLanguage
    ''' changes.
    ''' </summary>
    Public Sub sub_UpdateLanguageMDI()
        'Atualiza linguagem da tela principal.

        FileMenu.Text = GetStrings(11 + gintLanguage)
        'Menu principal de arquivo.
        mnuFileNew.Text = GetStrings(33 + gintLanguage)
        'Menu principal de arquivo: Novo.
        mnuFileOpen.Text = GetStrings(34 + gintLanguage)
        'Menu principal de arquivo: Abrir.
        mnuFileSave.Text = GetStrings(36 + gintLanguage)
        'Menu principal de arquivo: Salvar.
        mnuFileSaveAs.Text = GetStrings(37 + gintLanguage)
        'Menu principal de arquivo: Salvar como.
        mnuFilePrint.Text = GetStrings(35 + gintLanguage)
        'Menu principal de arquivo: Imprimir.
        mnuFileClose.Text = GetStrings(3 + gintLanguage)
        'Menu principal de arquivo: Fechar.
        mnuFileExit.Text = GetStrings(9 + gintLanguage)
        'Menu principal de arquivo: Sair.
        ViewMenu.Text = GetStrings(29 + gintLanguage)
        'Menu principal de Exibição
        ToolBarToolStripMenuItem.Text = GetStrings(42 + gintLanguage)
        'Toolbar
        StatusBarToolStripMenuItem.Text = GetStrings(39 + gintLanguage)
        'Status bar
        ToolsMenu.Text = GetStrings(28 + gintLanguage)
        'Menu principal de Ferramentas
        mnuComunicacao.Text = GetStrings(5 + gintLanguage)
        'Comunicação
        mnuMonitoracao.Text = GetStrings(31 + gintLanguage)
        'Monitoração
        mnuConfiguracao.Text = GetStrings(7 + gintLanguage)
        'Configuração
        mnuTestComm.Text = GetStrings(6 + gintLanguage)
        mnuGrafico.Text = GetStrings(24 + gintLanguage)
        MnuMonitAlarms.Text = GetStrings(32 + gintLanguage)
        MnuGoOnline.Text = GetStrings(159 + gintLanguage)
        MnuDownload.Text = GetStrings(85 + gintLanguage)
        MnuCalibracao.Text = GetStrings(236 + gintLanguage)
        mnuEquipamento.Text = GetStrings(284 + gintLanguage)
        mnuPreferencia.Text = GetStrings(297 + gintLanguage)
        WindowsMenu.Text = GetStrings(30 + gintLanguage)
        'Menu principal de Janelas
        CascadeToolStripMenuItem.Text = GetStrings(2 + gintLanguage)
        'Cascata
        TileVerticalToolStripMenuItem.Text = GetStrings(41 + gintLanguage)
        'Vertical
        TileHorizontalToolStripMenuItem.Text = GetStrings(40 + gintLanguage)
        'Horizontal
        CloseAllToolStripMenuItem.Text = GetStrings(4 + gintLanguage)
        'Fechar Todas
        HelpMenu.Text = GetStrings(26 + gintLanguage)
        'Ajuda
        ContentsToolStripMenuItem.Text = GetStrings(8 + gintLanguage)
        'Conteúdo
        AboutToolStripMenuItem.Text = GetStrings(1 + gintLanguage)
        'Sobre
        _tbToolBar_New.Text = GetStrings(44 + gintLanguage)
        ' Each toolbar button uses the same string for its caption and its tooltip.
        _tbToolBar_New.ToolTipText = GetStrings(44 + gintLanguage)
        _tbToolBar_Open.Text = GetStrings(45 + gintLanguage)
        _tbToolBar_Open.ToolTipText = GetStrings(45 + gintLanguage)
        _tbToolBar_Save.Text = GetStrings(47 + gintLanguage)
        _tbToolBar_Save.ToolTipText = GetStrings(47 + gintLanguage)
        _tbToolBar_Print.Text = GetStrings(46 + gintLanguage)
        _tbToolBar_Print.ToolTipText = GetStrings(46 + gintLanguage)
        _tbToolBar_Online.Text = GetStrings(389 + gintLanguage)
        _tbToolBar_Online.ToolTipText = GetStrings(389 + gintLanguage)
        _tbToolBar_Download.Text = GetStrings(390 + gintLanguage)
        _tbToolBar_Download.ToolTipText = GetStrings(390 + gintLanguage)
        _tbToolBar_Web.Text = GetStrings(391 + gintLanguage)
        _tbToolBar_Web.ToolTipText = GetStrings(391 + gintLanguage)
        _tbToolBar_Help.Text = GetStrings(43 + gintLanguage)
        _tbToolBar_Help.ToolTipText = GetStrings(43 + gintLanguage)
        _tbToolBar_Grafico.Text = GetStrings(120 + gintLanguage)
        _tbToolBar_Grafico.ToolTipText = GetStrings(120 + gintLanguage)
        _tbToolBar_Monitoracao.Text = GetStrings(150 + gintLanguage)
        _tbToolBar_Monitoracao.ToolTipText = GetStrings(150 + gintLanguage)
        _tbToolBar_Configuracao.Text = GetStrings(7 + gintLanguage)
        _tbToolBar_Configuracao.ToolTipText = GetStrings(7 + gintLanguage)
        _tbToolBar_Exportar.Text = GetStrings(10 + gintLanguage)
        _tbToolBar_Exportar.ToolTipText = GetStrings(10 + gintLanguage)


        mnuLangPortuguese.Text = GetStrings(27 + gintLanguage)
        stBarLblStatusBetaVersion.Text = GetStrings(356 + gintLanguage)
        stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage)
        ' The window title is fixed and does not come from the string table.
        Me.Text = "SellaTra"
        MenuStrip.Refresh()
        Me.Refresh()
    End Sub

End Class
