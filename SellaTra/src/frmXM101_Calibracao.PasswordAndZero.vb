' Handles the password and zero-calibration exchanges with the connected device over the shared
' serial or Ethernet link. cmdSendPasswordCal validates the password, stores it in
' gintSenhaCalibXM101 and appends a password frame to the gAsyncCmmdSend queue.
' FunBln_XM101_SendSenhaCalibrar finds queued entries with that command index, sends them with
' retries and sets the gcstOLCalibration flag in gintOnLineStatus on success.
' FunBln_XM101_CalibrarZero reuses the stored password in eight frames, decodes a signed 16-bit
' reading from each reply and colours one result textbox per step. The password must therefore be
' queued and stored before either function can work.
Partial Public Class frmXM101_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans the whole gAsyncCmmdSend queue and processes only the entries whose CommandIndex is
    ''' the password command. If no entry matches, nothing is sent and the result stays False. Each
    ''' matching entry is sent in turn, and the first failing one ends the function with False.
    ''' </summary>
    Public Function FunBln_XM101_SendSenhaCalibrar() As Boolean

        Dim i As Integer
        Dim bytRetrans As Integer
        Dim sngStartTime As String
        Const SIZE_OF_STRINGS As Integer = 0
        Dim TxSizeOfStrings As Short = 9
        Dim RxSizeOfStrings As Integer
        Dim intShift As Integer
        Dim cntPCt As Integer
        Dim lngTest As Long
        Dim intJ As Integer
        Dim strVal, strRecBuffer As String
        Dim intCmmdTxCount As Integer


        Dim blnReturnVal As Boolean = False
        Dim strTxTest As String = ""
        Dim bytMtc As Integer = 0
        Dim start As Integer = 0
        Dim strValVel, strTxString, strRxString As String
        Dim blnTerminate As Boolean = False

        bytRetrans = 0
        intShift = 0
        cntPCt = 0
        RxSizeOfStrings = 0
        i = 0
        intJ = 0
        strTxString = ""
        strRxString = ""
        strValVel = ""

        ' Any runtime error jumps to ErrorHandlerExit, which hides the progress UI and returns
        ' whatever value the function holds at that moment.
        On Error GoTo ErrorHandlerExit

        FunBln_XM101_SendSenhaCalibrar = False


        For intJ = 0 To UBound(gAsyncCmmdSend)

            If (gAsyncCmmdSend(intJ).CommandIndex = gcstAsyncOLSendSenhaCalibXM101) Then
                FunBln_XM101_SendSenhaCalibrar = False
                ' The save button, the calibration group box and the main form's online timer are
                ' switched off before sending. No exit path of this function switches them back
                ' on.
                cmdSalvar.Enabled = False
                Application.UseWaitCursor = True
                gbCalibracao.Visible = False
                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                ' The progress bar is set up for a single step (range 0 to 1) and advanced to 1 at
                ' once, so it shows that work is in progress rather than counting attempts.
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                lngTest = 0
                sub_RxTxImg(False)
                lngTest = lngTest + 1
                sub_UpdatePrgBar(CInt(lngTest), False)
                frmMain.sbStatusBar_Panel3.Value = CInt(lngTest)

                strTxTest = vbNullString
                ' The frame was built by cmdSendPasswordCal and is sent exactly as it was queued.
                strTxTest = gAsyncCmmdSend(intJ).Buffer
                TxSizeOfStrings = 0
                RxSizeOfStrings = 0
                ' This fixed size of 9 is passed with the frame to the send and receive routine.
                TxSizeOfStrings = 9
                strRecBuffer = ""
                ' Allows gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2 the
                ' loop runs for i = 1, 2, 3, and only the third attempt can reach the
                ' final-attempt message below.
                For i = 1 To gbytNumRetrans + 1

                    ' A False return from the send and receive routine aborts at once with message
                    ' 102, without trying the remaining attempts.
                    If (MCO_FunboolEnvRecDado(i, strTxTest, strRecBuffer, TxSizeOfStrings)) = False Then
                        Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Return FunBln_XM101_SendSenhaCalibrar

                    End If

                    ' DoEvents runs only for connection types numbered below tipoCONEXAO_ETHERNET,
                    ' which keeps the form responsive between serial exchanges.
                    If (gbytTipoConexao < tipoCONEXAO_ETHERNET) Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    ' The received buffer is passed through MCO_Sub_GeraCRC_TCP_Com before its CRC
                    ' is compared, so this call must stay ahead of MCO_funbool_ComparaCRC.
                    Call MCO_Sub_GeraCRC_TCP_Com(strRecBuffer)

                    ' A reply of two characters or fewer is not parsed. The attempt falls through
                    ' to the retry check and, unless it was the last attempt, the loop tries
                    ' again.
                    If Len(strRecBuffer) > 2 Then

                        If (MCO_funbool_ComparaCRC(strRecBuffer) = True) Then

#Region "Recebe resposta"

                            ' A second byte of &HC0 ends the function quietly. The return value is
                            ' still False here, so the caller sees a failure with no message
                            ' shown.
                            If (Asc(Mid(strRecBuffer, 2, 1)) = &HC0) Then

                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function

                            Else
                                ' Any other second byte leaves the retry loop and goes on to the
                                ' success steps after it.
                                Exit For
                            End If

#End Region

                        Else

                            ' A CRC mismatch is not retried; the function stops with message 106
                            ' and returns False.
                            Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function

                        End If

                    End If

                    ' Reached only after a short reply. On the last allowed attempt it reports
                    ' message 99 and returns False.
                    If (i > gbytNumRetrans) Then

                        Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If

                Next

                ' Success path: the progress UI is hidden, the result becomes True, the
                ' calibration bit is ORed into the online status and liberarCalibração is called.
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                FunBln_XM101_SendSenhaCalibrar = True

                ' A bitwise OR sets the gcstOLCalibration bit and leaves every other status bit
                ' unchanged.
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration

                Call liberarCalibração()
                Application.UseWaitCursor = False
            End If

        Next

        Exit Function

' Cleanup after a runtime error. Unlike the normal exits, it does not show a message.
ErrorHandlerExit:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Runs only while gintOnLineStatus has the gcstOnlineState bit set. It validates the password,
    ''' keeps it in gintSenhaCalibXM101 for FunBln_XM101_CalibrarZero, and queues the password frame
    ''' for FunBln_XM101_SendSenhaCalibrar.
    ''' </summary>
    Private Sub cmdSendPasswordCal()

        Dim lngTmp As Long = 0
        Dim strTxString As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            Dim intPass As Integer = 0

            Dim intSubCmm As Integer = 0
            Dim strValParam1 As String = ""

            Dim strValue As String


            ' getPassword fills strValue, and only numeric text in the range 0 to 32767 is
            ' accepted. Any rejected input resets the stored password to 0, shows message 250 and
            ' queues nothing.
            getPassword(strValue)
            If IsNumeric(strValue) Then

                If CShort(strValue) <= 32767 And CShort(strValue) >= 0 Then
                    intPass = strValue
                    ' Splits the password into a high byte and a low byte, high byte first. For
                    ' example, 1000 gives Chr(3) & Chr(232), because 1000 \ 256 = 3 and 1000 Mod
                    ' 256 = 232.
                    strValParam1 = Chr(intPass \ 256) & Chr(intPass Mod 256)
                    ' The stored password is used later to build every zero-calibration frame, so
                    ' it must be set before FunBln_XM101_CalibrarZero runs.
                    gintSenhaCalibXM101 = intPass
                Else
                    gintSenhaCalibXM101 = 0
                    Call MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    strValue = String.Empty
                    Exit Sub

                End If

            Else
                gintSenhaCalibXM101 = 0
                Call MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                strValue = String.Empty
                Exit Sub

            End If

            ' Grows the queue by one element, keeping the existing entries, and fills the new last
            ' slot. Repeated calls queue one more password entry each time.
            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            ' The frame is the device ID, "@", the two password bytes and three NUL characters,
            ' six characters in all.
            strTxString = Chr(gbytID) & "@" & strValParam1 & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngTmp).Buffer = strTxString
            ' The queue entry carries a TimeOut of 1000 and the password command index, which is
            ' the value FunBln_XM101_SendSenhaCalibrar searches for.
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendSenhaCalibXM101

        End If

    End Sub
    ''' <summary>
    ''' Runs eight request and reply steps in a fixed order. Each step reads one zero value into its
    ''' own textbox, coloured DefColorOK or DefColorError. It returns True only if all eight steps
    ''' complete; pintTimeOut (default 2000) is passed to every exchange.
    ''' </summary>
    Public Function FunBln_XM101_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim i As Integer
        Dim blnReturnVal As Boolean = False
        Dim start As Integer = 0
        Dim strValVel, strTxString, strRxString As String
        Dim blnTerminate As Boolean = False
        i = 0
        Dim TxSizeOfStrings As Short = 0
        Dim RxSizeOfStrings As Integer = 0
        Dim lngTest As Long
        Dim strValue As String = ""
        Dim strSenhaTmp As String = ""
        Dim blnPassw As Boolean
        Dim intVel, intForm, intProtList As Integer
        Dim tmpAnalog As Integer
        Dim limit As Integer
        Dim ntAux0 As Integer
        Dim TimeOutAux As Integer
        Dim strTxTest As String = ""
        Dim strTxBuffer As String = ""
        Dim strRecBuffer As String = ""

        ' The result stays False on every early exit and on the error handler path.
        FunBln_XM101_CalibrarZero = False

        Application.UseWaitCursor = True

        On Error GoTo ErrorHandlerExit

        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1


        intVel = 0
        intForm = 0
        intProtList = 0
        ' The firmware query fills intVel and intForm, which later choose the upper limit used in
        ' step 5.
        blnPassw = FunGetFirmwareVersion(intVel, intForm, intProtList)

        frmMain.sbStatusBar_Panel3.Visible = True

        lngTest = 0
        sub_RxTxImg(False)
        lngTest = lngTest + 1
        sub_UpdatePrgBar(CInt(lngTest), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngTest)

        Dim iLoop As Integer = 0
        Dim bytStep As Integer = 0

        ntAux0 = 0
        TimeOutAux = 0
        tmpAnalog = 0

        strTxTest = ""

        ' All eight result boxes are cleared and their colours reset before the sequence starts.
        ' If a run stops part way, the boxes for the remaining steps stay empty.
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero150mV.Text = String.Empty
        txtZero75mV.Text = String.Empty
        txtZero35mV.Text = String.Empty
        txtCorr20mA.Text = String.Empty
        txtZero250Vcc.Text = String.Empty
        txtZero5Aca.Text = String.Empty
        txtZero10V.ResetBackColor()
        txtZero5V.ResetBackColor()
        txtZero150mV.ResetBackColor()
        txtZero75mV.ResetBackColor()
        txtZero35mV.ResetBackColor()
        txtCorr20mA.ResetBackColor()
        txtZero250Vcc.ResetBackColor()
        txtZero5Aca.ResetBackColor()

        ' Steps run in order from 1 to 8, with a 100 ms sleep before each one. Steps 2 to 5 also
        ' call MCO_Sub_Pausa(3) after their frame is built.
        For bytStep = 1 To 8

            System.Threading.Thread.Sleep(100)

            Select Case bytStep

                ' Every frame has the same layout: device ID, "@", the stored password as a high
                ' byte and a low byte, one step code, and three NULs. Only the step code changes
                ' between steps.
                Case 1
                    'Sending the command of calibration for 10V 
                    strTxTest = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(1) & vbNullChar & vbNullChar & vbNullChar

                Case 2

                    strTxTest = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(2) & vbNullChar & vbNullChar & vbNullChar
                    Call MCO_Sub_Pausa(3)

                Case 3

                    strTxTest = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(3) & vbNullChar & vbNullChar & vbNullChar
                    Call MCO_Sub_Pausa(3)

                Case 4

                    strTxTest = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(4) & vbNullChar & vbNullChar & vbNullChar
                    Call MCO_Sub_Pausa(3)

                Case 5

                    strTxTest = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(5) & vbNullChar & vbNullChar & vbNullChar
                    Call MCO_Sub_Pausa(3)

                Case 6

                    strTxTest = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(6) & vbNullChar & vbNullChar & vbNullChar


                Case 7

                    ' Steps 7 and 8 send codes 25 and 31 rather than their step numbers, so the
                    ' step number and the code sent are not interchangeable.
                    strTxTest = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(25) & vbNullChar & vbNullChar & vbNullChar

                Case 8

                    strTxTest = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(31) & vbNullChar & vbNullChar & vbNullChar

            End Select

            blnTerminate = False
            ' The frame passed here has eight characters, while the size argument is 11.
            TxSizeOfStrings = 11
            strRecBuffer = ""
            ' This loop runs only once, so a step is never retried; every failure ends the whole
            ' sequence.
            For i = 1 To 1
                ' The extra arguments are False and the caller's timeout. A False return closes
                ' the progress UI and exits without a message.
                If (MCO_FunboolEnvRecDado(i, strTxTest, strRecBuffer, TxSizeOfStrings, False, pintTimeOut)) = False Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                If (gbytTipoConexao < tipoCONEXAO_ETHERNET) Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(strRecBuffer)
                ' A reply of two characters or fewer skips parsing and reaches the check below,
                ' which always fires because i is 1. This shows message 99 and ends the sequence.
                If Len(strRecBuffer) > 2 Then

                    If (MCO_funbool_ComparaCRC(strRecBuffer) = True) Then

                        ' A valid reply whose second byte is not &HC0 carries the reading in
                        ' characters 8 and 9 (1-based), high byte first.
                        If (Asc(Mid(strRecBuffer, 2, 1)) <> &HC0) Then

                            limit = 0


                            Select Case bytStep
                                Case 1

                                    ' Combines the two bytes into an unsigned value from 0 to
                                    ' 65535. For example, bytes 0 and 50 give 50, and bytes 255
                                    ' and 156 give 65436.
                                    tmpAnalog = (Asc(Mid(strRecBuffer, 8, 1)) * 256) + (Asc(Mid(strRecBuffer, 9, 1)))
                                    Dim texteTipo As String
                                    ' Values of 32768 and above are negative in 16-bit two's
                                    ' complement and are converted in the other branch. Values
                                    ' below it are positive and are checked against the upper
                                    ' limit of 100.
                                    If (tmpAnalog < 32768) Then ' positivo
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If

                                        txtZero10V.Text = tmpAnalog.ToString

                                    Else ' negativo
                                        ' Converts the value to a negative number. For example,
                                        ' 65436 becomes (65536 - 65436) * -1 = -100, which still
                                        ' passes, while 65435 becomes -101 and is coloured as an
                                        ' error.
                                        tmpAnalog = (65536 - tmpAnalog) * -1
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If

                                        txtZero10V.Text = tmpAnalog.ToString

                                    End If

                                Case 2

                                    tmpAnalog = (Asc(Mid(strRecBuffer, 8, 1)) * 256) + (Asc(Mid(strRecBuffer, 9, 1)))
                                    If (tmpAnalog < 32768) Then ' positivo
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If

                                        txtZero5V.Text = tmpAnalog.ToString

                                    Else ' negativo
                                        tmpAnalog = (65536 - tmpAnalog) * -1
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If

                                        txtZero5V.Text = tmpAnalog.ToString

                                    End If

                                Case 3

                                    tmpAnalog = (Asc(Mid(strRecBuffer, 8, 1)) * 256) + (Asc(Mid(strRecBuffer, 9, 1)))
                                    If (tmpAnalog < 32768) Then ' positivo
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero150mV.BackColor = DefColorError
                                        Else
                                            txtZero150mV.BackColor = DefColorOK
                                        End If

                                        txtZero150mV.Text = tmpAnalog.ToString

                                    Else ' negativo
                                        tmpAnalog = (65536 - tmpAnalog) * -1
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero150mV.BackColor = DefColorError
                                        Else
                                            txtZero150mV.BackColor = DefColorOK
                                        End If

                                        txtZero150mV.Text = tmpAnalog.ToString

                                    End If

                                Case 4

                                    tmpAnalog = (Asc(Mid(strRecBuffer, 8, 1)) * 256) + (Asc(Mid(strRecBuffer, 9, 1)))
                                    If (tmpAnalog < 32768) Then ' positivo
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero75mV.BackColor = DefColorError
                                        Else
                                            txtZero75mV.BackColor = DefColorOK
                                        End If

                                        txtZero75mV.Text = tmpAnalog.ToString

                                    Else ' negativo
                                        tmpAnalog = (65536 - tmpAnalog) * -1
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero75mV.BackColor = DefColorError
                                        Else
                                            txtZero75mV.BackColor = DefColorOK
                                        End If

                                        txtZero75mV.Text = tmpAnalog.ToString

                                    End If

                                Case 5

                                    tmpAnalog = (Asc(Mid(strRecBuffer, 8, 1)) * 256) + (Asc(Mid(strRecBuffer, 9, 1)))
                                    Dim limiteAlto As Integer = 0
                                    ' Only this step uses a different upper limit. It is 135 when
                                    ' the firmware query gave intVel >= 1 and intForm >= 2, and 35
                                    ' otherwise. A reading of 80 therefore shows DefColorOK with
                                    ' the higher limit and DefColorError with the lower one.
                                    If intVel >= 1 And intForm >= 2 Then
                                        limiteAlto = 135
                                    Else
                                        limiteAlto = 35
                                    End If
                                    If (tmpAnalog < 32768) Then ' positivo

                                        If ((tmpAnalog < -100) Or (tmpAnalog > limiteAlto)) Then
                                            txtZero35mV.BackColor = DefColorError
                                        Else
                                            txtZero35mV.BackColor = DefColorOK
                                        End If

                                        txtZero35mV.Text = tmpAnalog.ToString

                                    Else ' negativo
                                        tmpAnalog = (65536 - tmpAnalog) * -1
                                        If ((tmpAnalog < -100) Or (tmpAnalog > limiteAlto)) Then
                                            txtZero35mV.BackColor = DefColorError
                                        Else
                                            txtZero35mV.BackColor = DefColorOK
                                        End If

                                        txtZero35mV.Text = tmpAnalog.ToString

                                    End If

                                Case 6

                                    tmpAnalog = (Asc(Mid(strRecBuffer, 8, 1)) * 256) + (Asc(Mid(strRecBuffer, 9, 1)))
                                    If (tmpAnalog < 32768) Then ' positivo
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtCorr20mA.BackColor = DefColorError
                                        Else
                                            txtCorr20mA.BackColor = DefColorOK
                                        End If

                                        txtCorr20mA.Text = tmpAnalog.ToString

                                    Else ' negativo
                                        tmpAnalog = (65536 - tmpAnalog) * -1
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtCorr20mA.BackColor = DefColorError
                                        Else
                                            txtCorr20mA.BackColor = DefColorOK
                                        End If

                                        txtCorr20mA.Text = tmpAnalog.ToString

                                    End If

                                Case 7

                                    tmpAnalog = (Asc(Mid(strRecBuffer, 8, 1)) * 256) + (Asc(Mid(strRecBuffer, 9, 1)))
                                    If (tmpAnalog < 32768) Then ' positivo
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero250Vcc.BackColor = DefColorError
                                        Else
                                            txtZero250Vcc.BackColor = DefColorOK
                                        End If

                                        txtZero250Vcc.Text = tmpAnalog.ToString

                                    Else ' negativo
                                        tmpAnalog = (65536 - tmpAnalog) * -1
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero250Vcc.BackColor = DefColorError
                                        Else
                                            txtZero250Vcc.BackColor = DefColorOK
                                        End If

                                        txtZero250Vcc.Text = tmpAnalog.ToString

                                    End If

                                Case 8

                                    tmpAnalog = (Asc(Mid(strRecBuffer, 8, 1)) * 256) + (Asc(Mid(strRecBuffer, 9, 1)))
                                    If (tmpAnalog < 32768) Then ' positivo

                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero5Aca.BackColor = DefColorError
                                        Else
                                            txtZero5Aca.BackColor = DefColorOK
                                        End If

                                        txtZero5Aca.Text = tmpAnalog.ToString

                                    Else ' negativo

                                        tmpAnalog = (65536 - tmpAnalog) * -1
                                        If ((tmpAnalog < -100) Or (tmpAnalog > 100)) Then
                                            txtZero5Aca.BackColor = DefColorError
                                        Else
                                            txtZero5Aca.BackColor = DefColorOK
                                        End If

                                        txtZero5Aca.Text = tmpAnalog.ToString

                                    End If

                            End Select

                            ' After a reading is shown, the single-attempt loop is left and the
                            ' outer loop moves on to the next step.
                            Exit For

                        Else
                            ' In this branch the second byte is always &HC0, so the sequence stops
                            ' silently and returns False with the remaining boxes left empty.
                            If (Asc(Mid(strRecBuffer, 2, 1)) = &HC0) Then

                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function

                            Else
                                Exit For
                            End If
                        End If
                    Else
                        'The CRC of the return is wrong
                        Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        ' A CRC mismatch shows message 106, hides the progress UI and ends the
                        ' sequence with False.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function

                    End If

                End If

                ' Reached only after a reply too short to parse, because every other path has
                ' already left the loop.
                If (i > 0) Then
                    Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If

            Next

        Next

        ' Reached only when all eight steps have produced a reading. The progress UI is hidden and
        ' the function reports True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM101_CalibrarZero = True

        Application.UseWaitCursor = False
        Exit Function

' Cleanup after a runtime error, such as a reply too short for the character reads at positions 8
' and 9. The result stays False.
ErrorHandlerExit:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

End Class
