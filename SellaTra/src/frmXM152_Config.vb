' Designer-generated half of a configuration form that only declares its controls; creating,
' laying out and wiring them happens elsewhere in the partial class. The fields fall into
' per-channel blocks of NumericUpDown and Label pairs tagged by the suffixes _C1 through _C5, a
' temperature-unit radio group, a relay tab with an output grid and reset-mode radio pairs, and
' one input-filter spinner per channel. Option Strict Off lets code that reads these controls use
' late binding and implicit narrowing conversions, for example Decimal spinner values assigned to
' Integer variables.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraEditors.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM152_Config
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are WithEvents, so any Handles clause naming them attaches when the control is
    ''' assigned to the field. Assigning a new control to the same field moves those handlers from
    ''' the old control to the new one.
    ''' </summary>
    Friend WithEvents nUpDowSetPoint2_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA2TEspera1_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese2_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    ''' <summary>
    ''' The group box and its number labels keep designer default names, so the channel is known
    ''' only from the _C5 suffix on the spinners beside them.
    ''' </summary>
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDowSetPoint1_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA1TEspera1_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese1_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds the general settings tab. The unit radio buttons below exclude each other only if they
    ''' share one parent container, which the designer layout decides.
    ''' </summary>
    Friend WithEvents tabConfig As System.Windows.Forms.TabPage
    Friend WithEvents gbTempUnidades As System.Windows.Forms.GroupBox
    Friend WithEvents optTempF_C1 As System.Windows.Forms.RadioButton
    Friend WithEvents optTempC_C1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Each channel from _C1 to _C5 gets an A1 and an A2 TEspera2 spinner. A handler or save
    ''' routine that covers every channel must touch all ten of them.
    ''' </summary>
    Friend WithEvents nUpDowA2TEspera2_C1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA1TEspera2_C1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA2TEspera2_C2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA1TEspera2_C2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA2TEspera2_C3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA1TEspera2_C3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA2TEspera2_C4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA1TEspera2_C4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA2TEspera2_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA1TEspera2_C5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents tabRele As System.Windows.Forms.TabPage
    Friend WithEvents gbSaida As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The Canal text column sits beside two combo columns. A combo cell whose value is not in its
    ''' column's items raises the grid's DataError event, so loaded relay settings must match those
    ''' items.
    ''' </summary>
    Friend WithEvents dgViewSaida As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Alarme_1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Alarme_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' One pair of reset-mode options per relay. Code reading the mode should check which option is
    ''' Checked, because the two buttons share a parent and so are exclusive.
    ''' </summary>
    Friend WithEvents optTipoResetRele2_ChaveFrontal As System.Windows.Forms.RadioButton
    Friend WithEvents optTipoResetRele2_CondAlarm As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optTipoResetRele1_ChaveFrontal As System.Windows.Forms.RadioButton
    Friend WithEvents optTipoResetRele1_CondAlarm As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each channel's input filter spinner has its own group box and label, from GroupBox9 with _C1
    ''' through GroupBox21 with _C5.
    ''' </summary>
    Friend WithEvents nUDFiltroEntrada_C1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nUDFiltroEntrada_C2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents nUDFiltroEntrada_C3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents nUDFiltroEntrada_C4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents nUDFiltroEntrada_C5 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' This third unit option is declared apart from its F and C siblings, so a search for the unit
    ''' buttons must include it too.
    ''' </summary>
    Friend WithEvents optTempK_C1 As System.Windows.Forms.RadioButton







End Class
