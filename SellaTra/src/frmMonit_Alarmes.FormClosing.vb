' Handles closing of the alarm monitor form: closing is refused while the read button shows string
' 127 for the current language; otherwise the alarm timer stops and the main online timer restarts
' when online status is set.
Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    Private Sub frmDM310_Alarmes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Me.tmrDM310Alarme.Enabled = False
    End Sub

    Private Sub frmDM310_Alarmes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.cmdLeitura.Text = GetStrings(127 + gintLanguage) Then
            MsgBox(GetStrings(275 + gintLanguage))
            ' Cancelling keeps the form open, so FormClosed and its menu update do not run.
            e.Cancel = True
        Else
            Me.tmrDM310Alarme.Enabled = False
            If gintOnLineStatus Then
                ' This runs only on an allowed close.
                frmMain.tmrOnLineComm.Enabled = True
            End If
        End If
    End Sub

End Class
