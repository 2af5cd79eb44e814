' Queues calibration commands for the device when buttons are clicked, appending each one to the
' shared gAsyncCmmdSend array with a 1000 timeout and a command index so that other code can send
' it. Each handler first refuses to act while gblnIsCommPolling reports polling, showing a
' localized message. It queues only when the online bit of gintOnLineStatus is set, and an offline
' click does nothing without any message. Every frame is the device ID byte, "@", the two-byte
' calibration password (high byte then low), a command code byte, a zero byte and a two-byte
' payload.
Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpanSAnaTensao.Click
        Dim lngCount As Long = 0
        Dim strDataBuffer As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(gintLanguage + 133), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Bitwise And against the online flag; any nonzero result counts as true.
        If gintOnLineStatus And gcstOnlineState Then

            ' Grows the queue by one slot at the end; Preserve keeps commands already queued but
            ' not yet sent.
            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngCount)

            ' Command code &H11 with a zero payload; the password is split into a high byte (\
            ' 256) and a low byte (Mod 256).
            strDataBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H11) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(lngCount).Buffer = strDataBuffer
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = gcstAsyncOLSendCalibDM310SpanSAnaTensao
        End If

    End Sub

    Private Sub cmdCorrPT100mA_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lngCount As Long = 0
        Dim strDataBuffer As String = ""
        Dim fltCorrPT100mA As Single = 0.0
        Dim strCorrPT100mA As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(gintLanguage + 133), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then

            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngCount)

            strCorrPT100mA = Chr(0) & Chr(0)

            strDataBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H12) & Chr(&H0) & strCorrPT100mA
            gAsyncCmmdSend(lngCount).Buffer = strDataBuffer
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC1
        End If

    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.Click
        Dim lngCount As Long = 0
        Dim strDataBuffer As String = ""
        Dim fltVolume As Single = 0.0
        Dim strCondVolume As String = ""
        Dim intValVolume As Integer = 0

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(gintLanguage + 133), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then

            intValVolume = 0
            ' Input is validated before the queue is grown, so rejected input leaves
            ' gAsyncCmmdSend unchanged.
            If txtTensaoRefAD.Text.Length > 0 AndAlso IsNumeric(txtTensaoRefAD.Text) Then
                fltVolume = CSng(txtTensaoRefAD.Text)

                ' Accepts 1.0 to 2.0 inclusive, scaled by 1000 so the two payload bytes carry
                ' thousandths; for example, 1.25 becomes 1250, sent as Chr(4) & Chr(226).
                If ((fltVolume >= 1.0F) And (fltVolume <= 2.0F)) Then

                    fltVolume = fltVolume * 1000
                    intValVolume = CInt(fltVolume)
                    strCondVolume = Chr(intValVolume \ 256) & Chr(intValVolume Mod 256)
                Else
                    MsgBox(GetStrings(gintLanguage + 250), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                MsgBox(GetStrings(gintLanguage + 250), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lngCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngCount)

            ' Command code &H13, followed by the scaled value with its high byte first.
            strDataBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H13) & Chr(&H0) & strCondVolume
            gAsyncCmmdSend(lngCount).Buffer = strDataBuffer
            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = gcstAsyncOLSendDM310TensaoRefAD

        End If

    End Sub
End Class
