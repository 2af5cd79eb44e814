' Declares the controls and chart state of a Windows Forms window built on a Nevron chart control.
' It has paired date and time pickers for a start and an end moment, and radio buttons paired with
' numeric spinners for minutes, hours and days. There is a check box and a text box for each of
' channels 0 to 4 and for temperature, and a line series field for each of these. Its Dispose
' releases the designer's component container before the base form is disposed.
Imports Nevron.Chart
Imports Nevron.Chart.Wizards
Imports Nevron.Chart.WinForm

Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking
Imports Nevron.Collections
Imports Nevron.Commands
Imports Nevron.Events
Imports Nevron.System
Imports Nevron.UI
Imports Nevron.UI.WinForm.TaskPane
Imports Nevron.UI.WinForm.Win7
Imports Nevron.UI.WinForm.Menu
Imports Nevron.Events.DesignTime
Imports SellaTra.Comum
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM152_Chart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures MyBase.Dispose still runs, and the form's handle is freed, even if
        ' disposing the component container throws.
        Try
            ' components stays Nothing when the designer added no container-owned components, and
            ' disposing is False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the form's event handlers attach to these controls with Handles clauses; the
    ''' start and end moments are each split across a date picker and a time picker.
    ''' </summary>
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
    ''' <summary>
    ''' Each duration radio button has a NumericUpDown of the same unit.
    ''' </summary>
    Friend WithEvents optDias As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras As System.Windows.Forms.RadioButton
    Friend WithEvents optMinutos As System.Windows.Forms.RadioButton
    Friend WithEvents nUDMinutos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDHoras As System.Windows.Forms.NumericUpDown
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents chkShowScale As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Channel controls are paired by index, one check box and one text box each; names differ in
    ''' letter case, as ChkCanal3 and ChkCanal4 show.
    ''' </summary>
    Friend WithEvents txtCanal1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal0 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTemp As System.Windows.Forms.TextBox
    Friend WithEvents ChkCanal3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanal3 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanal2 As System.Windows.Forms.TextBox
    Friend WithEvents ChkCanal4 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanal4 As System.Windows.Forms.TextBox
    Friend WithEvents chkTemp As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Holds the chart and six axes, one for each line series.
    ''' </summary>
    Dim m_Chart As NChart
    Dim m_RedAxis As NAxis
    Dim m_GreenAxis As NAxis
    Dim m_BlueAxis As NAxis
    Dim m_Gray As NAxis
    Dim m_Brown As NAxis
    Dim m_Black As NAxis


    Private m_DateTimeScale As NDateTimeScaleConfigurator

    Dim dataBindingManager As NDataBindingManager
    ' Declare variables for the line charts to be added.
    Dim NlineCanal0 As NLineSeries
    ''' <summary>
    ''' One NLineSeries per channel plus one for temperature, matching the six channel check boxes.
    ''' </summary>
    Dim NlineCanal1 As NLineSeries
    Dim NlineCanal2 As NLineSeries
    Dim NlineCanal3 As NLineSeries
    Dim NlineCanal4 As NLineSeries
    Dim NlineTemperatura As NLineSeries

    ''' <summary>
    ''' Date and DateTime name the same .NET type in Visual Basic, so these four fields are
    ''' interchangeable.
    ''' </summary>
    Dim dtDataInicial As Date
    Dim dtTimeInicial As DateTime

    Dim dtDataFinal As DateTime
    Dim dtTimeFinal As DateTime

    'Declare variables to keep track of the axis and x 
    ' axis cursors so they can be added and released at your convenience

    'Create variables to hold the Cursor and child axis' AxisCursor
    Private m_HorizontalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Holds the axis cursors so they can be attached to and removed from the chart later.
    ''' </summary>
    Private m_VerticalAxisCursor As NAxisCursor
    'Declare variables for scrolling and zooming
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    'Declare the axes
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis
    Private axis As NAxis
    Private axisY As NAxis

    ''' <summary>
    ''' Both flags start as False until code sets them.
    ''' </summary>
    Dim fblnControlChart As Boolean
    Dim fblnCameFromScroll As Boolean

    ''' <summary>
    ''' Holds the PrintDocument used to print from this form.
    ''' </summary>
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument

    'Variaveis da Série Chart

End Class
