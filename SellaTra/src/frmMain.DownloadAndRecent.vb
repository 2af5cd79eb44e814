' Handles the main form's commands for sending the configuration to the connected device, opening
' calibration and other windows, and reopening files from the four-entry recent list. A download
' appends one command to the shared gAsyncCmmdSend queue, after a per-equipment step keyed on the
' ID from Sub_GetIDandNomeEqui. A recent-file click sets RecentFileNo and FileFromRecentFileList
' on gobjFileStatus before calling Funbln_OpenRecentFile, which reads them. That function checks
' and upgrades the chosen file, then compacts it into the working database Trab.mdb held in
' gdbTrab and updates the history arrays gstrFileHistoryPath and gstrFileHistoryName.
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_I200
Imports SellaTra.Mod_XM101
Imports SellaTra.Mod_I210
Imports SellaTra.Mod_XM152
Imports SellaTra.Mod_IM111
Imports SellaTra.Mod_XM112
Imports SellaTra.Mod_SXX00
Imports SellaTra.Mod_Econtrol_500
Imports SellaTra.Mod_DM134_132
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Download
    Private Sub MnuDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDownload.Click, _tbToolBar_Download.Click

        Dim lngI As Long
        Dim bytAuxStr As String = ""

        '              Nome novo subroutine - revisão 10/JUNHO/2010
        '20/05/2009    Adaptação p/ XM210
        '03/12/2009    Chamada da subrotina de atualização do DB para o I200
        '10/02/2009    Inclusão do KM710
        '17/03/2010    Chamada da subrotina de atualizacao do BD do SD3000
        '19/03/2010    Inclusção do SD3000_LinXS
        '06/04/2010    Alteração p/ XM152
        '12/05/2010    Adaptação p/ IM111
        '09/12/2010    Adaptação p/ XM112 igual ao XM152
        '09/12/2010    Adaptação p/ I210 igual ao XM152

        If gblnIsCommPolling.IsCommPoll Then
            ' While polling is running, the click only shows a message and queues nothing.
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only the online bit of gintOnLineStatus is tested. When offline, the click does nothing
        ' at all.
        If CBool(gintOnLineStatus And gcstOnlineState) Then
            ' Each early exit below repeats this call with False in the same argument positions.
            ' On the path that queues a command, the state set here is left in place.
            Sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, True, _tbToolBar_Download, Nothing, Nothing, True)
            Dim msgboxResultado As MsgBoxResult = MsgBox(GetStrings(375 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If msgboxResultado = MsgBoxResult.No Then
                Sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, False, _tbToolBar_Download, Nothing, Nothing, False)
                Exit Sub
            End If

            Dim intEquip As Integer = 0
            Dim strEquip As String = ""
            Dim strEquip2 As String = ""

            ' intEquip receives the numeric equipment ID that selects every branch below.
            Call Sub_GetIDandNomeEqui(intEquip, strEquip)
            Dim firmVersionOK As Boolean

            Select Case intEquip
                Case 1, 5, 6 'Kplus / Shark
                    '27/10/2011: Verificar versão de firmware do Kplus/Shark:
                    Dim vers_major As Integer = Nothing
                    Dim vers_minor As Integer = Nothing
                    Dim revision As Integer = Nothing
                    firmVersionOK = FunGetFirmwareVersion(vers_major, vers_minor, revision)
                    ' Rejects firmware older than 2.9 only when sensorSignal is 1. For example,
                    ' 2.8 and 1.12 are rejected, while 2.9 and 3.0 pass.
                    If ((vers_major < 2) Or (vers_major = 2 And vers_minor < 9)) And sensorSignal = 1 Then
                        MsgBox(GetStrings(633 + gintLanguage), MsgBoxStyle.Information)
                        Sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, False, _tbToolBar_Download, Nothing, Nothing, False)
                        Exit Sub
                    End If
            End Select
            ' The new slot goes one past the current upper bound, so gAsyncCmmdSend must already
            ' be allocated. For example, with UBound 2 the command lands at index 3, and Preserve
            ' keeps entries 0 to 2.
            lngI = UBound(gAsyncCmmdSend, 1) + 1
            ReDim Preserve gAsyncCmmdSend(lngI)
            ' The same six-character buffer, starting with gbytID, is queued for every equipment
            ' type. Only TimeOut and CommandIndex differ between branches.
            bytAuxStr = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngI).Buffer = bytAuxStr
            Select Case intEquip
                Case 1, 5, 6 'Kplus / Shark / Sigma
                    ' The DM310 update routine runs only when that form is among the open forms,
                    ' and it runs before the command is queued.
                    For Each frmAberto As Form In My.Application.OpenForms
                        Select Case frmAberto.Name
                            Case "frmConfigDM310"
                                frmConfigDM310.Sub_AtualizaArrayEDataBaseDM310()
                        End Select
                    Next
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnline

                Case 2 'XM210
                    ' Each branch of this kind runs its module's database routine first and then
                    ' picks the command index for that equipment.
                    Mod_General.Mod_AtualizaDBCanalXM210()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineXM210

                Case 26 'XM210 ETH
                    Mod_General.Mod_AtualizaDBCanalXM210ETH()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineXM210ETH

                Case 4 'PSM750
                    If gblnReadPSM750 Then
                        MsgBox(GetStrings(275 + gintLanguage), MsgBoxStyle.OkOnly)
                        ' Shrinking to lngI - 1 removes the slot added above, so no half-filled
                        ' command stays in the queue.
                        ReDim Preserve gAsyncCmmdSend(lngI - 1)
                        Sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, False, _tbToolBar_Download, Nothing, Nothing, False)
                        Exit Sub
                    End If
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLSendDownladPSM750A

                Case 10 'I200
                    Mod_I200.Mod_AtualizaDBCanalI200()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineI200

                Case 11 'KM710
                    Mod_General.Mod_AtualizaDBCanalKM710()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineKM710

                Case 12, 13, 14, 15 'XM101 / XM134 / XM132 / XM102
                    Mod_XM101.Mod_AtualizaDBCanalXM101()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineXM101

                Case 19, 34 'SD3000_LinXS e SD3000_LinRS
                    ' EndEdit commits any cell still being typed, so the value is included in the
                    ' database save on the next line.
                    If MGE_CheckIsFormOpened("frmSD3000_Config") Then
                        If frmSD3000_Config.dgViewLinXS.IsCurrentCellInEditMode Then frmSD3000_Config.dgViewLinXS.EndEdit()
                        If frmSD3000_Config.dgViewLinRS.IsCurrentCellInEditMode Then frmSD3000_Config.dgViewLinRS.EndEdit()
                    End If

                    If MGE_CheckIsFormOpened("frmSD3000_Config") Then frmSD3000_Config.FunBlnSalvarConfigDB_SD3000()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineSD3000

                Case 22 'IM111
                    Mod_IM111.Mod_AtualizaDBCanalIM111()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineIM111

                Case 24, 25 'XM112 / XM102
                    Mod_XM112.Mod_AtualizaDBCanalXM112()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineXM112

                Case 27 'I210
                    Mod_I210.Mod_AtualizaDBCanalI210()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineI210

                Case 30 'XJ102
                    Mod_XJ102.Mod_AtualizaDBCanalXJ102()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineXJ102

                Case 31 'XM152
                    Mod_XM152.Mod_AtualizaDBCanalXM152()
                    gAsyncCmmdSend(lngI).TimeOut = 1000
                    gAsyncCmmdSend(lngI).CommandIndex = gcstAsyncOLDownloadOnlineXM152
                Case Else
                    ' For an ID without a branch, the added slot is removed again and nothing is
                    ' sent. The two flags below are still reset.
                    ReDim Preserve gAsyncCmmdSend(lngI - 1)
            End Select
            ' Runs for every queued command and for the Case Else path, but not for the early
            ' exits.
            gblnStopCyclicRead = False

            gblnIsCyclic = False

        End If

    End Sub

    'Web Browser
    Private Sub mnuWebBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_Web.Click, mnuWebBrowser.Click
        frmWebBrowser.Show()
        frmWebBrowser.WebBrowser1.Navigate("http://www.vendor.example")
        frmWebBrowser.Strip_txtURL.Text = "http://www.vendor.example"

        ' Adjusts the menu item and the toolbar button after the browser form is shown and
        ' navigated.
        Sub_AjustaMenuToolBar(mnuWebBrowser, Nothing, False, True, _tbToolBar_Web, Nothing, False, True)
    End Sub

    'Graficos em VBChart
    Private Sub VBChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmDM310_Chart.Show()

    End Sub
    Private Sub MeterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmPSM750.Show()

    End Sub

    Private Sub ToolStripTextBox1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    'Calibracao
    Private Sub MnuCalibracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCalibracao.Click

        Dim intEquip As Integer = 0
        Dim strEquip As String = ""

        '20/01/2010    Adicionada abertura da tela de calibração do sigma
        '05/02/2010    Calibração do KM710


        If CBool(gintOnLineStatus And gcstOnlineState) Then
            Call Sub_GetIDandNomeEqui(intEquip, strEquip)

            ' IDs 3 and 4, and any ID not listed, open no form and leave the menu unchanged.
            Select Case intEquip
                Case 1, 5, 6 ' Kplus / Shark
                    frmGeneralCalibration.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 2, 26 'XM210 / XM210 ETH
                    frmXM210Calibration.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 3 'XM100 
                Case 4 'PSM750
                Case 10 'I200
                    frmI200_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 11 'KM710
                    frmKM710_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 12, 13, 14, 15 'XM101 / XM134 / XM132 / XM102
                    frmXM101_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 19, 34 ' SD3000
                    frmSD3000_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 22 ' IM111
                    frmIM111_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 24, 25 'XM112 / XM102
                    frmXM112_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 27 'I210
                    frmI210_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 30 'XJ102
                    frmXJ102_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 31 'XM152
                    frmXM152_Calibracao.Show()
                    Sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            End Select

        End If

    End Sub

    'Equipamento-------------------------------------------------------------------------------------------
    Private Sub EquipamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEquipamento.Click
        ' The same value is set in Funbln_OpenRecentFile before it shows the selection form.
        gintFlagControl = 1
        frmSelecEquip.Show()
    End Sub

    Private Sub ToolStripTextBox1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnuPreferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreferencia.Click
        frmPreferencia.Show()
    End Sub



    Private Sub mnuHistoryFilePath0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath0.Click
        Dim i As Integer

        ' ***********************************************************************
        '                       Modificacao - Feveiro de 2007
        ' ***********************************************************************
        '               Motivo da crítica por parte do usuário: 2226
        ' ***********************************************************************

        Application.UseWaitCursor = True

        ' Any runtime error in this handler clears the wait cursor and shows message 190.
        On Error GoTo ErrTrap

        ' When entry 0 is empty, nothing is opened and the handler leaves at the Exit Sub below.
        If Len(gstrFileHistoryPath(0) & gstrFileHistoryName(0)) = 0 Then
            For i = 0 To 3
                If Len(mnuHistoryFilePath0.Text) > 0 Then 'primeiro completa os vazios, deslocando todos um para cima, apagando 0, trocando a ordem
                    gstrFileHistoryPath(i) = gstrFileHistoryPath(i + 1)
                    gstrFileHistoryName(i) = gstrFileHistoryName(i + 1)
                    mnuHistoryFilePath0.Text = i + 1 & ". " & mnuHistoryFilePath0.Text
                    mnuHistoryFilePath0.Visible = True
                End If
            Next i

            Exit Sub

        End If

        ' Marks the request as coming from recent entry 0. Funbln_OpenRecentFile reads both values
        ' to pick the file.
        gobjFileStatus.RecentFileNo = 0
        gobjFileStatus.SetFileFromRecentFileList(True, 0)

        ' Clicking the file that is already open does nothing beyond the two flag updates above.
        If gobjFileStatus.FilePath <> gstrFileHistoryPath(0) & gstrFileHistoryName(0) Then
            ' Switching files is refused while online.
            If CBool(gintOnLineStatus And gcstOnlineState) Then
                MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                Exit Sub
            End If

            ' The prompt appears when the open file was never saved, or was saved and then
            ' modified. Yes saves first, No discards the changes, and Cancel stops without
            ' changing anything.
            If (gobjFileStatus.FileOpened = True) And (gobjFileStatus.FileSaved = False) Or _
            (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then
                Select Case MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Yes '6
                        mnuFileSave_Click(mnuFileSave, New System.EventArgs)
                    Case MsgBoxResult.No '7
                    Case MsgBoxResult.Cancel '2
                        Application.UseWaitCursor = False
                        Exit Sub
                End Select
            End If

            ' Clears menus, the modified state, the title, the status bar and all MDI child
            ' windows before the new file is loaded.
            Call Sub_EnableMenusStart(False)
            Call Sub_IndicarMudanca(False)

            Me.Text = "SellaTra"

            stBarTitle.Text = Nothing
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = Nothing

            gstrucPropTela = Nothing

            Dim FormChildAux As Form

            For Each FormChildAux In Me.MdiChildren
                FormChildAux.Close()
            Next

            ' Set again immediately before the call that reads them.
            gobjFileStatus.RecentFileNo = 0
            gobjFileStatus.SetFileFromRecentFileList(True, 0) 'abrir o primeiro, sempre, modificação do dia 01/07
            Funbln_OpenRecentFile()
        End If

        Application.UseWaitCursor = False

        Exit Sub

ErrTrap:

        Application.UseWaitCursor = False
        MsgBox(GetStrings(190 + gintLanguage), MsgBoxStyle.Information)


        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns True only when the listed file exists, passes FunBln_CorrigeArquivoAberto and is
    ''' fully loaded. If the request did not come from the recent list, or the file is missing, it
    ''' returns False without any message.
    ''' </summary>
    Public Function Funbln_OpenRecentFile() As Boolean

        Dim strSource As String
        Dim strDest As String
        Dim strName As String
        Dim vCont As Integer = 0


        Application.UseWaitCursor = True

        Dim blnArquivoRecente As Boolean = gobjFileStatus.FileFromRecentFileList
        Dim intArquivoRecente As Integer = gobjFileStatus.RecentFileNo

        If blnArquivoRecente = True Then
            'verifica qual dos 4 últimos arquivos foi aberto
            strName = gstrFileHistoryPath(intArquivoRecente) & gstrFileHistoryName(intArquivoRecente)

            ' A history entry whose file no longer exists on disk is skipped silently.
            If My.Computer.FileSystem.FileExists(gstrFileHistoryPath(intArquivoRecente) & gstrFileHistoryName(intArquivoRecente)) Then
                strSource = strName
                gobjFileStatus.FilePath = strSource

                strDest = gstrAppPathDB & "Trab.mdb"

                ' verifica se o arquivo de trabalho ja existe
                Dim FileExiste As String

                ' Dir returns "Trab.mdb" only when the working file exists, and the deletion below
                ' relies on that result.
                FileExiste = Dir(gstrAppPathDB & "Trab.mdb")

                ' For example, C:\Dados\est.mdb gives Windir "est.mdb" for the status bar and
                ' strCaminho "C:\Dados\" with a trailing backslash for the history.
                Dim diretorio() As String = strName.Split(New [Char]() {"\"c})
                Dim Indice As Short = CShort(diretorio.GetUpperBound(0))
                Dim Windir As String = diretorio(Indice)
                stBarTitle.Text = Windir
                Dim strCaminho As String = ""
                For vCont = 0 To diretorio.GetUpperBound(0) - 1

                    strCaminho = strCaminho & diretorio(vCont) & "\"

                Next
                Dim nome() As String = Windir.Split(New [Char]() {"."c})
                Dim NomeArqAberto As String = nome(0)

                ' The check and upgrade run on the chosen file itself, before any copy. On False,
                ' the current gdbTrab is left open and unchanged.
                If FunBln_CorrigeArquivoAberto(strName) = False Then
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                ' The working database must be closed before Trab.mdb can be deleted. It is
                ' deleted because DAO CompactDatabase needs a destination that does not exist yet.
                gdbTrab.Close()
                If (StrComp(FileExiste, "Trab.mdb", vbTextCompare) = 0) Then
                    Kill(gstrAppPathDB & "Trab.mdb")
                End If
                'Apaga o arquivo Trab.mdb
                DAODBEngine_definst.CompactDatabase(strSource, strDest)
                ' From here on, reads and writes go through gdbTrab on the compacted copy, not on
                ' the chosen file.
                strDest = gstrAppPathDB & "Trab.mdb"
                'Open the database

                gdbTrab = DAODBEngine_definst.OpenDatabase(strDest)

                gintFlagControl = 1

                gobjFileStatus.FileOpened = True

                Call Sub_EnableMenusStart(True)

                gobjFileStatus.FileSaved = True
                Call Sub_IndicarMudanca(False)


                Dim FileVerAcessado As String = ""
                Dim stArquivo As String = ""

                ' The first argument is filled by the call and kept as the current configuration
                ' file tag.
                Call Sub_GetFileTagAndDateTime(FileVerAcessado, stArquivo)

                gstrArquivoConfigAtual = FileVerAcessado

                ' Preenchimento da tabela INFORMATION
                ' Pega o número da versão do sistema no assembly
                Dim dbrsGravaInformationTrab As DAO.Recordset


                ' A new Information row is appended on every open, stamping the working copy with
                ' the running application's version and the current time.
                dbrsGravaInformationTrab = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
                dbrsGravaInformationTrab.AddNew()
                dbrsGravaInformationTrab.Fields.Item("VersionMajor").Value = My.Application.Info.Version.Major
                dbrsGravaInformationTrab.Fields.Item("VersionMinor").Value = My.Application.Info.Version.Minor
                dbrsGravaInformationTrab.Fields.Item("VersionBuild").Value = My.Application.Info.Version.Build
                dbrsGravaInformationTrab.Fields.Item("Revision").Value = My.Application.Info.Version.Revision
                dbrsGravaInformationTrab.Fields.Item("Data").Value = DateTime.Now
                dbrsGravaInformationTrab.Update()
                dbrsGravaInformationTrab.Close()

                ' The default untitled file is never added to the recent list.
                If strName <> gstrAppPath & gcstDNUntitled & ".lannetor" Then
                    Call Sub_AddFileHistory(strCaminho, Windir)
                End If


                Dim intEquip As Integer
                Dim FilInfo As String

                Dim StrEquipData As String
                intEquip = 0
                FilInfo = ""
                Call Sub_GetIDandNomeEqui(intEquip, FilInfo)
                ' For example, an equipment named DL10 gives DL10_Modbus, which is copied from
                ' gdbConst into Trab.mdb under the same name.
                StrEquipData = FilInfo & "_Modbus"

                'Copia para o Trab.mdb somente a tabela do equipamento do arquivo Dialog aqui
                ModSub_CopiaTabela(StrEquipData, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", StrEquipData)

                ' ID 3, and any ID not listed, open no window.
                Select Case intEquip
                    Case 1, 5, 6 'Shark
                        frmSelecEquip.Show()

                    Case 2 'XM210
                        frmXM210Explorer.Show()
                    Case 26 'XM210 ETH
                        frmXM210ETHExplorer.Show()
                    Case 3 'XM100

                    Case 4 'PSM750
                        frmSelecEquip.Show()
                    Case 10 'I200
                        frmSelecEquip.Show()
                    Case 11 'KM710
                        frmSelecEquip.Show()
                    Case 12, 13, 14, 15 'XM101 / XM134 / XM132 / XM102
                        frmSelecEquip.Show()
                    Case 19, 34, 21, 22, 24, 25, 27, 30, 31 'SD3000 / DL200 / IM111 / XM112 / I210 / XJ102 / XM152
                        frmSelecEquip.Show()
                End Select

                Call Sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Call Sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                ' Reached only on the full path. Every other path leaves the default False.
                Funbln_OpenRecentFile = True
            End If
        End If


        Application.UseWaitCursor = False


    End Function

    ''' <summary>
    ''' Scans entries 0 (newest) to 3 (oldest) and returns True on the first entry whose path and
    ''' name both match. Unlike Sub_AddFileHistory, the comparison here is case-sensitive.
    ''' </summary>
    Private Function Funbln_FileinRecentList(ByVal pintRecentFileNo As Integer, ByVal pstrFilePath As String, ByVal pstrFileName As String) As Boolean

        'Verifica se a dupla (pstrFilePath & pstrFileName) está na lista de arquivos recentes,
        'onde i varia de 0 (mais novo) a 3 (mais velho), se estiver retorna TRUE
        '  se não estiver retorna FALSE

        Dim i As Integer

        For i = 0 To 3
            If pstrFilePath = gstrFileHistoryPath(i) And pstrFileName = gstrFileHistoryName(i) Then
                pintRecentFileNo = i
                Funbln_FileinRecentList = True
                Exit Function
            End If
        Next

        pintRecentFileNo = -1

        Funbln_FileinRecentList = False

    End Function
End Class
