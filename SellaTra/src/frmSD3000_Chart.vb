' Declares the designer half of a chart form and the fields that back its chart. Separate pickers
' set a start and an end date and time, and three option buttons each pair with a NumericUpDown of
' the same suffix. Seven check boxes each pair with a TextBox and a Nevron line series of the same
' suffix, and the seven coloured axes match that count. Dispose releases the designer's component
' container before the base form is disposed.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Management
Imports System.Data.OleDb
Imports Nevron
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.DateTime
Imports Nevron.Data
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.ReportGraphics
Imports Nevron.UI
Imports System.Drawing.Printing
Imports Nevron.Chart.BusinessGraphics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSD3000_Chart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws, so
        ' the form's own resources are still released.
        Try
            ' The container is disposed only on an explicit Dispose call, where disposing is True,
            ' and only if the designer created one; during finalization other managed objects must
            ' not be touched.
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
    ''' Each date and its time are held in separate pickers, the same split kept by the
    ''' dtDataInicial/dtTimeInicial and dtDataFinal/dtTimeFinal fields.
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
    ''' optDias, optHoras and optMinutos pair by suffix with nUDDias, nUDHoras and nUDMinutos.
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
    ''' Each of the seven check boxes here and chkMeta shares its suffix with a TextBox and with one
    ''' NlineXXX series, for example chkCanalXS with txtCanalXS and NlineCanalXS.
    ''' </summary>
    Friend WithEvents chkTAMB As System.Windows.Forms.CheckBox
    Friend WithEvents txtTAMB As System.Windows.Forms.TextBox
    Friend WithEvents chkCanalRS As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanalRS As System.Windows.Forms.TextBox
    Friend WithEvents chkCanalCorrente As System.Windows.Forms.CheckBox
    Friend WithEvents chkRSLin As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanalXSLin As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanalXS As System.Windows.Forms.CheckBox
    Friend WithEvents txtCanalXS As System.Windows.Forms.TextBox
    Friend WithEvents txtXSLin As System.Windows.Forms.TextBox
    Friend WithEvents txtCanalCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtRSLin As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This NChartControl hosts the chart that m_Chart, the axes and the series fields below refer
    ''' to.
    ''' </summary>
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents chkMeta As System.Windows.Forms.CheckBox
    Friend WithEvents txtMeta As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdPausarTrend As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbTempDesc As System.Windows.Forms.Label
    Friend WithEvents lbTempInj As System.Windows.Forms.Label
    Friend WithEvents lbTempIntervalo As System.Windows.Forms.Label
    Friend WithEvents txtTempDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtTempInj As System.Windows.Forms.TextBox
    Friend WithEvents txtTempIntervalo As System.Windows.Forms.TextBox

#Region " Varibles "

    Private m_Chart As NChart

    ''' <summary>
    ''' Seven axis fields, one per colour, match the seven line series in number.
    ''' </summary>
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_VioletAxis As NAxis
    Private m_BrownAxis As NAxis
    Private m_OrangeAxis As NAxis
    Private m_TurquoiseAxis As NAxis

    Private NlineCanalXS As NLineSeries
    Private NlineCanalXSLin As NLineSeries
    Private NlineRSLin As NLineSeries
    Private NlineMETA As NLineSeries
    Private NlineCanalCorrente As NLineSeries
    Private NlineCanalRS As NLineSeries
    Private NlineTAMB As NLineSeries

    ''' <summary>
    ''' Date-time scale configurator from Nevron, the kind applied to an axis whose values are
    ''' DateTime.
    ''' </summary>
    Private m_DateTimeScale As NDateTimeScaleConfigurator

    Private dataBindingManager As NDataBindingManager

    Private dtDataInicial As Date
    Private dtTimeInicial As Date

    Private dtDataFinal As Date
    Private dtTimeFinal As Date

    ''' <summary>
    ''' One cursor for each direction of the chart, alongside the data cursor and zoom tools below.
    ''' </summary>
    Private m_HorizontalAxisCursor As NAxisCursor
    Private m_VerticalAxisCursor As NAxisCursor

    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool

    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis
    Private axis As NAxis
    Private axisY As NAxis
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean
    ''' <summary>
    ''' Standard System.Drawing.Printing document used to send output to a printer.
    ''' </summary>
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument

#End Region


End Class
