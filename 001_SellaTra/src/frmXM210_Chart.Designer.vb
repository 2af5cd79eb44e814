Partial Class frmXM210_Chart
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtpDataInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTimeInicial As System.Windows.Forms.Label
    Friend WithEvents lblTimeFinal As System.Windows.Forms.Label
    Friend WithEvents lblDuracao As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
    Friend WithEvents optDias As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras As System.Windows.Forms.RadioButton
    Friend WithEvents optMinutos As System.Windows.Forms.RadioButton
    Friend WithEvents nUDMinutos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDHoras As System.Windows.Forms.NumericUpDown
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents chkShowScale As System.Windows.Forms.CheckBox
    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox

    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents NGroupBox1 As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents MouseMoveCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseUpCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseDownCheckBox As Nevron.UI.WinForm.Controls.NCheckBox

    Private WithEvents VerticalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents HorizontalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents CursorPen As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents ResetAxesButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdSaveChart As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents gbTemAmb As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTempAmb As System.Windows.Forms.TextBox
    Friend WithEvents chkTempAmb As System.Windows.Forms.CheckBox
    Friend WithEvents gbSelectChannel As System.Windows.Forms.GroupBox
    Friend WithEvents lblUnit_12 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_16 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_15 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_14 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_13 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_11 As System.Windows.Forms.Label
    Friend WithEvents txtCanal_16 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_15 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_14 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_13 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_12 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_11 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal_16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_11 As System.Windows.Forms.CheckBox
    Friend WithEvents lblUnit_4 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_10 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_9 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_8 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_7 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_6 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_5 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_3 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_2 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_1 As System.Windows.Forms.Label
    Friend WithEvents txtCanal_10 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_9 As System.Windows.Forms.TextBox

End Class
