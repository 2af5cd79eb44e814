' Declares the controls and per-instance state of a Windows Forms chart window built around a
' GraphicsServer VBChartWin control. The controls cover sixteen channels, each with a check box, a
' text box and a unit label, and a separate group for an ambient-temperature channel. Around them
' sit start, stop, close, history and zoom buttons, two timers and a horizontal scroll bar. The
' state fields follow that layout: one Series and one integer index per channel and for ambient
' temperature, arrays that can hold the channel controls, and fields for mouse positions, a data
' range, series extents and hover tracking.
#Region "Imports"
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Threading
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is false when the call comes from a finalizer, so the component
        ' container is released only on an explicit Dispose, and the null check covers a form
        ' whose container was never assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own controls and window handle are
        ' released whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in this class bind with Handles clauses, and assigning a new object
    ''' to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents tmrTrendDM310 As System.Windows.Forms.Timer
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents cmdEscUser As System.Windows.Forms.Button
    Friend WithEvents tstTesteBind As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the only chart control declared, so every Series field below is meant for it.
    ''' </summary>
    Friend WithEvents VbChartWin1 As GraphicsServer.GSNet.Charting.VBChartWin
    Friend WithEvents cmdZoomOut As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Check box, text box and unit label with the same numeric suffix, from 1 to 16, form one
    ''' channel's row in this group.
    ''' </summary>
    Friend WithEvents gbSelectChannel As System.Windows.Forms.GroupBox
    Friend WithEvents lblUnit_12 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_16 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_15 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_14 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_13 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_11 As System.Windows.Forms.Label
    Friend WithEvents txtCanal_16 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_15 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_14 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_13 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_12 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_11 As System.Windows.Forms.TextBox
    Friend WithEvents chkCanal_16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanal_11 As System.Windows.Forms.CheckBox
    Friend WithEvents lblUnit_4 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_10 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_9 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_8 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_7 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_6 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_5 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_3 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_2 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_1 As System.Windows.Forms.Label
    Friend WithEvents txtCanal_10 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_9 As System.Windows.Forms.TextBox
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
    ''' The ambient-temperature channel has its own group with one check box, text box and label,
    ''' outside the sixteen-channel numbering.
    ''' </summary>
    Friend WithEvents gbTemAmb As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTempAmb As System.Windows.Forms.TextBox
    Friend WithEvents chkTempAmb As System.Windows.Forms.CheckBox


#Region "Variables Definition"
    ''' <summary>
    ''' Declared without bounds, this stays Nothing until a ReDim or assignment, and class-level Dim
    ''' makes it Private.
    ''' </summary>
    Dim sArray(,) As String
    ''' <summary>
    ''' Short holds at most 32767, so a larger value assigned here throws an overflow exception
    ''' under default checking.
    ''' </summary>
    Public fintStart As Short
    Public fintNumOfChan As Integer
    ''' <summary>
    ''' The private Before copy sits beside the public count, so outside code can set fintNumOfChan
    ''' while only the form sees the earlier value.
    ''' </summary>
    Private fintNumOfChanBefore As Integer

    ''' <summary>
    ''' The array is unsized until assigned, so reading its Length before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim sVecCanalSelected() As Integer

    Private fintVarreduraBefore As Integer
    Private fintQtdPontosBefore As Integer

    ''' <summary>
    ''' These public arrays are unsized at declaration and must be filled before code indexes into
    ''' them.
    ''' </summary>
    Public fArrayOfCheckBox() As Windows.Forms.CheckBox
    Public fArrayOfTextBox() As Windows.Forms.TextBox
    Public fArrayOfUnitLabel() As Windows.Forms.Label

    ''' <summary>
    ''' The channel readings are an array of the module's record type, while the ambient temperature
    ''' keeps a single value of that type.
    ''' </summary>
    Private fVecValorLeitura() As Mod_General.strPrmLeitura
    Private fVecValorRegTempAmb As Mod_General.strPrmLeitura

    Private fintVarredura As Integer
    Public fintQtdPontos As Integer
    Private fintTypeOfChart As Integer
    Private fintSequencia As Integer
    Private fintIndex As Integer
    Private fintIndexTotal As Integer
    Private fintNumberOfSequency As Integer

    ''' <summary>
    ''' Both flags start False when the form is constructed.
    ''' </summary>
    Private fblnFlagHistorico As Boolean
    Private fblnIsParar As Boolean

#End Region


#Region "Constants Declaration"
    Private fblnScrollProcessing As Boolean

    ''' <summary>
    ''' Each Series field is Nothing until created, and labels_H and the ambient-temperature series
    ''' are separate from the sixteen channel series.
    ''' </summary>
    Dim Channel_1_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_2_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_3_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_4_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_5_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_6_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_7_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_8_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_9_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_10_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_11_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_12_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_13_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_14_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_15_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_16_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Temp_Amb_H As GraphicsServer.GSNet.SeriesData.Series
    Dim dp As GraphicsServer.GSNet.SeriesData.OleDBDataProvider
    Dim labels_H As GraphicsServer.GSNet.SeriesData.Series

    ''' <summary>
    ''' These indexes start at 0, which is also a valid index, so 0 cannot by itself mean that no
    ''' index was set.
    ''' </summary>
    Dim Channel_1_Index_H As Integer
    Dim Channel_2_Index_H As Integer
    Dim Channel_3_Index_H As Integer
    Dim Channel_4_Index_H As Integer
    Dim Channel_5_Index_H As Integer
    Dim Channel_6_Index_H As Integer
    Dim Channel_7_Index_H As Integer
    Dim Channel_8_Index_H As Integer
    Dim Channel_9_Index_H As Integer
    Dim Channel_10_Index_H As Integer
    Dim Channel_11_Index_H As Integer
    Dim Channel_12_Index_H As Integer
    Dim Channel_13_Index_H As Integer
    Dim Channel_14_Index_H As Integer
    Dim Channel_15_Index_H As Integer
    Dim Channel_16_Index_H As Integer
    Dim TempAmb_Index_H As Integer

    ' Mouse position fields (screen space)
    Dim MouseStartPos As Point
    ''' <summary>
    ''' Point holds whole screen pixels, while the data-space fields below use PointF, which stores
    ''' single-precision values.
    ''' </summary>
    Dim CurrMousePos As Point

    ' These denote the starting and current data positions 
    '(Chart or Series Area space)
    Dim ZoomStartClick As Boolean
    ''' <summary>
    ''' DataRangeStart and DataRangeEnd bound a rectangle in data space, with CurrDataPos as the
    ''' moving corner between them.
    ''' </summary>
    Dim DataRangeStart As PointF
    Dim CurrDataPos As PointF
    Dim DataRangeEnd As PointF

    ''' <summary>
    ''' These extents start at 0, so min and max are equal until they are assigned.
    ''' </summary>
    Dim seriesMinX As Double
    Dim seriesMinY As Double
    Dim seriesMaxX As Double
    Dim seriesMaxY As Double

    ' stores the annotation used for hovering
    Dim hoverAnnotation As GraphicsServer.GSNet.Charting.Annotation

    ' Declare index variables
    Dim prevHoverSeries As Integer
    ''' <summary>
    ''' Each previous and current pair holds a series and a data-point index, so a comparison of the
    ''' two pairs shows whether the hovered point changed.
    ''' </summary>
    Dim prevHoverDataPoint As Integer
    Dim curHoverSeries As Integer
    Dim curHoverDataPoint As Integer

    ''' <summary>
    ''' Each element of this array is its own StringCollection and stays Nothing until created.
    ''' </summary>
    Dim toolTips() As Collections.Specialized.StringCollection
#End Region

End Class
