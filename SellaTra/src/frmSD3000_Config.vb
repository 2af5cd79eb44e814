' Declares the controls of a Windows Forms configuration window as Friend WithEvents fields, so
' that handlers written with Handles clauses attach to whatever object each field holds at the
' time. By type and name, they fall into groups: command buttons with a ContextMenuStrip whose
' items carry matching names, columns for two grids, NumericUpDown, TextBox and ComboBox inputs
' inside GroupBoxes, two sets of RadioButtons, and a TrackBar with its Label. Each field stays
' Nothing until it is assigned.
Imports SellaTra.const_Parameters_FuncCode
Imports SellaTra.Generic
Imports System.Data.SqlClient
Imports VBChart9c.Chart
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These DevExpress SimpleButtons and the standard Buttons below both raise Click. Code that
    ''' handles all command buttons alike has to work through the shared Control base type.
    ''' </summary>
    Friend WithEvents cmdAddValorXS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLineXS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLINO_RS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINO_RS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLIN_RS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLIN_RS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddValorRS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLineRS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddLineDownRS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRS_MoveDownLine As System.Windows.Forms.Button
    Friend WithEvents cmdRS_MoveUPLine As System.Windows.Forms.Button
    ''' <summary>
    ''' The ToolStripMenuItem fields that follow repeat the names of the SimpleButton fields with a
    ''' Mnu prefix. A ContextMenuStrip appears only after it is assigned to a control's
    ''' ContextMenuStrip property or opened with Show.
    ''' </summary>
    Friend WithEvents MnuSD3000_AddLineRS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuAddLineUpRS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAddLineDownRS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDelLineRS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAddValorRS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarCrescenteLIN_RS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarDecrescenteLIN_RS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarCrescenteLINO_RS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOrdenarDecrescenteLINO_RS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSendCmdDAs As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal that must lie between Minimum and Maximum. Assigning a
    ''' value outside that range throws ArgumentOutOfRangeException, so incoming values need
    ''' clamping first.
    ''' </summary>
    Friend WithEvents nDUDA4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nDUDA2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nDUDA1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Three RadioButtons end in RS and three in XS. RadioButtons under the same parent uncheck
    ''' each other, so the two sets act independently only if they sit in different containers.
    ''' </summary>
    Friend WithEvents radioFatorMulRS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorSubRS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiRS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorSubXS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiXS As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorMulXS As System.Windows.Forms.RadioButton
    Friend WithEvents gbBrixLimp As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbTempDescongelar As System.Windows.Forms.Label
    Friend WithEvents gbLimp As System.Windows.Forms.GroupBox
    Friend WithEvents btnDesliga As System.Windows.Forms.Button
    Friend WithEvents btnLiga As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lbIntervalo As System.Windows.Forms.Label
    Friend WithEvents lbInje As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is chosen, and SelectedItem is then Nothing.
    ''' </summary>
    Friend WithEvents cmbAutoManual As System.Windows.Forms.ComboBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents nUpDownIntervalo As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDownInjec As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDownTempDescongelar As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbRele2 As System.Windows.Forms.Label
    Friend WithEvents lbRele1 As System.Windows.Forms.Label
    Friend WithEvents gbTempLimpeza As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbTempDesc As System.Windows.Forms.Label
    Friend WithEvents lbTempInj As System.Windows.Forms.Label
    Friend WithEvents lbTempIntervalo As System.Windows.Forms.Label
    ''' <summary>
    ''' Text is a String, and converting it depends on the current culture. Decimal.Parse("2.5")
    ''' gives 25 under a culture whose group separator is a period.
    ''' </summary>
    Friend WithEvents txtTempDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtTempInj As System.Windows.Forms.TextBox
    Friend WithEvents txtTempIntervalo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A grid column can belong to only one DataGridView. Adding one of these column objects to the
    ''' other grid raises InvalidOperationException, so each table keeps its own set.
    ''' </summary>
    Friend WithEvents ColParam As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Text box cells hold their values as Object. Comparing them as strings puts "10" before "9",
    ''' so they must be converted before any numeric ordering.
    ''' </summary>
    Friend WithEvents colLINI_XS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINO_XS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINI_RS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLINO_RS As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' TrackBar.Value is an Integer and must lie between Minimum and Maximum, or it throws
    ''' ArgumentOutOfRangeException. Decimal values have to be scaled or rounded before they are put
    ''' here.
    ''' </summary>
    Friend WithEvents trbRetVal As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' The Label does not track the TrackBar on its own; its Text changes only when code assigns
    ''' it, for example in a ValueChanged or Scroll handler.
    ''' </summary>
    Friend WithEvents lblRetVal As System.Windows.Forms.Label
    Friend WithEvents gbRetVal As System.Windows.Forms.GroupBox
    Friend WithEvents dwlSRET As System.Windows.Forms.Button

End Class
