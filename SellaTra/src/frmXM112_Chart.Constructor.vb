' Sets up a chart form as an MDI child of frmMain. The constructor first builds the designer
' controls, then attaches and shows the parent, then loads values through Initialize. It then
' stamps the start and end time labels and creates the data cursor and zoom tools. The form also
' holds two axis cursors and several maximum and minimum doubles, all starting at zero, which
' other members of the partial class share.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Nevron.UI

Imports SellaTra.LANNETORSerial.GERAL
Imports SellaTra.LANNETORSerial.XM112
Imports Nevron.Chart

Partial Public Class frmXM112_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events; they are only
    ''' usable after InitializeComponent has run.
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

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'MDI'
        Me.MdiParent = frmMain
        ' Showing frmMain here keeps the MDI parent visible when this child form is later shown.
        frmMain.Show()
        'CARREGA VALORES ENTRADA E SAIDA'
        Initialize()

        ' Both labels start at the same moment, so the span between them starts at zero.
        Me.lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        'Cursor
        m_DataCursorTool = New Nevron.Chart.WinForm.NDataCursorTool()

        'ZOOM
        m_DataZoomTool = New Nevron.Chart.WinForm.NDataZoomTool()

    End Sub


    ''' <summary>
    ''' Both axis cursors are created with the form, so they exist before the constructor runs.
    ''' </summary>
    Dim horzAxisCursor As New NAxisCursor
    Dim vertAxisCursor As New NAxisCursor

    'Aplicação - Valores máximos e minimos para escala do chart
    Dim fdbdMaxValueEntrada As Double = 0
    Dim fdbdMinValueEntrada As Double = 0
    ''' <summary>
    ''' Each maximum and minimum pair starts at zero, so a range taken from a pair before it is
    ''' updated spans zero to zero.
    ''' </summary>
    Dim fdbdMaxValueSaida1 As Double = 0
    Dim fdbdMinValueSaida1 As Double = 0
    Dim fdbdMaxValueTAMB As Double = 0
    Dim fdbdMinValueTAMB As Double = 0
    Dim fdbdMaxValueSaida2 As Double = 0
    Dim fdbdMinValueSaida2 As Double = 0
    Dim fdblValorMax As Double = 0
    Dim fdblValorMin As Double = 0


End Class
