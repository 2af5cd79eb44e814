Option Strict Off
Option Explicit On
Partial Public Class frmXJ102_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike the NumericUpDown fields, which are Friend, this combo is Public, so code in other
    ''' assemblies can reach it. Changing it to Friend narrows that access.
    ''' </summary>
    Public WithEvents cmbAlarme14 As System.Windows.Forms.ComboBox
    Public WithEvents Panel14 As System.Windows.Forms.Panel
    Public WithEvents cmbAlarme15 As System.Windows.Forms.ComboBox
    Public WithEvents Panel15 As System.Windows.Forms.Panel
    Public WithEvents cmbAlarme16 As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents cmbResetPeso As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents cmbTaraDestara As System.Windows.Forms.ComboBox
    Public WithEvents cmbPontoDecimal As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Public WithEvents cmbSSR As System.Windows.Forms.ComboBox

    Private Sub frmXJ102_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
