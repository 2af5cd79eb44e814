' Stands in for Nevron Chart for .NET's object model (namespaces Nevron.Chart, Nevron.Chart.View): charts, axes, series and styles that keep what the code hands them.
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Drawing
Imports Nevron.GraphicsCore

Namespace Nevron.Chart
    Public Enum AxisDockZone
        FrontLeft = 0
        FrontBottom = 3
        Left = 8
    End Enum

    Public Enum AxisOrientation
        Vertical = 1
    End Enum

    Public Enum AxisValueSnapMode
        MinorTicks = 3
    End Enum

    Public Enum ChartWallType
        Back = 0
        Floor = 1
        Left = 2
    End Enum

    Public Enum DataPointValue
        Value = 0
        XValue = 1
        X = XValue
        Label = 5
    End Enum

    <Flags> Public Enum DataSeriesMask
        Values = 1
        XValues = 2
        Labels = 32
    End Enum

    Public Enum LegendMarkShape
        Rectangle = 0
        Line = 9
    End Enum

    Public Enum LegendMode
        Manual = 2
    End Enum

    Public Enum MajorTickMode
        AutoMinDistance = 0
        AutoMaxCount = 1
        CustomStep = 2
    End Enum

    Public Enum PointShape
        Cylinder = 1
    End Enum

    Public Enum ScaleLabelAngleMode
        View = 0
    End Enum

    Public Enum SeriesType
        Line = 1
    End Enum

    Public Enum StandardAxis
        PrimaryY = 0
        PrimaryX = 1
        SecondaryY = 2
        Left = PrimaryY
        Bottom = PrimaryX
        Right = SecondaryY
    End Enum

    ' ---- charts ----
    Public Class NChartCollection
        Inherits Collection(Of NChart)
    End Class

    Public Class NChart
        Friend ReadOnly Owner As Control
        Public ReadOnly Property Axes As NAxisCollection
        Public ReadOnly Property Series As New NSeriesCollection
        Public Property BoundsMode As BoundsMode
        Public Property Location As NPointL
        Public Property Width As Integer
        Public Property Height As Integer

        Friend Sub New(ByVal owner As Control)
            Me.Owner = owner
            Axes = New NAxisCollection(Me)
        End Sub

        ''' <summary>The axis with this id (a StandardAxis value or a custom axis id); Nothing if there is none.</summary>
        Public Function Axis(ByVal axisId As Integer) As NAxis
            For Each a As NAxis In Axes
                If a.AxisId = axisId Then Return a
            Next
            Return Nothing
        End Function

        Public Sub Refresh()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class NCartesianChart
        Inherits NChart
        Public ReadOnly Property RangeSelections As New NRangeSelectionCollection

        Friend Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class NDataBindingManager
    End Class

    Public Class NSettings
        Public Property RenderDevice As RenderDevice
    End Class

    Public Class NDocument
        Friend ReadOnly Control As WinForm.NChartControl

        Friend Sub New(ByVal control As WinForm.NChartControl)
            Me.Control = control
        End Sub
    End Class

    ' ---- axes ----
    Public Class NAxisCollection
        Inherits Collection(Of NAxis)
        Private ReadOnly m_Chart As NChart
        Private m_NextId As Integer = 5

        Friend Sub New(ByVal chart As NChart)
            m_Chart = chart
            For id As Integer = 0 To 3   ' PrimaryY, PrimaryX, SecondaryY, SecondaryX
                Add(New NAxis(chart, id, id Mod 2 = 0))
            Next
        End Sub

        Public Function AddCustomAxis(ByVal orientation As AxisOrientation, ByVal dockZone As AxisDockZone) As NAxis
            Dim a As New NAxis(m_Chart, m_NextId, orientation = AxisOrientation.Vertical)
            a.Anchor = New NDockAxisAnchor(dockZone, True)
            m_NextId += 1
            Add(a)
            Return a
        End Function

        Public Sub RemoveCustomAxis(ByVal axisId As Integer)
            Dim a As NAxis = m_Chart.Axis(axisId)
            If a IsNot Nothing AndAlso axisId >= 5 Then Remove(a)
        End Sub
    End Class

    Public Class NAxis
        Private ReadOnly m_Chart As NChart
        Private ReadOnly m_Vertical As Boolean
        Public ReadOnly Property AxisId As Integer
        Public ReadOnly Property Cursors As New NAxisCursorCollection
        Public ReadOnly Property ScrollBar As NAxisScrollBar
        Public Property Anchor As NAxisAnchor
        Public Property PagingView As NAxisPagingView = New NAxisPagingView
        Public Property ScaleConfigurator As NScaleConfigurator = New NLinearScaleConfigurator
        Public Property View As NAxisView
        Public Property Visible As Boolean = True

        Friend Sub New(ByVal chart As NChart, ByVal id As Integer, ByVal vertical As Boolean)
            m_Chart = chart : AxisId = id : m_Vertical = vertical
            ScrollBar = New NAxisScrollBar(Me)
        End Sub

        Public ReadOnly Property Id As Integer
            Get
                Return AxisId
            End Get
        End Property

        ''' <summary>Range of the data the series shown on this axis hold (Y values on a vertical axis, X values or indexes on a horizontal one).</summary>
        Public ReadOnly Property SeriesRange As NRange1DD
            Get
                Dim lo As Double = Double.MaxValue, hi As Double = Double.MinValue
                For Each b As NSeriesBase In m_Chart.Series
                    Dim s As NSeries = TryCast(b, NSeries)
                    If s Is Nothing OrElse Not s.DisplaysOn(AxisId) Then Continue For
                    Dim xy As NXYScatterSeries = TryCast(s, NXYScatterSeries)
                    For i As Integer = 0 To s.Values.Count - 1
                        Dim v As Object
                        If m_Vertical Then
                            v = s.Values(i)
                        ElseIf xy IsNot Nothing AndAlso xy.UseXValues Then
                            v = If(i < xy.XValues.Count, xy.XValues(i), Nothing)
                        Else
                            v = CDbl(i)
                        End If
                        If TypeOf v Is Double Then lo = Math.Min(lo, CDbl(v)) : hi = Math.Max(hi, CDbl(v))
                    Next
                Next
                If lo > hi Then Return New NRange1DD(0, 0)
                Return New NRange1DD(lo, hi)
            End Get
        End Property

        ''' <summary>The range a range view fixes, else the series range.</summary>
        Public ReadOnly Property ViewRange As NRange1DD
            Get
                Dim rv As NRangeAxisView = TryCast(View, NRangeAxisView)
                If rv IsNot Nothing Then Return rv.Range
                Return SeriesRange
            End Get
        End Property
    End Class

    Public Class NAxisAnchor
    End Class

    Public Class NDockAxisAnchor
        Inherits NAxisAnchor
        Public ReadOnly DockZone As AxisDockZone
        Public ReadOnly BeforeAxes As Boolean

        Public Sub New(ByVal dockZone As AxisDockZone, ByVal beforeAxes As Boolean)
            Me.DockZone = dockZone : Me.BeforeAxes = beforeAxes
        End Sub
    End Class

    Public Class NAxisView
    End Class

    Public Class NRangeAxisView
        Inherits NAxisView
        Friend ReadOnly Range As NRange1DD
        Friend ReadOnly BeginInflated, EndInflated As Boolean

        Public Sub New(ByVal range As NRange1DD, ByVal beginInflated As Boolean, ByVal endInflated As Boolean)
            Me.Range = range : Me.BeginInflated = beginInflated : Me.EndInflated = endInflated
        End Sub
    End Class

    Public Class NAxisPagingView
        Public Property Enabled As Boolean
    End Class

    Public Class NDateTimeAxisPagingView
        Inherits NAxisPagingView
        Public Property Begin As Date
        Public Property Length As NDateTimeSpan
        Public Property SmallChange As NDateTimeSpan
        Public Property AutoSmallChange As Boolean = True

        Public Sub New(ByVal [begin] As Date, ByVal length As NDateTimeSpan)
            Me.Begin = [begin] : Me.Length = length
        End Sub
    End Class

    Public Class NAxisScrollBar
        Private ReadOnly m_Axis As NAxis
        Private m_Value As Double
        Public ReadOnly Property ResetButton As New NAxisScrollBarButton
        Public Property Visible As Boolean = True
        Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event Reset(ByVal sender As Object, ByVal e As EventArgs)

        Friend Sub New(ByVal axis As NAxis)
            m_Axis = axis
        End Sub

        ''' <summary>Scroll position: the begin of a date-time paging view (as an OLE date), else the position last set.</summary>
        Public Property Value As Double
            Get
                Dim pv As NDateTimeAxisPagingView = TryCast(m_Axis.PagingView, NDateTimeAxisPagingView)
                If pv IsNot Nothing Then Return pv.Begin.ToOADate()
                Return m_Value
            End Get
            Set(ByVal v As Double)
                m_Value = v
                Dim pv As NDateTimeAxisPagingView = TryCast(m_Axis.PagingView, NDateTimeAxisPagingView)
                If pv IsNot Nothing Then pv.Begin = Date.FromOADate(v)
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class NAxisScrollBarButton
        Public Property Visible As Boolean = True
    End Class

    Public Class NValueAxisMarker
        Private m_Value As Double
        Public Event ValueChanged As EventHandler

        Public Property Value As Double
            Get
                Return m_Value
            End Get
            Set(ByVal v As Double)
                m_Value = v
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class NAxisCursor
        Inherits NValueAxisMarker
        Public Property AxisValueSnapMode As AxisValueSnapMode
        Public Property BeginEndAxis As Integer
        Public Property SynchronizeOnMouseAction As MouseAction
    End Class

    Public Class NAxisCursorCollection
        Inherits Collection(Of NAxisCursor)
    End Class

    Public Class NRangeSelection
        Public Property HorizontalAxisId As Integer
        Public Property VerticalAxisId As Integer
        Public Property HorizontalAxisValueSnapMode As AxisValueSnapMode
        Public Property VerticalAxisValueSnapMode As AxisValueSnapMode
    End Class

    Public Class NRangeSelectionCollection
        Inherits Collection(Of NRangeSelection)
    End Class

    ' ---- scales ----
    Public Class NScaleConfigurator
    End Class

    Public Class NStandardScaleConfigurator
        Inherits NScaleConfigurator
        Public ReadOnly Property InnerMajorTickStyle As New NScaleTickStyle
        Public ReadOnly Property OuterMajorTickStyle As New NScaleTickStyle
        Public ReadOnly Property LabelStyle As New NValueScaleLabelStyle
        Public ReadOnly Property MajorGridStyle As New NScaleGridStyle
        Public ReadOnly Property MinorGridStyle As New NScaleGridStyle
        Public ReadOnly Property RulerStyle As New NScaleRulerStyle
        Public ReadOnly Property Title As New NScaleTitleStyle
        Public Property LabelValueFormatter As Nevron.Dom.NValueFormatter
    End Class

    Public Class NLinearScaleConfigurator
        Inherits NStandardScaleConfigurator
        Public Property MajorTickMode As MajorTickMode
    End Class

    Public Class NDateTimeScaleConfigurator
        Inherits NStandardScaleConfigurator
        Public Property AutoDateTimeUnits As NDateTimeUnit()
        Public Property EnableUnitSensitiveFormatting As Boolean = True
        Public Property RoundToTickMax As Boolean
        Public Property RoundToTickMin As Boolean
    End Class

    Public Class NScaleTickStyle
        Public ReadOnly Property LineStyle As New NStrokeStyle
    End Class

    Public Class NScaleGridStyle
        Public Property ShowAtWalls As ChartWallType()
    End Class

    Public Class NScaleRulerStyle
        Public ReadOnly Property BorderStyle As New NStrokeStyle
        Public Property FillStyle As NFillStyle
    End Class

    Public Class NScaleLabelAngle
        Public ReadOnly Mode As ScaleLabelAngleMode
        Public ReadOnly Angle As Single

        Public Sub New(ByVal mode As ScaleLabelAngleMode, ByVal angle As Single)
            Me.Mode = mode : Me.Angle = angle
        End Sub
    End Class

    Public Class NValueScaleLabelStyle
        Public Property Angle As NScaleLabelAngle
        Public ReadOnly Property TextStyle As New NTextStyle
    End Class

    Public Class NScaleTitleStyle
        Public Property Angle As NScaleLabelAngle
        Public Property Text As String = ""
    End Class

    ' ---- labels and legends ----
    Public Class NLabel
        Public ReadOnly Text As String
        Public ReadOnly Property TextStyle As New NTextStyle
        Public Property ContentAlignment As ContentAlignment
        Public Property Location As NPointL

        Friend Sub New(ByVal text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class NLabelCollection
        Inherits Collection(Of NLabel)

        Public Function AddHeader(ByVal text As String) As NLabel
            Dim l As New NLabel(text)
            Add(l)
            Return l
        End Function
    End Class

    Public Class NLegend
        Private ReadOnly m_Owner As Control
        Public ReadOnly Property Data As New NLegendData
        Public Property Mode As LegendMode
        Public Property ScaleLegendGridLines As Boolean
        Public Property UseAutomaticSize As Boolean = True
        Public Property Visible As Boolean = True

        Friend Sub New(ByVal owner As Control)
            m_Owner = owner
        End Sub

        Public Sub Refresh()
            If m_Owner IsNot Nothing Then m_Owner.Invalidate()
        End Sub
    End Class

    Public Class NLegendCollection
        Inherits Collection(Of NLegend)
    End Class

    Public Class NLegendData
        Public ReadOnly Property Items As New NLegendItemCellDataCollection
    End Class

    Public Class NLegendItemCellData
        Public ReadOnly Property MarkLineStyle As New NStrokeStyle
        Public ReadOnly Property TextStyle As New NTextStyle
        Public Property MarkShape As LegendMarkShape
        Public Property Text As String = ""
    End Class

    Public Class NLegendItemCellDataCollection
        Inherits Collection(Of NLegendItemCellData)
    End Class

    ' ---- series and data ----
    Public Class NDataPoint
        Private ReadOnly m_Values As New Dictionary(Of DataPointValue, Object)
        Public Property IndexInSeries As Integer = -1

        ''' <summary>The value stored for this field, Nothing if none was set.</summary>
        Default Public Property Item(ByVal field As DataPointValue) As Object
            Get
                Dim v As Object = Nothing
                m_Values.TryGetValue(field, v)
                Return v
            End Get
            Set(ByVal v As Object)
                m_Values(field) = v
            End Set
        End Property
    End Class

    ''' <summary>Values of one field of a series; DBNull marks an empty point.</summary>
    Public Class NDataSeries
        Inherits Collection(Of Object)

        Protected Overridable Function Convert(ByVal value As Object) As Object
            Return value
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Object)
            MyBase.InsertItem(index, Convert(item))
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Object)
            MyBase.SetItem(index, Convert(item))
        End Sub

        ''' <summary>Replaces the content with the column's values, row by row.</summary>
        Public Sub FillFromDataTable(ByVal table As DataTable, ByVal column As String)
            Clear()
            For Each row As DataRow In table.Rows
                Add(row(column))
            Next
        End Sub
    End Class

    Public Class NDataSeriesDouble
        Inherits NDataSeries

        ' Dates are stored as OLE Automation dates, as the chart's date-time scales read them.
        Protected Overrides Function Convert(ByVal value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If TypeOf value Is Date Then Return CDate(value).ToOADate()
            Return CDbl(value)
        End Function

        Public Function FindMaxValue() As Integer
            Return FindExtreme(1)
        End Function

        Public Function FindMinValue() As Integer
            Return FindExtreme(-1)
        End Function

        ' Index of the first greatest (sign 1) or smallest (sign -1) value; -1 when there is none.
        Private Function FindExtreme(ByVal sign As Integer) As Integer
            Dim best As Integer = -1
            For i As Integer = 0 To Count - 1
                If TypeOf Items(i) Is Double AndAlso (best < 0 OrElse sign * CDbl(Items(i)) > sign * CDbl(Items(best))) Then best = i
            Next
            Return best
        End Function
    End Class

    Public Class NDataSeriesString
        Inherits NDataSeries
        Public Property ValueFormatter As Nevron.Dom.NValueFormatter
    End Class

    Public Class NDataSeriesCollection
        Inherits Collection(Of NDataSeries)
        Friend ReadOnly Masks As New List(Of DataSeriesMask)

        Public Overloads Sub Add(ByVal series As NDataSeries, ByVal mask As DataSeriesMask)
            Add(series)
            Masks.Add(mask)
        End Sub
    End Class

    Public Class NDataLabelStyle
        Public ReadOnly Property ArrowStrokeStyle As New NStrokeStyle
        Public ReadOnly Property TextStyle As New NTextStyle
        Public Property ArrowLength As NLength
        Public Property Format As String = "<value>"
        Public Property Visible As Boolean = True
    End Class

    Public Class NMarkerStyle
        Public ReadOnly Property BorderStyle As New NStrokeStyle
        Public Property FillStyle As NFillStyle
        Public Property Width As NLength
        Public Property Height As NLength
        Public Property PointShape As PointShape
        Public Property Visible As Boolean
    End Class

    Public Class NSeriesBase
        Public Property Name As String = ""
        Public Property Visible As Boolean = True
    End Class

    Public Class NSeries
        Inherits NSeriesBase
        Private ReadOnly m_Axes As New List(Of Integer) From {StandardAxis.PrimaryY, StandardAxis.PrimaryX}
        Public ReadOnly Property Values As New NDataSeriesDouble
        Public ReadOnly Property Labels As New NDataSeriesString
        Public ReadOnly Property BorderStyle As New NStrokeStyle
        Public ReadOnly Property DataLabelStyle As New NDataLabelStyle
        Public ReadOnly Property MarkerStyle As New NMarkerStyle
        Public Property FillStyle As NFillStyle
        Public Property InflateMargins As Boolean

        Public Sub DisplayOnAxis(ByVal axisId As Integer, ByVal display As Boolean)
            m_Axes.Remove(axisId)
            If display Then m_Axes.Add(axisId)
        End Sub

        Friend Function DisplaysOn(ByVal axisId As Integer) As Boolean
            Return m_Axes.Contains(axisId)
        End Function

        Public Function GetDataPointCount() As Integer
            Return Values.Count
        End Function

        ''' <summary>Appends the point's fields; a field not set gets the default (0 value, empty label).</summary>
        Public Overridable Sub AddDataPoint(ByVal point As NDataPoint)
            Values.Add(If(point(DataPointValue.Value), 0.0))
            Labels.Add(If(point(DataPointValue.Label), ""))
            point.IndexInSeries = Values.Count - 1
        End Sub
    End Class

    Public Class NXYScatterSeries
        Inherits NSeries
        Public ReadOnly Property XValues As New NDataSeriesDouble
        Public Property UseXValues As Boolean

        Public Overrides Sub AddDataPoint(ByVal point As NDataPoint)
            XValues.Add(If(point(DataPointValue.XValue), 0.0))
            MyBase.AddDataPoint(point)
        End Sub
    End Class

    Public Class NXYZScatterSeries
        Inherits NXYScatterSeries
    End Class

    Public Class NLineSeries
        Inherits NXYZScatterSeries
    End Class

    Public Class NPointSeries
        Inherits NXYZScatterSeries
    End Class

    Public Class NSeriesCollection
        Inherits Collection(Of NSeriesBase)

        Public Overloads Function Add(ByVal type As SeriesType) As NSeriesBase
            Dim s As New NLineSeries
            Add(s)
            Return s
        End Function
    End Class
End Namespace

Namespace Nevron.Chart.View
    ''' <summary>Prints the chart control of a document into a rectangle of a page.</summary>
    Public Class NChartPrintView
        Implements IDisposable
        Private ReadOnly m_Document As NDocument
        Private m_Graphics As Graphics

        Public Sub New(ByVal document As NDocument, ByVal graphics As Graphics)
            m_Document = document : m_Graphics = graphics
        End Sub

        Public Sub Print(ByVal bounds As NRectangleF)
            m_Document.Control.Render(m_Graphics, New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Graphics = Nothing
        End Sub
    End Class
End Namespace
