' Declares the designer-generated control fields of a Windows Forms configuration dialog: repeated
' per-alarm tab pages with numeric spinners, per-alarm pre-mass spinners, a tare tab with two send
' buttons and GSNet status widgets, and a sampling tab that chooses between 16 and 18 bits. Every
' control is a WithEvents field, so handlers in other parts of this partial class can bind to it
' with Handles clauses, and assigning a new control to the field moves those bindings with it. The
' fields are Friend, so other code in the same assembly can read the values the user enters.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXJ102_Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    ''' <summary>
    ''' The tabs for alarms 15 and 16 share one layout: a group box holding a set point, two
    ''' wait-time spinners and a hysteresis spinner, each paired with its own label, so a change to
    ''' one alarm tab usually has to be repeated on the others.
    ''' </summary>
    Friend WithEvents tabAlarme15 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDowA15TEspera2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA15SetPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA15TEspera1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents tabAlarme16 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDowA16TEspera2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA16SetPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA16TEspera1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese16 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    ''' <summary>
    ''' The pre-mass spinners run from alarm 2 through alarm 16, and each is followed by its own
    ''' label field.
    ''' </summary>
    Friend WithEvents nUpDowA2PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA3PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA4PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA5PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA6PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA7PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA8PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA9PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA10PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA11PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA12PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA13PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA14PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA15PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents nUpDowA16PreMassa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This spinner uses the nUD prefix instead of nUpDow, so a search for the usual prefix will
    ''' miss it.
    ''' </summary>
    Friend WithEvents nUDPesoInstavel As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabTara As System.Windows.Forms.TabPage
    Friend WithEvents cmdEnviarResetPeso As System.Windows.Forms.Button
    ''' <summary>
    ''' These widgets come from the GraphicsServer GSNet library rather than System.Windows.Forms,
    ''' so the project must reference that assembly for the form to build and load in the designer.
    ''' </summary>
    Friend WithEvents VbWidgetWin1 As Global.GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdEnviarTara As System.Windows.Forms.Button
    Friend WithEvents VbStatusBalTarada As Global.GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents tabAmostragem As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Windows Forms makes radio buttons exclusive only among controls with the same parent, so
    ''' these two clear each other only while they stay in one container.
    ''' </summary>
    Friend WithEvents opt18bits As System.Windows.Forms.RadioButton
    Friend WithEvents opt16bits As System.Windows.Forms.RadioButton

    'Alarmes

End Class
