' Takes the close box off a form (frmMessageError and frmSelecEquip call Disable on Load and after every resize).
Public Class cls_CloseButton

    ''' <summary>
    ''' The form keeps its title bar but loses its control box, so the user can only leave it
    ''' through the form's own buttons. Done through WinForms rather than the Win32 system menu so
    ''' that it also works under Mono.
    ''' </summary>
    Public Sub Disable(ByVal pfrmForm As Form)
        pfrmForm.ControlBox = False
    End Sub

End Class
