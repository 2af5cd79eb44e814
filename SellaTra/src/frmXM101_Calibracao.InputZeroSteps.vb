' Reads zero-offset readings from an XM101 instrument and shows them on the calibration form. Four
' routines send a fixed 8-character command: the unit ID, "@", the calibration password as two
' bytes, a command code and three zero bytes. Each parses a signed 16-bit reply into one text box
' and colours that box by a ±100 tolerance. The fifth routine sends a frame built by the caller
' and hands back two raw 16-bit words. Every routine shares the same exchange and validation path,
' through MCO_FunboolEnvRecDado, MCO_Sub_GeraCRC_TCP_Com and MCO_funbool_ComparaCRC, and the same
' progress-bar and wait-cursor state, which each exit path restores.
Imports System.Windows.Forms.DialogResult
Imports System.Windows.Forms.cursors
Partial Public Class frmXM101_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends command 25 and shows the zero reading in txtZero250Vcc. It returns True only when a
    ''' CRC-valid, non-192 reply is parsed. Every other outcome returns False, and a short reply or
    ''' a bad CRC also shows a message box.
    ''' </summary>
    Public Function FunBln_XM101_CalibrarZeroVcc(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim blnStatus As Boolean = False
        Dim intContador As Integer = 0
        ' The result is set to False first, so every early Exit Function and the Exit_Error
        ' handler return False without setting it again.
        FunBln_XM101_CalibrarZeroVcc = False

        ' Any new exit path must clear this flag, close frmPrgBar and hide sbStatusBar_Panel3, as
        ' each existing path does.
        Application.UseWaitCursor = True

        ' Any runtime error in the code below jumps to Exit_Error, which restores the UI and
        ' leaves the result False.
        On Error GoTo Exit_Error

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        ' The range is 0..1, and lngCounter becomes 1 just below, so the status bar already shows
        ' full before the device is contacted.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim bytVersion As Integer = 0
        Dim bytRevisao As Integer = 0
        Dim bytBuild As Integer = 0
        Dim blnRet As Boolean = FunGetFirmwareVersion(bytVersion, bytRevisao, bytBuild)

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngCounter As Long = 0
        Call sub_RxTxImg(False)
        lngCounter += 1
        sub_UpdatePrgBar(CInt(lngCounter), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngCounter)

        Dim intTamBufferOut As Short = 0
        Dim intDifTimeOut As Integer = 0
        Dim intPart As Integer = 0
        Dim strBufferOut As String = ""
        Dim strBufferIn As String = ""
        Dim strString As String = ""
        Dim strTemp As String = ""
        txtZero250Vcc.Text = String.Empty
        ' This outer loop runs once. The Exit For inside only leaves the inner loop, and the outer
        ' Next then ends. The 100 pause below delays only this routine.
        For intPart = 1 To 1

        Threading.Thread.Sleep(100)

        ' The frame is 8 characters long. The password is split by integer division and Mod into a
        ' high and a low byte, so a value of 1000 sends Chr(3) & Chr(232). The fifth character,
        ' 25, selects this reading.
        strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(25) & Chr(0) & Chr(0) & Chr(0)

        ' 11 is passed as the size argument to MCO_FunboolEnvRecDado, and 9 is passed by the
        ' generic routine at the end of the class.
        intTamBufferOut = 4 + 7

        strBufferIn = ""

        ' The loop makes a single attempt. intContador is 1 throughout and is passed as the first
        ' argument of the exchange.
        For intContador = 1 To 1 Step 1

            ' A failed exchange closes the UI and returns False without any message box.
            If MCO_FunboolEnvRecDado(intContador, strBufferOut, strBufferIn, intTamBufferOut, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' The message pump runs only for connection types numbered below tipoCONEXAO_ETHERNET.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before MCO_funbool_ComparaCRC checks
            ' it, so these two calls must stay in this order.
            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            ' A reply of two characters or fewer skips all parsing and falls through to the
            ' message-99 branch below.
            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                    ' A value of 192 in the second reply character returns False silently. The
                    ' text box stays empty because it was cleared before the request.
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then
                        Dim intTemp As Integer = 0
                        ' Characters 8 and 9 (Mid is 1-based) form a big-endian word. For example,
                        ' 1 and 44 give 1*256+44 = 300, which is outside ±100, so the box turns
                        ' DefColorError.
                        intTemp = (Asc(Mid(strBufferIn, 8, 1)) * 256 + Asc(Mid(strBufferIn, 9, 1)))
                        If intTemp < 32768 Then
                            ' Readings outside -100..100 get DefColorError and all others get
                            ' DefColorOK. The number is written to the box in both cases.
                            If intTemp < -100 Or intTemp > 100 Then
                                txtZero250Vcc.BackColor = DefColorError
                            Else
                                txtZero250Vcc.BackColor = DefColorOK
                            End If
                            txtZero250Vcc.Text = intTemp.ToString()
                        Else
                            ' Words of 32768 or more are treated as two's complement. For example,
                            ' 255 and 156 give 65436, and (65536-65436)*-1 = -100, which is in
                            ' tolerance, so the box gets DefColorOK.
                            intTemp = (65536 - intTemp) * -1
                            If intTemp < -100 Or intTemp > 100 Then
                                txtZero250Vcc.BackColor = DefColorError
                            Else
                                txtZero250Vcc.BackColor = DefColorOK
                            End If
                            txtZero250Vcc.Text = intTemp.ToString()
                        End If
                        ' Leaving here skips the intContador check below, and this is the only
                        ' route that reaches the True result.
                        Exit For
                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then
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

            ' intContador is always 1 at this point, so reaching this line (only possible after a
            ' short reply) always shows message 99 and returns False.
            If intContador > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If
        Next
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM101_CalibrarZeroVcc = True
        Application.UseWaitCursor = False
        Exit Function

' The function value is still False here, so a runtime error reports failure to the caller.
Exit_Error:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Does the same exchange as the Vcc routine with command code 26 and writes to txtZero250Vca.
    ''' Unlike that routine, it has no 100 pause and no outer loop, and it uses the same tolerance,
    ''' colours and silent or messaged failures.
    ''' </summary>
    Public Function FunBln_XM101_CalibrarZeroVca(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim blnStatus As Boolean = False
        Dim intContador As Integer = 0
        FunBln_XM101_CalibrarZeroVca = False

        Application.UseWaitCursor = True

        On Error GoTo Exit_Error

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim bytVersion As Integer = 0
        Dim bytRevisao As Integer = 0
        Dim bytBuild As Integer = 0
        Dim blnRet As Boolean = FunGetFirmwareVersion(bytVersion, bytRevisao, bytBuild)

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngCounter As Long = 0
        Call sub_RxTxImg(False)
        lngCounter += 1
        sub_UpdatePrgBar(CInt(lngCounter), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngCounter)

        Dim intTamBufferOut As Short = 0
        Dim intDifTimeOut As Integer = 0
        Dim intPart As Integer = 0
        Dim strBufferOut As String = ""
        Dim strBufferIn As String = ""
        Dim strString As String = ""
        Dim strTemp As String = ""
        txtZero250Vca.Text = String.Empty
        ' The frame matches the Vcc one except for the fifth character, 26.
        strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(26) & Chr(0) & Chr(0) & Chr(0)
        intTamBufferOut = 4 + 7

        strBufferIn = ""
        For intContador = 1 To 1 Step 1

            If MCO_FunboolEnvRecDado(intContador, strBufferOut, strBufferIn, intTamBufferOut, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then
                        Dim intTemp As Integer = 0
                        ' The word is parsed big-endian from characters 8 and 9, as in the Vcc
                        ' routine. Words of 32768 or more become negative at the conversion below.
                        intTemp = (Asc(Mid(strBufferIn, 8, 1)) * 256 + Asc(Mid(strBufferIn, 9, 1)))
                        If intTemp < 32768 Then
                            If intTemp < -100 Or intTemp > 100 Then
                                txtZero250Vca.BackColor = DefColorError
                            Else
                                txtZero250Vca.BackColor = DefColorOK
                            End If
                            txtZero250Vca.Text = intTemp.ToString()
                        Else
                            intTemp = (65536 - intTemp) * -1
                            If intTemp < -100 Or intTemp > 100 Then
                                txtZero250Vca.BackColor = DefColorError
                            Else
                                txtZero250Vca.BackColor = DefColorOK
                            End If
                            txtZero250Vca.Text = intTemp.ToString()
                        End If
                        ' This is the only way to reach the True result. Exiting the loop here
                        ' skips the message-99 check.
                        Exit For
                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then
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

            ' Reached only after a reply of two characters or fewer, since intContador is always
            ' 1.
            If intContador > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM101_CalibrarZeroVca = True
        Application.UseWaitCursor = False
        Exit Function

Exit_Error:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Reads the zero value selected by command code 6 into txtCorr20mA, using the same parsing,
    ''' ±100 tolerance and exit paths as the other zero routines. The box is not cleared before the
    ''' request, so on any failure it keeps its previous text and colour.
    ''' </summary>
    Public Function FunBln_XM101_CalibrarZeroCurr20mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim blnStatus As Boolean = False
        Dim intContador As Integer = 0
        FunBln_XM101_CalibrarZeroCurr20mA = False

        Application.UseWaitCursor = True

        On Error GoTo Exit_Error

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim bytVersion As Integer = 0
        Dim bytRevisao As Integer = 0
        Dim bytBuild As Integer = 0
        Dim blnRet As Boolean = FunGetFirmwareVersion(bytVersion, bytRevisao, bytBuild)

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngCounter As Long = 0
        Call sub_RxTxImg(False)
        lngCounter += 1
        sub_UpdatePrgBar(CInt(lngCounter), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngCounter)

        Dim intTamBufferOut As Short = 0
        Dim intDifTimeOut As Integer = 0
        Dim intPart As Integer = 0
        Dim strBufferOut As String = ""
        Dim strBufferIn As String = ""
        Dim strString As String = ""
        Dim strTemp As String = ""
        ' Only the fifth character, 6, differs from the other zero commands.
        strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(6) & Chr(0) & Chr(0) & Chr(0)
        intTamBufferOut = 4 + 7

        strBufferIn = ""
        For intContador = 1 To 1 Step 1

            If MCO_FunboolEnvRecDado(intContador, strBufferOut, strBufferIn, intTamBufferOut, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then
                        Dim intTemp As Integer = 0
                        ' Example: characters 8 and 9 equal to 0 and 50 give 50, which is in
                        ' tolerance, so the box gets DefColorOK.
                        intTemp = (Asc(Mid(strBufferIn, 8, 1)) * 256 + Asc(Mid(strBufferIn, 9, 1)))
                        If intTemp < 32768 Then
                            If intTemp < -100 Or intTemp > 100 Then
                                txtCorr20mA.BackColor = DefColorError
                            Else
                                txtCorr20mA.BackColor = DefColorOK
                            End If
                            txtCorr20mA.Text = intTemp.ToString()
                        Else
                            ' Example: 65486 gives (65536-65486)*-1 = -50.
                            intTemp = (65536 - intTemp) * -1
                            If intTemp < -100 Or intTemp > 100 Then
                                txtCorr20mA.BackColor = DefColorError
                            Else
                                txtCorr20mA.BackColor = DefColorOK
                            End If
                            txtCorr20mA.Text = intTemp.ToString()
                        End If
                        Exit For
                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then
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

            ' A short reply leads here and returns False after message 99.
            If intContador > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM101_CalibrarZeroCurr20mA = True
        Application.UseWaitCursor = False
        Exit Function

Exit_Error:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function


    ''' <summary>
    ''' Reads the zero value selected by command code 27 into txtZero5Aca, with the same flow as the
    ''' 20 mA routine. This box is also not cleared beforehand, so it keeps old text and colour when
    ''' the exchange fails.
    ''' </summary>
    Public Function FunBln_XM101_CalibrarZeroCurr5Ac(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim blnStatus As Boolean = False
        Dim intContador As Integer = 0
        FunBln_XM101_CalibrarZeroCurr5Ac = False

        Application.UseWaitCursor = True

        On Error GoTo Exit_Error

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim bytVersion As Integer = 0
        Dim bytRevisao As Integer = 0
        Dim bytBuild As Integer = 0
        Dim blnRet As Boolean = FunGetFirmwareVersion(bytVersion, bytRevisao, bytBuild)

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngCounter As Long = 0
        Call sub_RxTxImg(False)
        lngCounter += 1
        sub_UpdatePrgBar(CInt(lngCounter), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngCounter)

        Dim intTamBufferOut As Short = 0
        Dim intDifTimeOut As Integer = 0
        Dim intPart As Integer = 0
        Dim strBufferOut As String = ""
        Dim strBufferIn As String = ""
        Dim strString As String = ""
        Dim strTemp As String = ""
        ' The fifth character, 27, selects this reading. The other seven characters match the
        ' other zero commands.
        strBufferOut = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(27) & Chr(0) & Chr(0) & Chr(0)
        intTamBufferOut = 4 + 7

        strBufferIn = ""
        For intContador = 1 To 1 Step 1

            If MCO_FunboolEnvRecDado(intContador, strBufferOut, strBufferIn, intTamBufferOut, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then
                        Dim intTemp As Integer = 0
                        ' Big-endian word from characters 8 and 9. Values below 32768 are kept as
                        ' they are, and higher values are negated by the two's complement step
                        ' below.
                        intTemp = (Asc(Mid(strBufferIn, 8, 1)) * 256 + Asc(Mid(strBufferIn, 9, 1)))
                        If intTemp < 32768 Then
                            If intTemp < -100 Or intTemp > 100 Then
                                txtZero5Aca.BackColor = DefColorError
                            Else
                                txtZero5Aca.BackColor = DefColorOK
                            End If
                            txtZero5Aca.Text = intTemp.ToString()
                        Else
                            intTemp = (65536 - intTemp) * -1
                            If intTemp < -100 Or intTemp > 100 Then
                                txtZero5Aca.BackColor = DefColorError
                            Else
                                txtZero5Aca.BackColor = DefColorOK
                            End If
                            txtZero5Aca.Text = intTemp.ToString()
                        End If
                        Exit For
                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then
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

            ' Only a short reply reaches this point, because a parsed reply exits the loop first.
            If intContador > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM101_CalibrarZeroCurr5Ac = True
        Application.UseWaitCursor = False
        Exit Function

Exit_Error:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function


    ''' <summary>
    ''' Sends the caller's complete frame unchanged and returns two unsigned words from the reply
    ''' through ByRef parameters. It skips the firmware query and the DoEvents step. On success it
    ''' notifies the AD logger if a database path is set.
    ''' </summary>
    Public Function FunBln_XM101_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        ' pintBufferIn and pintBufferInAD are written only on the success path, so after a False
        ' result they keep whatever the caller passed in.
        Dim blnStatus As Boolean = False
        Dim intContador As Integer = 0
        FunBln_XM101_Calibrar = False

        Application.UseWaitCursor = True

        On Error GoTo Exit_Error

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngCounter As Long = 0
        Call sub_RxTxImg(False)
        lngCounter += 1
        sub_UpdatePrgBar(CInt(lngCounter), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(lngCounter)

        Dim intTamBufferOut As Short = 0
        Dim intDifTimeOut As Integer = 0
        Dim intPart As Integer = 0
        Dim strBufferOut As String = ""
        Dim strBufferIn As String = ""
        Dim strString As String = ""
        Dim strTemp As String = ""

        ' The size argument here is 9, compared with 11 in the fixed zero commands.
        intTamBufferOut = 9

        strBufferIn = ""
        For intContador = 1 To 1 Step 1

            ' pstrBuffer goes out exactly as the caller built it, so the caller must supply the
            ' ID, password and command bytes.
            If MCO_FunboolEnvRecDado(intContador, pstrBuffer, strBufferIn, intTamBufferOut, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            ' The length, CRC and 192 checks behave as in the zero routines: a bad CRC shows
            ' message 106, 192 fails silently, and a short reply shows message 99.
            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then

                        ' Characters 6 and 7 form a big-endian word with no sign conversion, so
                        ' the range is 0..65535. For example, 2 and 16 give 2*256+16 = 528.
                        pintBufferIn = (Asc(Mid(strBufferIn, 6, 1)) * 256 + Asc(Mid(strBufferIn, 7, 1)))
                        ' Characters 8 and 9 are read the same way. For example, 255 and 255 give
                        ' 65535, not -1 as the zero routines would report.
                        pintBufferInAD = (Asc(Mid(strBufferIn, 8, 1)) * 256 + Asc(Mid(strBufferIn, 9, 1)))
                        Exit For
                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then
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

            If intContador > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM101_Calibrar = True
        Application.UseWaitCursor = False
        'Envia para exibir graficamente no ANALYZER
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If
        Exit Function

' Error path: the result is False, and the ByRef outputs keep any value already assigned before
' the error.
Exit_Error:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

End Class
