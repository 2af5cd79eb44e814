' Declares the controls and chart state of a Windows Forms window that pairs a Nevron chart with
' start and end date and time pickers, a choice of days, hours or minutes, and a check box and
' text box for each charted value. Dispose frees the designer's component container before handing
' off to the base form. The private fields keep the chart, its axes, line series, cursors, tools
' and print document in one place for the rest of the class.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.WinForm

Imports Nevron.Chart
Imports Nevron.GraphicsCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSD3000_Chart_Log
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if freeing the components throws.
        Try
            ' Components are freed only on an explicit Dispose, where disposing is True, and only
            ' when the container exists; it stays Nothing if no designer component needed it.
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
    ''' Start and end are each split into a date picker and a separate time picker, so a full moment
    ''' takes two controls.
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
    ''' Each unit option is matched by a NumericUpDown of the same unit: days, hours and minutes.
    ''' </summary>
    Friend WithEvents optDias As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras As System.Windows.Forms.RadioButton
    Friend WithEvents optMinutos As System.Windows.Forms.RadioButton
    Friend WithEvents nUDMinutos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDHoras As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkShowScale As System.Windows.Forms.CheckBox
    Friend WithEvents gbTools As System.Windows.Forms.GroupBox
    Friend WithEvents gbPenas As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each charted value has a check box and a text box under the same suffix, for example chkTAMB
    ''' with txtTAMB.
    ''' </summary>
    Friend WithEvents chkTAMB As System.Windows.Forms.CheckBox
    Friend WithEvents txtTAMB As System.Windows.Forms.TextBox
    Friend WithEvents chkCanalRS As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanalRS As System.Windows.Forms.TextBox
    Friend WithEvents chkPureza As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrixMassa As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrixMel As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanalXS As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanalXS As System.Windows.Forms.TextBox
    Friend WithEvents txtBrixMel As System.Windows.Forms.TextBox
    Friend WithEvents txtPureza As System.Windows.Forms.TextBox
    Friend WithEvents txtBrixMassa As System.Windows.Forms.TextBox
    ''' <summary>
    ''' WithEvents lets this form's methods handle the chart control's events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents chkPol As System.Windows.Forms.CheckBox
    Friend WithEvents txtPol As System.Windows.Forms.TextBox

#Region "Variaveis Globais"

    ''' <summary>
    ''' One chart with seven extra axes, one field per colour name.
    ''' </summary>
    Private m_Chart As NChart
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_VioletAxis As NAxis
    Private m_BrownAxis As NAxis
    Private m_OrangeAxis As NAxis
    Private m_TurquoiseAxis As NAxis

    ''' <summary>
    ''' Seven line-series fields; none is set to an object here, so each holds Nothing until
    ''' assigned.
    ''' </summary>
    Private NlineCanalXS As NLineSeries
    Private NlineCanalXSLin As NLineSeries
    Private NlineRSLin As NLineSeries
    Private NlineMETA As NLineSeries
    Private NlineCanalCorrente As NLineSeries
    Private NlineCanalRS As NLineSeries
    Private NlineTAMB As NLineSeries

    'The DateTimeScaleConfigurator instance which configures the horizontal axis in a Date mode
    Private m_DateTimeScale As NDateTimeScaleConfigurator

    Private dataBindingManager As NDataBindingManager

    'Data inicial e final para historico de parar tempo
    Dim dtDataInicial As Date
    ''' <summary>
    ''' A Dim at class level declares a Private field, just like the Private declarations around it.
    ''' </summary>
    Dim dtTimeInicial As DateTime
    Dim dtDataFinal As Date
    Dim dtTimeFinal As DateTime

    Private m_HorizontalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_VerticalAxisCursor As Nevron.Chart.NAxisCursor

    Dim m_DataCursorTool As NDataCursorTool
    Dim m_DataZoomTool As NDataZoomTool

    Dim primaryXAxis As NAxis
    Dim primaryYAxis As NAxis
    Dim axis As NAxis
    Dim axisY As NAxis

    ''' <summary>
    ''' Both flags start as False, as Boolean fields do in Visual Basic.
    ''' </summary>
    Dim fblnControlChart As Boolean
    Dim fblnCameFromScroll As Boolean

    Private m_PrintDocument As Printing.PrintDocument

#End Region

End Class
