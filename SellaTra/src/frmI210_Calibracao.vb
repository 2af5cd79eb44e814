''' <summary>
''' Runs a calibration session on the connected equipment from an MDI child form. After btnLogin
''' passes the account check in frmADLogger, a password frame is queued in gAsyncCmmdSend.
''' FunBln_I210_SendSenhaCalibrar later sends that queued frame synchronously and unlocks the
''' calibration controls. Most buttons only append command frames to gAsyncCmmdSend. The frames
''' reuse gbytID, an "@" byte, the stored password split into two bytes, a sub-command byte and a
''' payload. Replies are checked against fixed windows and marked with DefColorOK or DefColorError,
''' which passDataADLogger later reads. gintOnLineStatus carries the calibration bit, which is set
''' after the password is accepted and cleared when the form closes.
''' </summary>
Public Class frmI210_Calibracao


    Private Sub frmI210_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Restores the main form's calibration menu entry, so the session can be opened again once
        ' this form is gone.
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' And Not clears only the gcstOLCalibration bit and keeps every other status bit. For
        ' example, a status holding both the online and calibration bits keeps just the online bit
        ' after this line.
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLCalibration)

    End Sub

    ''' <summary>
    ''' The form opens in a locked state. Save and reset stay disabled until liberarCalibração
    ''' enables them after a successful password exchange.
    ''' </summary>
    Private Sub frmI210_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False

        Me.Size = New System.Drawing.Size(815, 613)

        ' Both default-command boxes start in the error colour, and nothing else in this form
        ' changes them.
        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError

    End Sub


    ''' <summary>
    ''' Sends pstrBuffer once and waits up to pintTimeOut for a 9-byte reply. After the CRC check it
    ''' reads reply bytes 5 to 8 as a float into psngValue. It returns True only when the loop
    ''' leaves through Exit For; a NACK, a CRC mismatch, a short reply or a runtime error all return
    ''' False. It shows and closes frmPrgBar itself, so callers that loop over it get the progress
    ''' window re-shown on each call.
    ''' </summary>
    Public Function FunBln_I210_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim lintI As Integer
        Dim lintRetries As Integer = 0
        Dim lbytBuffer(3) As Byte
        Dim lintAux As Integer
        Dim lstrAux As String = ""
        Dim lstrBuffer As String = ""
        Dim ldblCurrTemp As Long
        Dim lblnOK As Boolean = False
        Dim lstrStrTest1 As String = ""
        Dim lstrStrTest2 As String = ""
        Dim lintLenBuffer As Short
        Dim lintIniBuffer As Integer


        ' The result defaults to False, so every early Exit Function below reports failure without
        ' setting it again.
        FunBln_I210_CalibrarFloat = False

        Application.UseWaitCursor = True


        ' Any runtime error from here on jumps to L0, which tears down the progress UI and leaves
        ' the result False.
        On Error GoTo L0

        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        ' The progress bar is set up for a single step, because only one exchange is made.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True

        ldblCurrTemp = 0

        sub_RxTxImg(False)
        ldblCurrTemp = ldblCurrTemp + 1
        sub_UpdatePrgBar(ldblCurrTemp, False)
        frmMain.sbStatusBar_Panel3.Value = ldblCurrTemp

        ' The expected reply length is passed ByRef to MCO_FunboolEnvRecDado.
        lintLenBuffer = 9
        lintIniBuffer = 0

        lstrBuffer = ""

        ' Runs exactly one pass with lintI = 1, so there is no retry. lintI is still passed as the
        ' first argument of the exchange.
        For lintI = 1 To 1

            ' If the send/receive call itself fails, the progress UI is closed and False is
            ' returned without any message box.
            If MCO_FunboolEnvRecDado(CByte(lintI), pstrBuffer, lstrBuffer, lintLenBuffer, False, pintTimeOut) = False _
            Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False

                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' DoEvents is pumped only for connection types numbered below tipoCONEXAO_ETHERNET.
            ' This keeps the UI responsive during those exchanges.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()

            ' Called on the reply before the length and CRC checks below.
            Call MCO_Sub_GeraCRC_TCP_Com(lstrBuffer)

            ' Requires more than two characters before reading the second byte. Shorter replies
            ' skip straight to the message below.
            If Len(lstrBuffer) > 2 Then

                'Caso a Crc esteja correta.
                If MCO_funbool_ComparaCRC(lstrBuffer) Then

                    'Caso seja um comando válido.
                    If Asc(Mid(lstrBuffer, 2, 1)) <> &HC0 Then

                        ' Reply bytes 5 to 8 arrive most significant first and are stored from
                        ' index 3 down to 0. For example, bytes &H42,&HC8,&H00,&H00 become
                        ' lbytBuffer = {&H00,&H00,&HC8,&H42} before FunBln_Convert_4BytesToFloat
                        ' builds psngValue.
                        lbytBuffer(3) = Asc(Mid(lstrBuffer, 5, 1)) 'MSB
                        lbytBuffer(2) = Asc(Mid(lstrBuffer, 6, 1))
                        lbytBuffer(1) = Asc(Mid(lstrBuffer, 7, 1))
                        lbytBuffer(0) = Asc(Mid(lstrBuffer, 8, 1)) 'LSB
                        lblnOK = FunBln_Convert_4BytesToFloat(lbytBuffer, psngValue)

                        ' Leaving the loop here is the only route to the success block after Next.
                        Exit For

                    ElseIf Asc(Mid(lstrBuffer, 2, 1)) = &HC0 Then

                        ' A second byte of &HC0 ends the call silently with False; no message is
                        ' shown for this case.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function 'Nack.

                    End If

                Else

                    ' A CRC mismatch shows message 106 in the current language offset and returns
                    ' False.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If

            End If

            ' This point is reached only when the reply was two characters or shorter. Every other
            ' path has already left the loop, and lintI is 1 here, so the test always holds and
            ' message 99 is shown.
            If lintI > 0 Then

                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function

            End If

        Next

        ' Success path: the progress UI closes before the result is set to True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_I210_CalibrarFloat = True

        Application.UseWaitCursor = False


        Exit Function

' Error handler: it only restores the UI, and the function's value stays False.
L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False


    End Function

    ''' <summary>
    ''' InitializeComponent must run before MdiParent is set, because the designer controls must
    ''' exist first.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' Shows the main window as well, so this child form has a visible MDI container.
        frmMain.Show()

    End Sub


    ''' <summary>
    ''' Walks every queued gAsyncCmmdSend entry whose CommandIndex is the calibration-password
    ''' command. For each match it sends the entry's Buffer synchronously, with up to gbytNumRetrans
    ''' + 1 attempts and a timeout argument of 10. Any failure returns False at once. It returns
    ''' True only if at least one matching entry exists and each matching exchange succeeds, and in
    ''' that case it marks the session as calibrating and calls liberarCalibração.
    ''' </summary>
    Public Function FunBln_I210_SendSenhaCalibrar() As Boolean

        Dim lintI, lintAux As Integer
        Dim lstrBuffer As String = ""
        Dim lblnOK As Boolean = False
        Dim lintRetries As Integer = 0
        Dim lintTempFunCalTotSamples As Integer = 0
        Dim lintTempSampleByTot As Integer = 0
        Dim lintTempSample As Integer = 0
        Dim lintTempVarFeixe As Integer = 0
        Dim lintTempVarRBase As Integer = 0
        Dim lintTempVarSinal As Integer = 0
        Dim lstrBuf As String = ""
        Dim strByte1, strByte2 As String
        Dim lstrAux As String = ""
        Dim lstrVar5Temp As String = ""
        Dim lstrStitch As String = ""
        Dim lbytAproximaErroMult As Byte
        Dim lintAproximaErroMag As Integer
        Dim lintAproximaErroFase As Integer
        Dim lintMode1 As Integer
        Dim lintMode2 As Integer
        Dim lintMode3 As Integer
        Dim lintMode4 As Integer

        On Error GoTo L0

        ' With no matching entry in the queue, the loop does nothing and this False is returned.
        FunBln_I210_SendSenhaCalibrar = False

        For lintAux = 0 To gAsyncCmmdSend.Length - 1

            If gAsyncCmmdSend(lintAux).CommandIndex = gcstAsyncOLSendSenhaCalibI210 Then

                ' Save, reset and the calibration group are hidden or disabled before sending.
                ' They come back only through liberarCalibração on success.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                Application.UseWaitCursor = True

                gbCalibracao.Visible = False

                Application.UseWaitCursor = True

                ' The main form's online timer is stopped before the synchronous exchange, and
                ' this method does not restart it.
                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()

                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()

                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1

                frmMain.sbStatusBar_Panel3.Visible = True

                Dim ldblCurrTemp As Long = 0

                sub_RxTxImg(False)
                ldblCurrTemp = ldblCurrTemp + 1
                sub_UpdatePrgBar(ldblCurrTemp, False)
                frmMain.sbStatusBar_Panel3.Value = ldblCurrTemp

                lstrAux = Nothing
                ' The frame to send is taken from the queue entry itself, so it is whatever
                ' cmdSendPasswordCal built.
                lstrAux = gAsyncCmmdSend(lintAux).Buffer
                Dim lintLenBuffer As Short = 0
                Dim lintIniBuffer As Integer = 0

                ' A 9-byte reply is expected.
                lintLenBuffer = 9
                lstrBuffer = ""

                ' Retry loop. For example, with gbytNumRetrans = 2 there are attempts 1, 2 and 3.
                ' A short reply or a CRC mismatch on attempt 3 ends the call, because 3 > 2.
                For lintI = 1 To gbytNumRetrans + 1

                    ' A failed exchange call is not retried. It shows the critical message 102
                    ' with caption 103 and returns False.
                    If MCO_FunboolEnvRecDado(CByte(lintI), lstrAux, lstrBuffer, lintLenBuffer, False, 10) = False _
                    Then

                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function
                    End If

                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()

                    MCO_Sub_GeraCRC_TCP_Com(lstrBuffer)

                    If Len(lstrBuffer) > 2 Then

                        'Caso a Crc esteja correta.
                        If MCO_funbool_ComparaCRC(lstrBuffer) Then

                            'Caso seja um comando válido.
                            If Asc(Mid(lstrBuffer, 2, 1)) <> &HC0 Then
                                ' An acknowledged reply stops the retries and falls through to the
                                ' success block.
                                Exit For

                            ElseIf Asc(Mid(lstrBuffer, 2, 1)) = &HC0 Then

                                ' On a NACK, message 104 is shown followed by the numeric value of
                                ' the reply's third byte, and False is returned.
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrBuffer, 3, 1)) & "", MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function 'Nack.
                            End If

                        End If

                    End If

                    ' A short reply or a CRC mismatch reaches this check without any message. The
                    ' call gives up only after the last attempt; otherwise the loop tries again.
                    If lintI > gbytNumRetrans Then
                        Application.UseWaitCursor = False

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function

                    End If

                Next

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_I210_SendSenhaCalibrar = True
                ' Sets the calibration bit; FormClosed is where it is cleared.
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                ' Unlocks the controls according to the login level held by frmADLogger.
                liberarCalibração()


                Application.UseWaitCursor = False

            End If

        Next

        Exit Function

L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function


    ''' <summary>
    ''' Works like FunBln_I210_CalibrarFloat, with one attempt and the same NACK, CRC and
    ''' short-reply handling. It returns two unsigned 16-bit big-endian values instead of a float.
    ''' pintBufferIn comes from reply bytes 6 and 7, and pintBufferInAD from bytes 8 and 9, so each
    ''' lies in the range 0 to 65535. After a successful read it may hand the displayed values to
    ''' the AD logger.
    ''' </summary>
    Public Function FunBln_I210_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim lintI As Integer
        Dim lintRetries As Integer = 0
        Dim lshtAux As Short
        Dim lintAux As Integer
        Dim lstrAux As String = ""
        Dim lstrBuffer As String = ""
        Dim ldblCurrTemp As Long
        Dim lblnOK As Boolean = False
        Dim lstrStrTest1 As String = ""
        Dim lstrStrTest2 As String = ""


        FunBln_I210_Calibrar = False

        Application.UseWaitCursor = True


        On Error GoTo L0

        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True

        ldblCurrTemp = 0

        sub_RxTxImg(False)
        ldblCurrTemp = ldblCurrTemp + 1
        sub_UpdatePrgBar(ldblCurrTemp, False)
        frmMain.sbStatusBar_Panel3.Value = ldblCurrTemp

        lshtAux = 0
        lintAux = 0

        ' The expected reply length of 9 is passed ByRef to the exchange call.
        lshtAux = 9
        lstrBuffer = 0
        lstrStrTest2 = ""
        lstrStrTest1 = ""


        lstrBuffer = ""

        For lintI = 1 To 1

            If MCO_FunboolEnvRecDado(CByte(lintI), pstrBuffer, lstrBuffer, lshtAux, False, pintTimeOut) = False _
            Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False

                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(lstrBuffer)

            If Len(lstrBuffer) > 2 Then

                'Caso a Crc esteja correta.
                If MCO_funbool_ComparaCRC(lstrBuffer) Then

                    'Caso seja um comando válido.
                    If Asc(Mid(lstrBuffer, 2, 1)) <> &HC0 Then

                        ' Example: bytes 6 and 7 of &H03 and &HE8 give 3 * 256 + 232 = 1000.
                        pintBufferIn = ((Asc(Mid(lstrBuffer, 6, 1)) * 256) + (Asc(Mid(lstrBuffer, 7, 1))))
                        pintBufferInAD = ((Asc(Mid(lstrBuffer, 8, 1)) * 256) + (Asc(Mid(lstrBuffer, 9, 1))))

                        Exit For

                    ElseIf Asc(Mid(lstrBuffer, 2, 1)) = &HC0 Then

                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function 'Nack.

                    End If

                Else

                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If

            End If

            ' As in FunBln_I210_CalibrarFloat, only a reply of two characters or fewer gets here,
            ' and message 99 is always shown.
            If lintI > 0 Then

                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function

            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_I210_Calibrar = True

        Application.UseWaitCursor = False


        ' Logging happens only when an AD log database path is configured. With an empty path the
        ' empty Then branch skips it.
        If (strADLogDBPath = "") Then
        Else
            ' Runs after the wait cursor is cleared, so the operator's Yes/No/Cancel dialog
            ' appears with a normal cursor.
            passDataADLogger()
        End If

        Exit Function

