' Partial half of a Windows Forms form that holds a Nevron chart and its surrounding controls:
' check boxes and text boxes numbered per channel, many chart axes and line series, two axis
' cursors, data cursor and zoom tools, a print document and a few date and flag fields. None of
' these fields is initialised in this code, so each stays Nothing, False or DateTime.MinValue
' until assigned. Dispose is the only method, and it releases the designer's component container
' before the base form.
Imports Nevron.Chart
Imports System.Drawing.Printing
Imports Nevron.Chart.WinForm
Imports System.Math
Imports System.Data.OleDb


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the component container
        ' throws.
        Try
            ' disposing is False on finalizer calls, so managed components are released only on
            ' explicit disposal; components is Nothing when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Eight text boxes are declared against ten check boxes, so code pairing them by number cannot
    ''' assume equal counts.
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

    Private m_Chart As NChart
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis

    ''' <summary>
    ''' Seventeen axis fields, sixteen numbered one to sixteen plus one named for a temperature.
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
    ''' Nineteen series fields, one for each of the sixteen numbered channels plus input, output and
    ''' ambient temperature; class-level Dim makes them Private.
    ''' </summary>
    Dim NlineEntrada, NlineSaida, NlineCanal1, NlineCanal2,
        NlineCanal3, NlineCanal4, NlineCanal5, NlineCanal6,
        NlineCanal7, NlineCanal8, NlineCanal9, NlineCanal10,
        NlineCanal11, NlineCanal12, NlineCanal13, NlineCanal14,
        NlineCanal15, NlineCanal16, NlineTempAmb As NLineSeries

    Dim dtDataInicial, dtTimeInicial, dtDataFinal, dtTimeFinal As DateTime


    ''' <summary>
    ''' Cursor, data cursor and zoom tool fields stay Nothing until assigned.
    ''' </summary>
    Dim m_HorizontalAxisCursor As NAxisCursor
    Dim m_VerticalAxisCursor As NAxisCursor
    Dim m_DataCursorTool As NDataCursorTool
    Dim m_DataZoomTool As NDataZoomTool
    Dim primaryXAxis As NAxis
    Dim primaryYAxis As NAxis
    Dim axis As NAxis
    Dim axisY As NAxis

    ''' <summary>
    ''' Both flags start False.
    ''' </summary>
    Dim fblnControlChart As Boolean
    Dim fblnCameFromScroll As Boolean
    Dim m_PrintDocument As PrintDocument


    ''' <summary>
    ''' These public arrays are declared without a size and stay Nothing until allocated.
    ''' </summary>
    Public fArrayOfCheckBox() As CheckBox
    Public fArrayOfTextBox() As TextBox
    Public fArrayOfUnitLabel() As Label


End Class
