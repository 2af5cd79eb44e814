' Stands in for Nevron .NET Vision core (namespaces Nevron, Nevron.Dom, Nevron.GraphicsCore): licence, date-time spans, value formatters and style objects.
Imports System.Drawing

Namespace Nevron
    Public Enum HorzAlign
        Center = 1
    End Enum

    Public Enum NDateTimeUnit
        Second = 3
        Minute = 4
        Hour = 5
        Day = 6
    End Enum

    Public Class NDateTimeSpan
        Private ReadOnly m_Ticks As Long

        Public Sub New(ByVal count As Double, ByVal unit As NDateTimeUnit)
            Dim perUnit As Long
            Select Case unit
                Case NDateTimeUnit.Second : perUnit = TimeSpan.TicksPerSecond
                Case NDateTimeUnit.Minute : perUnit = TimeSpan.TicksPerMinute
                Case NDateTimeUnit.Hour : perUnit = TimeSpan.TicksPerHour
                Case Else : perUnit = TimeSpan.TicksPerDay
            End Select
            m_Ticks = CLng(count * perUnit)
        End Sub

        Public ReadOnly Property Ticks As Long
            Get
                Return m_Ticks
            End Get
        End Property
    End Class

    Public Class NLicense
        Public ReadOnly Key As String

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>Records the licences it is handed; it grants nothing.</summary>
    Public Class NLicenseManager
        Private Shared ReadOnly s_Instance As New NLicenseManager()
        Friend ReadOnly Licenses As New List(Of NLicense)
        Private m_Locked As Boolean

        Public Shared ReadOnly Property Instance As NLicenseManager
            Get
                Return s_Instance
            End Get
        End Property

        Public Sub SetLicense(ByVal license As NLicense)
            If Not m_Locked Then Licenses.Add(license)
        End Sub

        Public Property LockLicense As Boolean
            Get
                Return m_Locked
            End Get
            Set(ByVal value As Boolean)
                m_Locked = value
            End Set
        End Property
    End Class
End Namespace

Namespace Nevron.Dom
    Public Class NValueFormatter
        Public ReadOnly FormatString As String

        Public Sub New(ByVal format As String)
            FormatString = format
        End Sub
    End Class

    Public Class NDateTimeValueFormatter
        Inherits NValueFormatter
        Public Sub New(ByVal format As String)
            MyBase.New(format)
        End Sub
    End Class

    Public Class NNumericValueFormatter
        Inherits NValueFormatter
        Public Sub New(ByVal format As String)
            MyBase.New(format)
        End Sub
    End Class
End Namespace

Namespace Nevron.GraphicsCore
    Public Enum BoundsMode
        Stretch = 3
    End Enum

    Public Enum GradientStyle
        Horizontal = 0
    End Enum

    Public Enum GradientVariant
        Variant2 = 1
    End Enum

    <Flags> Public Enum MouseAction
        None = 0
        Down = 1
        Up = 2
        Move = 4
        MouseDown = Down
        MouseUp = Up
        MouseMove = Move
    End Enum

    Public Enum NGraphicsUnit
        Pixel = 2
    End Enum

    Public Enum NRelativeUnit
        ParentPercentage = 1
    End Enum

    Public Enum NResolution
        ScreenResolution = 0
    End Enum

    Public Enum RenderDevice
        GDI = 0
        GdiPlus = 1
        Graphics = 2
    End Enum

    Public Enum ShadowType
        Solid = 1
    End Enum

    Public Enum TextFormat
        XML = 1
    End Enum

    Public Class NFillStyle
    End Class

    Public Class NColorFillStyle
        Inherits NFillStyle
        Public ReadOnly Color As Color

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub
    End Class

    Public Class NGradientFillStyle
        Inherits NFillStyle
        Public ReadOnly Style As GradientStyle
        Public ReadOnly [Variant] As GradientVariant
        Public ReadOnly BeginColor As Color
        Public ReadOnly EndColor As Color

        Public Sub New(ByVal style As GradientStyle, ByVal [variant] As GradientVariant, ByVal beginColor As Color, ByVal endColor As Color)
            Me.Style = style : Me.Variant = [variant] : Me.BeginColor = beginColor : Me.EndColor = endColor
        End Sub

        Public Sub New(ByVal beginColor As Color, ByVal endColor As Color)
            Me.New(GradientStyle.Horizontal, GradientVariant.Variant2, beginColor, endColor)
        End Sub
    End Class

    Public Class NFontStyle
        Public ReadOnly Name As String
        Public ReadOnly EmSize As Single
        Public ReadOnly Style As FontStyle

        Public Sub New(ByVal name As String, ByVal emSize As Single, Optional ByVal style As FontStyle = FontStyle.Regular)
            Me.Name = name : Me.EmSize = emSize : Me.Style = style
        End Sub
    End Class

    Public Class NLength
        Public ReadOnly Value As Single
        Public ReadOnly Unit As Object

        Public Sub New(ByVal value As Single, ByVal unit As NGraphicsUnit)
            Me.Value = value : Me.Unit = unit
        End Sub

        Public Sub New(ByVal value As Single, ByVal unit As NRelativeUnit)
            Me.Value = value : Me.Unit = unit
        End Sub
    End Class

    Public Class NPointL
        Public ReadOnly X As NLength
        Public ReadOnly Y As NLength

        Public Sub New(ByVal x As NLength, ByVal y As NLength)
            Me.X = x : Me.Y = y
        End Sub
    End Class

    Public Class NSize
        Public ReadOnly Width As Integer
        Public ReadOnly Height As Integer

        Public Sub New(ByVal width As Integer, ByVal height As Integer)
            Me.Width = width : Me.Height = height
        End Sub
    End Class

    Public Class NRectangleF
        Public ReadOnly X, Y, Width, Height As Single

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height
        End Sub
    End Class

    Public Class NRange1DD
        Public ReadOnly Begin As Double
        Public ReadOnly [End] As Double

        Public Sub New(ByVal [begin] As Double, ByVal [end] As Double)
            Me.Begin = [begin] : Me.End = [end]
        End Sub

        Public Function GetBeginValue() As Double
            Return Begin
        End Function

        ''' <summary>The value clamped to the range.</summary>
        Public Function GetValueInRange(ByVal value As Double) As Double
            Return Math.Min(Math.Max(value, Math.Min(Begin, [End])), Math.Max(Begin, [End]))
        End Function
    End Class

    Public Class NJpegImageFormat
    End Class

    Public Class NStrokeStyle
        Public Property Color As Color = System.Drawing.Color.Black
        Public Property Width As NLength
    End Class

    Public Class NShadowStyle
        Public Property Color As Color
        Public Property Type As ShadowType
    End Class

    Public Class NStringFormatStyle
        Public Property HorzAlign As Nevron.HorzAlign
    End Class

    Public Class NBackplaneStyle
        Public Property Visible As Boolean
    End Class

    Public Class NBackgroundStyle
        Public Property FillStyle As NFillStyle
    End Class

    Public Class NTextStyle
        Public ReadOnly Property BackplaneStyle As New NBackplaneStyle
        Public ReadOnly Property ShadowStyle As New NShadowStyle
        Public ReadOnly Property StringFormatStyle As New NStringFormatStyle
        Public Property FillStyle As NFillStyle
        Public Property FontStyle As NFontStyle
        Public Property TextFormat As TextFormat
    End Class
End Namespace