L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False


    End Function
    ''' <summary>
    ''' Records one calibration in the AD logger. It does nothing unless all twelve zero and span AD
    ''' boxes hold text, so it skips the run after a reset or when any reading is missing. The
    ''' operator's answer sets statusCal: Yes gives 1, No gives 0, and Cancel returns without
    ''' logging.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim zero10VInt, zero5VInt, zero100mVInt, zeroCurr0mAInt, zeroCurr4mAInt, span10VInt, span5VInt, span44mVInt, spanCurr20mAC1Int, span88mVInt, zeroPT100Int, span700mVPT100 As Integer

        Dim enviar As DialogResult
        Dim statusCal As Integer = Nothing

        Dim corCalibracao As String

        If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero100mV.Text <> "" And txtZeroCurr0mA.Text <> "" And txtZeroCurr4mA.Text <> "" And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanAD88mV.Text <> "" And txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD700mV.Text <> "" Then
            ' The box has a Cancel button, so closing it with the window's close button also
            ' returns Cancel and nothing is logged.
            enviar = MessageBox.Show("A calibração foi concluída com sucesso?" + vbNewLine + vbNewLine + "Sim, os valores de AD estão corretos e o equipamento foi calibrado." + vbNewLine + "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." + vbNewLine + "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," + vbNewLine + "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If enviar = DialogResult.Yes Then
                statusCal = 1
            ElseIf enviar = DialogResult.No Then
                statusCal = 0
            ElseIf enviar = DialogResult.Cancel Then
                Return
            End If

            ' The colour tag is "VERDE" only when each of the twelve boxes carries DefColorOK. A
            ' single out-of-window reading makes it "VERMELHO", whatever the operator answered.
            If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero100mV.BackColor = DefColorOK And txtZeroCurr0mA.BackColor = DefColorOK And txtZeroCurr4mA.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD700mV.BackColor = DefColorOK Then
                corCalibracao = "VERDE"
            Else
                corCalibracao = "VERMELHO"
            End If

            ' The box text is converted implicitly to Integer. Zero readings shown as decimals are
            ' rounded to whole numbers, and text that is not numeric raises a runtime error.
            zero10VInt = txtZero10V.Text
            zero5VInt = txtZero5V.Text
            zero100mVInt = txtZero100mV.Text
            zeroCurr0mAInt = txtZeroCurr0mA.Text
            zeroCurr4mAInt = txtZeroCurr4mA.Text
            span10VInt = txtSpanAD10V.Text
            span5VInt = txtSpanAD5V.Text
            span44mVInt = txtSpanAD44mV.Text
            spanCurr20mAC1Int = txtSpanCorrenteAD_20mA_C1.Text
            span88mVInt = txtSpanAD88mV.Text
            zeroPT100Int = txtZeroPT100AD_C1.Text
            span700mVPT100 = txtSpanPT100_AD700mV.Text

            Dim firmwareVersion As String

            Dim firmMajor = 0
            Dim firmMinor = 0
            Dim firmBuild = 0


            ' The version string is built from the three parts when FunGetFirmwareVersion returns
            ' False, and is left empty when it returns True.
            If Not FunGetFirmwareVersion(firmMajor, firmMinor, firmBuild) Then
                firmwareVersion = firmMajor & "." & firmMinor & "." & firmBuild
            Else
                firmwareVersion = ""
            End If

            ' The application version is sent as Major.Minor.Build.Revision of the running
            ' assembly.
            Dim appVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' The serial number logged is the current nUDSerial value, which is why the info text
            ' asks for the serial to be sent before registering.
            frmADLogger.I210_ADLog(nUDSerial.Value, statusCal, corCalibracao, zero10VInt, zero5VInt, zero100mVInt, zeroCurr0mAInt, zeroCurr4mAInt, span10VInt, span5VInt, span44mVInt, spanCurr20mAC1Int, span88mVInt, zeroPT100Int, span700mVPT100, firmwareVersion, appVersion)

        End If

    End Sub

    ''' <summary>
    ''' Reads four zero values in fixed order by sending sub-commands 1 to 4 through
    ''' FunBln_I210_CalibrarFloat. Each value is placed in its box and coloured against a fixed
    ''' window. A failed read leaves that box empty and the loop continues, so the function returns
    ''' True even if some readings are missing. Only a runtime error, caught at L1, returns False.
    ''' </summary>
    Public Function FunBln_I210_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim lintI As Integer
        Dim lintRetries As Integer = 0
        Dim lintAux As Integer
        Dim lstrAux As String = ""
        Dim lstrBuffer As String = ""
        Dim ldblCurrTemp As Long
        Dim lblnOK As Boolean = False
        Dim lstrStrTest1 As String = ""
        Dim lstrStrTest2 As String = ""
        Dim lintLenBuffer As Short
        Dim lintIniBuffer As Integer


        FunBln_I210_CalibrarZero = False

        Application.UseWaitCursor = True


        On Error GoTo L1

        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim lintMajor As Integer = 0
        Dim lintMinor As Integer = 0
        Dim lintBuild As Integer = 0

        lblnOK = FunGetFirmwareVersion(lintMajor, lintMinor, lintBuild)

        frmMain.sbStatusBar_Panel3.Visible = True

        ldblCurrTemp = 0

        sub_RxTxImg(False)
        ldblCurrTemp = ldblCurrTemp + 1
        sub_UpdatePrgBar(ldblCurrTemp, False)
        frmMain.sbStatusBar_Panel3.Value = ldblCurrTemp

        lintLenBuffer = 0
        lintIniBuffer = 0

        lintLenBuffer = 0
        lstrBuffer = 0
        lstrStrTest2 = ""
        lstrStrTest1 = ""

        Dim lstrResp As String = ""

        Dim lintAcho As Integer = 0

        ' The four boxes are emptied first, so a failed read stays visibly blank. passDataADLogger
        ' then skips logging until a later read fills the box.
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero100mV.Text = String.Empty
        txtZeroCurr0mA.Text = String.Empty

        For lintI = 1 To 4

            ' Waits 100 ms before each request.
            System.Threading.Thread.Sleep(100)

            Select Case lintI
                Case 1
                    ' The password is split into high and low bytes. For example, 1234 gives
                    ' Chr(4) & Chr(210), because 1234 \ 256 = 4 and 1234 Mod 256 = 210. Two zero
                    ' payload bytes follow the sub-command byte.
                    lstrResp = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H1) & Chr(0) & Chr(0)
                Case 2
                    lstrResp = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H2) & Chr(0) & Chr(0)
                    ' For sub-commands 2 and 3, MCO_Sub_Pausa is called after the frame is built
                    ' and before it is sent.
                    MCO_Sub_Pausa(3, Nothing)
                Case 3
                    lstrResp = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H3) & Chr(0) & Chr(0)
                    MCO_Sub_Pausa(3, Nothing)
                Case 4
                    lstrResp = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H4) & Chr(0) & Chr(0)
            End Select

            Dim bolOK As Boolean = False
            Dim fltFloat As Single = 0

            bolOK = FunBln_I210_CalibrarFloat(lstrResp, fltFloat, pintTimeOut)

            If bolOK = True Then

                Select Case lintI
                    Case 1
                        ' Acceptance windows are inclusive: 91 to 94, 177 to 184, 714 to 738 and
                        ' 29 to 31 for the four boxes. For example, 92.7 is OK, while 94.1 is
                        ' marked as an error but still displayed.
                        If fltFloat < 91 Or fltFloat > 94 Then txtZero10V.BackColor = DefColorError Else txtZero10V.BackColor = DefColorOK
                        txtZero10V.Text = fltFloat.ToString
                    Case 2
                        If fltFloat < 177 Or fltFloat > 184 Then txtZero5V.BackColor = DefColorError Else txtZero5V.BackColor = DefColorOK
                        txtZero5V.Text = fltFloat.ToString
                    Case 3
                        If fltFloat < 714 Or fltFloat > 738 Then txtZero100mV.BackColor = DefColorError Else txtZero100mV.BackColor = DefColorOK
                        txtZero100mV.Text = fltFloat.ToString
                    Case 4

                        If fltFloat < 29 Or fltFloat > 31 Then txtZeroCurr0mA.BackColor = DefColorError Else txtZeroCurr0mA.BackColor = DefColorOK
                        txtZeroCurr0mA.Text = fltFloat.ToString
                End Select
            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_I210_CalibrarZero = True

        Application.UseWaitCursor = False

        Exit Function

L1:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False


    End Function


    ''' <summary>
    ''' Reads the 4 mA zero with sub-command 5 in a single request. Unlike FunBln_I210_CalibrarZero,
    ''' a failed read here returns False at once, leaving txtZeroCurr4mA empty.
    ''' </summary>
    Public Function FunBln_I210_CalibrarZero4mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim lintI As Integer
        Dim lintRetries As Integer = 0
        Dim lintAux As Integer
        Dim lstrAux As String = ""
        Dim lstrBuffer As String = ""
        Dim ldblCurrTemp As Long
        Dim lblnOK As Boolean = False
        Dim lstrStrTest1 As String = ""
        Dim lstrStrTest2 As String = ""
        Dim lintLenBuffer As Short
        Dim lintIniBuffer As Integer


        FunBln_I210_CalibrarZero4mA = False

        Application.UseWaitCursor = True


        On Error GoTo L0

        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim lintMajor As Integer = 0
        Dim lintMinor As Integer = 0
        Dim lintBuild As Integer = 0

        lblnOK = FunGetFirmwareVersion(lintMajor, lintMinor, lintBuild)

        frmMain.sbStatusBar_Panel3.Visible = True

        ldblCurrTemp = 0

        sub_RxTxImg(False)
        ldblCurrTemp = ldblCurrTemp + 1
        sub_UpdatePrgBar(ldblCurrTemp, False)
        frmMain.sbStatusBar_Panel3.Value = ldblCurrTemp

        lintLenBuffer = 0
        lintIniBuffer = 0

        lintLenBuffer = 0
        lstrBuffer = 0
        lstrStrTest2 = ""
        lstrStrTest1 = ""

        Dim lstrResp As String = ""

        Dim lintAcho As Integer = 0

        txtZeroCurr4mA.Text = String.Empty

        For lintI = 1 To 1

            System.Threading.Thread.Sleep(100)

            lstrResp = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H5) & Chr(0) & Chr(0)
            Dim bolOK As Boolean = False
            Dim fltFloat As Single = 0

            bolOK = FunBln_I210_CalibrarFloat(lstrResp, fltFloat, pintTimeOut)

            If bolOK = True Then
                ' The inclusive window is 25268 to 25307. A reading of 25300 is OK, and 25310 is
                ' flagged but still displayed.
                If fltFloat < 25268 Or fltFloat > 25307 Then txtZeroCurr4mA.BackColor = DefColorError Else txtZeroCurr4mA.BackColor = DefColorOK
                txtZeroCurr4mA.Text = fltFloat.ToString
            Else
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_I210_CalibrarZero4mA = True

        Application.UseWaitCursor = False

        Exit Function

L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False


    End Function

    ''' <summary>
    ''' Queues the save command, sub-command &amp;HF, for the asynchronous sender instead of sending
    ''' it here. The queue processing is what actually transmits it.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click

        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            ' Appends one slot past the current upper bound; ReDim Preserve keeps the entries
            ' already queued.
            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&HF) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            ' CommandIndex is what lets the queue consumer tell this command's reply apart from
            ' others.
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210Salvar

        End If

    End Sub

    ''' <summary>
    ''' Queues sub-command 1 with three zero payload bytes, one more than the zero reads in
    ''' FunBln_I210_CalibrarZero use.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click

        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H1) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210Zero

        End If

    End Sub

    ''' <summary>
    ''' Shows one calibration reading selected by pintIndex. pintValor is a reading in hundredths,
    ''' and pintValorAD is an AD count. Each case writes its text box and colours it with inclusive
    ''' limits. Indexes with empty cases, or with no case, change nothing on screen.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)

        Dim lblnOK As Boolean
        Dim lsngTemp As Single = 0

        Dim lintId As Integer = 0
        Dim lstrNomeEqui As String = ""
        Dim lintVerMajor As Integer = 0
        Dim lintVerMinor As Integer = 0
        Dim lintVerBuild As Integer = 0

        ' lintId is read here and used only for the index 2 calculation.
        Sub_GetIDandNomeEqui(lintId, lstrNomeEqui)
        lblnOK = FunGetFirmwareVersion(lintVerMajor, lintVerMinor, lintVerBuild)

        Dim lintX As Integer = 0
        Dim lintY As Integer = 0

        Select Case pintIndex
            Case 1
                ' pintValor is in hundredths of a volt. For example, 996 shows 9.96, a deviation
                ' of 0.04 that is within ±0.05 and so OK. A value of 994 deviates by 0.06 and is
                ' flagged.
                lsngTemp = 10 - (pintValor / 100)
                If lsngTemp > 0.05F Or lsngTemp < -0.05F Then txtSpan10V.BackColor = DefColorError Else txtSpan10V.BackColor = DefColorOK
                txtSpan10V.Text = (pintValor / 100)
                ' The 10 V span AD window is 113926 to 114367, inclusive.
                If pintValorAD < 113926 Or pintValorAD > 114367 Then txtSpanAD10V.BackColor = DefColorError Else txtSpanAD10V.BackColor = DefColorOK
                txtSpanAD10V.Text = pintValorAD
            Case 2
                If lintId = 1 Then lsngTemp = 176 - (pintValor / 100) Else If lintId = 5 Or lintId = 6 Then lsngTemp = 150 - (pintValor / 100)
            Case 3
                ' The window is 27085 to 27302.
                If pintValorAD < 27085 Or pintValorAD > 27302 Then txtSpanAD88mV.BackColor = DefColorError Else txtSpanAD88mV.BackColor = DefColorOK
                txtSpanAD88mV.Text = pintValorAD
            Case 4
                ' The window is 39271 to 39539.
                If pintValorAD < 39271 Or pintValorAD > 39539 Then txtSpanAD44mV.BackColor = DefColorError Else txtSpanAD44mV.BackColor = DefColorOK
                txtSpanAD44mV.Text = pintValorAD
            Case 5
                ' The window is 110341 to 110707.
                If pintValorAD < 110341 Or pintValorAD > 110707 Then txtSpanAD5V.BackColor = DefColorError Else txtSpanAD5V.BackColor = DefColorOK
                txtSpanAD5V.Text = pintValorAD
            Case 6
                lsngTemp = 350 - (pintValor / 100)
            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case 13

            Case 14 'Span corrente canal 1 I210 e SU2401
                ' The window is 126401 to 126500.
                If pintValorAD < 126401 Or pintValorAD > 126500 Then txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError Else txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD
            Case 30
                ' Treats the AD count as a signed 16-bit value. Anything from 32768 upward becomes
                ' negative; for example, 65535 becomes -1 and 65500 becomes -36.
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                ' The PT100 zero must lie within ±100 counts after the sign conversion.
                If pintValorAD < -100 Or pintValorAD > 100 Then txtZeroPT100AD_C1.BackColor = DefColorError Else txtZeroPT100AD_C1.BackColor = DefColorOK
                txtZeroPT100AD_C1.Text = pintValorAD
            Case 31
                ' The window is 20846 to 21026.
                If pintValorAD < 20846 Or pintValorAD > 21026 Then txtSpanPT100_AD700mV.BackColor = DefColorError Else txtSpanPT100_AD700mV.BackColor = DefColorOK
                txtSpanPT100_AD700mV.Text = pintValorAD
            Case 32
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                If pintValorAD < -100 Or pintValorAD > 100 Then txtZeroPT100AD_C1_Linha.BackColor = DefColorError Else txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                txtZeroPT100AD_C1_Linha.Text = pintValorAD
            Case 33

            Case 34

            Case 50
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                ' This case writes the same box as index 30, but with a window of 6195 to 6242.
                If pintValorAD < 6195 Or pintValorAD > 6242 Then txtZeroPT100AD_C1.BackColor = DefColorError Else txtZeroPT100AD_C1.BackColor = DefColorOK
                txtZeroPT100AD_C1.Text = pintValorAD
            Case 66
                If pintValorAD >= 32768 Then pintValorAD = (65536 - pintValorAD) * -1
                ' This case writes the same box as index 32, but with a tighter window of ±10
                ' counts.
                If pintValorAD < -10 Or pintValorAD > 10 Then txtZeroPT100AD_C1_Linha.BackColor = DefColorError Else txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                txtZeroPT100AD_C1_Linha.Text = pintValorAD
        End Select


    End Sub


    ''' <summary>
    ''' Queues the 10 V span command, sub-command &amp;H7.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click

        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H7) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210Span10V

        End If

    End Sub

    ''' <summary>
    ''' Queues the 5 V span command, sub-command &amp;H8.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H8) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210Span5V

        End If
    End Sub

    ''' <summary>
    ''' Despite the method name, this handler is wired to cmdZeroSpanSAnaCurr. It queues sub-command
    ''' &amp;HC.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr.Click

        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&HC) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210ZeroSpanSAnaCurr

        End If
    End Sub


    ''' <summary>
    ''' Queues sub-command &amp;H9 under the CommandIndex gcstAsyncOLSendCalibI210Span100mV.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click
        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H9) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210Span100mV

        End If

    End Sub

    ''' <summary>
    ''' Queues the PT100 span command, sub-command &amp;HB.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click

        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&HB) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210SpanPT100

        End If

    End Sub

    ''' <summary>
    ''' Queues sub-command &amp;H6. CommandIndex is set before Buffer, but all three fields are
    ''' filled before the handler returns.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click

        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210ZeroPT100

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H6) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
        End If

    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sends the serial read through MDC_SubSendCmd11 instead of the queue used by the other
    ''' buttons.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click

        MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' Queues sub-command &amp;HE with the nUDSerial value as a two-byte payload, high byte first.
    ''' For example, serial 5000 gives Chr(19) &amp; Chr(136), because 19 * 256 = 4864.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""
        Dim lsngValorEnviado As Single = 0
        Dim lstrValorEnviado As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&HE) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendI210TrocaSerial

        End If
    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_700mV.TextChanged

    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Clears the nineteen result boxes and sets their colours back to the system control colour
    ''' after confirmation. It sends nothing to the equipment. Because passDataADLogger needs all
    ''' twelve AD boxes filled, logging is blocked until the readings are taken again.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click

        Dim enviar As DialogResult

        enviar = MessageBox.Show("Deseja realmente resetar a calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If enviar = DialogResult.Yes Then
            txtZero10V.Text = Nothing
            txtZero5V.Text = Nothing
            txtZero100mV.Text = Nothing
            txtZeroCurr0mA.Text = Nothing
            txtZeroCurr4mA.Text = Nothing
            txtSpan44mV.Text = Nothing
            txtSpanAD44mV.Text = Nothing
            txtSpan88mV.Text = Nothing
            txtSpanAD88mV.Text = Nothing
            txtSpan5V.Text = Nothing
            txtSpanAD5V.Text = Nothing
            txtSpan10V.Text = Nothing
            txtSpanAD10V.Text = Nothing
            txtSpanCorrente_20mA_C1.Text = Nothing
            txtSpanCorrenteAD_20mA_C1.Text = Nothing
            txtZeroPT100AD_C1.Text = Nothing
            txtZeroPT100AD_C1_Linha.Text = Nothing
            txtSpanPT100_700mV.Text = Nothing
            txtSpanPT100_AD700mV.Text = Nothing

            txtZero10V.BackColor = System.Drawing.SystemColors.Control
            txtZero5V.BackColor = System.Drawing.SystemColors.Control
            txtZero100mV.BackColor = System.Drawing.SystemColors.Control
            txtZeroCurr0mA.BackColor = System.Drawing.SystemColors.Control
            txtZeroCurr4mA.BackColor = System.Drawing.SystemColors.Control
            txtSpan44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpan88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpan5V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD5V.BackColor = System.Drawing.SystemColors.Control
            txtSpan10V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD10V.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD_C1.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD_C1_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_700mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD700mV.BackColor = System.Drawing.SystemColors.Control
        ElseIf enviar = DialogResult.No Then
            Return
        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Closing runs FormClosed, which clears the calibration bit and restores the menu.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues the 20 mA span command, sub-command &amp;HA, with two zero payload bytes.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click
        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then
            Dim lintIndexCanal As Integer = 0
            Dim lsngValorEnviado As Single = 0
            Dim lstrValorEnviado As String = ""

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210SpanCorrente_20mA

            lstrValorEnviado = Chr(0) & Chr(0)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&HA) & lstrValorEnviado

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
        End If
    End Sub

    ''' <summary>
    ''' This handler serves cmdZero4mA. It queues a frame identical to cmdZero's; only the
    ''' CommandIndex differs, so the consumer tells the two replies apart by that index.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero4mA.Click
        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H1) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210Zero4mA

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then queues sub-command &amp;H10 with four zero payload bytes. If
    ''' the link is offline after Yes, nothing is queued and no message is shown.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click

        Dim enviar As DialogResult

        enviar = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If enviar = DialogResult.Yes Then
            Dim lintCounter As Long = 0
            Dim lstrBuffer As String = ""

            'Libera armazenagem apenas se estiver comunicando
            If gintOnLineStatus And gcstOnlineState Then

                lintCounter = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lintCounter)

                lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(&H10) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
                gAsyncCmmdSend(lintCounter).TimeOut = 1000
                gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210Default

            End If
        ElseIf enviar = DialogResult.No Then
            Return
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then queues sub-command 17 (&amp;H11) with two zero payload bytes
    ''' for the Modbus default.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim enviar As DialogResult

        enviar = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If enviar = DialogResult.Yes Then
            Dim lintCounter As Long = 0
            Dim lstrBuffer As String = ""

            'Libera armazenagem apenas se estiver comunicando
            If gintOnLineStatus And gcstOnlineState Then

                lintCounter = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lintCounter)

                lstrBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibI210 \ 256) & Chr(gintSenhaCalibI210 Mod 256) & Chr(17) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
                gAsyncCmmdSend(lintCounter).TimeOut = 1000
                gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendCalibI210DefaultModbus

            End If

        ElseIf enviar = DialogResult.No Then
            Return
        End If
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click

        ' Opens the AD logger modally, so this form is blocked until it closes.
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Validates the password from getPassword and stores it in gintSenhaCalibI210, which every
    ''' later frame reuses. It then queues the password frame. Non-numeric or negative input zeroes
    ''' the stored password, shows message 250 and queues nothing.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lintCounter As Long = 0
        Dim lstrBuffer As String = ""

        Dim password As String

        'Libera armazenagem apenas se estiver comunicando
        If gintOnLineStatus And gcstOnlineState Then
            Dim lintSenha As Integer = 0
            Dim lstrSenha As String = ""

            getPassword(password)

            If IsNumeric(password) Then
                ' A negative number fails this test and takes the Else branch, like non-numeric
                ' input.
                If CShort(password) <= Short.MaxValue And CShort(password) >= 0 Then
                Else
                    gintSenhaCalibI210 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    password = String.Empty
                    Exit Sub
                End If

                lintSenha = CInt(password)
                ' For example, "1234" gives Chr(4) & Chr(210), and 1234 becomes the shared
                ' password before the equipment has confirmed it.
                lstrSenha = (Chr(lintSenha \ 256) & Chr(lintSenha Mod 256))
                gintSenhaCalibI210 = lintSenha
            Else
                gintSenhaCalibI210 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                password = String.Empty
                Exit Sub
            End If

            lintCounter = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lintCounter)

            ' The frame carries the password bytes followed by a zero sub-command byte and two
            ' zero payload bytes.
            lstrBuffer = Chr(gbytID) & "@" & lstrSenha & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(lintCounter).Buffer = lstrBuffer
            gAsyncCmmdSend(lintCounter).TimeOut = 1000
            gAsyncCmmdSend(lintCounter).CommandIndex = gcstAsyncOLSendSenhaCalibI210

        End If

    End Sub

    ''' <summary>
    ''' Internal layout: all pages are removed first, so repeated calls do not duplicate tabs. The
    ''' serial page is added first, then the general and PT100 pages, in that tab order. The serial
    ''' page also receives the operator instructions.
    ''' </summary>
    Private Sub ajustaTabsInterno()

        tabCalibracao.TabPages.Clear()

        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False


        lbInfoSerial.Text = "O SellaTra registra os valores de AD de todos os equipamentos" + vbNewLine + _
                  "calibrados para podermos detectar problemas com mais facilidade" + vbNewLine + _
                  "e melhorar o nosso processo." + vbNewLine + vbNewLine + _
                  "É muito importante que o número serial seja enviado corretamente" + vbNewLine + _
                  "para identificarmos os equipamentos irregulares." + vbNewLine + vbNewLine + _
                  "Atenção:" + vbNewLine + vbNewLine + _
                  "- Para equipamentos novos, envie o novo número serial" + vbNewLine + _
                  "  corretamente antes de registrar a calibração no ADLogger." + vbNewLine + vbNewLine + _
                  "- Para equipamentos que já possuem um número serial válido" + vbNewLine + _
                  "  e serão calibrados novamente, mantenha o mesmo número serial." + vbNewLine + vbNewLine + _
                  "- NÃO REGISTRAR COMO CORRETO quando houverem valores" + vbNewLine + _
                  "  de AD não aceitáveis ou problemas no equipamento." + vbNewLine + vbNewLine + _
                  "- NÃO REGISTRAR a calibração se o número serial do equipamento" + vbNewLine + _
                  "  estiver incorreto (pressione Cancelar ao final da calibração" + vbNewLine + _
                  "  e altere o número serial antes de salvar novamente)."


    End Sub
    ''' <summary>
    ''' External layout: the same general and PT100 pages as the internal layout, without the serial
    ''' page.
    ''' </summary>
    Private Sub ajustaTabsExterno()

        tabCalibracao.TabPages.Clear()

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False

    End Sub
    ''' <summary>
    ''' Chooses the layout from frmADLogger.loggedLevel: 1 gives the internal tabs, and 0 gives the
    ''' external ones. Any other level changes nothing, so the calibration group hidden by
    ''' FunBln_I210_SendSenhaCalibrar stays hidden and save and reset stay disabled.
    ''' </summary>
    Private Sub liberarCalibração()

        If (frmADLogger.loggedLevel = 1) Then
            gbLogin.Visible = False
            gbAcesso.Visible = True

            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True

            ajustaTabsInterno()

            gbCalibracao.Visible = True
        ElseIf (frmADLogger.loggedLevel = 0) Then
            gbLogin.Visible = False
            gbAcesso.Visible = True

            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True

            ajustaTabsExterno()

            gbCalibracao.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Both fields must be filled in, and the account must pass verificarCadastro, before the
    ''' password frame is queued. The controls unlock only later, when FunBln_I210_SendSenhaCalibrar
    ''' finds that frame and the equipment acknowledges it.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        Dim conectado As Boolean

        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            conectado = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If (conectado = True) Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

End Class
