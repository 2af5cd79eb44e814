' Drives the DL200 memory commands through MCO_FunboolEnvRecDado: downloading a file frame by
' frame into gstrArquivoDL200, deleting a file, listing the card's files and formatting the card.
' Each command sends a text request, inspects the reply and reports through message boxes, the
' progress form and the main form's status bar, with the wait cursor on during the exchange. The
' same form also sets the per-rule OK/error pictures and start/stop buttons, checks whether two
' rules in the equipment's _Config table share a file name, and loads, validates and saves the IP
' address and mask. The picture arrays are built in the Load handler, so the picture helpers need
' it to have run first.
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_DL200
Imports SellaTra.Mod_Relatorio
Imports SellaTra.Mod_General

Partial Public Class frmDL200_Comm
    Inherits System.Windows.Forms.Form

    Private fblnDataArrivalState As Boolean = False

    'materiais necessarios download
    'materiais necessarios upload

    Private fintIndexArquivo As Integer = -1
    Private fstrCmdBaixarDados As String = ""

    ''' <summary>
    ''' Downloads one file from the DL200 and appends it to gstrArquivoDL200. The first request is
    ''' pstrBuffer and its reply must end in "K". Later requests are "DL200 FRM n .". In each frame
    ''' reply, the third space-separated token is the frame number, the fourth is the payload
    ''' length, and the payload runs from character 22. A frame numbered 0 is the last one. The loop
    ''' then asks for frame 0, and a reply numbered 0 writes the end-of-file marker and returns
    ''' True. The result starts as Nothing, which is False for a Boolean, so every other exit
    ''' returns False.
    ''' </summary>
    Public Function FunBlnSendCmdBaixarTodosArquivos(ByVal pstrBuffer As String, ByVal pstrNome As String) As Boolean

        FunBlnSendCmdBaixarTodosArquivos = Nothing

        Dim lbytNumeroRetrans As Integer = 0
        ' lintStage records how far the exchange got, and the Catch block shows it as the error
        ' code. For example, stage 7 means the exception came while reading the length token or
        ' slicing the payload.
        Dim lintStage As Integer = 0

        Try

            ' The shared download flag stays True for the whole transfer and is cleared on the
            ' normal exit and in the Catch block.
            gblnBaixarArquivoDL200 = True

            Dim lintCurrentEvent As Integer = 0

            Dim lsngBufferSize As Short = 0

            Dim lblnRepete As Boolean = False
            ' Buffer size passed to MCO_FunboolEnvRecDado for every request of this download.
            lsngBufferSize = 512

            Application.UseWaitCursor = True

            Call Sub_CtrlExpMem(False)

            Dim lstrBufDadosRxRet As String = ""
            Dim lstrBufDadosTx As String = ""
            Dim lstrDados As String = String.Empty

            Dim lcurRetrans As Integer = 0

            Dim lblnFirstMsg As Boolean = False


            Dim llongNcurFrame As Long = 0
            Dim lbytFirst As Long = 0
            Dim lblnReadyToStore As Boolean = False
            Dim lintArquivoOpen As Integer = 0
            Dim lstrTimeArch As String = Nothing
            Dim ldblTimeArch As Double


            frmMain.sbStatusBar_Panel3.Visible = True
            Call frmPrgBar.Show()

            Call frmPrgBar.SubBlnHabilitaCmdCancel(True)
            Call sub_EnableImg(False)
            Call sub_UpdatePrgBar(0, False)
            Call sub_SettingPartProg(3, glngNumFramesDL200BaixarArquivo)

            ' The bar's maximum is the expected frame count. Its value follows lintArquivoOpen,
            ' which grows by one per stored frame.
            With frmMain
                .sbStatusBar_Panel3.Minimum = 0
                .sbStatusBar_Panel3.Value = 0
                .sbStatusBar_Panel3.Maximum = glngNumFramesDL200BaixarArquivo
            End With

            frmPrgBar.lblStatus.Text = "Transferindo arquivo: " & pstrNome & _
                        " do DL200. Por favor aguarde. ..."

            lintStage = 1
            ' The outer loop repeats while lblnReadyToStore is True. Each stored frame leaves the
            ' inner loop with Exit For, so the next frame starts with a fresh set of three
            ' attempts. Every branch that ends the download clears lblnReadyToStore.
            Do


                ' Up to three attempts per step. The "K" acknowledgement does not leave this loop,
                ' so frame 1 is requested on attempt 2 of the same pass.
                For lcurRetrans = 1 To 3

                    lstrBufDadosRxRet = Nothing

                    Call sub_RxTxImg(False)

                    ' While a cancel is pending, the request becomes the abort command and
                    ' lblnRepete records that an abort was sent. The check after the exchange
                    ' relies on that.
                    If gblnCancelTransfData = True Then
                        lstrBufDadosTx = "DL200 ABORT"
                        lblnRepete = True
                    Else
                        If lblnReadyToStore = False Then
                            lstrBufDadosTx = Trim(pstrBuffer)
                        Else
                            ' Example: after frame 4 is stored the counter is 5 and the request is
                            ' "DL200 FRM 5 .". After the last frame the counter is 0 and the
                            ' request is "DL200 FRM 0 .".
                            lstrBufDadosTx = "DL200 FRM " & llongNcurFrame & " ."
                        End If

                    End If


                    ' Timer gives seconds since midnight. The difference taken after a stored
                    ' frame is that frame's round-trip time.
                    Dim dblTimeCycle As Double = Microsoft.VisualBasic.Timer

                    lintStage = 2

                    ' A failed exchange closes the progress UI, clears lblnReadyToStore and leaves
                    ' both loops.
                    If MCO_FunboolEnvRecDado(CByte(lcurRetrans), _
                                             lstrBufDadosTx, _
                                             lstrBufDadosRxRet, _
                                             lsngBufferSize, _
                                             False, _
                                             60) = False Then
                        MsgBox("Erro na transferência de dados do arquivo!", _
                          MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))
                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        lblnReadyToStore = False
                        Exit For
                    End If

                    lintStage = 3
                    ' The device is expected to echo the abort command. An exact echo counts as a
                    ' confirmed cancel and appends a marker line to the output file; any other
                    ' reply is shown as a code. Either way the download ends.
                    If gblnCancelTransfData = True And lblnRepete = True Then
                        If lstrBufDadosRxRet = lstrBufDadosTx Then
                            MsgBox("Cancelado transferência de dados do arquivo!", _
                              MsgBoxStyle.Exclamation, GetStrings(gintLanguage + 103))
                            Call frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Application.UseWaitCursor = False
                            lblnReadyToStore = False
                            My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, "*********Tranfer Cancelled!********* " & System.DateTime.Now.ToString, True)
                            Exit For
                        Else
                            lblnReadyToStore = False
                            MsgBox("Arquivo não baixado. Código: " & lstrBufDadosRxRet, MsgBoxStyle.Exclamation)
                            Exit For
                        End If
                    End If

                    lintStage = 4
                    If lblnReadyToStore = False Then

                        ' The first reply only has to end with "K". That switches the loop into
                        ' frame mode, starting at frame 1.
                        If lstrBufDadosRxRet.EndsWith("K") = True Then
                            lblnReadyToStore = True
                            llongNcurFrame = 1
                        Else
                            MsgBox("Arquivo não baixado. Código: " & lstrBufDadosRxRet, MsgBoxStyle.Exclamation)
                            Exit For
                        End If

                        lintStage = 5
                    Else

                        ' Replies are split on single spaces, so index 2 is the third word, and
                        ' ABORTED, END or DONT there ends the download. A reply with fewer than
                        ' three words throws here and reaches the Catch block with stage 4.
                        Dim lstrStrSep() As String = lstrBufDadosRxRet.Split(CType(" ", Char))
                        If lstrStrSep(2) = "ABORTED" Or lstrStrSep(2) = "END" Or lstrStrSep(2) = "DONT" Then
                            lblnReadyToStore = False
                            MsgBox("Arquivo não baixado. Código: " & lstrBufDadosRxRet, MsgBoxStyle.Exclamation)
                            Exit For
                        End If


                        ' Val returns 0 for text that does not start with a number, so any other
                        ' non-numeric word in that place is handled like frame 0. A number that
                        ' matches neither the expected frame nor 0 falls through to the attempt
                        ' check below.
                        Dim lVal As Integer = Val(lstrStrSep(2))
                        If lVal = llongNcurFrame Or lVal = 0 Then

                            ' The counter is 0 only after the last frame was stored, so this reply
                            ' answers "DL200 FRM 0 ." and closes the file.
                            If llongNcurFrame = 0 Then
                                My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, "*********End of file!********* " & System.DateTime.Now.ToString, True)
                                lblnReadyToStore = False
                                FunBlnSendCmdBaixarTodosArquivos = True
                                Exit For
                            End If

                            lintStage = 7
                            ' The declared length must equal the actual payload length. Otherwise
                            ' the frame is not stored and the pass counts as a failed attempt.
                            Dim lVal2 As Integer = Val(lstrStrSep(3))
                            lstrDados = Mid(lstrBufDadosRxRet, 22)
                            If lVal2 = lstrDados.Length Then

                                lintStage = 8
                                ' Counts stored frames, so the header handling below runs only for
                                ' the first one.
                                lbytFirst += 1

                                If lbytFirst = 1 Then
                                    'Processo para a primeira mensagem que foi recebida

                                    lintStage = 9
                                    ' The first line of the first frame is split at ':', and the
                                    ' text after the first colon selects the format. "E" means the
                                    ' payload is transformed, "N" means it is stored as received,
                                    ' and anything else rejects the file.
                                    Dim lstrStrSep2() As String = lstrBufDadosRxRet.Split(CType(vbLf, Char))
                                    Dim lstrStrSep3() As String = lstrStrSep2(0).Split(CType(":", Char))

                                    lstrTimeArch = lstrStrSep3(1)
                                    Call lstrTimeArch.Trim()

                                    'Verify if the firsts chars contains E
                                    If lstrTimeArch.Contains("E") Then

                                        lintStage = 10

                                        ' For the E format the payload starts at character 31
                                        ' instead of 22. lblnFirstMsg makes every later frame go
                                        ' through the same transformation.
                                        lstrDados = Mid(lstrBufDadosRxRet, 31)
                                        lblnFirstMsg = True
                                        Dim i As Integer
                                        Dim lintAuxMath As Integer
                                        For i = 1 To lstrDados.Length
                                            ' Each character code has 10 subtracted and is then
                                            ' XORed with 51. For example, code 71 becomes 61 and
                                            ' then 14.
                                            lintAuxMath = Asc(Mid(lstrDados, i, 1)) - 10
                                            lintAuxMath = lintAuxMath Xor 51
                                            Mid(lstrDados, i, 1) = Chr(lintAuxMath)
                                        Next i
                                        lstrDados = "FORMAT: E" & lstrDados
                                        'Write to file...

                                        My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, lstrDados, True)

                                        lintStage = 11
                                    ElseIf lstrTimeArch.Contains("N") Then

                                        lblnFirstMsg = False
                                        'Write to file...
                                        My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, lstrDados, True)

                                        lintStage = 12
                                    Else


                                        ' The rejection text is left in the shared
                                        ' gstrDL200BufferDwlFile. No message box is shown on this
                                        ' path, and the function returns False.
                                        gstrDL200BufferDwlFile = "Arquivo inválido ou corrompido. " & lstrBufDadosRxRet
                                        lblnReadyToStore = False
                                        lintStage = 13
                                        Exit For

                                    End If

                                Else

                                    ' Later frames follow the first frame's decision: the
                                    ' subtract-10 then XOR-51 step for the E format, a plain
                                    ' append otherwise.
                                    If lblnFirstMsg = True Then

                                        lintStage = 14
                                        Dim liAuxMath, lith As Integer
                                        For lith = 1 To lstrDados.Length
                                            liAuxMath = Asc(Mid(lstrDados, lith, 1)) - 10
                                            liAuxMath = liAuxMath Xor 51
                                            Mid(lstrDados, lith, 1) = Chr(liAuxMath)
                                        Next lith

                                        My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, lstrDados, True)
                                        lintStage = 15
                                    Else
                                        'Write to file...
                                        My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, lstrDados, True)
                                        lintStage = 16
                                    End If

                                End If


                                ' After the last frame is stored the counter becomes 0, and the
                                ' outer loop then requests frame 0 to get the closing reply.
                                If lVal = 0 Then ' qdo recebe frame  = a 0 indica que esta no ultimo frame
                                    lintStage = 17
                                    llongNcurFrame = 0
                                    Exit For
                                End If

                                lintStage = 18
                                llongNcurFrame += 1


                                ' Progress updates are wrapped so that an error in the progress
                                ' form or status bar only sets stage 19 and the transfer goes on.
                                Try

                                    lintArquivoOpen = lintArquivoOpen + 1

                                    Call sub_UpdatePrgBar(lintArquivoOpen, False)

                                    frmMain.sbStatusBar_Panel3.Value = lintArquivoOpen

                                Catch ex As Exception
                                    Dim lstrError As String = 0
                                    lintStage = 19
                                End Try

                                ' gdblTimeCycle is a shared running total that this function adds
                                ' to but never resets. Example: 0.1234 s added to 1.5 gives
                                ' 1.6234, which rounds to 1.623.
                                ldblTimeArch = (Microsoft.VisualBasic.Timer - dblTimeCycle)
                                gdblTimeCycle = gdblTimeCycle + ldblTimeArch
                                gdblTimeCycle = Math.Round(gdblTimeCycle, 3)

                                frmPrgBar.lblStatus.Text = "Transferindo arquivo: " & pstrNome & _
                                            " do DL200. Pacote número: " & llongNcurFrame & _
                                            " de " & glngNumFramesDL200BaixarArquivo & ". Tempo transcorrido: " & _
                                                        gdblTimeCycle & " s."

                                lintStage = 20

                                Exit For
                            Else
                                Dim lVal4 As Integer = 0
                                lintStage = 21
                            End If

                        Else
                            Dim lval3 As Integer = 0
                            lintStage = 22
                        End If
                        lintStage = 23
                    End If

                    ' Reached when an attempt did not leave the loop. On the third such attempt
                    ' the download ends with an error.
                    If lcurRetrans > 2 Then
                        MsgBox("Erro enviar comando baixar arquivo!", _
                                MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))

                        Call frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False

                        lblnReadyToStore = False
                        lintStage = 24
                        Exit For

                    End If

                Next 'retrans
            Loop While (lblnReadyToStore)

            ' Normal exit clears the shared flag, restores the cursor and calls
            ' Sub_CtrlExpMem(True), mirroring the setup at the top.
            lintStage = 25

            gblnBaixarArquivoDL200 = False
            Application.UseWaitCursor = False
            Call Sub_CtrlExpMem(True)
        Catch ex As Exception
            ' Any exception, such as a reply with too few tokens, is reported with the last stage
            ' value as the code.
            MsgBox("Erro ao enviar/receber dados do equipamento. " & _
                   "Transferência do arquivo abortada! Codigo do erro: " & lintStage, MsgBoxStyle.Critical, Nothing)
            gblnBaixarArquivoDL200 = False
            Application.UseWaitCursor = False
        End Try

    End Function


    ''' <summary>
    ''' Sends pstrBuffer as a delete request. A reply whose last eight characters are "Deleted." is
    ''' reported as success, any other non-empty reply is shown as is, and an empty reply is
    ''' reported as no files. The result is set to False and not changed afterwards, so the outcome
    ''' is visible only in the message boxes.
    ''' </summary>
    Public Function FunBlnSendCmdApagarArquivo(ByVal pstrBuffer As String) As Boolean

        Dim lbytNumeroRetrans As Integer
        Dim lcurRetrans As Integer

        FunBlnSendCmdApagarArquivo = False

        Dim lsngBufferSize As Short = 0
        lsngBufferSize = 1000

        Application.UseWaitCursor = True

        Call Sub_CtrlExpMem(False)

        Dim lstrCmdApagArquivo As String = ""
        Dim lstrBufDadosRxRet As String = ""
        Dim lstrBufDadosTx As String = pstrBuffer
        Dim lintCurrentEvent As Integer = 0

        ' Only one attempt is made.
        lbytNumeroRetrans = 1

        For lcurRetrans = 1 To lbytNumeroRetrans

            lstrBufDadosRxRet = Nothing

            Call sub_RxTxImg(False)

            If MCO_FunboolEnvRecDado(CByte(lcurRetrans), _
                                     lstrBufDadosTx, _
                                     lstrBufDadosRxRet, _
                                     lsngBufferSize, _
                                     False, _
                                     2000) = False Then
                MsgBox("Erro enviar comando baixar arquivo!", _
                  MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            Else

                If Strings.Right(lstrBufDadosRxRet, 8) = "Deleted." Then
                    MsgBox("Arquivo apagado com sucesso.", MsgBoxStyle.Information)
                    Exit For
                Else
                    If lstrBufDadosRxRet.Length > 0 Then
                        MsgBox(lstrBufDadosRxRet, MsgBoxStyle.Exclamation)
                    Else
                        MsgBox("No Files...", MsgBoxStyle.Exclamation)
                    End If

                End If

            End If

            ' With a single attempt, this error is shown only when gbytNumRetrans is less than 1.
            If lcurRetrans > gbytNumRetrans Then
                MsgBox("Erro enviar comando baixar arquivo!", _
                        MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))
                Call frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
            End If

        Next 'retrans

        Application.UseWaitCursor = False
        Call Sub_CtrlExpMem(True)

    End Function


    ''' <summary>
    ''' Clears the file list through SubPreparListViewArquivos, then requests it with "DL200 DIR". A
    ''' reply starting with "#" holds '#'-prefixed entries, and each entry's first five
    ''' comma-separated fields go in order to SubShowFilesListView. Any other reply is shown in a
    ''' message box, with a fixed text if the reply is empty.
    ''' </summary>
    Public Function FunBlnSendCmdExplorarMem() As Boolean

        Dim lbytNumeroRetrans As Integer
        Dim lcurRetrans As Integer

        FunBlnSendCmdExplorarMem = False

        Dim lsngBufferSize As Short = 0

        Call Sub_CtrlExpMem(False)

        lsngBufferSize = 300

        Dim lstrBufDadosRxRet As String = ""
        Dim lstrBufDadosTx As String = "DL200 DIR"

        Dim lintCurrentEvent As Integer = 0

        lbytNumeroRetrans = 1

        Call SubPreparListViewArquivos()

        Application.UseWaitCursor = True

        For lcurRetrans = 1 To lbytNumeroRetrans

            lstrBufDadosRxRet = Nothing

            Call sub_RxTxImg(False)

            If MCO_FunboolEnvRecDado(CByte(lcurRetrans), _
                                     lstrBufDadosTx, _
                                     lstrBufDadosRxRet, _
                                     lsngBufferSize, _
                                     False, _
                                     500) = False Then

                MsgBox("Erro Enviar comando Explorar Memoria!", _
                  MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            Else
                If Mid(lstrBufDadosRxRet, 1, 1) = "#" Then

                    Dim j As Integer

                    ' Because the reply starts with '#', element 0 of the split is empty and the
                    ' loop starts at 1. Example: "#a,b,c,d,e#f,g,h,i,j" gives three elements and
                    ' two list rows. Each entry needs at least five fields, or the indexing
                    ' throws.
                    Dim lstrStrSep() As String = lstrBufDadosRxRet.Split(CType("#", Char))

                    For j = 1 To lstrStrSep.Length - 1

                        Dim lstrStrSep2() As String = lstrStrSep(j).Split(CType(",", Char))
                        Call SubShowFilesListView(lstrStrSep2(0), _
                           lstrStrSep2(1), _
                           lstrStrSep2(2), _
                           lstrStrSep2(3), lstrStrSep2(4))
                    Next j

                    '#30/09/2010,12:58:08,162,Dados.csv,123
                    'Lista dos arquivos na memoria do DL200...
                    Exit For
                Else
                    If String.IsNullOrEmpty(lstrBufDadosRxRet) Then
                        lstrBufDadosRxRet = "Erro ao obter dados do DL200!"
                    End If
                    MsgBox(lstrBufDadosRxRet, MsgBoxStyle.Exclamation)

                End If
            End If

            ' With a single attempt, this error is shown only when gbytNumRetrans is less than 1.
            If lcurRetrans > gbytNumRetrans Then
                MsgBox("Erro Enviar comando Explorar Memória!", _
                        MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))
                Call frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False

            End If

        Next 'retrans Explorar mempria

        Application.UseWaitCursor = False

        Call Sub_CtrlExpMem(True)

    End Function

    Public Sub Sub_CtrlExpMem(ByVal pblCtrl As Boolean)

    End Sub

    ''' <summary>
    ''' Sends "DL200 FORMAT" up to gbytNumRetrans + 1 times. Only the exact reply "Memory Card
    ''' Formatted." succeeds: it stamps the status label with the current time and returns True.
    ''' Example: with gbytNumRetrans = 2 there are three attempts, and the error box appears after
    ''' the third fails. A failed exchange ends the function at once, with no retry.
    ''' </summary>
    Public Function FunBlnSendCmdFormatarMem() As Boolean

        Dim lbytNumeroRetrans As Integer
        Dim lcurRetrans As Integer

        FunBlnSendCmdFormatarMem = False

        Dim lsngBufferSize As Short = 0
        lsngBufferSize = 300

        Dim lstrBufDadosRxRet As String = ""
        Dim lstrBufDadosTx As String = "DL200 FORMAT"

        Dim lintCurrentEvent As Integer = 0


        For lcurRetrans = 1 To gbytNumRetrans + 1

            lstrBufDadosRxRet = Nothing

            Call sub_RxTxImg(False)

            If MCO_FunboolEnvRecDado(CByte(lcurRetrans), _
                                     lstrBufDadosTx, _
                                     lstrBufDadosRxRet, _
                                     lsngBufferSize, _
                                     False, _
                                     2000) = False Then

                MsgBox("Erro Enviar comando Formatar Memoria!", _
                  MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            Else
                If lstrBufDadosRxRet = "Memory Card Formatted." Then
                    FunBlnSendCmdFormatarMem = True
                    lblStatusFormat.Text = "Memory Card Formatted. " & System.DateTime.Now
                    Exit For
                Else
                    lblStatusFormat.Text = "Erro na formatação da memória."
                End If
            End If

            If lcurRetrans > gbytNumRetrans Then
                MsgBox("Erro Enviar comando Formatar Memoria!", _
                        MsgBoxStyle.Critical, GetStrings(gintLanguage + 103))
                Call frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False

            End If

        Next 'retrans

        Application.UseWaitCursor = False

    End Function


    ''' <summary>
    ''' Maps rule numbers 1 to 4 onto their stop buttons. Any other number changes nothing.
    ''' </summary>
    Public Sub SubHabilitaCmdStopRegras(ByVal pintRegra As Integer, ByVal pbln As Boolean)

        Select Case pintRegra

            Case 1

                cmdAquiR1Parar.Enabled = pbln


            Case 2

                cmdAquiR2Parar.Enabled = pbln

            Case 3

                cmdAquiR3Parar.Enabled = pbln

            Case 4

                cmdAquiR4Parar.Enabled = pbln

        End Select

    End Sub


    ''' <summary>
    ''' Maps rule numbers 1 to 4 onto their start buttons. Any other number changes nothing.
    ''' </summary>
    Public Sub SubHabilitaCmdStartRegras(ByVal pintRegra As Integer, ByVal pbln As Boolean)

        Select Case pintRegra

            Case 1

                cmdAquiR1Iniciar.Enabled = pbln

            Case 2

                cmdAquiR2Iniciar.Enabled = pbln


            Case 3

                cmdAquiR3Iniciar.Enabled = pbln


            Case 4

                cmdAquiR4Iniciar.Enabled = pbln


        End Select

    End Sub

    ''' <summary>
    ''' Returns True when the file name stored for a rule 1 to 4 is also used by a different rule.
    ''' Every ']' is removed from the equipment name so it cannot close the bracketed table name;
    ''' for example, "DL]1" gives [DL1_Config]. A rule with no row returns False at once. If all
    ''' four rules are checked with no match, the function ends without assigning a result and so
    ''' returns False.
    ''' </summary>
    Public Function FunBlnCheckRepNomeArquivo() As Boolean

        Dim lintIDEquiAux As Integer = Nothing
        Dim lstrNomeEquiAux As String = ""
        Call Sub_GetIDandNomeEqui(lintIDEquiAux, lstrNomeEquiAux)
        Dim lstrTabela As String = "[" & Replace(lstrNomeEquiAux, "]", "") & "_Config]"

        For i As Integer = 1 To 4

            Dim rs As DAO.Recordset
            Dim lstrSQL As String = "SELECT * FROM " & lstrTabela & " Where Regra = " & i & " ;"
            rs = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rs.EOF = False Then

                Dim lstrAux As String = ""
                lstrAux = rs!NomeArquivo.Value

                rs.Close()

                ' The second query reads every row so the rule's name is compared with all others.
                ' Rows of the same rule are skipped by the Regra test.
                lstrSQL = "SELECT * FROM " & lstrTabela & "  ;"
                rs = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rs.EOF = False Then
                    rs.MoveFirst()

                    While rs.EOF = False
                        If rs!Regra.Value <> i And lstrAux = rs!NomeArquivo.Value Then
                            rs.Close()
                            Return True
                        End If
                        rs.MoveNext()

                    End While

                End If


            Else
                Return False
            End If

            rs.Close()

        Next 'For numero de conjuntos de regras

    End Function


    Private Sub frmDL200_Comm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each array has upper bound 3, so indexes 0 to 3 hold rules 1 to 4. The picture helpers
        ' reach them as pintRegra - 1.
        fchkRegrasDwl = New CheckBox(3) {chkRegra1, chkRegra2, chkRegra3, chkRegra4}

        fpicRegrasDwl_Ok = New PictureBox(3) {Me.picDwlRegra1_OK, Me.picDwlRegra2_OK, Me.picDwlRegra3_OK, Me.picDwlRegra4_OK}
        fpicRegrasDwl_Err = New PictureBox(3) {Me.picDwlRegra1_Err, Me.picDwlRegra2_Err, Me.picDwlRegra3_Err, Me.picDwlRegra4_Err}

        fpicRegrasUpl_Ok = New PictureBox(3) {Me.picUplRegra1_OK, Me.picUplRegra2_OK, Me.picUplRegra3_OK, Me.picUplRegra4_OK}
        fpicRegrasUpl_Err = New PictureBox(3) {Me.picUplRegra1_Err, Me.picUplRegra2_Err, Me.picUplRegra3_Err, Me.picUplRegra4_Err}

        Call Sub_CleanPicDwl()
        Call Sub_CleanPicUpl()

        Dim lstrIP As String = ""
        Dim lstrMask As String = ""

        ' The stored address and mask fill the editable fields, the current-address box and the
        ' shared endpoint gstrENIP. The port is fixed at 6342 here.
        Call Mod_DL200.Sub_GeIPfromDB(lstrIP, lstrMask)

        gstrENIP = lstrIP
        gintENPort = 6342
        txtIPAddress.Text = lstrIP

        txtMask.Text = lstrMask


        txtIPAtual.Text = lstrIP

        lblMsgDwlRegras.Text = ""

        txtFileOpened.Text = gstrAppPath & "Working"

    End Sub

    ''' <summary>
    ''' pintRegra must be 1 to 4. Exactly one of that rule's two download pictures is left visible.
    ''' </summary>
    Private Sub Sub_ControlPicDwlRegras(ByVal pintRegra As Integer, ByVal pblnDwlOk As Boolean)

        If pblnDwlOk Then
            'Ok
            Me.fpicRegrasDwl_Ok(pintRegra - 1).Visible = True
            Me.fpicRegrasDwl_Err(pintRegra - 1).Visible = False
        Else
            'Error
            Me.fpicRegrasDwl_Err(pintRegra - 1).Visible = True
            Me.fpicRegrasDwl_Ok(pintRegra - 1).Visible = False
        End If

    End Sub

    ''' <summary>
    ''' pintRegra must be 1 to 4. Exactly one of that rule's two upload pictures is left visible.
    ''' </summary>
    Private Sub Sub_ControlPicUplRegras(ByVal pintRegra As Integer, ByVal pblnDwlOk As Boolean)

        If pblnDwlOk Then
            'Ok
            Me.fpicRegrasUpl_Ok(pintRegra - 1).Visible = True
            Me.fpicRegrasUpl_Err(pintRegra - 1).Visible = False
        Else
            'Error
            Me.fpicRegrasUpl_Err(pintRegra - 1).Visible = True
            Me.fpicRegrasUpl_Ok(pintRegra - 1).Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Hides both pictures of every rule, so no status shows until a helper above sets one.
    ''' </summary>
    Private Sub Sub_CleanPicDwl()
        Dim i As Integer = 0

        For i = 0 To Me.fpicRegrasDwl_Ok.Length - 1

            Me.fpicRegrasDwl_Ok(i).Visible = False
            Me.fpicRegrasDwl_Err(i).Visible = False

        Next 'i

    End Sub

    Private Sub Sub_CleanPicUpl()
        Dim i As Integer = 0

        For i = 0 To Me.fpicRegrasUpl_Ok.Length - 1

            Me.fpicRegrasUpl_Ok(i).Visible = False
            Me.fpicRegrasUpl_Err(i).Visible = False

        Next 'i

    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The form becomes an MDI child of frmMain, and frmMain is shown as part of construction.
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The address and mask are saved to the database only after both pass validation. On failure
    ''' the form stays open with the restored values.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim ldblFlag As Boolean = Fun_ValidarTodosDados() ' tratar resposta
        If ldblFlag = False Then
            Call MsgBox("Wrong data! It is not possible to continue.", _
                         MsgBoxStyle.Critical)
            Exit Sub
        End If
        Call Mod_DL200.Sub_SaveIPtoDB(Me.txtIPAddress.Text, Me.txtMask.Text)

        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts at True and becomes False when either field fails IsValidIPAddress (called with 0 for
    ''' the address and 1 for the mask) or when an exception occurs. A failing field is reset from
    ''' fstrIPAddressC or fstrMaskC. Example: both invalid gives "Invalid values for: IP Address,
    ''' Mask", and only the mask invalid gives "Invalid values for: , Mask".
    ''' </summary>
    Private Function Fun_ValidarTodosDados() As Boolean
        Try
            Fun_ValidarTodosDados = True ' metodo otimista Soma TRUE

            Dim ldblaux As Boolean = False
            Dim ldblaux1 As Boolean
            Dim lstrMsg As String = ""

            lstrMsg = "Invalid values for: "

            ldblaux = IsValidIPAddress(txtIPAddress.Text, 0)

            If ldblaux = False Then
                txtIPAddress.Text = fstrIPAddressC ' Restaura memória
                lstrMsg &= "IP Address"
            End If

            ldblaux1 = False

            ldblaux1 = IsValidIPAddress(txtMask.Text, 1)

            If ldblaux1 = False Then
                txtMask.Text = fstrMaskC
                lstrMsg &= ", Mask"
            End If

            If Not ldblaux = True Or Not ldblaux1 = True Then
                MsgBox(lstrMsg, MsgBoxStyle.Critical)
                Fun_ValidarTodosDados = False ' metodo otimista Soma falso pois existem false
            End If

        Catch ex As Exception
            Fun_ValidarTodosDados = False
        End Try

    End Function

End Class
