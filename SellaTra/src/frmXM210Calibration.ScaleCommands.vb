' Queues calibration commands for a DM310 device and sends the calibration password that unlocks
' them. Every button handler follows the same pattern. It refuses to run while polling is active.
' It then checks the online-state bit and appends one entry to the shared gAsyncCmmdSend array: a
' frame made of the device ID, "@", the two password bytes high byte first, a sub-command code and
' padding or data bytes, with a 1000 timeout and a command-index constant.
' FunBln_DM310_SendSenhaCalibrar looks in that same array for the password entry and sends it at
' once, with retransmission and CRC checking. On success it sets the calibration bit in
' gintOnLineStatus and calls liberarCalibração.
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Mensagens
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_DataBase
Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    ''' <summary>
    ''' Returns True only after a matching queued password entry got an accepted reply. If no entry
    ''' carries gcstAsyncOLSendSenhaCalibDM310, nothing is sent and the result stays False.
    ''' </summary>
    Public Function FunBln_DM310_SendSenhaCalibrar() As Boolean

        Dim intCnt As Integer = 0
        Dim blnFimRetransmissão As Boolean = False
        Dim intFIndice As Integer = 0
        Dim strComando As String
        Dim strCommRx As String
        Dim intQtdeDados As Short
        Dim intDadoStatus As Integer = 0
        Dim intCntQtdeDados As Integer
        Dim snCnt As Integer
        Dim gsngProgCnt As Long
        Dim strDado As String = ""
        Dim strDadoRx As String = ""
        Dim strSenhaRx As String = ""
        Dim strSenhaTx As String = ""

        ' Any runtime error jumps to L0, which closes the progress form and clears the wait
        ' cursor. The function then returns whatever value was last assigned, so an error raised
        ' after the True assignment near the end still returns True.
        On Error GoTo L0
        FunBln_DM310_SendSenhaCalibrar = False

        ' Scans every queued entry. Each entry with the password index gets its own full exchange.
        ' The result is reset to False at the start of each match, so a later failing match ends
        ' the function with False.
        For snCnt = 0 To gAsyncCmmdSend.Length - 1
            If gAsyncCmmdSend(snCnt).CommandIndex = gcstAsyncOLSendSenhaCalibDM310 Then
                FunBln_DM310_SendSenhaCalibrar = False
                ' Save and reset are disabled and the calibration group is hidden during the
                ' exchange; this method does not re-enable or show them again.
                Me.cmdSalvar.Enabled = False
                Me.cmdResetCalib.Enabled = False
                System.Windows.Forms.Application.UseWaitCursor = True
                gbCalibracao.Visible = False
                System.Windows.Forms.Application.UseWaitCursor = True
                ' The online comm timer is stopped before the blocking send and receive, and this
                ' method does not restart it.
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With
                ' The bar gets a range of 0 to 1 and is advanced by one step before sending, so it
                ' shows complete as soon as the exchange starts.
                sub_SettingPartProg(1, 1) 'Serve para montar o Progress bar
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1

                frmMain.sbStatusBar_Panel3.Visible = True
                gsngProgCnt = 0
                sub_RxTxImg(False)
                gsngProgCnt = gsngProgCnt + 1
                sub_UpdatePrgBar(gsngProgCnt, False)
                frmMain.sbStatusBar_Panel3.Value = gsngProgCnt
                strComando = Nothing
                ' The frame is sent exactly as it was stored in the queue entry, without
                ' rebuilding it.
                strComando = gAsyncCmmdSend(snCnt).Buffer
                intQtdeDados = 0
                intCntQtdeDados = 0
                ' 9 is passed as the fourth argument of MCO_FunboolEnvRecDado and is set again
                ' before the loop.
                intQtdeDados = 9
                strCommRx = ""

                ' Allows gbytNumRetrans + 1 attempts; for example gbytNumRetrans = 2 gives
                ' attempts 1, 2 and 3. The attempt number is passed as a byte, so it must stay
                ' within 0 to 255.
                For intCnt = 1 To gbytNumRetrans + 1
                    ' A False return from the send and receive routine ends everything at once
                    ' with message 102 and no retry. Message indexes throughout are a base number
                    ' plus gintLanguage.
                    If MCO_FunboolEnvRecDado(CByte(intCnt), strComando, strCommRx, intQtdeDados, False, 0) = False Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    ' The message queue is pumped only for connection types numbered below
                    ' tipoCONEXAO_ETHERNET.
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before the length and CRC
                    ' checks. A reply of two characters or fewer skips both checks and falls
                    ' through to the retry test.
                    MCO_Sub_GeraCRC_TCP_Com(strCommRx)
                    If Len(strCommRx) > 2 Then
                        If MCO_funbool_ComparaCRC(strCommRx) = True Then
                            ' Once the CRC matches, the second reply byte decides the outcome. Any
                            ' value other than &HC0 counts as accepted and leaves the retry loop.
                            ' &HC0 returns False quietly, with no message.
                            If Asc(Mid(strCommRx, 2, 1)) <> &HC0 Then
                                Exit For
                            ElseIf Asc(Mid(strCommRx, 2, 1)) = &HC0 Then
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            ' A CRC mismatch does not retry. It shows message 106 and returns
                            ' False.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    ' This test is true only on the final attempt. With gbytNumRetrans = 2, a
                    ' third reply that is short or empty shows message 99 and returns False.
                    If intCnt > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, Nothing)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next intCnt

                frmPrgBar.Close()

                frmMain.sbStatusBar_Panel3.Visible = False
                ' Reached only after an accepted reply. The calibration bit is ORed in, so the
                ' other status bits stay as they were.
                FunBln_DM310_SendSenhaCalibrar = True
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                'Manda senha
                liberarCalibração()
                System.Windows.Forms.Application.UseWaitCursor = False
            End If
        Next snCnt
        Exit Function

