' Windows form, shown as an MDI child of frmMain, that runs calibration exchanges with an I200
' unit over the program's shared communication link. FunBln_I200_SendSenhaCalibrar sends the
' queued password command taken from gAsyncCmmdSend. Once the unit accepts it, the method sets the
' gcstOLCalibration bit in gintOnLineStatus and calls liberarCalibração; closing the form clears
' that bit again and readjusts the calibration menu entry. FunBln_I200_Calibrar and
' FunBln_I200_CalibrarFloat each send one caller-built command and decode the last four bytes of a
' 9-byte reply, either as two 16-bit integers or as one scaled float. All three exchange through
' MCO_FunboolEnvRecDado, check the reply CRC, and show frmPrgBar and the status bar progress panel
' while they run, hiding them again before they return.
Partial Public Class frmI200_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the calibration menu entry through frmMain and drops the calibration flag raised by
    ''' FunBln_I200_SendSenhaCalibrar.
    ''' </summary>
    Private Sub frmI200_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' And Not clears only the gcstOLCalibration bit and leaves every other status bit as it
        ' was.
        gintOnLineStatus = gintOnLineStatus And Not gcstOLCalibration
    End Sub


    Private Sub frmI200_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Save and reset start disabled; FunBln_I200_SendSenhaCalibrar also disables them again
        ' before each password exchange.
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Me.Size = New Size(824, 640)
    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once and returns True with psngValue set to the float in reply bytes 6 to
    ''' 9, times 1000. It returns False when the send fails, the reply's second byte is 192, the CRC
    ''' check fails or the reply has 2 bytes or fewer; only the last two cases show a message.
    ''' pintTimeOut goes straight to MCO_FunboolEnvRecDado.
    ''' </summary>
    Public Function FunBln_I200_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim abytBufferIn(3) As Byte
        Dim intNumRetrans As Integer
        Dim bolFrameOK As Boolean = False
        Dim intRx_Data As Integer
        Dim bytRX_FrameSize As Short
        Dim lngTamBuffer As Integer
        Dim lngCont As Long

        Dim strBufferIn As String = ""
        Dim strBufferOut As String = ""
        Dim strTemp As String

        Dim strFrameCRC As String = ""
        strTemp = ""
        FunBln_I200_CalibrarFloat = False
        Application.UseWaitCursor = True
        ' Any runtime error jumps to Sai_Function, which hides the progress UI and returns the
        ' False already set above.
        On Error GoTo Sai_Function
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        ' The panel runs from 0 to 1 and is set to 1 at once, so it shows full for the whole
        ' exchange.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        lngCont = 0
        Call sub_RxTxImg(False)
        lngCont = lngCont + 1
        Call sub_UpdatePrgBar(lngCont, False)
        frmMain.sbStatusBar_Panel3.Value = lngCont

        bytRX_FrameSize = 0
        lngTamBuffer = 0

        ' A 9-byte reply is expected; bytes 6 to 9 carry the data read below.
        bytRX_FrameSize = 9
        strBufferIn = ""

        ' Runs exactly once with no retransmission; Exit For on a good frame is what skips the
        ' failure message further down in the loop.
        For intNumRetrans = 1 To 1
            'Envia o dado requisitado
            If MCO_FunboolEnvRecDado(intNumRetrans, pstrBuffer, strBufferIn, bytRX_FrameSize, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            ' Messages are pumped only for connection types numbered below tipoCONEXAO_ETHERNET.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()
            MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                    ' Mid$ is 1-based, so this tests the second byte; 192 makes the method return
                    ' False with no message, and any other value is read as a data reply.
                    If Asc(Mid$(strBufferIn, 2, 1)) <> 192 Then
                        ' The four bytes are passed to FunBln_Convert_4BytesToFloat in the order
                        ' they arrived.
                        abytBufferIn(0) = Asc(Mid$(strBufferIn, 6, 1))
                        abytBufferIn(1) = Asc(Mid$(strBufferIn, 7, 1))
                        abytBufferIn(2) = Asc(Mid$(strBufferIn, 8, 1))
                        abytBufferIn(3) = Asc(Mid$(strBufferIn, 9, 1))
                        Call FunBln_Convert_4BytesToFloat(abytBufferIn, psngValue)
                        ' Scales by 1000: a decoded 0.25 is returned as 250.
                        psngValue = psngValue * 10 ^ 3
                        Exit For
                    ElseIf Asc(Mid$(strBufferIn, 2, 1)) = 192 Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only when the reply has 2 bytes or fewer, because every longer reply leaves
            ' through Exit For or Exit Function above; intNumRetrans is always 1 here, so this
            ' always shows message 99 and returns False.
            If intNumRetrans > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next
        ' Success path, the only place bolFrameOK becomes True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        bolFrameOK = True
        Application.UseWaitCursor = False
        FunBln_I200_CalibrarFloat = bolFrameOK
        Exit Function

Sai_Function:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Making the form an MDI child of frmMain and showing frmMain means that creating this form
    ''' also brings up the main window.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Scans gAsyncCmmdSend for entries whose CommandIndex is gcstAsyncOLSendSenhaCalibI200 and
    ''' sends each one's Buffer with a timeout of 10, trying up to gbytNumRetrans + 1 times. If no
    ''' entry matches, it returns False without touching the UI.
    ''' </summary>
    Public Function FunBln_I200_SendSenhaCalibrar() As Boolean

        Dim bolFrameOK As Boolean = False
        Dim intNumRetrans As Integer
        Dim intRx_Data As Integer
        Dim intCont As Integer
        Dim intNumChar As Integer
        Dim intChar As Integer

        Dim strBufferIn As String
        Dim strBufferOut As String
        Dim strReceived As String
        Dim strTemp As String
        Dim strCAL As String
        Dim strTemp_1 As String
        Dim intSomaCont As Integer = 0

        intCont = 0
        intNumChar = 0
        intSomaCont = 0
        intRx_Data = 0
        intChar = 0
        intNumRetrans = 0

        strBufferIn = ""
        strBufferOut = ""
        strReceived = ""
        strTemp = ""
        strCAL = ""
        strTemp_1 = ""
        On Error GoTo Sai_Function

        FunBln_I200_SendSenhaCalibrar = False
        Dim intCont2 As Integer
        intCont2 = LBound(gAsyncCmmdSend)
        ' The scan does not stop at the first match, so every matching entry is sent in turn.
        For intCont = intCont2 To UBound(gAsyncCmmdSend)
            If gAsyncCmmdSend(intCont).CommandIndex = gcstAsyncOLSendSenhaCalibI200 Then

                ' Before sending, the save and reset buttons are disabled, the gbCalibracao group
                ' is hidden and frmMain's on-line communication timer is stopped; this method
                ' never starts the timer again.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False
                Application.UseWaitCursor = True
                gbCalibracao.Visible = False
                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                Call sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                Call sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                Dim lngCont As Long = 0
                Call sub_RxTxImg(False)
                lngCont = lngCont + 1
                Call sub_UpdatePrgBar(lngCont, False)
                frmMain.sbStatusBar_Panel3.Value = lngCont
                strTemp_1 = Nothing
                strTemp_1 = gAsyncCmmdSend(intCont).Buffer
                Dim bytRX_FrameSize As Short = 0
                Dim lngTamBuffer As Integer = 0
                ' A 9-byte reply is requested, but only its second and third bytes are examined.
                bytRX_FrameSize = 9
                strBufferIn = ""

                ' Attempts run from 1 to gbytNumRetrans + 1, so gbytNumRetrans = 2 gives three
                ' tries. A send failure ends everything at once with message 102 under title 103,
                ' while a bad CRC or a short reply just moves on to the next try.
                For intNumRetrans = 1 To gbytNumRetrans + 1
                    If MCO_FunboolEnvRecDado(intNumRetrans, strTemp_1, strBufferIn, bytRX_FrameSize, False, 10) = False Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()
                    MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

                    If Len(strBufferIn) > 2 Then
                        If MCO_funbool_ComparaCRC(strBufferIn) Then
                            ' Any second byte other than 192 counts as acceptance of the password.
                            If Asc(Mid$(strBufferIn, 2, 1)) <> 192 Then
                                Exit For
                            ElseIf Asc(Mid$(strBufferIn, 2, 1)) = 192 Then
                                ' A 192 reply shows message 104 followed by the third byte as a
                                ' number; a third byte of 5 appends " 5".
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strBufferIn, 3, 1)) & "", MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    End If

                    ' After the last attempt (intNumRetrans = gbytNumRetrans + 1) with no accepted
                    ' reply, the method returns False without a message.
                    If intNumRetrans > gbytNumRetrans Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                bolFrameOK = True
                FunBln_I200_SendSenhaCalibrar = bolFrameOK
                ' Raises the calibration bit that FormClosed clears, then hands over to
                ' liberarCalibração.
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                liberarCalibração()
                Application.UseWaitCursor = False
            End If
        Next
        Exit Function

