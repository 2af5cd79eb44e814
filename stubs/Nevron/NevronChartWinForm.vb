' Stands in for Nevron Chart's WinForms layer (namespace Nevron.Chart.WinForm): NChartControl is a blank control that keeps its chart model and draws only a frame.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports Nevron.GraphicsCore

Namespace Nevron.Chart.WinForm
    Public Class NChartControl
        Inherits Control
        Public ReadOnly Property Charts As New NChartCollection
        Public ReadOnly Property Legends As New NLegendCollection
        Public ReadOnly Property Labels As New NLabelCollection
        Public ReadOnly Property Settings As New NSettings
        Public ReadOnly Property BackgroundStyle As New NBackgroundStyle
        Public ReadOnly Property Controller As New NController
        Public ReadOnly Property ImageExporter As NImageExporter
        Public ReadOnly Property Document As NDocument
        Public Property AutoRefresh As Boolean
        Public Property InputKeys As Keys()
        Public Property State As NState

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            Charts.Add(New NCartesianChart(Me))
            Legends.Add(New NLegend(Me))
            ImageExporter = New NImageExporter(Me)
            Document = New NDocument(Me)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Render(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Draws the control's picture (background and frame) into bounds.</summary>
        Friend Sub Render(ByVal g As Graphics, ByVal bounds As RectangleF)
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, bounds)
            End Using
            g.DrawRectangle(Pens.Gray, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
        End Sub
    End Class

    Public Class NState
    End Class

    Public Class NImageExporter
        Private ReadOnly m_Control As NChartControl

        Friend Sub New(ByVal control As NChartControl)
            m_Control = control
        End Sub

        Private Function Draw(ByVal width As Integer, ByVal height As Integer) As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, width), Math.Max(1, height))
            Using g As Graphics = Graphics.FromImage(bmp)
                m_Control.Render(g, New RectangleF(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        Public Sub SaveToFile(ByVal fileName As String, ByVal size As NSize, ByVal resolution As NResolution, ByVal format As NJpegImageFormat)
            Using bmp As Bitmap = Draw(size.Width, size.Height)
                bmp.Save(fileName.Replace("\"c, IO.Path.DirectorySeparatorChar), ImageFormat.Jpeg)
            End Using
        End Sub

        Public Sub CopyToClipboard(ByVal format As NJpegImageFormat)
            Clipboard.SetImage(Draw(m_Control.Width, m_Control.Height))
        End Sub
    End Class

    Public Class NController
        Public ReadOnly Property Selection As New NSelection
        Public ReadOnly Property Tools As New NToolCollection
    End Class

    Public Class NSelection
        Public ReadOnly Property SelectedObjects As New ArrayList

        Public Sub Add(ByVal item As Object)
            SelectedObjects.Add(item)
        End Sub

        Public Sub Clear()
            SelectedObjects.Clear()
        End Sub
    End Class

    Public Class NTool
    End Class

    Public Class NToolCollection
        Inherits Collection(Of NTool)
    End Class

    Public Class NAxisScrollTool
        Inherits NTool
    End Class

    Public Class NDataCursorTool
        Inherits NTool
    End Class

    Public Class NDataZoomTool
        Inherits NTool
    End Class

    Public Class NOffsetTool
        Inherits NTool
    End Class

    Public Class NSelectorTool
        Inherits NTool
    End Class

    Public Class NZoomTool
        Inherits NTool
    End Class

    Public Class NDataPointDragTool
        Inherits NTool
        Public Property AllowHorizontalDragging As Boolean
        Public Property AllowVerticalDragging As Boolean
        Public Property DepthAxisValue As Integer
        Public Property HorizontalStep As Single
        Public Property VerticalStep As Single
        Public Event EndDrag As EventHandler
    End Class
End Namespace
