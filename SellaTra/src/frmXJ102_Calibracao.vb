' Runs the XJ102 calibration screen. The operator logs in, the calibration password is checked and
' queued, and most buttons then add a command record to the shared gAsyncCmmdSend array instead of
' talking to the device directly. Every queued frame has the same shape: the device ID byte, the
' '@' function byte, the password as high and low bytes, a subcommand byte and usually a two-byte
' big-endian value, plus a 1000 ms timeout and a CommandIndex constant that identifies the
' command. The public FunBln_XJ102_* functions do a blocking exchange through
' MCO_FunboolEnvRecDado, check the reply's length, CRC and exception byte, and read values from
' fixed reply positions. FunBln_XJ102_SendSenhaCalibrar sends the queued password frames; an
' accepted reply sets the gcstOLCalibration bit in gintOnLineStatus and unlocks the panels for the
' logged-in level, and closing the form clears that bit again.
Option Explicit On

Imports System.Runtime.InteropServices.ComTypes
Imports Microsoft
Imports System.Runtime.InteropServices

''' <summary>
''' Keeps its working state in globals (gAsyncCmmdSend, gintOnLineStatus, gintSenhaCalibXJ102,
''' gbytID) and in the frmMain, frmPrgBar and frmADLogger forms, not in fields of this class.
''' </summary>
Public Class frmXJ102_Calibracao

    ''' <summary>
    ''' Closing the form undoes the unlock. The menu entry is readjusted through frmMain, and And
    ''' Not masks only the gcstOLCalibration bit out of gintOnLineStatus, so every other status bit
    ''' keeps its value.
    ''' </summary>
    Private Sub frmXJ102_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        gintOnLineStatus = gintOnLineStatus And Not gcstOLCalibration
    End Sub


    ''' <summary>
    ''' Sends the ready-made frame in pstrBuffer once and waits up to pintTimeOut ms for a
    ''' 9-character reply. If the reply passes the CRC check and is not an exception, reply bytes 5
    ''' to 8 are decoded as a Single into psngValue. True is returned only on that path. Every other
    ''' outcome closes the progress window, hides the status-bar gauge, clears the wait cursor and
    ''' returns False. FunBln_XJ102_CalibrarZero builds its frame and calls this function.
    ''' </summary>
    Public Function FunBln_XJ102_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim Blnresult As Boolean
        Dim intRequest As Integer
        ' Preset to False so that every early Exit Function and the LocalError path report failure
        ' unless the success assignment near the end is reached.
        FunBln_XJ102_CalibrarFloat = False
        intRequest = 0
        ' Receives the four float bytes in reversed order, index 3 first.
        Dim tmpArray(3) As Byte
        Dim l_strCmmdID As String
        Dim l_intLen As Short
        Dim l_intAddress As Integer
        Dim l_lngIndex As Long

        Dim l_strOutBuffer As String
        Dim l_strInBuffer As String = ""
        Dim l_strInBufferPartial As String = ""
        Dim l_strCmmd As String = ""
        Dim l_strCRCCmmd As String
        Dim l_blnRxCRCFlag As Boolean
        Blnresult = False

        ' The wait cursor is set for the whole application, so each exit path below must set it
        ' back to False.
        System.Windows.Forms.Application.UseWaitCursor = True

        ' From here on, any runtime error jumps to LocalError and returns False. This includes Asc
        ' on an empty Mid result when an accepted reply is shorter than a position read below.
        On Error GoTo LocalError
        ' The progress window and the status-bar gauge use a range of 0 to 1 and are advanced to 1
        ' before sending, because there is exactly one step.
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        l_lngIndex = 0
        sub_RxTxImg(False)
        l_lngIndex = l_lngIndex + 1
        sub_UpdatePrgBar(l_lngIndex, False)
        frmMain.sbStatusBar_Panel3.Value = l_lngIndex

        l_intLen = 0
        l_intAddress = 0

        ' Reply length passed to MCO_FunboolEnvRecDado: 9 characters, which covers the data bytes
        ' read at positions 5 to 8.
        l_intLen = 9
        l_strOutBuffer = ""
        ' The loop runs exactly once. intRequest is passed as the attempt number, and because it
        ' is 1 inside the loop, the intRequest > 0 check below always fires whenever control
        ' reaches it.
        For intRequest = 1 To 1

            ' A failed send or receive tears down the feedback and returns False without any
            ' message.
            If Not MCO_FunboolEnvRecDado(intRequest, pstrBuffer, l_strOutBuffer, l_intLen, False, pintTimeOut) Then
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            ' DoEvents runs only when gbytTipoConexao is below tipoCONEXAO_ETHERNET, which lets
            ' the form process pending messages after the exchange on those connection types.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then System.Windows.Forms.Application.DoEvents()

            ' The reply passes through MCO_Sub_GeraCRC_TCP_Com before MCO_funbool_ComparaCRC
            ' judges it.
            Call MCO_Sub_GeraCRC_TCP_Com(l_strOutBuffer)
            ' Replies of 2 characters or fewer skip the CRC and exception checks and end at the
            ' generic message after this block.
            If Len(l_strOutBuffer) > 2 Then

                If MCO_funbool_ComparaCRC(l_strOutBuffer) Then

                    'Nenhum erro encontrado
                    If Asc(Mid(l_strOutBuffer, 2, 1)) <> 192 Then
                        ' A second byte other than 192 marks a normal reply. Byte 5 goes to
                        ' tmpArray(3) and byte 8 to tmpArray(0), reversing the wire order before
                        ' FunBln_Convert_4BytesToFloat. For example, reply bytes 63, 128, 0, 0 are
                        ' stored as 0, 0, 128, 63.
                        tmpArray(3) = (Asc(Mid(l_strOutBuffer, 5, 1)))
                        tmpArray(2) = (Asc(Mid(l_strOutBuffer, 6, 1)))
                        tmpArray(1) = (Asc(Mid(l_strOutBuffer, 7, 1)))
                        tmpArray(0) = (Asc(Mid(l_strOutBuffer, 8, 1)))
                        Blnresult = FunBln_Convert_4BytesToFloat(tmpArray, psngValue)
                        Exit For
                    ElseIf Asc(Mid(l_strOutBuffer, 2, 1)) = 192 Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                Else
                    ' CRC mismatch. GetStrings indexes are offset by gintLanguage to pick the text
                    ' in the current language; message 107 is shown and the call fails.
                    MsgBox(GetStrings(107 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only when the reply had 2 characters or fewer. Message 100 is shown and the
            ' function returns False.
            If intRequest > 0 Then
                MsgBox(GetStrings(100 + gintLanguage), MsgBoxStyle.Information)
                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        ' Normal exit: tear down the progress feedback, then report success.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XJ102_CalibrarFloat = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' The error path repeats the normal teardown but leaves the False preset as the result.
LocalError:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Performs the same single exchange as FunBln_XJ102_CalibrarFloat but reads no data from the
    ''' reply. True only means that a reply longer than 2 characters passed the CRC check and was
    ''' not an exception.
    ''' </summary>
    Public Function FunBln_XJ102_Calibrar(ByVal pstrBuffer As String, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim Blnresult As Boolean
        Dim intRequest As Integer
        FunBln_XJ102_Calibrar = False
        intRequest = 0
        Dim tmpArray(3) As Byte
        Dim l_strCmmdID As String
        Dim l_intLen As Short
        Dim l_intAddress As Integer
        Dim l_lngIndex As Long

        Dim l_strOutBuffer As String
        Dim l_strInBuffer As String = ""
        Dim l_strInBufferPartial As String = ""
        Dim l_strCmmd As String = ""
        Dim l_strCRCCmmd As String
        Dim l_blnRxCRCFlag As Boolean
        Blnresult = False

        System.Windows.Forms.Application.UseWaitCursor = True

        On Error GoTo LocalError
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        l_lngIndex = 0
        sub_RxTxImg(False)
        l_lngIndex = l_lngIndex + 1
        sub_UpdatePrgBar(l_lngIndex, False)
        frmMain.sbStatusBar_Panel3.Value = l_lngIndex

        l_intLen = 0
        l_intAddress = 0

        ' The expected reply length is 8 here, against 9 in the float and return-value readers.
        l_intLen = 8
        l_strOutBuffer = ""
        For intRequest = 1 To 1

            ' Failures are handled as in FunBln_XJ102_CalibrarFloat. A failed exchange or an
            ' exception reply returns False silently, a CRC mismatch shows message 107, and a
            ' short reply shows message 100.
            If Not MCO_FunboolEnvRecDado(intRequest, pstrBuffer, l_strOutBuffer, l_intLen, False, pintTimeOut) Then
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then System.Windows.Forms.Application.DoEvents()

            Call MCO_Sub_GeraCRC_TCP_Com(l_strOutBuffer)
            If Len(l_strOutBuffer) > 2 Then

                If MCO_funbool_ComparaCRC(l_strOutBuffer) Then

                    'Nenhum erro encontrado
                    If Asc(Mid(l_strOutBuffer, 2, 1)) <> 192 Then
                        Exit For
                    ElseIf Asc(Mid(l_strOutBuffer, 2, 1)) = 192 Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                Else
                    MsgBox(GetStrings(107 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            If intRequest > 0 Then
                MsgBox(GetStrings(100 + gintLanguage), MsgBoxStyle.Information)
                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XJ102_Calibrar = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

LocalError:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function


    ''' <summary>
    ''' InitializeComponent must run first so the controls exist. The form then becomes an MDI child
    ''' of frmMain, and frmMain is shown so the child has a visible container.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Walks the whole gAsyncCmmdSend array and, for every entry whose CommandIndex is
    ''' gcstAsyncOLSendSenhaCalibXJ102 (queued by cmdSendPasswordCal), sends that entry's Buffer
    ''' with retries. Each accepted reply sets the calibration bit and calls liberarCalibração. The
    ''' result stays False when no entry matches or when a failure exit happens before any success.
    ''' </summary>
    Public Function FunBln_XJ102_SendSenhaCalibrar() As Boolean
        Dim Blnresult As Boolean
        Dim intRquest As Integer
        FunBln_XJ102_SendSenhaCalibrar = False
        Dim intRequest As Integer = 0
        Dim l_intPosCommand As Integer
        Dim l_intPosAddress As Integer
        Dim l_intPosBlock As Integer
        Dim l_intPosLen As Integer
        Dim l_strCmmdID As String
        Dim l_strAddress As String
        Dim l_strBlock As String
        Dim l_strLen As String
        Dim l_strBin As String
        Dim l_strNumRgExpected As String
        Dim l_intiCmmd As Integer = 0
        Dim l_intiFunctionCode As Integer
        Dim l_intiAddress As Integer
        Dim l_intiBlocks As Integer
        Dim l_intiLen As Integer

        Dim l_strOutBuffer As String
        Dim l_strInBuffer As String = ""
        Dim l_strInBufferPartial As String = ""
        Dim l_strCmmd As String = ""
        Dim l_strCRCCmmd As String

        Dim l_blnRxCRCFlag As Boolean

        Dim l_strResp As String
        Blnresult = False


        On Error GoTo LocalError

        ' LBound and UBound cover the whole array, so duplicate password entries queued by
        ' repeated logins are each sent in turn.
        For intRequest = LBound(gAsyncCmmdSend) To UBound(gAsyncCmmdSend)
            If gAsyncCmmdSend(intRequest).CommandIndex = gcstAsyncOLSendSenhaCalibXJ102 Then
                ' The Save button and the calibration panel are locked while the password exchange
                ' runs. liberarCalibração re-enables them after an accepted reply.
                cmdSalvar.Enabled = False
                System.Windows.Forms.Application.UseWaitCursor = True
                gbCalibracao.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = True
                
                ' The frmMain online-communication timer is disabled before the exchange, and this
                ' function does not enable it again.
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                Dim l_lngIndex = 0
                sub_RxTxImg(False)
                l_lngIndex = l_lngIndex + 1
                sub_UpdatePrgBar(l_lngIndex, False)
                frmMain.sbStatusBar_Panel3.Value = l_lngIndex

                l_strCmmd = Nothing
                ' The queued Buffer is sent unchanged; the entry's own TimeOut field is not used,
                ' because each attempt below passes 10.
                l_strCmmd = gAsyncCmmdSend(intRequest).Buffer
                Dim l_bytLen As Short = 0
                Dim l_intAddress = 0
                ' Expected reply length: 9 characters.
                l_bytLen = 9
                l_strOutBuffer = ""
                ' Makes up to gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2,
                ' attempts 1, 2 and 3 are made, and the check at the end of the loop gives up
                ' after attempt 3.
                For intRquest = 1 To gbytNumRetrans + 1

                    ' A failed exchange shows messages 102 and 103 and aborts at once, without
                    ' using the remaining retries.
                    If Not MCO_FunboolEnvRecDado(intRquest, l_strCmmd, l_strOutBuffer, l_bytLen, False, 10) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then System.Windows.Forms.Application.DoEvents()

                    Call MCO_Sub_GeraCRC_TCP_Com(l_strOutBuffer)
                    If Len(l_strOutBuffer) > 2 Then

                        ' Unlike the calibration readers, a CRC mismatch shows no message here and
                        ' simply moves on to the next attempt.
                        If MCO_funbool_ComparaCRC(l_strOutBuffer) Then

                            'Nenhum erro encontrado
                            If Asc(Mid(l_strOutBuffer, 2, 1)) <> 192 Then
                                Exit For
                            ElseIf Asc(Mid(l_strOutBuffer, 2, 1)) = 192 Then
                                ' Exception reply: message 104 is shown followed by the numeric
                                ' value of byte 3, then the function aborts without retrying.
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(l_strOutBuffer, 3, 1)) & "", MsgBoxStyle.Information)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If

                    End If

                    ' All attempts are used up, so the function returns its current result without
                    ' a message.
                    If intRquest > gbytNumRetrans Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                ' Marks success and sets the gcstOLCalibration bit, which FormClosed clears later.
                FunBln_XJ102_SendSenhaCalibrar = True
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                ' Shows the panels allowed for the frmADLogger login level.
                liberarCalibração()
                System.Windows.Forms.Application.UseWaitCursor = False
            End If
        Next

        Exit Function

LocalError:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Single exchange that expects a 9-character reply. On an accepted reply it reads two unsigned
    ''' big-endian 16-bit words: bytes 6 and 7 into pintBufferIn, and bytes 8 and 9 into
    ''' pintBufferInAD. Unlike the other readers it never calls DoEvents. Failure handling and
    ''' teardown match FunBln_XJ102_CalibrarFloat.
    ''' </summary>
    Public Function FunBln_XJ102_CalibrarRetorno(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim Blnresult As Boolean
        Dim intRequest As Integer
        FunBln_XJ102_CalibrarRetorno = False
        intRequest = 0
        Dim l_intLen As Short
        Dim l_intAddress As Integer
        Dim l_lngIndex As Long

        Dim l_strOutBuffer As String
        Dim l_strInBuffer As String = ""
        Dim l_strInBufferPartial As String = ""
        Dim l_strCmmd As String = ""
        Dim l_strCRCCmmd As String
        Dim l_blnRxCRCFlag As Boolean
        Blnresult = False

        System.Windows.Forms.Application.UseWaitCursor = True

        On Error GoTo LocalError
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        l_lngIndex = 0
        sub_RxTxImg(False)
        l_lngIndex = l_lngIndex + 1
        sub_UpdatePrgBar(l_lngIndex, False)
        frmMain.sbStatusBar_Panel3.Value = l_lngIndex

        l_intLen = 0
        l_intAddress = 0

        l_intLen = 9
        l_strOutBuffer = ""
        For intRequest = 1 To 1

            If Not MCO_FunboolEnvRecDado(intRequest, pstrBuffer, l_strOutBuffer, l_intLen, False, pintTimeOut) Then
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(l_strOutBuffer)
            If Len(l_strOutBuffer) > 2 Then

                If MCO_funbool_ComparaCRC(l_strOutBuffer) Then

                    'Nenhum erro encontrado
                    If Asc(Mid(l_strOutBuffer, 2, 1)) <> 192 Then
                        ' High byte times 256 plus low byte. For example, bytes 1 and 44 give 300;
                        ' the range is 0 to 65535.
                        pintBufferIn = (Asc(Mid(l_strOutBuffer, 6, 1)) * 256) + Asc(Mid(l_strOutBuffer, 7, 1))
                        pintBufferInAD = (Asc(Mid(l_strOutBuffer, 8, 1)) * 256) + Asc(Mid(l_strOutBuffer, 9, 1))
                        Exit For
                    ElseIf Asc(Mid(l_strOutBuffer, 2, 1)) = 192 Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                Else
                    MsgBox(GetStrings(107 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            If intRequest > 0 Then
                MsgBox(GetStrings(100 + gintLanguage), MsgBoxStyle.Information)
                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XJ102_CalibrarRetorno = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

LocalError:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function


    ''' <summary>
    ''' Queues subcommand 9 with two zero data bytes under gcstAsyncOLSendCalibXJ102Salvar. Like
    ''' every queuing handler here, it adds nothing unless the gcstOnlineState bit is set in
    ''' gintOnLineStatus.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            ' Grows the shared queue by one slot and fills the new last slot; ReDim Preserve keeps
            ' the earlier entries.
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            ' The stored password is split into a high byte (value \ 256) and a low byte (value
            ' Mod 256). For example, 1234 gives 4 and 210.
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(9) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102Salvar
        End If
    End Sub

    ''' <summary>
    ''' Sends subcommand 1 followed by three zero bytes, one more data byte than cmdZeroSensor_Click
    ''' sends under the same CommandIndex.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102Zero
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 7 with zero data, tagged with the Span10V index.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(7) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102Span10V
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 8 with zero data. cmdEnviarSerial_Click uses the same code byte 8 to carry a
    ''' serial number.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(8) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102Span5V
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 12 with zero data, under gcstAsyncOLSendCalibXJ102ZeroSpanSAnaCurr1.
    ''' cmdvalordetensaocel_Click queues the same bytes under a different index.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(12) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102ZeroSpanSAnaCurr1
        End If
    End Sub

    ''' <summary>
    ''' The frame bytes equal those of cmdSalvar_Click (subcommand 9, zero data); only the
    ''' CommandIndex differs.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(9) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102Span100mV
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 11 with zero data, the same bytes as the Default Modbus frames, tagged with the
    ''' PT100 span index.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(11) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102SpanPT100

        End If
    End Sub

    ''' <summary>
    ''' Subcommand 6 with zero data. cmdCalZeroSaidaAnalog_Click uses the same code byte together
    ''' with a value.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102ZeroPT100
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(6) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
        End If
    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reading the serial number is delegated entirely to MDC_SubSendCmd11; nothing is queued here.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' Queues subcommand 8 with the nUDSerial value as two big-endian bytes. For example, 300
    ''' becomes 1 and 44.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            Dim l_sngTempADCTemp As Single = 0
            Dim l_strTempADC As String = ""

            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(8) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)

            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendXJ102TrocaSerial
        End If

    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closing the form raises FormClosed, which clears the calibration bit.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Subcommand 10 with the two zero bytes built in l_strTempADC, tagged as the 20 mA current
    ''' span.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            Dim l_intTempADCTemp As Integer = 0
            Dim l_sngTempADCTemp As Single = 0
            Dim l_strTempADC As String = ""

            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102SpanCorrente_20mA
            l_strTempADC = Chr(0) & Chr(0)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(10) & l_strTempADC
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer

            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
        End If
    End Sub


    ''' <summary>
    ''' Same bytes as cmdZero_Click (subcommand 1 plus three zeros) but tagged
    ''' gcstAsyncOLSendCalibXJ102Zero4mA.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102Zero4mA
        End If
    End Sub

    ''' <summary>
    ''' Queues the Default Modbus frame (subcommand 11) without the confirmation that
    ''' Button1_Click_2 asks for.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(11) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102DefaultModbus
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 18 with zero data under gcstAsyncOLSendCalibXJ102ZeroSpanSAnaCurr2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(18) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102ZeroSpanSAnaCurr2
        End If
    End Sub

    ''' <summary>
    ''' Queues the sensor zero (subcommand 1 with two zero bytes) instead of sending it at once, as
    ''' FunBln_XJ102_CalibrarZero does.
    ''' </summary>
    Private Sub cmdZeroSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSensor.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102Zero
        End If
    End Sub

    ''' <summary>
    ''' Blocking form of the zero command. It builds the subcommand-1 frame with the stored
    ''' password, hands it to FunBln_XJ102_CalibrarFloat and returns that function's result. The
    ''' float read back into l_sngPesoPadrao is not passed to the caller.
    ''' </summary>
    Public Function FunBln_XJ102_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim Blnresult As Boolean
        Dim intRequest As Integer
        FunBln_XJ102_CalibrarZero = False
        intRequest = 0
        Dim l_flagRetorno As Boolean
        Dim l_sngPesoPadrao As Single

        Dim l_intLen As Short
        Dim l_intAddress As Integer
        Dim l_lngIndex As Long

        Dim l_maxDivisions As Integer
        Dim l_minDivisions As Integer
        Dim l_femc4 As Integer

        Dim l_strOutBuffer As String
        Dim l_strInBuffer As String = ""
        Dim l_strInBufferPartial As String = ""
        Dim l_strCmmd As String = ""
        Dim l_strCRCCmmd As String
        Dim l_blnRxCRCFlag As Boolean
        Blnresult = False


        On Error GoTo LocalError

        System.Windows.Forms.Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        l_maxDivisions = 0
        l_minDivisions = 0
        l_femc4 = 0
        ' FunGetFirmwareVersion fills the three ByRef locals. Its boolean result is overwritten by
        ' the calibration call below.
        l_flagRetorno = FunGetFirmwareVersion(l_maxDivisions, l_minDivisions, l_femc4) '// retorno para controlar as versões acima da v4.xx
        frmMain.sbStatusBar_Panel3.Visible = True
        l_lngIndex = 0
        sub_RxTxImg(False)
        l_lngIndex = l_lngIndex + 1
        sub_UpdatePrgBar(l_lngIndex, False)
        frmMain.sbStatusBar_Panel3.Value = l_lngIndex

        l_intLen = 0
        l_intAddress = 0
        Dim retornoLeitura As Integer = 0

        l_strOutBuffer = ""

        ' Here l_strOutBuffer carries the request frame, not a reply.
        l_strOutBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(1) & Chr(0) & Chr(0)
        l_sngPesoPadrao = 0
        l_flagRetorno = Me.FunBln_XJ102_CalibrarFloat(l_strOutBuffer, l_sngPesoPadrao, pintTimeOut)

        ' FunBln_XJ102_CalibrarFloat closes frmPrgBar and hides the gauge on every exit, and this
        ' function repeats both steps.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XJ102_CalibrarZero = l_flagRetorno
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

LocalError:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Queues subcommand 2 with the load-cell span from nUDSpamCelula. For example, 5000 becomes
    ''' bytes 19 and 136 (19 × 256 + 136). The ttp1 help set in Load describes this value as the
    ''' register 40001 reading at full cell load.
    ''' </summary>
    Private Sub cmdSpamCelula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamCelula.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(2) & Chr(nUDSpamCelula.Value \ 256) & Chr(nUDSpamCelula.Value Mod 256)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102SpamCelula
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 3 with the standard weight from nUDCalPesoPadrao, split the same way. For
    ''' example, 3000 becomes 11 and 184.
    ''' </summary>
    Private Sub cmdPesoPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPesoPadrao.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(3) & Chr(nUDCalPesoPadrao.Value \ 256) & Chr(nUDCalPesoPadrao.Value Mod 256)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ10PesoPadrao
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 5 carries no value. The ttp2 help tells the operator to place the standard weight
    ''' on the scale and wait for it to settle before pressing this button.
    ''' </summary>
    Private Sub cmdSpamScalaPesoPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamScalaPesoPadrao.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(5) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102SpamEscalaPesoPadrao
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 4 with the decimal-point setting. Load initialises nUDPontoDecimal from
    ''' gintENGDP_XJ102.
    ''' </summary>
    Private Sub cmdPontoDecimal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPontoDecimal.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(4) & Chr(nUDPontoDecimal.Value \ 256) & Chr(nUDPontoDecimal.Value Mod 256)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102PontoDecimal
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 6 with the analog-output zero offset encoded as a 16-bit two's-complement value.
    ''' </summary>
    Private Sub cmdCalZeroSaidaAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalZeroSaidaAnalog.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            Dim l_intCalValue As Single = 0
            ' 65536 - (v * -1) equals 65536 + v. For example, v = -5 gives 65531, which is sent as
            ' 255 and 251.
            l_intCalValue = 65536 - (nUDZeroSaidaAnalog.Value * -1)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(6) & Chr(l_intCalValue \ 256) & Chr(l_intCalValue Mod 256)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102ZeroSaidaAnalog
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 7 with the nUDCalSaidaAnalog value as two big-endian bytes.
    ''' </summary>
    Private Sub cmdSpamSaidaAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamSaidaAnalog.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(7) & Chr(nUDCalSaidaAnalog.Value \ 256) & Chr(nUDCalSaidaAnalog.Value Mod 256)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102SpamSaidaAnalog
        End If
    End Sub

    ''' <summary>
    ''' Asks for Yes or No first. Only on Yes, and only while online, is the default-calibration
    ''' frame queued under gcstAsyncOLSendCalibXJ102Default.
    ''' </summary>
    Private Sub cmdDefaultCal_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click
        Dim response As DialogResult = New DialogResult
        response = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If response = DialogResult.Yes Then

            Dim l_lngIndex As Long = 0
            Dim l_strBuffer As String = ""

            If (gintOnLineStatus And gcstOnlineState) Then
                l_lngIndex = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(l_lngIndex)
                ' Subcommand 10 followed by four zero bytes, two more than most frames carry.
                l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(10) & Chr(0) & Chr(0) & Chr(0) & Chr(0)
                gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
                gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
                gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102Default
            End If

        ElseIf response = DialogResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' On Yes, queues subcommand 11 with two zero bytes under
    ''' gcstAsyncOLSendCalibXJ102DefaultModbus, the same frame as Button1_Click_1.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim response As DialogResult = New DialogResult
        response = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If response = DialogResult.Yes Then

            Dim l_lngIndex As Long = 0
            Dim l_strBuffer As String = ""
            If (gintOnLineStatus And gcstOnlineState) Then

                l_lngIndex = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(l_lngIndex)
                l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(11) & Chr(0) & Chr(0)
                gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
                gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
                gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102DefaultModbus
            End If

        ElseIf response = DialogResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Subcommand 12 with zero data under gcstAsyncOLSendCalibXJ102ValorTensaoCel.
    ''' </summary>
    Private Sub cmdvalordetensaocel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdvalordetensaocel.Click
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)
            l_strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXJ102 \ 256) & Chr(gintSenhaCalibXJ102 Mod 256) & Chr(12) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendCalibXJ102ValorTensaoCel
        End If
    End Sub

    ''' <summary>
    ''' Seeds the decimal-point control from gintENGDP_XJ102, fixes the window size, paints both
    ''' "sent" indicators with DefColorError and attaches Portuguese help texts to the ttp1 to ttp3
    ''' controls.
    ''' </summary>
    Private Sub frmXJ102_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nUDPontoDecimal.Value = gintENGDP_XJ102
        Me.Size = New System.Drawing.Size(825, 613)
        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError
        ' Help for the span field, with worked examples of span value against decimal point as
        ' seen in register 40001.
        ToolTip1.SetToolTip(ttp1, "O valor configurado neste campo será o valor indicado no registro 40001 quando a célula de " & vbCrLf & _
                            "carga estiver medindo o valor máximo permitido pela mesma, ou seja, o span da medição." & vbCrLf & vbCrLf & _
                            "Exemplo 1: ao utilizar uma célula de carga para 10Kg, configurar este campo com o valor de " & vbCrLf & _
                            "10000, pois assim, após ajustado, quando a célula de carga for submetida a um peso de 10Kg " & vbCrLf & _
                            "o registro modbus 40001 irá indicar exatamente 10000 quando o ponto decimal estiver " & vbCrLf & _
                            "configurado com o valor 0, caso o ponto decimal esteja configurado para 3 será indicado 10,000." & vbCrLf & vbCrLf & _
                            "Exemplo 2: ao utilizar células de carga maiores, será necessário utilizar diferentes valores " & vbCrLf & _
                            "neste campo, por exemplo, com uma célula de carga para 500Kg, configure este campo com o valor " & vbCrLf & _
                            "de 5000 e o ponto decimal para 1, assim o equipamento irá medir normalmente e o valor do " & vbCrLf & _
                            "registro 40001 será legível com até uma casa decimal de precisão. Neste mesmo caso, quando a " & vbCrLf & _
                            "célula de carga estiver submetida a um peso de 500Kg será indicado o valor 500,0 no registro 40001." & vbCrLf & vbCrLf & _
                            "Note que quanto maior a capacidade de medição da célula de carga, menor será a precisão da medição.")

        ' Help for the standard-weight field, giving the order of steps: set the span, set the
        ' weight, place it on the scale, then press the span button.
        ToolTip2.SetToolTip(ttp2, "Neste campo o usuário deverá informar o valor do peso padrão utilizado para ajustar o XJ-102 " & vbCrLf & _
                            "em unidade de engenharia, conforme configurado no campo anterior, independente do ponto decimal." & vbCrLf & vbCrLf & _
                            "Exemplo: para uma célula de carga de 5Kg e um peso padrão de 3Kg configure o campo " & Chr(34) & "Span Célula " & vbCrLf & _
                             "de Carga" & Chr(34) & " com o valor 5000 e o campo " & Chr(34) & "Peso Padrão" & Chr(34) & " com o valor 3000, em seguida coloque o peso na" & vbCrLf & _
                             "balança, espere estabilizar, e clique no botão Span no campo " & Chr(34) & "Span Scala Peso Padrão" & Chr(34) & "." & vbCrLf & _
                             "Caso o ponto decimal esteja configurado como 0 será indicado o valor 3000 no registro modbus 40001, " & vbCrLf & _
                             "porém o recomendado (neste caso) seria utilizar o ponto decimal como 3, assim seria indicado o valor 3,000." & vbCrLf & vbCrLf & _
                             "OBS.: Recomenda-se utilizar peso padrão de confiança e o mais próximo possível do span da célula de carga, " & vbCrLf & _
                             "sempre respeitando o limite máximo da mesma.")

        ToolTip3.SetToolTip(ttp3, "Após ajustado este parâmetro (assim como indicado no help do item anterior) remover o peso padrão da balança.")

    End Sub
    ''' <summary>
    ''' Reads the password through getPassword and accepts it only if it is numeric and between 0
    ''' and 32767. The accepted value is stored in gintSenhaCalibXJ102, which every later frame
    ''' uses. The handler then queues a login frame (ID, '@', two password bytes, three zero bytes)
    ''' tagged gcstAsyncOLSendSenhaCalibXJ102, which FunBln_XJ102_SendSenhaCalibrar picks up.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim l_lngIndex As Long = 0
        Dim l_strBuffer As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then
            Dim intSenhaCalibXJ102 As Integer = 0
            Dim l_intPasswordConfig As Integer = 0
            Dim l_strPasswordLogin As String = ""
            Dim l_strPassword As String = String.Empty
            getPassword(l_strPassword)

            If IsNumeric(l_strPassword) Then
                ' CDbl accepts decimal text, so a value such as 12.7 passes the range test and
                ' CInt rounds it to 13.
                If (CDbl(l_strPassword) <= 32767) And (CDbl(l_strPassword) >= 0) Then
                    intSenhaCalibXJ102 = CInt(l_strPassword)
                    l_strPasswordLogin = Chr(intSenhaCalibXJ102 \ 256) & Chr(intSenhaCalibXJ102 Mod 256)
                    gintSenhaCalibXJ102 = intSenhaCalibXJ102
                Else
                    ' Rejected input resets the stored password to 0, shows message 250 and queues
                    ' nothing. The non-numeric branch below does the same.
                    gintSenhaCalibXJ102 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    l_strPassword = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibXJ102 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                l_strPassword = String.Empty
                Exit Sub
            End If

            l_lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(l_lngIndex)

            l_strBuffer = Chr(gbytID) & "@" & l_strPasswordLogin & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(l_lngIndex).Buffer = l_strBuffer
            gAsyncCmmdSend(l_lngIndex).TimeOut = 1000
            gAsyncCmmdSend(l_lngIndex).CommandIndex = gcstAsyncOLSendSenhaCalibXJ102
        End If
    End Sub
    ''' <summary>
    ''' Layout for the internal login level: the tabs are cleared, then the serial-change tab and
    ''' the load-cell tab are added in that order, which is also the order in which they are
    ''' displayed.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        cmdSalvar.Enabled = True
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabCalibCarga)
        tabCalibCarga.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Layout for the external login level: only the load-cell calibration tab is added.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        cmdSalvar.Enabled = True
        tabCalibracao.TabPages.Add(tabCalibCarga)
        tabCalibCarga.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Login level 1 gets both tabs and level 0 gets only the load-cell tab. Any other loggedLevel
    ''' changes nothing, so gbCalibracao stays hidden as FunBln_XJ102_SendSenhaCalibrar left it.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Both fields must be non-empty and pass frmADLogger.verificarCadastro before the calibration
    ''' password is queued. A failed check does nothing visible here.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
      
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then

            Dim l_ret As Boolean = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If l_ret Then

                cmdSendPasswordCal()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens frmADLogger as a modal dialog.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub


 
End Class
