' Implements rubber-band zooming on the chart control. A press on the grid records the start pixel
' and its data values. Mouse moves over a line chart's grid redraw a reversible rectangle from
' that start to the cursor. Releasing the button records the end data values and calls ZoomGraph.
' The handlers coordinate through shared fields: MouseStartPos, CurrMousePos (-1 means no
' rectangle is drawn), ZoomStartClick, DataRangeStart, DataRangeEnd and CurrDataPos.
#Region "Imports"

Imports VBGraphCtrl
Imports VB = Microsoft.VisualBasic
Imports GraphicsServer.GSNet.Charting
Imports System.Drawing
Imports System.Data.OleDb
Imports GraphicsServer.GSNet

#End Region

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

#Region "Attributes"

    ' Estado anterior do ponteiro
    ' Posição do ponteiro do mouse atual
    ' Indica que a ação é a primeira ao zoom


    ' A posição de data Atual

#End Region

    Private Sub chkMostrarValor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#Region "Hover"

    Private Sub VbChartWin1_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbChartWin1.MouseCaptureChanged

    End Sub

    Private Sub VbChartWin1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbChartWin1.MouseHover

    End Sub


    Private Sub VbChartWin1_MouseHoverChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseHoverChartEvent

    End Sub

#End Region

#Region "Mouse Click"

    ' MOUSE CLICK
    Private Sub VbChartWin1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VbChartWin1.MouseClick

    End Sub

    Private Sub VbChartWin1_MouseClickChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseClickChartEvent

        ' Only clicks on the grid start or finish a zoom; any other target recalculates the layout
        ' and cancels a pending zoom.
        If e.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid" Then
            If e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.Down Then


                MouseStartPos.X = e.ChartPoint.X
                MouseStartPos.Y = e.ChartPoint.Y


                ' This flag lets the move handler draw the rectangle and lets the release handler
                ' call ZoomGraph.
                ZoomStartClick = True

                ' Clear de mouse position
                CurrMousePos.X = -1
                ' A value of -1 tells the move and release handlers that no rectangle is on
                ' screen, so the first move does not try to erase one.
                CurrMousePos.Y = -1

                Dim ex As OverflowException

                ' Set the range start
                Try

                    ' Axis values go through Decimal to Single. If CDec overflows, the exception
                    ' is swallowed and the remaining start values keep their previous contents.
                    DataRangeStart.X = CSng(CDec(e.AxisValues.XValue))
                    DataRangeStart.Y = CSng(CDec(e.AxisValues.YValue))


                Catch ex

                End Try

            ElseIf e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.Up Then


                ' Reversible drawing inverts pixels, so redrawing the last rectangle erases it
                ' before the positions are reset.
                If CurrMousePos.X <> -1 Then
                    Dim pos As Point
                    pos.X = e.ChartPoint.X
                    pos.Y = e.ChartPoint.Y


                    DrawReversibleRectangle(MouseStartPos, CurrMousePos)


                End If

                CurrMousePos.X = -1
                CurrMousePos.Y = -1

                ' Clearing the start point ends this drag; the next press sets it again.
                MouseStartPos.X = -1
                MouseStartPos.Y = -1

                ' Clica e solta.. Término do zoom!
                Me.DataRangeEnd.X = CSng(CDec(e.AxisValues.XValue))
                ' The range end comes from the release point.
                Me.DataRangeEnd.Y = CSng(CDec(e.AxisValues.YValue))

                ' If the press did not happen on the grid, the release only updates DataRangeEnd
                ' and does not zoom.
                If ZoomStartClick Then
                    ZoomGraph()

                End If

                ZoomStartClick = False

            End If
        Else

            VbChartWin1.Chart.RecalcLayout()

            ZoomStartClick = False

        End If


    End Sub

#End Region

#Region "Mouse Move Chart"

    Private Sub VbChartWin1_MouseMoveChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseMoveChartEvent


        ' Must draw the range if it's in a grid
        Dim PointArea As New Point(e.ChartPoint.X, e.ChartPoint.Y)

        PointArea.X = e.ChartPoint.X
        PointArea.Y = e.ChartPoint.Y

        ' Only draw the selection if the point we are hovering is in the grid
        If e.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid" Then

            'Only for the main graph, not for the panners
            If sender.Equals(VbChartWin1) Then
                ' Only a line chart on the main control shows the rectangle and tracks
                ' CurrDataPos.
                If Me.VbChartWin1.Chart.ChartType.Equals(GraphicsServer.GSNet.Charting.ChartType.Line) Then

                    'only if the cursor if down
                    If ZoomStartClick Then
                        ' The order is erase the old rectangle, store the cursor, then draw the
                        ' new one, which keeps exactly one rectangle visible.
                        If CurrMousePos.X <> -1 Then
                            Me.DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                        End If


                        ' Get mouse position
                        CurrMousePos = PointArea

                        ' Draws zoom area
                        Me.DrawReversibleRectangle(MouseStartPos, PointArea)

                    End If

                    ' CurrDataPos updates on every move over the grid, whether or not a button is
                    ' held.
                    CurrDataPos.X = CSng(CDec(e.AxisValues.XValue))
                    CurrDataPos.Y = CSng(CDec(e.AxisValues.YValue))

                End If

            End If

        End If

    End Sub

#End Region

#Region "Zoom Out"

    Private Sub cmdZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click

        ' Zoom out only resets the window point count and scale type in gstrucChart; this handler
        ' does not redraw the chart itself.
        gstrucChart.PontosJanela = 60

        gstrucChart.TipoEscala = 0 'Original

    End Sub

#End Region


    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub HScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged


    End Sub

    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub


End Class
