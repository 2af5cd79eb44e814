' Declares the designer-managed half of a Windows Forms window that holds a Nevron chart and a row
' of channel check boxes and text boxes. The fields cover the chart, one axis and one line series
' per colour or channel, a date-time scale, a data binding manager, axis cursors, data cursor and
' zoom tools, a print document, and public arrays for the controls. The Dispose override releases
' the designer component container before the base form is torn down.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI
Imports Nevron.UI.WinForm.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the other half of the class attach with Handles clauses; eight
    ''' text boxes and ten check boxes are declared.
    ''' </summary>
    Friend WithEvents txtCanal_8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_1 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal_10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Each reference field here starts as Nothing until assigned, so code reading one must run
    ''' after it is set.
    ''' </summary>
    Private m_Chart As NChart
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    ''' <summary>
    ''' The suffixes C1 to C16 and TEMP match the series NlineCanal1 to NlineCanal16 and
    ''' NlineTempAmb by name.
    ''' </summary>
    Private m_AxBrown_C1 As NAxis
    Private m_AxDarkBlue_C2 As NAxis
    Private m_AxDarkCyan_C3 As NAxis
    Private m_AxDarkGoldenrod_C4 As NAxis
    Private m_AxDarkGray_C5 As NAxis
    Private m_AxDarkGreen_C6 As NAxis
    Private m_AxDarkKhaki_C7 As NAxis
    Private m_AxDarkMagenta_C8 As NAxis
    Private m_AxDarkOrange_C9 As NAxis
    Private m_AxDarkRed_C10 As NAxis
    Private m_AxDarkSalmon_C11 As NAxis
    Private m_AxDarkSeaGreen_C12 As NAxis
    Private m_AxDarkTurquoise_C13 As NAxis
    Private m_AxDarkViolet_C14 As NAxis
    Private m_AxDeepPink_C15 As NAxis
    Private m_AxLightBlue_C16 As NAxis
    Private m_AxMagenta_TEMP As NAxis
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager
    ''' <summary>
    ''' Series fields for Entrada, Saida, sixteen Canal lines and TempAmb.
    ''' </summary>
    Private NlineEntrada As NLineSeries
    Private NlineSaida As NLineSeries
    Private NlineCanal1 As NLineSeries
    Private NlineCanal2 As NLineSeries
    Private NlineCanal3 As NLineSeries
    Private NlineCanal4 As NLineSeries
    Private NlineCanal5 As NLineSeries
    Private NlineCanal6 As NLineSeries
    Private NlineCanal7 As NLineSeries
    Private NlineCanal8 As NLineSeries
    Private NlineCanal9 As NLineSeries
    Private NlineCanal10 As NLineSeries
    Private NlineCanal11 As NLineSeries
    Private NlineCanal12 As NLineSeries
    Private NlineCanal13 As NLineSeries
    Private NlineCanal14 As NLineSeries
    Private NlineCanal15 As NLineSeries
    Private NlineCanal16 As NLineSeries
    Private NlineTempAmb As NLineSeries
    ''' <summary>
    ''' Being DateTime values, these four start at DateTime.MinValue rather than Nothing until set.
    ''' </summary>
    Private dtDataInicial As DateTime
    Private dtTimeInicial As DateTime
    Private dtDataFinal As DateTime
    Private dtTimeFinal As DateTime
    ''' <summary>
    ''' Axis cursors and the data cursor and zoom tools held for later configuration.
    ''' </summary>
    Private m_HorizontalAxisCursor As NAxisCursor
    Private m_VerticalAxisCursor As NAxisCursor
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis
    Private axis As NAxis
    Private axisY As NAxis
    ''' <summary>
    ''' Both flags start False.
    ''' </summary>
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Public so other code can index the controls, but each array is Nothing until created.
    ''' </summary>
    Public fArrayOfCheckBox As System.Windows.Forms.CheckBox()
    Public fArrayOfTextBox As System.Windows.Forms.TextBox()
    Public fArrayOfUnitLabel As System.Windows.Forms.Label()

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' disposing is False on a finalizer pass, when managed objects are skipped; components
            ' is Nothing if no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
