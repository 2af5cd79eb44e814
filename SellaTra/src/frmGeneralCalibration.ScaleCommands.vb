' Queues calibration commands for a device and performs the calibration login exchange, all
' through the shared gAsyncCmmdSend array of frames. Each button handler refuses to act while
' gblnIsCommPolling reports polling, and does nothing unless the online bit is set in
' gintOnLineStatus. Otherwise it appends one frame with a buffer, a timeout and a CommandIndex.
' FunBln_DM310_SendSenhaCalibrar works the other way: it scans that same array for login entries
' and sends each one synchronously, with retries and CRC checks. On success it sets the
' calibration bit in gintOnLineStatus, so a login entry must already be queued before it is
' called. cmdOk_Click clears the monitoring bit that the read buttons share.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a queued login frame got a reply with a valid CRC whose second byte
    ''' is not &amp;HC0. Every other outcome closes the progress form, hides the status bar panel,
    ''' restores the cursor and returns False.
    ''' </summary>
    Public Function FunBln_DM310_SendSenhaCalibrar() As Boolean

        Dim j, k As Integer
        Dim blnFinalFor As Boolean = False
        Dim bytnumtry As Integer = 0
        Dim intIndice, intIndice1, intIndice2 As Integer
        Dim LngTamMatriz, LngIndexErro As Long
        Dim bytLOOP As Byte
        Dim SerialPort_Reter As String
        Dim Cmd_Leitura As String
        Dim FileNameTemp As String
        Dim strTempFileName1 As String

        intIndice = 0
        intIndice1 = 0
        ' The result starts as False, so every early Exit Function and the error handler report
        ' failure unless the success block below has already run.
        FunBln_DM310_SendSenhaCalibrar = False
        intIndice2 = 0
        SerialPort_Reter = ""
        Cmd_Leitura = ""
        FileNameTemp = ""
        ' Any runtime error jumps to the handler, which only tears down the progress display and
        ' leaves the result untouched; an error raised inside liberarCalibração would therefore
        ' still return True.
        On Error GoTo Not_FunBln_DM310_SendSenhaCalibrar

        ' Matching entries are handled in array order. A failure on one of them exits at once, so
        ' later login entries are not tried.
        For j = 0 To UBound(gAsyncCmmdSend)
            If (gAsyncCmmdSend(j).CommandIndex = CommandList.gAsync_Cmmd_Send_Login_Calibracao) Then
                ' Save and reset are disabled and the calibration group is hidden while the login
                ' is in flight. The online communication timer is switched off here, and this
                ' method does not switch it back on.
                Me.cmdSalvar.Enabled = False
                Me.cmdResetCalib.Enabled = False

                Application.UseWaitCursor = True
                Me.gbCalibracao.Visible = False
                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()

                sub_EnableImg(True)
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With
                ' Progress is set up for a single step: the range is 0..1 and the value is set to
                ' 1 before the exchange starts, so the bar already shows complete.
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                LngTamMatriz = 0
                sub_RxTxImg(False)
                LngTamMatriz = LngTamMatriz + 1
                sub_UpdatePrgBar(LngTamMatriz, False)
                frmMain.sbStatusBar_Panel3.Value = LngTamMatriz
                Cmd_Leitura = ""
                Cmd_Leitura = gAsyncCmmdSend(j).Buffer
                Dim lngStrlenOffSet As Short = 0
                Dim intStructure As Integer = 0
                lngStrlenOffSet = 9

                SerialPort_Reter = ""

                ' There are gbytNumRetrans + 1 attempts; for example, gbytNumRetrans = 2 allows
                ' tries 1, 2 and 3. The current attempt number is passed to the send routine.
                For bytnumtry = 1 To gbytNumRetrans + 1
                    ' If the send/receive routine itself reports failure, there is no retry: an
                    ' error box is shown and the function returns False.
                    If (MCO_FunboolEnvRecDado(bytnumtry, _
                                                Cmd_Leitura, _
                                                SerialPort_Reter, _
                                                lngStrlenOffSet, _
                                                False, _
                                                LngIndexErro) = False) Then
                        MsgBox(GetStrings(102 + gintLanguage), _
                                                MsgBoxStyle.Critical, _
                                                GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        'Reiniciando Valores
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    ' DoEvents is only pumped for connection types numbered below Ethernet, which
                    ' lets the UI repaint between attempts on those links.
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        Application.DoEvents()
                    End If
                    ' ----------------------------------------------------------------------------------
                    ' Verificar se o tamanho da string recebida atende os criterios
                    ' ----------------------------------------------------------------------------------
                    Call MCO_Sub_GeraCRC_TCP_Com(SerialPort_Reter)
                    ' A reply of two characters or fewer skips the CRC test and falls through to
                    ' the retry check, so it counts as no answer.
                    If Len(SerialPort_Reter) > 2 Then
                        If (MCO_funbool_ComparaCRC(SerialPort_Reter)) Then
                            ' With a valid CRC, a second byte other than &HC0 is accepted and
                            ' leaves the retry loop. A second byte of &HC0 ends the function with
                            ' False and shows no message.
                            If Asc(Mid(SerialPort_Reter, 2, 1)) <> &HC0 Then
                                Exit For
                            ElseIf (Asc(Mid(SerialPort_Reter, 2, 1)) = &HC0) Then
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                'Reiniciando Valores
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            ' A CRC mismatch is not retried: it shows a message and returns False.
                            MsgBox(GetStrings(106 + gintLanguage), _
                                               MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            'Reiniciando Valores
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                    ' This is reached only after a short reply. On the last attempt, bytnumtry =
                    ' gbytNumRetrans + 1 exceeds gbytNumRetrans, so the method gives up with a
                    ' message.
                    If bytnumtry > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), _
                                                          MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        'Reiniciando Valores
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next bytnumtry

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                ' Success sets the result to True, ORs the calibration flag into gintOnLineStatus
                ' and calls liberarCalibração. The outer loop then goes on to any later login
                ' entries.
                FunBln_DM310_SendSenhaCalibrar = True
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                liberarCalibração()
                Application.UseWaitCursor = False
            End If
        Next j

        Exit Function

' The error handler only resets the UI state; it neither reports the error nor changes the return
' value.
Not_FunBln_DM310_SendSenhaCalibrar:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Stops any running read monitor before closing the form. A button is treated as running when
    ''' its caption equals "Parar", compared case-insensitively. fillDataGrid always ends as
    ''' dtColumnConf.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        fillDataGrid = eTypeColumns.dtColumnsCalibration
        If StrComp(Me.cmdLerCu10.Text, "Parar", CompareMethod.Text) = 0 Then
            Me.cmdLerCu10.Text = "Ler"
            ' And Not clears only the monitoring bit and keeps the other status bits. Both buttons
            ' clear the same bit, so stopping either one stops monitoring for both.
            gintOnLineStatus = gintOnLineStatus And Not gcstOLMonitoringCalibration
        End If

        fillDataGrid = eTypeColumns.dtColumnConf
        If StrComp(Me.cmdLerPT100_1.Text, "Parar", CompareMethod.Text) = 0 Then
            Me.cmdLerPT100_1.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And Not gcstOLMonitoringCalibration
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Each handler follows the same pattern: reject while polling, require the online bit, append
    ''' one frame, then set its buffer, its timeout and a CommandIndex that identifies the command.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""

        ' While polling is active, the handler shows a message and queues nothing.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        ' When offline, the click silently does nothing.
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            ' Taking UBound + 1 with ReDim Preserve grows the array by exactly one slot and keeps
            ' the earlier entries, so the new command is always last.
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)

            ' Frame layout: the ID byte, "@", then the password high byte and low byte (for
            ' example, 4660 gives Chr(18) and Chr(52)), then the command code. Save uses &H14 plus
            ' two zero bytes, 7 characters in all.
            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(&H14) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            ' Every handler in this class uses the same timeout value of 1000.
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibration
        End If

    End Sub


    ''' <summary>
    ''' The zero command uses code 1 followed by three zero bytes, 8 characters in all, one more
    ''' than the save frame.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click

        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)

            strCmmd = Chr(gbytID) & _
                                  "@" & _
                                  Chr(gintSenhaCalibDM310 \ 256) & _
                                  Chr(gintSenhaCalibDM310 Mod 256) & _
                                  Chr(1) & Chr(0) & Chr(0) & Chr(0)


            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationZero
        End If
    End Sub

    ''' <summary>
    ''' The code is 2 with only two trailing zero bytes, a 7-character frame like save. This sub has
    ''' no Handles clause, unlike the other handlers here.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)

            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(2) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationSpanHigh4_20mA
        End If
    End Sub

    ''' <summary>
    ''' The code is 9 followed by three zero bytes.
    ''' </summary>
    Private Sub cmdSpan176mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan176mV.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)

            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(9) & Chr(0) & Chr(0) & Chr(0)


            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationSpanHighCu10ZN05
        End If
    End Sub

    ''' <summary>
    ''' The code is 10 followed by three zero bytes.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan88mV.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)

            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(10) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationSpan88mV
        End If
    End Sub

    ''' <summary>
    ''' The code is 11 followed by three zero bytes.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)

            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(11) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationSpan44mV
        End If
    End Sub

    ''' <summary>
    ''' The code is 8 followed by three zero bytes.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)

            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(8) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationSpan_5V
        End If
    End Sub

    ''' <summary>
    ''' The code is 13 followed by three zero bytes.
    ''' </summary>
    Private Sub cmdZeroPT100_350mV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_350mV.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)


            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(13) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationZeroMvPT100
        End If
    End Sub


    ''' <summary>
    ''' The code is 14 followed by three zero bytes.
    ''' </summary>
    Private Sub cmdSpanPT100_350mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_350mV.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)


            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(14) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationSpanMvPT100
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles cmdSpanCorrente_20mA. The code is 12 followed by three zero
    ''' bytes.
    ''' </summary>
    Private Sub cmdSpanCorrente_350mV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)


            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(12) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationSpanAnaCorrente
        End If
    End Sub

    ''' <summary>
    ''' This is the only handler whose frame carries user data: a 16-bit value taken from
    ''' txtZeroSaidaAna.
    ''' </summary>
    Private Sub cmdZeroSaidaAnalogica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZeroSaidaAnalogica.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim fValor As Single = 0
            Dim strValor As String = ""
            ' Validation runs before the array is grown, so rejected input leaves no empty entry
            ' in the queue. Empty text and invalid text show the same message.
            If Me.txtZeroSaidaAna.Text.Length > 0 Then
                ' The range test uses the rounded value, so it must fit in two bytes. For example,
                ' 65535.4 rounds to 65535 and is accepted, while 65535.5 rounds to 65536 and is
                ' rejected.
                If IsNumeric(Me.txtZeroSaidaAna.Text) AndAlso _
                   Math.Round(CDbl(Me.txtZeroSaidaAna.Text)) >= 0 AndAlso _
                   Math.Round(CDbl(Me.txtZeroSaidaAna.Text)) <= 65535 Then
                    ' CInt rounds the same way as Math.Round, half to even, so any text that
                    ' passed the range test converts to a value from 0 to 65535.
                    fValor = CInt(Me.txtZeroSaidaAna.Text)
                    ' The high byte comes first: for example, 1000 gives 1000 \ 256 = 3 and 1000
                    ' Mod 256 = 232, that is, Chr(3) followed by Chr(232).
                    strValor = Chr(fValor \ 256) & Chr(fValor Mod 256)
                Else
                    MsgBox(GetStrings(250 + gintLanguage), _
                          MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                MsgBox(GetStrings(250 + gintLanguage), _
                       MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)


            ' The code is 15 and one zero byte, followed by the two value bytes. That keeps the
            ' 8-character length of the other frames.
            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(15) & Chr(0) & _
                      strValor

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationZeroAnaCorrente
        End If
    End Sub

    ''' <summary>
    ''' The code is 16 followed by three zero bytes.
    ''' </summary>
    Private Sub cmdSpanSAnaCorrente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpanSAnaCorrente.Click
        Dim LngIndice As Long = 0
        Dim strCmmd As String = ""
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), _
                                       MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            LngIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(LngIndice)


            strCmmd = Chr(gbytID) & _
                      "@" & _
                      Chr(gintSenhaCalibDM310 \ 256) & _
                      Chr(gintSenhaCalibDM310 Mod 256) & _
                      Chr(16) & Chr(0) & Chr(0) & Chr(0)

            gAsyncCmmdSend(LngIndice).Buffer = strCmmd
            gAsyncCmmdSend(LngIndice).TimeOut = 1000
            gAsyncCmmdSend(LngIndice).CommandIndex = CommandList.gAsync_Cmmd_Send_SaveCalibrationSpanSaidaAnaCorrente
        End If
    End Sub
End Class
