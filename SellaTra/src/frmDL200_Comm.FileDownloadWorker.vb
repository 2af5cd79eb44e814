' Downloads a file from a DL200 device on a BackgroundWorker and lets the user open a downloaded
' file in Notepad. The DoWork handler sends an initial download command and then asks for numbered
' frames one at a time. It checks each reply's frame number and byte count, and appends the frame
' data to the path held in gstrArquivoDL200, decoding it first when the header announces an
' encoded format. Progress is passed as the frame number to ProgressChanged, which sets up and
' advances the progress window and status bar, and RunWorkerCompleted marks the list entry from
' the Result the worker left; the Notepad handler also overwrites gstrArquivoDL200.
Imports System.ComponentModel

Partial Public Class frmDL200_Comm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the full path from the folder in txtFileOpened and the name in the first column of
    ''' the list row at fintIndexArquivo, stores it in gstrArquivoDL200, and opens it in Notepad if
    ''' the file exists.
    ''' </summary>
    Private Sub MnuAbrirArqNotePad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAbrirArqNotePad.Click
        Try

            Dim lstrArquivoDL200 As String
            Dim lstrArquivoTmp() As String

            ' Nothing happens when either the folder text or the selected file name is empty.
            If txtFileOpened.Text.Length > 0 And ListView1.Items(fintIndexArquivo).SubItems(0).Text.Length > 0 Then
                lstrArquivoDL200 = ListView1.Items(fintIndexArquivo).SubItems(0).Text
                lstrArquivoTmp = txtFileOpened.Text.Split("\")
                ' With non-empty folder text the split yields at least one element, so a backslash
                ' is inserted between folder and name, e.g. folder Data and name a.txt give
                ' Data\a.txt.
                If lstrArquivoTmp.Length > 0 Then
                    gstrArquivoDL200 = txtFileOpened.Text & "\" & lstrArquivoDL200
                Else
                    gstrArquivoDL200 = txtFileOpened.Text & lstrArquivoDL200
                End If

                If IO.File.Exists(gstrArquivoDL200) Then
                    ''Abrir o arquivo Notepad
                    Dim my1stProcess As New System.Diagnostics.Process
                    ' Notepad receives the path as its command-line argument, and this handler
                    ' does not wait for it to close.
                    Call System.Diagnostics.Process.Start("notepad.exe", gstrArquivoDL200)

                Else
                    Call MsgBox("O arquivo " & gstrArquivoDL200 & " não existe.", MsgBoxStyle.Critical)
                End If

            End If

        Catch ex As Exception
            ' Any failure, such as a row index outside the list, is shown to the user by its
            ' description rather than raised.
            Dim lstrError As String
            lstrError = Err.Description
            Call MsgBox(lstrError, MsgBoxStyle.Critical)

        End Try
    End Sub

    Private Sub bgwThread_Comm_Baixar_DL200_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgwThread_Comm_Baixar_DL200.DoWork
        Try
            Dim lintCountTry As Integer
            Dim lblnTransferFile As Boolean
            Dim lblnCancelTransfDataInMem As Boolean
            Dim lintTimeout As Short
            Dim llngCtFrames, llngCtFramesReceived As Long
            Dim lstrDataRxd As String
            Dim lstrCmd As String
            Dim lintFrameRxd As Integer
            Dim ldblInitialTime, ldblTimeCycle As Double
            Dim lstrDataRxdTmp As String
            Dim lintBytesExpected As Integer
            Dim lblnCryptTransfer As Boolean
            Dim lstrSplitData() As String
            Dim lstrSplitData2() As String
            Dim lstrFormatFile As String
            Dim lintI, lintCarac, lintChar As Integer
            Dim lintI2 As Integer
            Dim lintI_CtInvalid As Integer
            Dim lintCtBytesRxd As Integer

            ' Flags a download in progress and defaults Result to 0, so every exit except the
            ' end-of-file branch reports failure to RunWorkerCompleted.
            gblnBaixarArquivoDL200 = True
            gdblTimeCycle = 0
            e.Result = 0  ''Erro
            lintTimeout = 0
            lblnTransferFile = False
            ' Reply timeout passed to MCO_FunboolEnvRecDado for each exchange.
            lintTimeout = 512
            Application.UseWaitCursor = False
            Call Sub_CtrlExpMem(False)
            lstrDataRxd = ""
            lstrCmd = ""
            lstrDataRxdTmp = String.Empty
            lintCountTry = 0
            lblnCancelTransfDataInMem = False
            llngCtFrames = 0
            llngCtFramesReceived = 0
            lblnCryptTransfer = False
            lintBytesExpected = 0
            ldblTimeCycle = 0
            ' Progress 0 tells ProgressChanged to open and reset the progress display, and later
            ' reports carry frame numbers starting at 1.
            bgwThread_Comm_Baixar_DL200.ReportProgress(0)

            ' Each pass handles one request and repeats while lblnTransferFile stays True; the
            ' error, cancel, invalid-format and end-of-file paths all clear it.
            Do

                ' An attempt not ended by Exit For moves on to the next attempt. This happens on a
                ' frame number or byte count mismatch, which resends the same request, and right
                ' after the initial acknowledgment, so the request for frame 1 starts on attempt
                ' 2.
                For lintCountTry = 1 To 3
                    lstrDataRxd = Nothing
                    Call sub_RxTxImg(False)
                    ' A cancel set by the UI replaces the next request with the abort command, and
                    ' the local flag records that this attempt carried the abort.
                    If gblnCancelTransfData = True Then
                        lstrCmd = "DL200 ABORT"
                        lblnCancelTransfDataInMem = True
                    Else
                        If lblnTransferFile = False Then
                            ' Before the device acknowledges, the stored download command is sent,
                            ' and afterwards each request names the expected frame, e.g. frame 5
                            ' is requested as "DL200 FRM 5 .".
                            lstrCmd = Trim(fstrCmdBaixarDados)
                        Else
                            lstrCmd = "DL200 FRM " & llngCtFrames & " ."
                        End If
                    End If
                    ' Start time of this exchange, used only when a frame is accepted to add its
                    ' round-trip time to gdblTimeCycle.
                    ldblInitialTime = DateAndTime.Timer

                    ' A failed send/receive ends the attempts with lblnTransferFile cleared, so
                    ' the outer loop ends too.
                    If Not MCO_FunboolEnvRecDado(lintCountTry, lstrCmd, lstrDataRxd, lintTimeout, False, 60) Then
                        Call MsgBox("Erro na transferência de dados do arquivo!", MsgBoxStyle.Critical, GetStrings(DEF_103_LCL_ERROR_TITLE + gintLanguage))
                        Application.UseWaitCursor = False
                        lblnTransferFile = False
                        Exit For
                    End If

                    ''Verifica se o usuário cancelou a transferência do arquivo
                    If gblnCancelTransfData And lblnCancelTransfDataInMem Then
                        ''Comando OK, Comando enviado corretamente
                        If lstrDataRxd = lstrCmd Then
                            ' The device echoing the abort command confirms the cancel.
                            Call MsgBox("Cancelado transferência de dados do arquivo!", MsgBoxStyle.Exclamation, GetStrings(DEF_103_LCL_ERROR_TITLE + gintLanguage))
                            Application.UseWaitCursor = False
                            lblnTransferFile = False
                            ' A marker line with the current time is appended to the output file.
                            Call My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, "*********Tranfer Cancelled!********* " & Date.Now.ToString(), True)

                            Exit For
                        Else
                            ''Comando enviado errado
                            lblnTransferFile = False
                            ' Any other reply to the abort is shown as an error code, and either
                            ' way the download ends.
                            Call MsgBox("Arquivo não baixado. Código: " & lstrDataRxd, MsgBoxStyle.Exclamation)
                        End If

                        Exit For

                    End If

                    If lblnTransferFile = False Then
                        ' The first reply must end in K to acknowledge the download command, and
                        ' frame numbering then starts at 1.
                        If lstrDataRxd.EndsWith("K") Then
                            ''Comando OK, Comando enviado corretamente
                            lblnTransferFile = True
                            llngCtFrames = 1
                        Else
                            ''Comando Inválido, Erro ao enviar comando
                            Call MsgBox("Arquivo não baixado. Código: " & lstrDataRxd, MsgBoxStyle.Exclamation)
                            Exit For
                        End If
                    Else
                        ''Dados do arquivo 
                        ''DL200 851280.052 10 Y*NhP//bX kc]iL_21kL3goc3`jc20jlPQR][kk


                        lstrSplitData = lstrDataRxd.Split(" ")
                        ' Replies are space-separated, and the third field is either a status word
                        ' that ends the download or the frame number.
                        If lstrSplitData(2) = "ABORTED" Or lstrSplitData(2) = "END" Or lstrSplitData(2) = "DONT" Then
                            lblnTransferFile = False
                            Call MsgBox("Arquivo não baixado. Código: " & lstrDataRxd, MsgBoxStyle.Exclamation)
                            Exit For
                        Else
                            ''Endereço
                            lintFrameRxd = Val(lstrSplitData(2))
                            ' A reply is accepted when its frame number matches the one requested
                            ' or is 0, which marks the last data frame; because Val is used, a
                            ' non-numeric field also reads as 0.
                            If lintFrameRxd = llngCtFrames Or lintFrameRxd = 0 Then
                                ''Endereço OK
                                If llngCtFrames = 0 Then
                                    Call My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, "*********End of file!********* " & Date.Now.ToString(), True)
                                    Call MsgBox("Arquivo recebido com sucesso!", MsgBoxStyle.Exclamation)
                                    lblnTransferFile = False
                                    e.Result = 1
                                    Exit For
                                End If
                                ' The fourth field gives the data length and the data starts at
                                ' character 22. The frame is kept only when both agree, e.g. a
                                ' count of 40 needs exactly 40 characters from position 22 onward.
                                lintCtBytesRxd = Val(lstrSplitData(3)) 'Bytes recebidos
                                lstrDataRxdTmp = Mid(lstrDataRxd, 22) 'Dados do arquivo

                                If lintCtBytesRxd = lstrDataRxdTmp.Length Then
                                    llngCtFramesReceived += 1
                                    ' The first stored frame carries a header, and the text
                                    ' between the first colon and the first line feed names the
                                    ' format: E for encoded, N for plain.
                                    If llngCtFramesReceived = 1 Then
                                        lstrSplitData = lstrDataRxd.Split(Chr(10))
                                        lstrSplitData2 = lstrSplitData(0).Split(Chr(58))
                                        lstrFormatFile = lstrSplitData2(1)
                                        Call lstrFormatFile.Trim()
                                        If lstrFormatFile.Contains("E") = True Then
                                            ' Encoded data is taken from character 31, past the
                                            ' header, and each character is decoded as (code - 10)
                                            ' Xor 51, e.g. code 100 becomes 90 Xor 51 = 105. The
                                            ' header is then rewritten as "FORMAT: E" ahead of the
                                            ' decoded text.
                                            lstrDataRxdTmp = Mid(lstrDataRxd, 31)
                                            lblnCryptTransfer = True
                                            For lintI = 1 To lstrDataRxdTmp.Length
                                                lintChar = Asc(Mid(lstrDataRxdTmp, lintI, 1)) - 10
                                                lintCarac = lintChar Xor 51

                                                Mid$(lstrDataRxdTmp, lintI, 1) = Chr(lintCarac)
                                            Next lintI

                                            lstrDataRxdTmp = "FORMAT: " & "E" & lstrDataRxdTmp
                                            Call My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, lstrDataRxdTmp, True)
                                        ElseIf lstrFormatFile.Contains("N") = True Then
                                            ''Gravar dados Criptografados no arquivo dwl
                                            lblnCryptTransfer = False

                                            ' Plain files are appended exactly as received, header
                                            ' included.
                                            Call My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, lstrDataRxdTmp, True)

                                        Else
                                            ' An unknown format stops the download with the reply
                                            ' kept in gstrDL200BufferDwlFile, writes nothing for
                                            ' this frame, and leaves Result at 0.
                                            gstrDL200BufferDwlFile = "Arquivo inválido ou corrompido. " & lstrDataRxd
                                            lblnTransferFile = False
                                            Exit For
                                        End If
                                    Else
                                        ' Later frames reuse the format found in the first frame,
                                        ' and encoded ones get the same per-character decoding.
                                        If lblnCryptTransfer = True Then
                                            ''Gravar dados DEScriptografados no arquivo dwl
                                            For lintI = 1 To lstrDataRxdTmp.Length
                                                lintChar = Asc(Mid(lstrDataRxdTmp, lintI, 1)) - 10
                                                lintCarac = lintChar Xor 51

                                                Mid$(lstrDataRxdTmp, lintI, 1) = Chr(lintCarac)
                                            Next lintI


                                            Call My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, lstrDataRxdTmp, True)

                                        Else
                                            Call My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, lstrDataRxdTmp, True)
                                        End If
                                    End If
                                    ' Frame 0 is the last data frame, so the counter is set to 0
                                    ' and the next pass requests frame 0, which reaches the
                                    ' end-of-file branch.
                                    If lintFrameRxd = 0 Then
                                        llngCtFrames = 0
                                        Exit For
                                    Else
                                        llngCtFrames += 1
                                    End If

                                    ' The next frame number is reported as progress, e.g. after
                                    ' frame 3 is stored the bar shows 4.
                                    bgwThread_Comm_Baixar_DL200.ReportProgress(llngCtFrames)

                                    ldblTimeCycle = DateAndTime.Timer - ldblInitialTime
                                    ' gdblTimeCycle sums the exchange times of accepted frames in
                                    ' seconds, rounded to three decimals, for the progress text.
                                    gdblTimeCycle = gdblTimeCycle + ldblTimeCycle
                                    gdblTimeCycle = Math.Round(gdblTimeCycle, 3)
                                    Exit For
                                Else
                                    lintI_CtInvalid = 0
                                End If

                            Else
                                lintI2 = 0
                            End If


                        End If
                    End If

                    If lintCountTry > 2 Then
                        Call MsgBox("Erro enviar comando baixar arquivo!", MsgBoxStyle.Critical, GetStrings(DEF_103_LCL_ERROR_TITLE + gintLanguage))
                        lblnTransferFile = False
                        Exit For
                    End If

                Next


                ''Verifica se todos os registros do arquivos já foram ou não lidos
            Loop While lblnTransferFile = True

            ' On normal exit the in-progress flag is cleared and Sub_CtrlExpMem(True) pairs with
            ' the False call at the start.
            gblnBaixarArquivoDL200 = False
            Application.UseWaitCursor = False
            Call Sub_CtrlExpMem(True)

        Catch ex As Exception
            ' Any exception aborts the download with a message, and Result stays 0.
            Call MsgBox("Erro ao enviar/receber dados do equipamento. Transferência do arquivo abortada!", MsgBoxStyle.Critical)
            gblnBaixarArquivoDL200 = False
            Application.UseWaitCursor = False

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Progress 0 opens the progress window and sets the status bar range to
    ''' glngNumFramesDL200BaixarArquivo, while any other value is the next frame number and updates
    ''' both bars and the status text with the elapsed time.
    ''' </summary>
    Private Sub bgwThread_Comm_Baixar_DL200_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgwThread_Comm_Baixar_DL200.ProgressChanged

        If e.ProgressPercentage = 0 Then
            frmMain.sbStatusBar_Panel3.Visible = True
            frmPrgBar.Show()
            frmPrgBar.SubBlnHabilitaCmdCancel(True)
            Call sub_EnableImg(False)
            Call sub_UpdatePrgBar(0, False)
            Call sub_SettingPartProg(3, glngNumFramesDL200BaixarArquivo)
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Value = 0
            frmMain.sbStatusBar_Panel3.Maximum = glngNumFramesDL200BaixarArquivo
            frmPrgBar.lblStatus.Text = "Transferindo arquivo do DL200. Por favor aguarde. ..."
        Else
            frmPrgBar.lblStatus.Text = "Transferindo arquivo do DL200. Pacote número: " & e.ProgressPercentage & " de " & glngNumFramesDL200BaixarArquivo & ". Tempo transcorrido: " & gdblTimeCycle & " s."

            ' Errors from updating either bar, such as a frame number beyond the set maximum, are
            ' ignored.
            Try
                Call sub_UpdatePrgBar(e.ProgressPercentage, False)
                frmMain.sbStatusBar_Panel3.Value = e.ProgressPercentage
            Catch ex As Exception
                Dim lstrProgBar As String
                lstrProgBar = 0
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Marks the list row at MDL200_ProIntIndexArquivo with image 1 when the worker set Result to 1
    ''' and image 2 otherwise, then closes the progress window and re-enables the online
    ''' communication timer.
    ''' </summary>
    Private Sub bgwThread_Comm_Baixar_DL200_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Baixar_DL200.RunWorkerCompleted
        If e.Result = 1 Then
            Me.ListView1.Items(MDL200_ProIntIndexArquivo).ImageIndex = 1
        Else
            Me.ListView1.Items(MDL200_ProIntIndexArquivo).ImageIndex = 2
        End If

        frmPrgBar.Close()

        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        frmMain.tmrOnLineComm.Enabled = True

    End Sub

    Private Structure CtrlProportions
        Dim HeightProportions As Single

        Dim WidthProportions As Single

        Dim TopProportions As Single

        Dim LeftProportions As Single

    End Structure

End Class
