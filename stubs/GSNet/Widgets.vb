' Stands in for Graphics Server .NET widgets (GraphicsServer.GSNet.Widgets): a blank widget control whose devices keep what the code sets.
Option Strict Off
Imports System.ComponentModel
Imports System.Xml
Imports GraphicsServer.GSNet.Charting

Namespace GraphicsServer.GSNet.Widgets

    Public Enum BulbType
        Rectangle
    End Enum
    Public Enum DeviceType
        Meter
        Gauge
        Slider
        StopLight
        Thermometer
        DeviceType_METER = Meter
        DeviceType_GAUGE = Gauge
        DeviceType_SLIDER = Slider
        DeviceType_STOP_LIGHT = StopLight
    End Enum
    Public Enum MeterNeedleType
        [Default]
    End Enum
    Public Enum NeedleType
        Line
        Triangle
    End Enum
    Public Enum ScaleOffsetDirection
        Center
    End Enum
    Public Enum ScalePosition
        Left
    End Enum
    Public Enum StopLightMode
        Independent
    End Enum

    Public Class WidgetBorderLabel
        Public Property Name As String
        Public Property OffsetTopBottom As Integer
        Public Property RelativeLocation As RelativeLocation
        Public Property Text As String
        Public ReadOnly Property TextFormat As New Anon_TextFormat
    End Class

    ''' <summary>One instrument of a widget (stop light, meter, gauge, thermometer, slider).</summary>
    Public Class DeviceBase
        Public ReadOnly Property Background As New Anon_Background
        Public ReadOnly Property Border As New Anon_Border
        Public ReadOnly Property BorderLabelList As New GSList(Of WidgetBorderLabel)
        Public Property DeviceName As String
        Public Property IsMovable As Boolean
        Public Property IsResizable As Boolean
        Public Property IsSelectable As Boolean = True
        Public Property IsVisible As Boolean = True
        Public Property Location As Point
        Public Property Size As Size
        Public Property MarginBottom As Integer
        Public Property MarginLeft As Integer
        Public Property MarginRight As Integer
        Public Property MarginTop As Integer
        Public Function GetDeviceType() As DeviceType
            If TypeOf Me Is Meter Then Return DeviceType.Meter
            If TypeOf Me Is Gauge Then Return DeviceType.Gauge
            If TypeOf Me Is Slider Then Return DeviceType.Slider
            If TypeOf Me Is Thermometer Then Return DeviceType.Thermometer
            Return DeviceType.StopLight
        End Function
    End Class

    Public Class ScaleDeviceBase
        Inherits DeviceBase
        Public ReadOnly Property NeedleList As New GSList(Of NeedleBase)
        Public ReadOnly Property ScaleBackground As New Anon_Background
        Public ReadOnly Property ScaleBorder As New Anon_Border
        Public ReadOnly Property ScaleLabelProperties As New TextPainter
        Public Property ScaleLabelOffset As Integer
        Public Property ScaleValueMin As Double
        Public Property ScaleValueMax As Double = 100
        Public Property MinorTicks As Integer
        Public Property TickDrawStyle As TickDrawStyle
    End Class

    Public Class Meter
        Inherits ScaleDeviceBase
        Public Property MajorTicks As Integer
        Public ReadOnly Property MeterZoneList As New GSList(Of MeterZone)
        Public Property ScaleLabelFormatMask As String
        Public Property ScaleOffsetDirection As ScaleOffsetDirection
        Public Property StartAngle As Integer
        Public Property SweepAngle As Integer
        Public ReadOnly Property TickLineProperties As New Anon_LineProperties
    End Class

    Public Class Gauge
        Inherits ScaleDeviceBase
        Public Property ScalePosition As ScalePosition
        Public Property ScaleThickness As Integer
    End Class

    Public Class Thermometer
        Inherits ScaleDeviceBase
        Public Property BorderLabelName As String
        Public Property LabelFormatMask As String
        Public ReadOnly Property ThermometerBackground As New Anon_Background
        Public ReadOnly Property ThermometerFill As New Anon_Background
        Public Property ThermometerWidth As Integer
        Public Property Value As Double
    End Class

    Public Class Slider
        Inherits ScaleDeviceBase
    End Class

    Public Class MeterZone
        Public ReadOnly Property Background As New Anon_Background
        Public Property Name As String
        Public ReadOnly Property Outline As New Anon_LineProperties
        Public Property ThicknessPercent As Integer
        Public Property TooltipText As String
        Public Property ValueStart As Double
        Public Property ValueEnd As Double
    End Class

    Public Class NeedleBase
        Public ReadOnly Property Background As New Anon_Background
        Public ReadOnly Property LabelProperties As New TextPainter
        Public Property LabelFormatMask As String
        Public Property NeedleName As String
        Public Property Value As Double
    End Class

    Public Class MeterNeedle
        Inherits NeedleBase
        Public Property BorderLabelName As String
        Public Property MeterNeedleType As MeterNeedleType
        Public Property WidthAtBase As Integer
    End Class

    Public Class LinearNeedle
        Inherits NeedleBase
        Public Property Height As Integer
        Public Property Width As Integer
        Public Property LabelOffset As Integer
        Public Property LabelOn As Boolean
        Public Property NeedleOffset As Integer
        Public Property NeedleType As NeedleType
    End Class

    Public Class Bulb
        Public ReadOnly Property ActiveFill As New Anon_Background
        Public ReadOnly Property InactiveFill As New Anon_Background
        Public Property BulbName As String
        Public Property BulbType As BulbType
        Public Property IsActive As Boolean
    End Class

    Public Class Anon_BulbList
        Inherits GSList(Of Bulb)
        Public Function GetBulb(ByVal index As Integer) As Bulb
            Return Item(index)
        End Function
    End Class

    Public Class StopLight
        Inherits DeviceBase
        Public ReadOnly Property BulbList As New Anon_BulbList
        Public Property BulbSpacing As Single
        Public Property IsVertical As Boolean
        Public Property StopLightMode As StopLightMode
    End Class

    Public Class Anon_DeviceList
        Inherits GSList(Of DeviceBase)
        Public Function GetDevice(ByVal index As Integer) As DeviceBase
            Return Item(index)
        End Function
    End Class

    ''' <summary>The devices of a widget window; a click selects the visible device under it.</summary>
    Public Class Anon_Widget
        Private mSelected As DeviceBase
        Public ReadOnly Property Background As New Anon_Background
        Public ReadOnly Property Border As New Anon_Border
        Public ReadOnly Property DeviceList As New Anon_DeviceList
        Public Property EnableWebHotSpots As Boolean
        Public Property Size As Size

        Public Function GetSelectedObject() As Object
            Return mSelected
        End Function
        Friend Sub SelectAt(ByVal p As Point)
            mSelected = Nothing
            For Each d As DeviceBase In DeviceList
                If d.IsVisible AndAlso d.IsSelectable AndAlso New Rectangle(d.Location, d.Size).Contains(p) Then mSelected = d
            Next
        End Sub
        Public Sub SetAllObjectsIsMovable(ByVal value As Boolean)
            For Each d As DeviceBase In DeviceList : d.IsMovable = value : Next
        End Sub
        Public Sub SetAllObjectsIsResizable(ByVal value As Boolean)
            For Each d As DeviceBase In DeviceList : d.IsResizable = value : Next
        End Sub
        Public Sub SetAllObjectsIsSelectable(ByVal value As Boolean)
            For Each d As DeviceBase In DeviceList : d.IsSelectable = value : Next
        End Sub

        ''' <summary>Writes the widget's devices (type, name, place, size, visibility) as XML.</summary>
        Public Sub WriteAllWidgetProperties(ByVal path As String)
            Using w As XmlWriter = XmlWriter.Create(path, New XmlWriterSettings With {.Indent = True})
                w.WriteStartElement("Widget")
                For Each d As DeviceBase In DeviceList
                    w.WriteStartElement(d.GetType().Name)
                    w.WriteAttributeString("DeviceName", d.DeviceName)
                    w.WriteAttributeString("Location", d.Location.X & "," & d.Location.Y)
                    w.WriteAttributeString("Size", d.Size.Width & "," & d.Size.Height)
                    w.WriteAttributeString("IsVisible", d.IsVisible.ToString())
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            End Using
        End Sub
    End Class

    Public Class WidgetMouseEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>The widget control: draws only its frame; a press selects the device under the mouse.</summary>
    Public Class VBWidgetWin
        Inherits UserControl
        Implements ISupportInitialize
        Public Event MouseHoverWidgetEvent(ByVal sender As Object, ByVal e As WidgetMouseEventArgs)
        Public Event MouseMoveWidgetEvent(ByVal sender As Object, ByVal e As WidgetMouseEventArgs)
        Public ReadOnly Property Widget As New Anon_Widget
        Public Property EnableCopyButton As Boolean
        Public Property EnableDesignTimeDragResize As Boolean
        Public Property EnablePrintButton As Boolean
        Public Property EnableSaveButton As Boolean
        Public Property LockWidgetObjects As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Widget.SelectAt(e.Location)
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            RaiseEvent MouseMoveWidgetEvent(Me, New WidgetMouseEventArgs)
        End Sub
        Protected Overrides Sub OnMouseHover(ByVal e As EventArgs)
            MyBase.OnMouseHover(e)
            RaiseEvent MouseHoverWidgetEvent(Me, New WidgetMouseEventArgs)
        End Sub
        ''' <summary>
        ''' Paints only a gray one-pixel frame around the control and none of the devices in
        ''' Widget.DeviceList, whereas the real Graphics Server widget control renders its meters,
        ''' gauges, thermometers, sliders and stop lights, so screens built on this stub show empty
        ''' framed boxes.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class

End Namespace
