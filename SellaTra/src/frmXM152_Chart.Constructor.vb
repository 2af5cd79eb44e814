' Sets up the chart form when it is constructed. It declares extra Nevron and WinForms controls
' that can raise events, makes the form an MDI child of the main form and runs Initialize. It then
' stamps both time labels with the current clock and creates a new data cursor tool and data zoom
' tool. The two axis cursors and the X range fields are state created with each form instance.
Imports Nevron.Chart.Gdi
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.Windows
Imports Nevron.Chart
Imports Nevron.System
Imports Nevron.GraphicsCore

Partial Public Class frmXM152_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' </summary>
    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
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
    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents txtAxisX As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents Label1 As System.Windows.Forms.Label

    ' declare internal members used for custom interactive logic

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The main form's default instance becomes the MDI parent and is shown before Initialize
        ' runs.
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Add any initialization after the InitializeComponent() call.
        ' Set up the column scale for good look
        Initialize()
        ' Both labels get the same HH:mm:ss stamp, so the start and end times match until later
        ' code changes them.
        lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")

        ' initialize the data cursor tool
        m_DataCursorTool = New NDataCursorTool

        ' initialize the data zoom tool
        m_DataZoomTool = New NDataZoomTool
    End Sub

    ''' <summary>
    ''' There is one cursor for each axis, and both are created with each form instance.
    ''' </summary>
    Dim horzAxisCursor As New NAxisCursor
    Dim vertAxisCursor As New NAxisCursor

    ''' <summary>
    ''' Friend scope lets other code in the assembly read or set these bounds, and both start at 0.
    ''' </summary>
    Friend fdbdMaxValueXS As Double = 0
    Friend fdbdMinValueXS As Double = 0

End Class
