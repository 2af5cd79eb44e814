' Declares the state of a form built around a Nevron NChart: the chart, its axes, line series, a
' date-time scale configurator, a data binding manager, axis cursors, data cursor and zoom tools,
' a print document and arrays of check boxes, text boxes and labels. Its only code is Dispose,
' which releases the designer's component container before handing off to the base form.
Imports System.Drawing.Printing

Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.System

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit dispose call, not on a finalizer
            ' pass where disposing is False, and the Nothing check skips the call when no
            ' container was assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Private m_Chart As Nevron.Chart.NChart
    Private m_RedAxis, m_GreenAxis, m_BlueAxis As NAxis
    ''' <summary>
    ''' In VB the trailing As NAxis applies to every name in the list, so all sixteen of these
    ''' fields are NAxis.
    ''' </summary>
    Private m_AxBrown_C1, m_AxDarkBlue_C2, m_AxDarkCyan_C3, m_AxDarkGoldenrod_C4, _
            m_AxDarkGray_C5, m_AxDarkGreen_C6, m_AxDarkKhaki_C7, m_AxDarkMagenta_C8, _
            m_AxDarkOrange_C9, m_AxDarkRed_C10, m_AxDarkSalmon_C11, m_AxDarkSeaGreen_C12, _
            m_AxDarkTurquoise_C13, m_AxDarkViolet_C14, m_AxDeepPink_C15, m_AxLightBlue_C16 As NAxis

    Private m_AxMagenta_TEMP As NAxis

    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager

    Private NlineEntrada As NLineSeries
    Private NlineSaida As NLineSeries

    ''' <summary>
    ''' Likewise all sixteen names here are NLineSeries.
    ''' </summary>
    Private NlineCanal1, NlineCanal2, NlineCanal3, NlineCanal4, NlineCanal5, NlineCanal6, NlineCanal7, NlineCanal8, _
            NlineCanal9, NlineCanal10, NlineCanal11, NlineCanal12, NlineCanal13, NlineCanal14, NlineCanal15, NlineCanal16 As NLineSeries

    Private NlineTempAmb As NLineSeries


    ''' <summary>
    ''' Dim at class level declares a Private field, so these four DateTime fields have the same
    ''' access as the Private fields around them.
    ''' </summary>
    Dim dtDataInicial As DateTime
    Dim dtTimeInicial As DateTime
    Dim dtDataFinal As DateTime
    Dim dtTimeFinal As DateTime
    Private m_HorizontalAxisCursor As NAxisCursor
    Private m_VerticalAxisCursor As NAxisCursor
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    Private fblnControlChart As Boolean
    Private primaryXAxis, primaryYAxis As NAxis
    Private axis, axisY As NAxis

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events with Handles clauses.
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


    Private m_PrintDocument As PrintDocument

    ''' <summary>
    ''' These arrays are declared without bounds, so each holds Nothing until an array is assigned
    ''' to it.
    ''' </summary>
    Public fArrayOfCheckBox() As CheckBox
    Public fArrayOfTextBox() As TextBox
    Public fArrayOfUnitLabel() As Label

    Private fblnCameFromScroll As Boolean

End Class
