' Declares the designer half of a Windows Forms form: a Dispose override, plus fields for its date
' and time pickers, options, buttons and text boxes, and for a Nevron chart with four named axes,
' four line series, axis cursors, data cursor and zoom tools, a data binding manager and a print
' document. The controls are declared WithEvents, so Handles clauses in the class can bind
' handlers to whichever control is assigned. Every other field is plain and holds Nothing, False
' or an empty DateTime until it is set.
Imports Nevron.Presentation
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking
Imports Nevron.UI.WinForm.Layout
Imports Nevron.UI
Imports Nevron.UI.WinForm.Menu
Imports Nevron.GraphicsCore
Imports Nevron.Licensing
Imports Nevron.UI.WinForm.DataVisualization
Imports Nevron.UI.WinForm.Application
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM112_Chart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still releases its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from a
            ' finalizer, and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal runs last, after the container's components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents txtSaida1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEntrada As System.Windows.Forms.TextBox
    Friend WithEvents chkEntrada As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaida1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTemp As System.Windows.Forms.CheckBox
    Friend WithEvents txtTemp As System.Windows.Forms.TextBox
    Friend WithEvents chkSaida2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaida2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Chart objects are plain fields rather than WithEvents, so no Handles clause can attach to
    ''' them.
    ''' </summary>
    Private m_Chart As NChart
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_BrownAxis As NAxis
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager


    'Line plots
    Private NlineEntrada, NlineSaida1, NlineTemperatura, NlineSaida2 As NLineSeries

    'DateTime
    Private dtDataInicial, dtTimeInicial, dtDataFinal, dtTimeFinal As DateTime

    'Add tools

    ' tool and axis cursors
    Private m_HorizontalAxisCursor As NAxisCursor
    Private m_VerticalAxisCursor As NAxisCursor
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool

    ' axes
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis
    Private axis As NAxis
    Private axisY As NAxis
    ''' <summary>
    ''' Booleans start False in VB, so both flags begin cleared when the form is constructed.
    ''' </summary>
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean

    ''' <summary>
    ''' PrintDocument comes from the System.Drawing.Printing import above.
    ''' </summary>
    Private m_PrintDocument As PrintDocument

    ' Max/Min values

End Class
