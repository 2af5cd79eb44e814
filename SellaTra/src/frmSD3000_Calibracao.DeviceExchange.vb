' Runs calibration exchanges with an SD3000 instrument from this form. Each exchange sends one
' telegram through MCO_FunboolEnvRecDado, checks the reply's CRC and second byte, and decodes data
' from reply positions 6 to 9. FunBln_SD300_HabilitaRegs builds a password telegram, reads a float
' through FunBln_SD3000_CalibrarFloat, then shows or hides the adjustment controls on
' frmSD3000_Config according to a status bit. FunBln_SD3000_SendSenhaCalibrar sends the queued
' password commands and sets the calibration bit in gintOnLineStatus. Every exchange shows
' frmPrgBar and the status-bar panel while it runs, and after a successful float read
' passDataADLogger can pass the entered results to frmADLogger.
Partial Public Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the calibration password with command "7", then reflects the instrument's status bit
    ''' in frmSD3000_Config and stores the read value under address 17. Returns True only when the
    ''' float read succeeds and no exception follows. A failed read shows a message and returns
    ''' False.
    ''' </summary>
    Public Function FunBln_SD300_HabilitaRegs() As Boolean
        Dim blnReturn As Boolean
        Dim blnCall As Boolean
        Dim lngAddress As Integer
        Dim sngValue As Single
        Dim intBitValue As Integer
        Dim intTimeOut As Integer
        Dim strSenha As String

        Try

            blnReturn = False
            sngValue = 0

            lngAddress = 0

            Dim strReq As String = ""

            ' The device ID comes first, then "@", then the 16-bit password split into high and
            ' low bytes. For example, 1234 gives Chr(4) then Chr(210), since 1234 \ 256 = 4 and
            ' 1234 Mod 256 = 210.
            strSenha = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256)

            ' Four zero bytes follow command "7" and fill the data field of the telegram.
            strReq = strSenha + "7" + Chr(0) + Chr(0) + Chr(0) + Chr(0)

            ' This value replaces the callee's 2000 default timeout for this one exchange.
            intTimeOut = 15000

            blnCall = FunBln_SD3000_CalibrarFloat(strReq, sngValue, intTimeOut)

            If Not blnCall Then

                MsgBox(GetStrings(380 + gintLanguage), vbCritical)

            Else
                lngAddress = 17

                intBitValue = 0
                Call Funbl_GetValueToCheckStatusCalibSD3000(intBitValue)

                ' When bit 512 is set, the control group is hidden and the button text offers to
                ' enable adjustments. Otherwise the group is shown. For example, 515 And 512 = 512
                ' takes this branch, and 3 And 512 = 0 takes the other.
                If (intBitValue And 512) = 512 Then
                    frmSD3000_Config.gbPrmControle.Visible = False
                    frmSD3000_Config.cmdPassword.Text = "Habilita Ajustes"

                    Call fun_blnCtrlShowRegCalibSD3000(False)

                Else

                    frmSD3000_Config.gbPrmControle.Visible = True
                    frmSD3000_Config.cmdPassword.Text = "Desabilita Ajustes"

                    Call fun_blnCtrlShowRegCalibSD3000(True)

                End If

                ' Runs only after a successful read and stores the float returned by the
                ' instrument under address 17.
                Call SubAtualizaValorCalib(lngAddress, sngValue, 0)
                blnReturn = True
            End If

            ' This block runs whether the read succeeded or failed. The monitoring form is closed
            ' and shown again. When the monitoring bit is set in gintOnLineStatus, its cyclic
            ' button handler is invoked directly so it runs again.
            If MGE_CheckIsFormOpened("frmmonitoracao") Then
                frmmonitoracao.Close()
                frmmonitoracao.Show()
                If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then
                    frmmonitoracao.cmdCyclic_Click(frmmonitoracao.cmdCyclic, New System.EventArgs)
                End If
            End If

        Catch ex As Exception
            ' Any exception gives False, including one raised by the form refresh above after
            ' blnReturn was already set True.
            blnReturn = False
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' Sends pstrBuffer once and, on a valid reply, decodes reply positions 6 to 9 into psngValue.
    ''' Each early Exit Function returns the default False, because the function name is assigned
    ''' only at the end. Only the full path reaches True.
    ''' </summary>
    Public Function FunBln_SD3000_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        'pstrBuffer   --->>   Telegrama enviado para o instrumento de instrumento
        'psngValue ---->>   Todos os valores serao em Float de 4 bytes
        Dim blnReturn As Boolean
        Dim intIndex As Integer
        Dim blnFlush As Boolean = False
        Dim NumRetrans As Integer = 0
        ' Holds the four float bytes in the reverse of their order in the reply, so reply position
        ' 9 sits at index 0.
        Dim bytFloatValue(3) As Byte
        Dim intBufferLenIn As Short
        Dim intSizeArrayIn As Integer
        Dim lngTmr1Count As Long
        Dim strBufferIn As String = ""
        Dim strMsgError As String = ""
        Dim strBufferOut As String
        Dim strMsg As String = ""

        strBufferOut = ""

        blnReturn = False

        Application.UseWaitCursor = True

        ' Any runtime error jumps to L0, which closes the progress display and returns blnReturn.
        On Error GoTo L0

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        Call sub_SettingPartProg(1, 1)

        ' The range is 0 to 1, and the value set below is 1, so the bar shows the one step as
        ' complete.
        With frmMain.sbStatusBar_Panel3
            .Minimum = 0
            .Maximum = 1
            .Visible = True
        End With

        lngTmr1Count = 0

        sub_RxTxImg(False)

        lngTmr1Count = lngTmr1Count + 1

        sub_UpdatePrgBar(lngTmr1Count, False)

        frmMain.sbStatusBar_Panel3.Value = lngTmr1Count

        intBufferLenIn = 0

        intSizeArrayIn = 0

        ' The value 9 passed as the input length matches the highest reply position read below.
        intBufferLenIn = 9
        strBufferIn = ""

        ' The loop makes a single pass, so there is no retry here, unlike
        ' FunBln_SD3000_SendSenhaCalibrar.
        For intIndex = 1 To 1

            If Not MCO_FunboolEnvRecDado(intIndex, pstrBuffer, strBufferIn, intBufferLenIn, blnFlush, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If


            ' Pending UI messages are processed only for connection types numbered below
            ' tipoCONEXAO_ETHERNET.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
            ' A reply of two or fewer characters skips decoding and falls through to the timeout
            ' message below.
            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                    ' A second byte of 192 is treated as a rejection and ends the function with
                    ' False and no message. Any other value is decoded.
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then

                        ' Mid is 1-based, so positions 9, 8, 7 and 6 go into indexes 0 to 3. A
                        ' CRC-valid reply shorter than 9 characters makes Asc fail on an empty
                        ' string, which lands in L0 and returns False.
                        bytFloatValue(0) = CByte(Asc(Mid(strBufferIn, 9, 1)))
                        bytFloatValue(1) = CByte(Asc(Mid(strBufferIn, 8, 1)))
                        bytFloatValue(2) = CByte(Asc(Mid(strBufferIn, 7, 1)))
                        bytFloatValue(3) = CByte(Asc(Mid(strBufferIn, 6, 1)))

                        blnFlush = FunBln_Convert_4BytesToFloat(bytFloatValue, psngValue)

                        Exit For

                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then

                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If
                Else

                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' With the loop fixed at one pass, intIndex is 1 here. Any reply that was neither
            ' decoded nor rejected above therefore shows message 99 and returns False.
            If intIndex > 0 Then

                MsgBox(GetStrings(99 + gintLanguage), vbInformation)

                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        blnReturn = True
        Application.UseWaitCursor = False

        ' The logger prompt runs only when strADLogDBPath is set and only after a successful read.
        ' An error raised inside it goes to L0 with blnReturn already True.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If

        FunBln_SD3000_CalibrarFloat = blnReturn

        Exit Function


L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False

        FunBln_SD3000_CalibrarFloat = blnReturn


    End Function

    ''' <summary>
    ''' Offers to log up to two calibration stages to frmADLogger, each only when its input boxes
    ''' are filled, so both prompts can appear in one call. Cancel on either prompt ends the sub, so
    ''' cancelling stage one also skips stage two.
    ''' </summary>
    Private Sub passDataADLogger()

        Dim instrumentCalibStatus As Integer

        Dim swVersionMaj, swVersionMin, swVersionRev As Integer
        Dim swRevFw, swRevSw As String

        Dim AD_Zero_Press, AD_Span_Press, Zero_Corrente, Span_Corrente, Saida_4ma, Saida_20ma, Saida_Vc1Da, Saida_Vc4Da, Saida_Vc3Da As Integer

        Dim Calib_Stt As String
        Dim sendAdLogger As DialogResult

        'check the 1st part of the calibration
        If txtZeroAD1.Text <> "" And txtSpanAD1.Text <> "" And txtZeroCurr20mA.Text <> "" And txtSpanCurr20mA.Text _
            <> "" And txtSaidaCurr1.Text <> "" And txtSaidaCurr2.Text <> "" And txtVC1DA_Out.Text <> "" And txtVC4DA_Out.Text <> "" And txtVC3DA_Out.Text <> "" Then

            sendAdLogger = New DialogResult

            sendAdLogger = MessageBox.Show("A 1ª Etapa de calibração da SD3000 foi concluída com sucesso?" & vbNewLine & vbNewLine & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." _
                                           & vbNewLine & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbNewLine & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," _
                                           & vbNewLine & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Yes records status 1 and No records 0. Cancel leaves the whole sub without logging.
            If sendAdLogger = Windows.Forms.DialogResult.Yes Then
                instrumentCalibStatus = 1
            ElseIf sendAdLogger = Windows.Forms.DialogResult.No Then
                instrumentCalibStatus = 0
            ElseIf sendAdLogger = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' The colour is "VERDE" only when all nine boxes have the DefColorOK background,
            ' otherwise "VERMELHO". It does not depend on the Yes/No answer.
            If txtZeroAD1.BackColor = DefColorOK And txtSpanAD1.BackColor = DefColorOK And txtZeroCurr20mA.BackColor = DefColorOK And txtSpanCurr20mA.BackColor = DefColorOK And _
                txtSaidaCurr1.BackColor = DefColorOK And txtSaidaCurr2.BackColor = DefColorOK And txtVC1DA_Out.BackColor = DefColorOK And txtVC4DA_Out.BackColor = DefColorOK And txtVC3DA_Out.BackColor = DefColorOK Then
                Calib_Stt = "VERDE"
            Else
                Calib_Stt = "VERMELHO"
            End If

            ' The text is converted implicitly to Integer. Non-numeric text shows the error and
            ' nothing is logged, and fractional text is rounded, e.g. "12.5" becomes 12.
            Try
                AD_Zero_Press = txtZeroAD1.Text
                AD_Span_Press = txtSpanAD1.Text
                Zero_Corrente = txtZeroCurr20mA.Text
                Span_Corrente = txtSpanCurr20mA.Text
                Saida_4ma = txtSaidaCurr1.Text
                Saida_20ma = txtSaidaCurr2.Text
                Saida_Vc1Da = txtVC1DA_Out.Text
                Saida_Vc4Da = txtVC4DA_Out.Text
                Saida_Vc3Da = txtVC3DA_Out.Text
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical)
                Exit Sub
            End Try

            swVersionMaj = 0
            swVersionMin = 0
            swVersionRev = 0
            swRevFw = ""

            ' The version string is built only when FunGetFirmwareVersion returns False; for
            ' example, 2, 1 and 7 give "2.1.7". A True result leaves it empty.
            If FunGetFirmwareVersion(swVersionMaj, swVersionMin, swVersionRev) = False Then
                swRevFw = CStr(swVersionMaj) & "." & CStr(swVersionMin) & "." & CStr(swVersionRev)
            Else
                swRevFw = ""
            End If

            swRevSw = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' Passes the serial from nUDSerial first, followed by the status, the colour, the nine
            ' readings and both version strings.
            frmADLogger.SD3000_ADLogP1(nUDSerial.Value, instrumentCalibStatus, Calib_Stt, AD_Zero_Press, AD_Span_Press, Zero_Corrente, Span_Corrente, Saida_4ma, Saida_20ma, Saida_Vc1Da, Saida_Vc4Da, Saida_Vc3Da, swRevFw, swRevSw)

        End If

        'check the 2nd part of the calibration
        If cbTipoHaste.SelectedItem <> "" And txtZeroEscalaXS.Text <> "" And txtSpanEscalaXS.Text <> "" And txtZeroEscalaRS.Text _
            <> "" And txtSpanEscalaRS.Text <> "" Then

            ' Stage two is checked separately from stage one. It needs a selection in cbTipoHaste
            ' and the four XS and RS scale boxes, and it runs even when stage one was skipped for
            ' empty boxes.
            sendAdLogger = New DialogResult

            sendAdLogger = MessageBox.Show("A 2ª Etapa de calibração da SD3000 foi concluída com sucesso?" & vbNewLine & vbNewLine & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." _
                                           & vbNewLine & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbNewLine & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," _
                                           & vbNewLine & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If sendAdLogger = Windows.Forms.DialogResult.Yes Then
                instrumentCalibStatus = 1
            ElseIf sendAdLogger = Windows.Forms.DialogResult.No Then
                instrumentCalibStatus = 0
            ElseIf sendAdLogger = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' Only these four boxes decide the stage-two colour.
            If txtZeroEscalaXS.BackColor = DefColorOK And txtSpanEscalaXS.BackColor = DefColorOK And txtZeroEscalaRS.BackColor = _
                DefColorOK And txtSpanEscalaRS.BackColor = DefColorOK Then
                Calib_Stt = "VERDE"
            Else
                Calib_Stt = "VERMELHO"
            End If

            Dim Zero_EscalaXS, Span_EscalaXS, Zero_EscalaRS, Span_EscalaRS As Integer

            ' Uses the same implicit conversion as stage one. A non-numeric box shows the error
            ' and skips the stage-two log.
            Try
                Zero_EscalaXS = txtZeroEscalaXS.Text
                Span_EscalaXS = txtSpanEscalaXS.Text
                Zero_EscalaRS = txtZeroEscalaRS.Text
                Span_EscalaRS = txtSpanEscalaRS.Text
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical)
                Exit Sub
            End Try

            swVersionMaj = 0
            swVersionMin = 0
            swVersionRev = 0
            swRevFw = ""

            If FunGetFirmwareVersion(swVersionMaj, swVersionMin, swVersionRev) = False Then
                swRevFw = CStr(swVersionMaj) & "." & CStr(swVersionMin) & "." & CStr(swVersionRev)
            Else
                swRevFw = ""
            End If

            swRevSw = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' Logs stage two with the selected cbTipoHaste item and the four scale values in place
            ' of the stage-one readings.
            frmADLogger.SD3000_ADLogP2(nUDSerial.Value, instrumentCalibStatus, Calib_Stt, cbTipoHaste.SelectedItem, Zero_EscalaXS, Span_EscalaXS, Zero_EscalaRS, Span_EscalaRS, _
                                       swRevFw, swRevSw)

        End If

    End Sub

    ''' <summary>
    ''' Makes this form a child window of frmMain and shows frmMain. Windows Forms only accepts
    ''' frmMain as MdiParent if it is an MDI container.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub
    ''' <summary>
    ''' Scans gAsyncCmmdSend for entries whose CommandIndex is the calibration-password command and
    ''' sends each one with retries. Returns True only when at least one entry was sent and no send
    ''' failed. Any failure returns False through Exit Function, because the function name is set
    ''' only at the end, and having no matching entry also gives False.
    ''' </summary>
    Public Function FunBln_SD3000_SendSenhaCalibrar() As Boolean

        '*****************************************************************************
        'Objetivo : Enviar senha de calbracao para o equipamento
        'Parametro: n/a
        'Retorno  : Boolean
        '*****************************************************************************
        Dim blnReturn As Boolean
        Dim intIndex, NumRetrans As Integer
        Dim blnFlush As Boolean = False
        Dim intCommand As Integer = 0
        Dim intStartReg As Integer
        Dim intBufferLenIn As Integer
        Dim intSizeArrayIn As Integer
        Dim strBufferIn As String = ""
        Dim lngTmr1Count As Long
        Dim strSendBuffer, strBufferOut, strMsgError, strAddress As String
        Dim strMessage As String = ""

        NumRetrans = 0
        intStartReg = 0
        intSizeArrayIn = 0
        intBufferLenIn = 0
        intIndex = 0
        intCommand = 0
        strSendBuffer = ""
        strBufferIn = ""


        On Error GoTo L0

        blnReturn = False


        For intCommand = 0 To gAsyncCmmdSend.Length - 1

            If gAsyncCmmdSend(intCommand).CommandIndex = gcstAsyncOLSendSenhaCalibSD3000 Then

                ' Nothing in this function re-enables these buttons, shows gbCalibracao again or
                ' turns tmrOnLineComm back on, whether the send succeeds or fails.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False
                cmdDefault.Enabled = False
                Application.UseWaitCursor = True

                gbCalibracao.Visible = False

                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()
                sub_EnableImg(True)
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With

                Call sub_SettingPartProg(1, 1)

                With frmMain.sbStatusBar_Panel3
                    .Minimum = 0
                    .Maximum = 1
                    .Visible = True
                End With

                lngTmr1Count = 0

                sub_RxTxImg(False)

                lngTmr1Count = lngTmr1Count + 1

                sub_UpdatePrgBar(lngTmr1Count, False)

                frmMain.sbStatusBar_Panel3.Value = lngTmr1Count

                strBufferOut = Nothing
                ' The telegram is the Buffer already stored in the queue entry; it is not built
                ' here.
                strBufferOut = gAsyncCmmdSend(intCommand).Buffer

                intBufferLenIn = 0

                intSizeArrayIn = 0

                intBufferLenIn = 9
                strBufferIn = ""

                ' Allows gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2,
                ' attempts 1, 2 and 3 are made, and message 99 appears after a third short reply.
                For intIndex = 1 To gbytNumRetrans + 1

                    ' Each attempt uses a fixed timeout of 10 rather than a caller-supplied value.
                    ' A transport failure ends at once with message 102 and makes no further
                    ' attempts.
                    If Not MCO_FunboolEnvRecDado(intIndex, strBufferOut, strBufferIn, intBufferLenIn, blnFlush, 10) Then
                        MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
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
                        If MCO_funbool_ComparaCRC(strBufferIn) Then
                            ' Any reply that is not a rejection is accepted without decoding; only
                            ' the CRC and the second byte are checked.
                            If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then


                                Exit For

                            ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then
                                ' On a rejection, the third reply byte is shown as a number after
                                ' message 104.
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & "" _
                                            , vbInformation)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    ' A short reply ends the function only on the last attempt; earlier attempts
                    ' loop back and resend the same buffer.
                    If intIndex > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                blnReturn = True

                ' Sets gcstOLCalibration in gintOnLineStatus and leaves its other bits unchanged.
                ' liberarCalibração is reached only after this successful send.
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration

                liberarCalibração()

                Application.UseWaitCursor = False


            End If

        Next

        FunBln_SD3000_SendSenhaCalibrar = blnReturn

        Exit Function


L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False

        FunBln_SD3000_SendSenhaCalibrar = blnReturn


    End Function
    ''' <summary>
    ''' Performs the same single-attempt exchange as FunBln_SD3000_CalibrarFloat, but decodes the
    ''' reply as two big-endian 16-bit values instead of a float. No DoEvents call and no logger
    ''' prompt follow the exchange.
    ''' </summary>
    Public Function FunBln_SD3000_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        'pintBufferIn                  --->>   Valor da entrada integral
        'pintBuffeInAD                 --->>   Valor da entrada (AD)
        Dim blnReturn As Boolean
        Dim intIndex As Integer
        Dim blnFlush As Boolean = False
        Dim NumRetrans As Integer = 0
        Dim intBufferLenIn As Short
        Dim intSizeArrayIn As Integer
        Dim lngTmr1Count As Long
        Dim strBufferIn As String = ""
        Dim strMsgError As String = ""
        Dim strBufferOut As String
        Dim strMsg As String = ""

        strBufferOut = ""

        blnReturn = False

        Application.UseWaitCursor = True

        On Error GoTo L0

        frmPrgBar.Show()
        sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        Call sub_SettingPartProg(1, 1)

        With frmMain.sbStatusBar_Panel3
            .Minimum = 0
            .Maximum = 1
            .Visible = True
        End With

        lngTmr1Count = 0

        sub_RxTxImg(False)

        lngTmr1Count = lngTmr1Count + 1

        sub_UpdatePrgBar(lngTmr1Count, False)

        frmMain.sbStatusBar_Panel3.Value = lngTmr1Count

        intBufferLenIn = 0

        intSizeArrayIn = 0

        intBufferLenIn = 9
        strBufferIn = ""

        For intIndex = 1 To 1

            If Not MCO_FunboolEnvRecDado(intIndex, pstrBuffer, strBufferIn, intBufferLenIn, blnFlush, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then

                        ' High byte first: positions 6 and 7 give pintBufferIn, and positions 8
                        ' and 9 give pintBufferInAD. For example, bytes 1 and 44 give 1 * 256 + 44
                        ' = 300, and each value lies between 0 and 65535.
                        pintBufferIn = (Asc(Mid(strBufferIn, 6, 1)) * 256) + Asc(Mid(strBufferIn, 7, 1))
                        pintBufferInAD = (Asc(Mid(strBufferIn, 8, 1)) * 256) + Asc(Mid(strBufferIn, 9, 1))

                        Exit For

                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then
                        ' A rejection reply returns False without a message, as in the float read.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If
                Else

                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' This condition is true on the single pass, so a reply that was not decoded ends with
            ' message 99 and False.
            If intIndex > 0 Then

                MsgBox(GetStrings(99 + gintLanguage), vbInformation)

                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        blnReturn = True
        Application.UseWaitCursor = False

        FunBln_SD3000_Calibrar = blnReturn

        Exit Function


' Also reached when Asc fails on a CRC-valid reply shorter than 9 characters; the ByRef outputs
' may then be left unchanged.
L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False

        FunBln_SD3000_Calibrar = blnReturn

    End Function
End Class
