' Queues a calibration password command for the device and clears calibration status when the form
' closes. cmdSendPasswordCal checks the password, saves it in gintSenhaCalibDM310 and appends a
' frame to the shared gAsyncCmmdSend queue. Closing the form restores the menu and clears the
' calibration bits in gintOnLineStatus.
Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region 

    Private Sub txtSpan_pwm_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSpan88mV.TextChanged

    End Sub

    'Chama rotina de envio de senha
    Private Sub cmdSendPasswordCal()
        Dim lngIndex As Long = 0
        Dim strBuffer As String = ""
        ' While a poll is running, the method shows a message and queues nothing.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Without the online-state bit, the method silently does nothing.
        If gintOnLineStatus And gcstOnlineState Then
            Dim intTmp1 As Integer = 0, intTmp2 As Integer = 0, strNewPass As String = ""
            Dim strValor As String
            Call getPassword(strValor)
            If IsNumeric(strValor) Then
                ' The range 0 to 32767 lets the value fit in two bytes.
                If CDbl(strValor) <= 32767 And CDbl(strValor) >= 0 Then
                    intTmp1 = CInt(strValor)
                    ' The high byte comes first: for 1000 it gives Chr(3) then Chr(232).
                    strNewPass = CStr(Chr(intTmp1 \ 256)) & CStr(Chr(intTmp1 Mod 256))
                    gintSenhaCalibDM310 = intTmp1
                Else
                    gintSenhaCalibDM310 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    strValor = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibDM310 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                strValor = String.Empty
                Exit Sub
            End If

            ' Grows the shared queue by one slot.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' The frame is the device ID, '@', two password bytes, then three zero bytes.
            strBuffer = Chr(gbytID) & "@" & strNewPass & Chr(0) & Chr(0) & Chr(0)

            'Comando do polling
            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendSenhaCalibDM310
        End If
    End Sub

    Private Sub frmGeneralCalibration_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' Clears only the two calibration bits and keeps the other online bits.
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLCalibration)
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLMonitoringCalibration)

        frmGeneralCalibration = Nothing
    End Sub
End Class
