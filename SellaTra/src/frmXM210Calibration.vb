' Declares part of a Windows Forms calibration window: the designer-created controls and a few
' private array fields, with no logic of its own. Most controls come in per-channel sets whose
' names end in a suffix from C2 to C11, pairing a button with a text box. Each set from C2 to C10
' also has a group box and a label. Separate controls form a login area with user and password
' text boxes and a login button, plus a tab page and a serial-information label. Because the
' controls are declared WithEvents, handlers in other parts of this partial class can attach to
' them with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdCorrentePT100_C11 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The suffix after the underscore ties a group box, label, button and text box to one channel,
    ''' so a renamed or added channel needs the same suffix on all four names.
    ''' </summary>
    Friend WithEvents gbCurrPT100_C10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C10 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C10 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C9 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C9 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C8 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C8 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C7 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C7 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C6 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C6 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C5 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C5 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C4 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C4 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C3 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C3 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C2 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Being WithEvents, renaming this or any other control also breaks every Handles clause that
    ''' names it.
    ''' </summary>
    Friend WithEvents tabOutrasEscalas As System.Windows.Forms.TabPage
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    ''' <summary>
    ''' The login group and the access group above are separate GroupBox containers, so their
    ''' visibility can be switched independently.
    ''' </summary>
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox

#Region "Fields"

    ''' <summary>
    ''' Declared without bounds, so this array is Nothing until it is assigned or ReDim'd, and
    ''' indexing it before then throws NullReferenceException.
    ''' </summary>
    Private fstrDwlFileDefaultDM() As String
    ''' <summary>
    ''' Like the array below, this holds GroupBox references and stays Nothing until it is filled,
    ''' so loops over it must check for that first.
    ''' </summary>
    Private fArraygbBoxPT100() As GroupBox
    Private fArraygbBoxCorrente() As GroupBox
    Private iL() As Integer

#End Region

End Class
