' Stands in for Graphics Server .NET charting (GraphicsServer.GSNet.Charting): a blank chart control that keeps what the code sets.
Option Strict Off
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing.Drawing2D
Imports GraphicsServer.GSNet.SeriesData

Namespace GraphicsServer.GSNet.Charting

    Public Enum AxisMode
        None
        [Default]
        Normal
        Full
        Dynamic
        Linear
        ByValues
        AxisModePeriodic
    End Enum
    Public Enum AxisPositionType
        Normal
        Near
        Far
        Zero
        AxisMinimum
        AxisMaximum
        BottomAxes
        CustomValue
    End Enum
    Public Enum AxisScaleType
        Linear
        LinearReverse
        CoordinateLinear
        Auto
        AxisScaleLog
        Time
        User
        AxisScaleUser = User
    End Enum
    Public Enum BackgroundType
        None
        Solid
        SolidBackground = Solid
        SolidColor = Solid
        Color = Solid
        Gradient
        GradientBackground = Gradient
        GradientStart = Gradient
        Horizontal
        RoundedEdge
    End Enum
    Public Enum BorderType
        None
        NoBorder = None
        NoneBorder = None
        Solid
        Simple = Solid
        SimpleLine = Solid
        Beveled
    End Enum
    Public Enum ButtonState
        Up
        Down
    End Enum
    Public Enum ChartType
        Line
        Line2D
        Line3D
        BarStacked2D
        BarStacked2DHorizontal
        BarStacked3D
        BarStacked3DHorizontal
        BarStackedFloating2D
        BarStackedFloating2DHorizontal
        BarStackedFloating3D
        BarStackedFloating3DHorizontal
        BarStackedPercent2D
        BarStackedPercent2DHorizontal
        BarStackedPercent3D
        BarStackedPercent3DHorizontal
        BarZCluster3D
        BarZCluster3DHorizontal
        Bubble2D
        CandleStick2D
        Funnel
        Gantt2D
        HighLow2D
        Pie2D
        Pie3D
        Polar2D
        Radar2D
        Range2D
        Scatter2D
        Scatter3D
        Surface3D
        Volume2D
        Basic2DBubble
        Basic2DCandle
        Basic2DFunnel
        Basic2DHiLo
        Basic2DLine
        Basic2DPercentageStackedBar
        Basic2DPercentageStackedBarLandscape
        Basic2DPie
        Basic2DPolarScatter
        Basic2DRadarScatter
        Basic2DRangeBar
        Basic2DScatter
        Basic2DStackedBar
        Basic2DStackedBarFloating
        Basic2DStackedBarFloatingLandscape
        Basic2DStackedBarLandscape
        Basic2DVolume
        Basic3DClusteredBar
        Basic3DClusteredBarFlat
        Basic3DLine
        Basic3DPercentageStackedBar
        Basic3DPercentageStackedBarFlat
        Basic3DPie
        Basic3DScatter
        Basic3DStackedBar
        Basic3DStackedBarFlat
        Basic3DStackedBarFloating
        Basic3DStackedBarFloatingFlat
        Basic3DSurface
    End Enum
    Public Enum ContextMenuItem
        None
    End Enum
    Public Enum GradientType
        Horizontal
        Vertical
        ForwardDiagonal
        BackwardDiagonal
        Center
        CForward
        Circular
        DiagonalCenterOut
        Diamond
        Ellipse
        Flower
        FromLeft
        LTE
        Radial
        RectangleCenter
        SolidInAndOut
        Sphere
        VerticalCenter
    End Enum
    <Flags> Public Enum GSAnchorStyles
        None = 0
        Top = 1
        Bottom = 2
        Left = 4
        Right = 8
    End Enum
    Public Enum LegendBoxMode
        Autoscale
        ManualSize
        ScaledForText
    End Enum
    Public Enum LimitLineMode
        Both
        LimitLineModeBoth = Both
    End Enum
    Public Enum MarkerType
        Solid
        Rectangle
        Symbol
    End Enum
    Public Enum PaletteType
        Palette11
        PaletteF4
    End Enum
    Public Enum RelativeLocation
        BottomCenter
        My_BottomCenter = BottomCenter
        My_BottomLeft
        My_TopCenter
        My_TopLeft
        My_TopRight
    End Enum
    Public Enum SymbolShape
        Square
        Triangle
        Star
        Star4
        Club
        Cross4
        Plus4
        VerticalEllipse
        VerticalRectangle
    End Enum
    Public Enum TickDrawStyle
        Inside
    End Enum

    ''' <summary>A list of chart or widget parts, read back by index.</summary>
    Public Class GSList(Of T)
        Inherits ArrayList
        Default Public Shadows Property Item(ByVal index As Integer) As T
            Get
                Return CType(MyBase.Item(index), T)
            End Get
            Set(ByVal value As T)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    Public Class Anon_Background
        Public Property BackgroundType As BackgroundType
        Public Property Color As Color
        Public Property GradientStartColor As Color
        Public Property GradientEndColor As Color
        Public Property GradientStyle As GradientType
        Public Property PatternBackgroundColor As Color
        Public Property PatternForegroundColor As Color
        Public Property PatternStyle As HatchStyle
        Public Property Transparency As Integer
    End Class

    Public Class Anon_Border
        Public Property BorderType As BorderType
        Public Property SimpleColor As Color
        Public Property SimpleTransparency As Integer
        Public Property SimpleWidth As Integer
        Public ReadOnly Property SpecialEffectList As New GSList(Of RectangularDiagonalLighting)
    End Class

    Public Class RectangularDiagonalLighting
        Public Property Color As Color
        Public Property EdgeColor As Color
        Public Property Name As String
    End Class

    Public Class Anon_LineProperties
        Public Property Color As Color
        Public Property DashStyle As DashStyle
        Public Property Thickness As Single = 1
        Public Property Transparency As Integer
    End Class

    Public Class Anon_TextFormat
        Public Property Color As Color
        Public Property Font As Font = Control.DefaultFont
        Public Property HorizontalAlignment As StringAlignment
        Public Property VerticalAlignment As StringAlignment
        Public Property TextRenderingMode As System.Drawing.Text.TextRenderingHint
    End Class

    Public Class TextPainter
        Public Property Color As Color
        Public Property Font As Font = Control.DefaultFont
        Public Property RotateAngle As Single
    End Class

    Public Class Anon_Wall
        Public ReadOnly Property ExteriorBackground As New Anon_Background
        Public ReadOnly Property InteriorBackground As New Anon_Background
        Public Property IsVisible As Boolean = True
    End Class

    Public Class Anon_Cage
        Public ReadOnly Property Outline As New Anon_LineProperties
        Public ReadOnly Property WallBack As New Anon_Wall
        Public ReadOnly Property WallBottom As New Anon_Wall
        Public ReadOnly Property WallFront As New Anon_Wall
        Public ReadOnly Property WallLeft As New Anon_Wall
        Public ReadOnly Property WallRight As New Anon_Wall
        Public ReadOnly Property WallTop As New Anon_Wall
        Public Property WallThickness As Integer
    End Class

    Public Class Annotation
        Public ReadOnly Property Background As New Anon_Background
        Public ReadOnly Property Border As New Anon_Border
        Public ReadOnly Property TextFormat As New Anon_TextFormat
        Public Property Location As Point
        Public Property Size As Size
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class Anon_AnnotationList
        Inherits GSList(Of Annotation)
        Public Sub RemoveAnnotation(ByVal index As Integer)
            RemoveAt(index)
        End Sub
    End Class

    Public Class Anon_ChartTitle
        Public Property Anchor As GSAnchorStyles
        Public Property AutoSizeText As Boolean
        Public ReadOnly Property Background As New Anon_Background
        Public ReadOnly Property TextFormat As New Anon_TextFormat
        Public Property Location As Point
        Public Property Size As Size
        Public Property Text As String
    End Class

    Public Class Anon_Legend
        Public Property Anchor As GSAnchorStyles
        Public Property AutoTextColor As Boolean
        Public ReadOnly Property Background As New Anon_Background
        Public ReadOnly Property Border As New Anon_Border
        Public ReadOnly Property TextFormat As New Anon_TextFormat
        Public Property BoxMode As LegendBoxMode
        Public Property BoxSize As Size
        Public Property Location As Point
        Public Property Size As Size
        Public Property TooltipText As String
    End Class

    Public Class Anon_Chart_ChartEventsToEnable
        Public Property EnableChartMouseClickEvent As Boolean
        Public Property EnableChartMouseMoveEvent As Boolean
        Public Property EnableMarkerMouseHoverEvent As Boolean
    End Class

    Public Class Anon_Chart_OleDBConnect
        Public Property ConnectString As String
        Public Property SelectString As String
        Public ReadOnly Property OleDBDataProvider As New OleDBDataProvider
    End Class

    Public Class Anon_Chart_RunTimeProperties
        Public Property ContextMenuItems As ContextMenuItem
    End Class

    Public Class Anon_Chart_SeriesDefaults
        Public Property LinesOn As Boolean
        Public ReadOnly Property MarkerColorList As New GSList(Of Color)
        Public Property MarkerLineThickness As Single
        Public Property MarkerOutlineEnabled As Boolean
        Public Property PaletteType As PaletteType
        Public Property SymbolsOn As Boolean
    End Class

    Public Class Anon_Symbol
        Public ReadOnly Property Background As New Anon_Background
        Public Property PatternColor As Color
        Public Property Shape As SymbolShape
    End Class

    ''' <summary>How one series is drawn; holds the series itself.</summary>
    Public Class SeriesDrawing
        Private ReadOnly mSeries As Series
        Public Sub New()
            Me.New(New Series)
        End Sub
        Friend Sub New(ByVal s As Series)
            mSeries = s
        End Sub
        Public Function GetSeries() As Series
            Return mSeries
        End Function
        Public Property SeriesName As String
            Get
                Return mSeries.SeriesName
            End Get
            Set(ByVal value As String)
                mSeries.SeriesName = value
            End Set
        End Property
        Public Property LinesOn As Boolean = True
        Public ReadOnly Property MarkerFill As New Anon_Background
        Public ReadOnly Property MarkerLabelProperties As New TextPainter
        Public Property MarkerLabelsOn As Boolean
        Public ReadOnly Property MarkerLine As New Anon_LineProperties
        Public Property MarkerOutlineEnabled As Boolean
        Public Property MarkerType As MarkerType
        Public Property PieLabelLineLength As Integer
        Public ReadOnly Property Symbol As New Anon_Symbol
        Public Property SymbolsOn As Boolean
    End Class

    Public Class Anon_SeriesDrawingList
        Inherits GSList(Of SeriesDrawing)
        Public Function GetSeriesDrawing(ByVal index As Integer) As SeriesDrawing
            Return Item(index)
        End Function
    End Class

    Public Class AxisBase
        Friend Owner As Chart
        Public Property AxisMode As AxisMode
        Public Property Color As Color
        Public Property GridLineStartRadius As Double
        Public Property GridLineEndRadius As Double
        Public ReadOnly Property GridLineProperties As New Anon_LineProperties
        Public Property GridLinesOn As Boolean = True
        Public Property LabelFormatMask As String
        Public ReadOnly Property LabelProperties As New TextPainter
        Public Property LineWidth As Integer = 1
    End Class

    Public Class Axis2DLinear
        Inherits AxisBase
        Public Property AxisPosition As AxisPositionType
    End Class

    ''' <summary>
    ''' The active range is the user range after MinAxisValueUser/MaxAxisValueUser are set, and
    ''' the range of the chart's data after AxisScale is set (or before either is).
    ''' </summary>
    Public Class AxisLinear
        Inherits Axis2DLinear
        Private mScale As AxisScaleType, mMin, mMax As Double, mUser As Boolean
        Public Property MajorTickCount As Integer = 5
        Public Property MajorTickInterval As Double
        Public Property AxisScale As AxisScaleType
            Get
                Return mScale
            End Get
            Set(ByVal value As AxisScaleType)
                mScale = value : mUser = False
            End Set
        End Property
        Public Property MinAxisValueUser As Double
            Get
                Return mMin
            End Get
            Set(ByVal value As Double)
                mMin = value : mUser = True
            End Set
        End Property
        Public Property MaxAxisValueUser As Double
            Get
                Return mMax
            End Get
            Set(ByVal value As Double)
                mMax = value : mUser = True
            End Set
        End Property
        Public Function GetActiveMinValue() As Double
            Dim mn, mx As Double
            ActiveRange(mn, mx)
            Return mn
        End Function
        Public Function GetActiveMaxValue() As Double
            Dim mn, mx As Double
            ActiveRange(mn, mx)
            Return mx
        End Function
        Private Sub ActiveRange(ByRef mn As Double, ByRef mx As Double)
            If mUser OrElse Owner Is Nothing Then
                mn = mMin : mx = mMax
            Else
                Owner.DataRange(TypeOf Me Is AxisX OrElse TypeOf Me Is AxisXPrime, mn, mx)
            End If
        End Sub
    End Class

    Public Class AxisX
        Inherits AxisLinear
        Public Property LabelSeries As Series
    End Class
    Public Class AxisXPrime
        Inherits AxisLinear
    End Class
    Public Class AxisY
        Inherits AxisLinear
    End Class
    Public Class AxisYPrime
        Inherits AxisLinear
    End Class

    Public Class Anon_Grid_LimitLines
        Public Property LimitLineMode As LimitLineMode
    End Class

    Public Class Anon_Grid_SurfaceChart
        Public ReadOnly Property SideWallsFill As New Anon_Background
    End Class

    ''' <summary>The plot area of a chart and its axes.</summary>
    Public Class Grid
        Private ReadOnly mChart As Chart
        Private mX As AxisX, mXP As AxisXPrime, mY As AxisY, mYP As AxisYPrime
        Friend Sub New(ByVal c As Chart)
            mChart = c : AxisX = New AxisX : AxisXPrime = New AxisXPrime : AxisY = New AxisY : AxisYPrime = New AxisYPrime
        End Sub
        Public Property AxisX As AxisX
            Get
                Return mX
            End Get
            Set(ByVal value As AxisX)
                mX = value : value.Owner = mChart
            End Set
        End Property
        Public Property AxisXPrime As AxisXPrime
            Get
                Return mXP
            End Get
            Set(ByVal value As AxisXPrime)
                mXP = value : value.Owner = mChart
            End Set
        End Property
        Public Property AxisY As AxisY
            Get
                Return mY
            End Get
            Set(ByVal value As AxisY)
                mY = value : value.Owner = mChart
            End Set
        End Property
        Public Property AxisYPrime As AxisYPrime
            Get
                Return mYP
            End Get
            Set(ByVal value As AxisYPrime)
                mYP = value : value.Owner = mChart
            End Set
        End Property
        Public ReadOnly Property Axis3DX As New AxisLinear
        Public ReadOnly Property Axis3DY As New AxisLinear
        Public ReadOnly Property Axis3DZ As New AxisLinear
        Public ReadOnly Property AxisAngular As New AxisLinear
        Public ReadOnly Property AxisFunnel As New AxisLinear
        Public ReadOnly Property AxisPie As New AxisLinear
        Public ReadOnly Property AxisRadar As New AxisLinear
        Public ReadOnly Property AxisRadial As New AxisLinear
        Public Property Anchor As GSAnchorStyles
        Public ReadOnly Property AxisBackground As New Anon_Background
        Public Property AxisBackgroundEnabled As Boolean
        Public ReadOnly Property Background As New Anon_Background
        Public ReadOnly Property Cage As New Anon_Cage
        Public ReadOnly Property LimitLines As New Anon_Grid_LimitLines
        Public ReadOnly Property SurfaceChart As New Anon_Grid_SurfaceChart
        Public Property Location As Point
        Public Property Size As Size
        Public Property MarginAxisBottom As Integer
        Public Property MarginAxisLeft As Integer
    End Class

    ''' <summary>The chart a VBChartWin shows: its series, axes and decorations.</summary>
    Public Class Chart
        Friend Host As Control
        Public Sub New()
            Grid = New Grid(Me)
        End Sub
        Public ReadOnly Property Grid As Grid
        Public ReadOnly Property AnnotationList As New Anon_AnnotationList
        Public ReadOnly Property Background As New Anon_Background
        Public ReadOnly Property ChartEventsToEnable As New Anon_Chart_ChartEventsToEnable
        Public ReadOnly Property ChartTitle As New Anon_ChartTitle
        Public Property ChartType As ChartType
        Public ReadOnly Property Legend As New Anon_Legend
        Public ReadOnly Property OleDBConnect As New Anon_Chart_OleDBConnect
        Public ReadOnly Property RunTimeProperties As New Anon_Chart_RunTimeProperties
        Public ReadOnly Property SeriesDefaults As New Anon_Chart_SeriesDefaults
        Public ReadOnly Property SeriesDrawingList As New Anon_SeriesDrawingList
        Public Property Size As Size

        ''' <summary>Adds the series and returns the index of its drawing.</summary>
        Public Function AddSeries(ByVal s As Series) As Integer
            Return SeriesDrawingList.Add(New SeriesDrawing(s))
        End Function
        Public Function GetSeriesDrawing(ByVal index As Integer) As SeriesDrawing
            Return SeriesDrawingList(index)
        End Function
        Public Sub RemoveAllSeries()
            SeriesDrawingList.Clear()
        End Sub
        ''' <summary>One series per named column, its Y values taken from the table's rows.</summary>
        Public Sub AutoBindData(ByVal ds As DataSet, ByVal table As String, ByVal columns() As String)
            Dim t As DataTable = ds.Tables(table)
            For Each col As String In columns
                Dim s As New Series
                s.SeriesName = col
                For i As Integer = 0 To t.Rows.Count - 1
                    s.SetValue(SeriesComponent.Y, i, t.Rows(i)(col))
                Next
                AddSeries(s)
            Next
        End Sub
        Public Sub RecalcLayout()
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub
        Public Sub ReconcileDataAndRecalcForCodeGen()
            RecalcLayout()
        End Sub

        ''' <summary>Smallest and largest X (or Y) value over all series; 0 and 0 when there is none.</summary>
        Friend Sub DataRange(ByVal isX As Boolean, ByRef mn As Double, ByRef mx As Double)
            Dim found As Boolean, a, b As Double
            mn = 0 : mx = 0
            For Each sd As SeriesDrawing In SeriesDrawingList
                If sd.GetSeries().Range(If(isX, SeriesComponent.X, SeriesComponent.Y), 0, Integer.MaxValue, a, b) Then
                    If Not found OrElse a < mn Then mn = a
                    If Not found OrElse b > mx Then mx = b
                    found = True
                End If
            Next
        End Sub

        ''' <summary>Where a mouse point falls: on the grid or not, and the axis values there.</summary>
        Friend Function MouseArgs(ByVal p As Point, ByVal b As ButtonState) As ChartMouseEventArgs
            Dim r As New Rectangle(Grid.Location, Grid.Size)
            Dim e As New ChartMouseEventArgs(p, b, If(r.Contains(p), GetType(Grid), GetType(Chart)))
            If r.Width > 0 AndAlso r.Height > 0 Then
                Dim x0 As Double = Grid.AxisX.GetActiveMinValue, x1 As Double = Grid.AxisX.GetActiveMaxValue
                Dim y0 As Double = Grid.AxisY.GetActiveMinValue, y1 As Double = Grid.AxisY.GetActiveMaxValue
                e.AxisValues.XValue = x0 + (p.X - r.Left) / r.Width * (x1 - x0)
                e.AxisValues.YValue = y1 - (p.Y - r.Top) / r.Height * (y1 - y0)
            End If
            Return e
        End Function
    End Class

    Public Class Anon_ChartMouseEventArgs_AxisValues
        Public Property XValue As Object
        Public Property YValue As Object
    End Class

    Public Class ChartMouseEventArgs
        Inherits EventArgs
        Friend Sub New(ByVal p As Point, ByVal b As ButtonState, ByVal t As Type)
            ChartPoint = p : ButtonState = b : SenderType = t
        End Sub
        Public ReadOnly Property AxisValues As New Anon_ChartMouseEventArgs_AxisValues
        Public ReadOnly Property ButtonState As ButtonState
        Public ReadOnly Property ChartPoint As Point
        Public ReadOnly Property SenderType As Type
    End Class

    Public Class MarkerMouseEventArgs
        Inherits EventArgs
        Public Property ChartPoint As Point
        Public Property DataPoint As Integer
        Public Property SeriesDrawing As SeriesDrawing
    End Class

    ''' <summary>
    ''' The chart control: draws only its frame. A press, release or move reaches the code's
    ''' chart events when the chart enables them; marker events are never raised (no markers are drawn).
    ''' </summary>
    Public Class VBChartWin
        Inherits UserControl
        Implements ISupportInitialize
        Public Delegate Sub ChartMarkerEventHandler(ByVal sender As Object, ByVal e As MarkerMouseEventArgs)
        Public Delegate Sub ChartMouseEventHandler(ByVal sender As Object, ByVal e As ChartMouseEventArgs)
        Public Event MouseClickChartEvent As ChartMouseEventHandler
        ''' <summary>
        ''' This stub declares the event but never raises it, unlike the library's control, which
        ''' raises it while the pointer rests over the chart.
        ''' </summary>
        Public Event MouseHoverChartEvent As ChartMouseEventHandler
        Public Event MouseMoveChartEvent As ChartMouseEventHandler
        Public Event MouseClickMarkerEvent As ChartMarkerEventHandler
        Public Event MouseHoverMarkerEvent As ChartMarkerEventHandler

        Public Sub New()
            Chart = New Chart With {.Host = Me}
        End Sub
        Public ReadOnly Property Chart As Chart
        Public Property AlternateContextMenu As Object
        Public Property EnableDesignTimeDragResize As Boolean
        Public Property LockChartObjects As Boolean
        Public Property MouseHoverReFire As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Chart.ChartEventsToEnable.EnableChartMouseClickEvent Then RaiseEvent MouseClickChartEvent(Me, Chart.MouseArgs(e.Location, ButtonState.Down))
        End Sub
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Chart.ChartEventsToEnable.EnableChartMouseClickEvent Then RaiseEvent MouseClickChartEvent(Me, Chart.MouseArgs(e.Location, ButtonState.Up))
        End Sub
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Chart.ChartEventsToEnable.EnableChartMouseMoveEvent Then RaiseEvent MouseMoveChartEvent(Me, Chart.MouseArgs(e.Location, ButtonState.Up))
        End Sub
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class

End Namespace
