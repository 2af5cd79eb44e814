' Sets up the chart form, which is attached as an MDI child of frmMain. The constructor runs in a
' fixed order: designer controls first, then the MDI link, Initialize, the header time labels, the
' cursor and zoom tools, and last the language update.
Imports System.Windows.Forms
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron

Partial Public Class frmSD3000_Chart
    Inherits System.Windows.Forms.Form

    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents lblEixoY As System.Windows.Forms.Label
    Private WithEvents lblEixoX As System.Windows.Forms.Label
    Private WithEvents gbSyncMouseEvent As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents MouseMoveCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseUpCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseDownCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents VerticalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblModoEixoVert As System.Windows.Forms.Label
    Private WithEvents lblModoEixoHoriz As System.Windows.Forms.Label
    Private WithEvents HorizontalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblInteratividade As System.Windows.Forms.Label
    Private WithEvents CursorPen As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblSelecPen As System.Windows.Forms.Label
    Private WithEvents ResetAxesButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdSaveChart As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdImprimir As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents txtAxisX As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents lblEixoXPen As System.Windows.Forms.Label

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

        Initialize()

        'Definindo cabeçalho do gráfico
        Me.lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")

        'Inicializar as ferramentas interativas do chart
        m_DataCursorTool = New NDataCursorTool
        m_DataZoomTool = New NDataZoomTool

        sub_UpdateLanguage_frmSD3000_Chart()
    End Sub

    ''' <summary>
    ''' As field initializers, both axis cursors are created before the body of Sub New runs.
    ''' </summary>
    Dim horzAxisCursor As NAxisCursor = New NAxisCursor()
    Dim vertAxisCursor As NAxisCursor = New NAxisCursor()

    ''' <summary>
    ''' Both bounds start at 0, so the range is empty until they are assigned.
    ''' </summary>
    Dim fdbdMaxValueXS As Double = 0
    Dim fdbdMinValueXS As Double = 0
    ''' <summary>
    ''' All three trend flags start as False: the trend is not starting, not finishing and not
    ''' paused.
    ''' </summary>
    Dim fblnIsStartingTrendSD3000 As Boolean = False
    Dim fblnIsFinishingTrendSD3000 As Boolean = False
    Dim fblnIsPauseTrendSD3000 As Boolean = False
End Class