Sai_Function:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Runs the same single-shot exchange as FunBln_I200_CalibrarFloat but decodes reply bytes 6–7
    ''' into pintBufferIn and bytes 8–9 into pintBufferInAD. Unlike that method, it makes no
    ''' Application.DoEvents call after the exchange.
    ''' </summary>
    Public Function FunBln_I200_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim intNumRetrans As Integer
        Dim bolFrameOK As Boolean = False
        Dim intRx_Data As Integer
        Dim bytRX_FrameSize As Short
        Dim lngTamBuffer As Integer
        Dim lngCont As Long

        Dim strBufferIn As String = ""
        Dim strBufferOut As String = ""
        Dim strTemp As String

        Dim strFrameCRC As String = ""
        strTemp = ""
        FunBln_I200_Calibrar = False
        Application.UseWaitCursor = True
        On Error GoTo Sai_Function
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        lngCont = 0
        Call sub_RxTxImg(False)
        lngCont = lngCont + 1
        Call sub_UpdatePrgBar(lngCont, False)
        frmMain.sbStatusBar_Panel3.Value = lngCont

        bytRX_FrameSize = 0
        lngTamBuffer = 0

        bytRX_FrameSize = 9
        strBufferIn = ""

        For intNumRetrans = 1 To 1
            'Envia o dado requisitado
            If MCO_FunboolEnvRecDado(intNumRetrans, pstrBuffer, strBufferIn, bytRX_FrameSize, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                    ' As in FunBln_I200_CalibrarFloat, a second byte of 192 returns False
                    ' silently, and any other value is read as data.
                    If Asc(Mid$(strBufferIn, 2, 1)) <> 192 Then
                        ' High byte first: bytes 0x01 and 0x2C give 1 * 256 + 44 = 300. Each value
                        ' falls between 0 and 65535 and is never negative.
                        pintBufferIn = Asc(Mid$(strBufferIn, 6, 1)) * &H100 + Asc(Mid$(strBufferIn, 7, 1))
                        pintBufferInAD = Asc(Mid$(strBufferIn, 8, 1)) * &H100 + Asc(Mid$(strBufferIn, 9, 1))
                        Exit For
                    ElseIf Asc(Mid$(strBufferIn, 2, 1)) = 192 Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only for replies of 2 bytes or fewer, and it always ends with message 99 and
            ' False.
            If intNumRetrans > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        bolFrameOK = True
        Application.UseWaitCursor = False
        FunBln_I200_Calibrar = bolFrameOK
        Exit Function

' The error handler hides the progress UI and returns the False set at the start.
Sai_Function:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

End Class
