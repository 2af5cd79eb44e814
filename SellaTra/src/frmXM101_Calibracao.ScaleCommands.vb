' Builds calibration frames for the device and appends each one to the shared queue
' gAsyncCmmdSend, one button click per frame; no handler here does the sending itself. Each
' handler first tests gintOnLineStatus against gcstOnlineState, grows the queue by one slot, then
' fills that slot's Buffer, TimeOut and CommandIndex. Every frame starts with the same header:
' gbytID, "@", and the two bytes of gintSenhaCalibXM101, so that value must already hold the
' password before any click. The byte after the header picks the calibration step, and the RTD
' zero and serial-number buttons also refuse to queue while gblnIsCommPolling reports polling. The
' serial-number buttons are the exceptions to this frame shape: reading delegates to
' MDC_SubSendCmd11, and sending packs the new serial into the last two bytes.
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmXM101_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is sent from this handler. It only appends one frame to gAsyncCmmdSend, and every
    ''' calibration button below follows the same pattern.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpan44mV.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        ' Only bit 0 of gintOnLineStatus is tested. When it is clear, the click does nothing and
        ' the user gets no message.
        If (gintOnLineStatus And gcstOnlineState) Then

            ' Growing the array one past UBound with ReDim Preserve keeps every frame already
            ' queued. Several clicks in a row therefore stay queued in click order.
            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            ' Frame header: device ID, '@', then the calibration password split into two bytes,
            ' high first. A password of 4660 (&H1234) gives &H12 then &H34.
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' The byte after the header selects the calibration point. The three nulls pad the
            ' frame to eight characters.
            strTemp = strTemp & Chr(9) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            ' Every frame in this file gets the same TimeOut value of 1000, so changing the wait
            ' for one command means editing only that handler's line.
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            ' Each button uses its own CommandIndex, so the queued entries can be told apart.
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101Span150mV
        End If

    End Sub

    ''' <summary>
    ''' Although named for 88 mV, this handler is wired to cmdSpan75mV.Click and tags its entry with
    ''' the Span75mV constant.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpan75mV.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        ' Unlike the RTD zero and serial-send handlers, this one does not look at
        ' gblnIsCommPolling, so it queues its frame even while polling is active.
        If (gintOnLineStatus And gcstOnlineState) Then

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            ' Chr maps codes 128 to 255 through the system ANSI code page, while ChrW takes the
            ' code as a Unicode value. The two give the same character only below 128, which
            ' matters wherever a password or serial byte reaches that range.
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' This is the same frame layout as the handler above, with point code 10.
            strTemp = strTemp & Chr(10) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101Span75mV
        End If

    End Sub

    ''' <summary>
    ''' Queues point code 11 under the Span35mV index, in the same eight-character layout as the
    ''' span handlers above.
    ''' </summary>
    Private Sub cmdSpan35mV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpan35mV.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' Point code 11, same layout.
            strTemp = strTemp & Chr(11) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101Span35mV
        End If

    End Sub

    Private Sub cmdZeroSaidaAnalogica_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub cmdPT100_1Temp_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub cmdZeroPT100_C1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' This is the handler that the Handles clause attaches to cmdZeroPT100_C1.Click. The polling
    ''' check runs before the online check, so polling always wins and shows its message.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles cmdZeroPT100_C1.Click
        Dim i As Integer
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""

        i = 0

        ' While polling is active this command is refused before anything is queued. The message
        ' text is picked by adding gintLanguage to the base index 133.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' When polling is off but the online bit is clear, the click ends silently. Only the
        ' polling case tells the user anything.
        If (gintOnLineStatus And gcstOnlineState) Then
            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            ' Here CommandIndex is assigned before Buffer and TimeOut. All three are filled before
            ' the handler returns, as in the other handlers.
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101ZeroPT100_C1
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' Point code 13, same layout.
            strTemp = strTemp & Chr(13) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
        End If


    End Sub

    ''' <summary>
    ''' Sends point code 14 but tags the entry with the SpanPT100_75mV constant, so the tag name and
    ''' the button name differ.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' Point code 14, same layout.
            strTemp = strTemp & Chr(14) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101SpanPT100_75mV
        End If

    End Sub

    ''' <summary>
    ''' Queues code 22, which pairs with the zero-line handler further down (code 21) for the same
    ''' line measurement.
    ''' </summary>
    Private Sub cmdSpanPT100_1_Linha_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpanPT100_1_Linha.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' Point code 22, same layout.
            strTemp = strTemp & Chr(22) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101SpanPT100_35mV_Linha
        End If

    End Sub


    ''' <summary>
    ''' This frame is built in one expression instead of the two-step header-then-code form. The
    ''' code byte is &amp;H12 (18), followed by a zero byte and strTemp2's two nulls.
    ''' </summary>
    Private Sub cmdCorrPT100mAC1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCorrPT100mAC1.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            Dim sglTemp As Single = 0
            Dim strTemp2 As String = ""

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)

            ' strTemp2 supplies the last two of the eight characters. sglTemp is declared but
            ' plays no part in the frame.
            strTemp2 = vbNullChar & vbNullChar

            ' The point code &H12 is followed by an explicit zero byte and two nulls. This gives
            ' the same eight characters as the Chr(n) plus three nulls form.
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & ChrW(&H12) & ChrW(&H0) & strTemp2

            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendXM101CorrPT100mAC1
        End If

    End Sub

    Private Sub cmdSalvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSalvar.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' Code 20 asks the device to store the calibration.
            strTemp = strTemp & Chr(20) & vbNullChar & vbNullChar
            ' This frame ends after two nulls, so it is seven characters long, one shorter than
            ' the point frames above.
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101Salvar

        End If
    End Sub

    ''' <summary>
    ''' Reading the serial is left entirely to MDC_SubSendCmd11. This handler makes no online or
    ''' polling check of its own before calling it.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLerSerial.Click

        MDC_SubSendCmd11()

    End Sub

    Private Sub cmdEnviarSerial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEnviarSerial.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""

        ' The serial number is not queued while polling is active. The message is the same one
        ' shown by the RTD zero button.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The polling check above has already returned if polling is on, so this point is reached
        ' only with polling off. An offline device then ends the click without a message.
        If (gintOnLineStatus And gcstOnlineState) Then
            Dim sglTemp As Single = 0
            Dim strTemp2 As String = ""

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)

            ' The new serial follows the header, code &H18 and a zero byte, as two bytes, high
            ' first. For example, 1000 gives 3 then 232. Only serials from 0 to 65535 fit in these
            ' two bytes.
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & ChrW(&H18) & ChrW(0) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)

            ' Unlike the fixed-code frames, the last two characters here depend on nUDSerial.Value
            ' at the moment of the click. Changing the control afterwards does not alter a frame
            ' already queued.
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendXM101TrocaSerial
        End If
    End Sub


    ''' <summary>
    ''' This handler has no Handles clause. It queues code 6 with an explicit zero byte and two
    ''' nulls, eight characters in all, tagged ZeroCurr20mA.
    ''' </summary>
    Private Sub cmdZeroEscalaCorr20mA_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            Dim sglTemp As Single = 0
            Dim strTemp2 As String = ""

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)

            strTemp2 = vbNullChar & vbNullChar

            ' Header, code &H6, ChrW(0) and strTemp2's two nulls: 4 + 1 + 1 + 2 = 8 characters.
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & ChrW(&H6) & ChrW(0) & strTemp2

            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101ZeroCurr20mA

        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause and builds the header first, then appends code 1 with
    ''' three trailing zero characters.
    ''' </summary>
    Private Sub cmdZeroVccEVca_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)

            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' Chr(&H1) and ChrW(&H0) yield the same characters as Chr(1) and vbNullChar, so this
            ' frame matches the eight-character layout.
            strTemp = strTemp & Chr(&H1) & ChrW(&H0) & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101ZeroVcc

        End If

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. It queues code &amp;H1B (27) in the explicit zero byte
    ''' form under the ZeroCurr5Ac index.
    ''' </summary>
    Private Sub cmdZero5Aca_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            Dim sglTemp As Single = 0
            Dim strTemp2 As String = ""

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)

            strTemp2 = vbNullChar & vbNullChar

            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & ChrW(&H1B) & ChrW(0) & strTemp2

            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101ZeroCurr5Ac

        End If
    End Sub

    ''' <summary>
    ''' Code 28 is the span step for the DC voltage input. The zero step for the AC input, code 29,
    ''' is queued by Button1_Click at the end of the file.
    ''' </summary>
    Private Sub cmdSpan250Vcc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpan250Vcc.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' Point code 28, same layout.
            strTemp = strTemp & Chr(28) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101Span250Vcc
        End If

    End Sub

    ''' <summary>
    ''' Queues code 30 under the Span250Vca index. Its matching zero command, code 29, comes from
    ''' Button1_Click.
    ''' </summary>
    Private Sub cmdSpan250Vca_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpan250Vca.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then
            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)

            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' Point code 30, same layout.
            strTemp = strTemp & Chr(30) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101Span250Vca
        End If


    End Sub

    ''' <summary>
    ''' Closing the form does not touch gAsyncCmmdSend here, so frames already queued stay in the
    ''' queue.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click

        Me.Close()

    End Sub

    Private Sub cmdResetCalib_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    ''' <summary>
    ''' This is the zero half of the line measurement. cmdSpanPT100_1_Linha_Click queues the span
    ''' half with code 22.
    ''' </summary>
    Private Sub cmdZeroPT100_1_Linha_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdZeroPT100_1_Linha.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256)
            ' &H15 is point code 21, same layout.
            strTemp = strTemp & Chr(&H15) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101ZeroPT100_35mV_Linha
        End If


    End Sub

    ''' <summary>
    ''' Same one-expression layout as cmdCorrPT100mAC1_Click, but with code &amp;HC and the
    ''' CorrPT100_800C index.
    ''' </summary>
    Private Sub cmdCorrPT100_800C_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCorrPT100_800C.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            Dim sglTemp As Single = 0
            Dim strTemp2 As String = ""

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)

            strTemp2 = vbNullChar & vbNullChar

            ' Point code &HC (12), written in the explicit zero byte form.
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & ChrW(&HC) & ChrW(&H0) & strTemp2

            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendXM101CorrPT100_800C
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on cmdZeroXM101_250Vca.Click and queues the AC voltage
    ''' zero step under the ZeroVca index.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdZeroXM101_250Vca.Click
        Dim lngUbound As Long = 0
        Dim strTemp As String = ""


        If (gintOnLineStatus And gcstOnlineState) Then

            Dim sglTemp As Single = 0
            Dim strTemp2 As String = ""

            lngUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUbound)

            strTemp2 = vbNullChar & vbNullChar

            ' Point code &H1D (29), written in the explicit zero byte form.
            strTemp = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & ChrW(&H1D) & ChrW(&H0) & strTemp2

            gAsyncCmmdSend(lngUbound).Buffer = strTemp
            gAsyncCmmdSend(lngUbound).TimeOut = 1000
            gAsyncCmmdSend(lngUbound).CommandIndex = gcstAsyncOLSendCalibXM101ZeroVca
        End If
    End Sub
End Class