' Cleanup reached only through On Error. The normal paths above close the progress form
' themselves.
L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function
#End Region

#Region "Calibration Subs"
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Closes the calibration form. Commands already queued stay in gAsyncCmmdSend.
        Me.Close()
        Exit Sub
    End Sub

    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        ' manda solicitação de calibração
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        ' While polling is in progress, the handler shows message 133 and queues nothing.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        ' The bitwise And is non-zero only when the online-state bit is set. When it is clear, the
        ' click is ignored with no message.
        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ' Grows the shared queue by one slot and keeps the existing entries. UBound requires
            ' gAsyncCmmdSend to be allocated already.
            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The save frame is 7 characters: ID, "@", password high byte, password low byte, code
            ' 20 and two nulls. For a password of 1234, the two bytes are 1234 \ 256 = 4 and 1234
            ' Mod 256 = 210.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(20) + vbNullChar + vbNullChar
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310Salvar
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The zero frame uses code 1 and three trailing nulls, which makes it 8 characters,
            ' one more than the save frame.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(1) + vbNullChar + vbNullChar + vbNullChar


            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310Zero
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The 10 V span frame uses code 2 with two trailing nulls, which makes it 7 characters
            ' like the save frame.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(2) + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310Span10V
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdSpan176mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The 176 mV span uses code 9 with three trailing nulls, 8 characters in all.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(9) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310Span176mV
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan88mV.Click
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The 88 mV span uses code 10 with three trailing nulls.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(10) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310Span88mV
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The 44 mV span uses code 11 with three trailing nulls.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(11) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310Span44mV
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The 5 V span uses code 8 with three trailing nulls.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(8) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310Span5V
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdZeroPT100_350mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The PT100/350 mV zero uses code 13 with three trailing nulls.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(13) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310ZeroPT100_350mV
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdSpanPT100_350mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The PT100/350 mV span uses code 14 with three trailing nulls.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(14) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310SpanPT100_350mV
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    ''' <summary>
    ''' Bound to the cmdSpanCorrente_20mA button and queued under the 20 mA index, even though the
    ''' method name says 350mV.
    ''' </summary>
    Private Sub cmdSpanCorrente_350mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA.Click
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The current span uses code 12 with three trailing nulls.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(12) + vbNullChar + vbNullChar + vbNullChar


            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA
        End If ' If gintOnLineStatus And 1 Then
    End Sub

    Private Sub cmdZeroSaidaAnalogica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSaidaAnalogica.Click
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""
        Dim sngValor As Single = 0
        Dim strZeroSaidaAna As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then

            ' An empty or non-numeric entry shows message 250 and queues nothing. This check runs
            ' only after the online-state test has passed.
            If txtZeroSaidaAna.Text.Length > 0 Then
                If IsNumeric(txtZeroSaidaAna.Text) = True Then
                    ' CInt rounds the text to a whole number before it is stored in the Single, so
                    ' 999.6 becomes 1000.
                    sngValor = CInt(txtZeroSaidaAna.Text)

                    ' Splits the value into two bytes, high byte first. For example, 1000 gives
                    ' 1000 \ 256 = 3 and 1000 Mod 256 = 232.
                    strZeroSaidaAna = Chr(sngValor \ 256) + Chr(sngValor Mod 256)

                Else
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation, Nothing)
                    Exit Sub
                End If

            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation, Nothing)
                Exit Sub
            End If

            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The analog-output zero frame uses code 15 and one null, followed by the two value
            ' bytes. That keeps it at 8 characters, like the padded frames.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(15) + vbNullChar + strZeroSaidaAna

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310ZeroSaidaAnalogica
        End If ' If gintOnLineStatus And 1 Then

    End Sub

    Private Sub cmdSpanSAnaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanSAnaCorrente.Click
        Dim lngAsyncSendCmmdIndex As Long = 0
        Dim buf As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If


        If gintOnLineStatus And gcstOnlineState Then
            ' mensagem de ready ok
            lngAsyncSendCmmdIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngAsyncSendCmmdIndex)

            ' The analog-output current span uses code 16 with three trailing nulls.
            buf = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ 256) + Chr(gintSenhaCalibDM310 Mod 256) + Chr(16) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngAsyncSendCmmdIndex).Buffer = buf
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncSendCmmdIndex).CommandIndex = gcstAsyncOLSendCalibDM310SpanSAnaCorrente
        End If ' If gintOnLineStatus And 1 Then
    End Sub

#End Region

End Class
