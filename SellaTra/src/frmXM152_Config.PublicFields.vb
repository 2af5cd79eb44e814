' Holds public fields for two combo boxes and a panel on the form, so other code can reach these
' controls directly.
Option Explicit On



Partial Public Class frmXM152_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents allows methods with a Handles clause, in any part of this partial class, to
    ''' receive these controls' events.
    ''' </summary>
    Public WithEvents cmbAlarme2_C5 As System.Windows.Forms.ComboBox
    Public WithEvents Panel13 As System.Windows.Forms.Panel
    Public WithEvents cmbAlarme1_C5 As System.Windows.Forms.ComboBox

    Private Sub frmXM152_Config_Load(sender As Object, e As EventArgs)

    End Sub

End Class
