' Declares the controls and fields of a Windows Forms calibration window as a partial class. The
' controls are text boxes, buttons, labels, group boxes and a two-column grid, all held in Friend
' WithEvents fields. The class also keeps two GroupBox arrays, one for PT100-type modules and one
' for current-type modules, and a string array for downloaded dwl files. The arrays are declared
' without a size, so each stays Nothing until code assigns it.
#Region " Imports Nested options Declaration "

Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Win32
Imports System.Management

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls. WithEvents lets
    ''' methods attach to their events through Handles clauses, and assigning a new instance to one
    ''' of these fields moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents txtZeroCu10AD_Linha As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroCu10AD As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCu10 As System.Windows.Forms.Button
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSpanCu10AD As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanCu10 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanCu10 As System.Windows.Forms.Button
    Friend WithEvents gbCu10_Canais As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLerCu10 As System.Windows.Forms.Button
    ''' <summary>
    ''' Both grid columns get their own fields, so code can address a column directly instead of
    ''' looking it up by name or index in the grid's Columns collection.
    ''' </summary>
    Friend WithEvents dgCu10_Canais As System.Windows.Forms.DataGridView
    Friend WithEvents dgCu10Column_Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgCu10Column_Valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox

#Region " Declarations "
    'Array com os Gruops Box do módulo do tipo PT100
    Private fArraygbBoxPT100() As GroupBox

    'Array com os Gruops Box do módulo do tipo Corrente
    Private fArraygbBoxCorrente() As GroupBox

    ' Array com os Downloads dos arquivos dwl
    Private fstrDwlFileDefaultDM() As String

    'Arra com a seqüência do tipo de módulo e o Número do canal
#End Region

End Class
