' Sets up zooming and horizontal scrolling for the chart's first two series.
' FindMinMaxSeriesValues combines both series' extents into the shared seriesMinX/MaxX/MinY/MaxY
' fields, which SetUpScroller then uses as the scroll bar's bounds, so it must run first.
' recalcScrollBar sizes the scroll thumb and sets its position from the current X axis limits.
' ZoomGraph turns a selected rectangle into a new window of plotted points and fixed Y limits,
' replots the sequence, and redraws the chart.
Option Strict Off
Option Explicit On
Imports GraphicsServer
Imports Nevron.Chart
Imports Nevron.Chart.Windows

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

#Region "Methods"

#Region "IorInterface"

    ''' <summary>
    ''' Assumes the drawing list holds at least two series drawings, at indices 0 and 1.
    ''' </summary>
    Private Sub FindMinMaxSeriesValues()

        Dim objseriesDrawingCanal As GraphicsServer.GSNet.SeriesData.Series
        Dim objseriesDrawingTeclado As GraphicsServer.GSNet.SeriesData.Series

        Dim dblMaxX1 As Double
        Dim dblMaxY1 As Double
        Dim dblMinX1 As Double
        Dim dblMinY1 As Double

        Dim dblMaxX2 As Double
        Dim dblMaxY2 As Double
        Dim dblMinX2 As Double
        Dim dblMinY2 As Double

        'get the two series
        objseriesDrawingCanal = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries()
        objseriesDrawingTeclado = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries()

        'find the min/max values of the first series
        objseriesDrawingCanal.FindMinMaxValues(GraphicsServer.GSNet.SeriesData.SeriesComponent.X, 0, 99, dblMinX1, dblMaxX1)
        ' Only points 0 through 99 of each series are scanned, so values beyond index 99 do not
        ' affect the extents.
        objseriesDrawingCanal.FindMinMaxValues(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y, 0, 99, dblMinY1, dblMaxY1)

        'find the min/max values of the second series
        objseriesDrawingTeclado.FindMinMaxValues(GraphicsServer.GSNet.SeriesData.SeriesComponent.X, 0, 99, dblMinX2, dblMaxX2)
        objseriesDrawingTeclado.FindMinMaxValues(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y, 0, 99, dblMinY2, dblMaxY2)

        ' Takes the union of both ranges. For example, X ranges 0..80 and 10..99 give 0..99.
        seriesMinX = Math.Min(dblMinX1, dblMinX2)
        seriesMaxX = Math.Max(dblMaxX1, dblMaxX2)
        seriesMinY = Math.Min(dblMinY1, dblMinY2)
        seriesMaxY = Math.Max(dblMaxY1, dblMaxY2)

    End Sub

    Private Sub FormatChart()

        'enable chart click and mouse move events
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseMoveEvent = True

    End Sub

    ''' <summary>
    ''' CInt rounds the fractional extents to whole numbers, so the scroll bar works in whole X
    ''' units.
    ''' </summary>
    Private Sub SetUpScroller()

        HScrollBar1.Minimum = CInt(seriesMinX)
        HScrollBar1.Maximum = CInt(seriesMaxX)

        HScrollBar1.SmallChange = 1
        HScrollBar1.SmallChange = 1

        ' The thumb size and position depend on the new Minimum, so they are computed only after
        ' the bounds are set.
        recalcScrollBar()

    End Sub

    Private Sub recalcScrollBar()

        Dim dblVisibledX1 As Integer
        Dim dblVisibledX2 As Integer
        Dim dblVisibledY1 As Integer
        Dim dblVisibledY2 As Integer

        dblVisibledX1 = CInt(CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser)
        dblVisibledX2 = CInt(CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser)

        dblVisibledY1 = CInt(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser)
        dblVisibledY2 = CInt(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser)

        ' The thumb size equals the visible X width. For example, axis limits 20 to 70 give
        ' LargeChange 50.
        HScrollBar1.LargeChange = Math.Abs(dblVisibledX2 - dblVisibledX1)

        ' A visible start below the scroll range is clamped to Minimum, so Value stays within the
        ' scroll bar's lower bound.
        If dblVisibledX1 < HScrollBar1.Minimum Then
            HScrollBar1.Value = HScrollBar1.Minimum
        Else
            HScrollBar1.Value = dblVisibledX1
        End If

    End Sub

    ''' <summary>
    ''' Zoom sem squeeze
    ''' </summary>
    Private Sub ZoomGraph()
        ' The selection corners come from DataRangeStart and DataRangeEnd in axis units, and they
        ' may be in either order.
        Dim X1, Y1, X2, Y2 As Decimal
        Dim MaxX, MaxY As Decimal
        Dim PlotPontoInicial, PlotPontoFinal As Integer
        Dim TotalPontos As Integer
        Dim PontoStep As Integer
        Dim PontoAtual As Integer


        X1 = Math.Min(DataRangeStart.X, DataRangeEnd.X)
        X2 = Math.Max(DataRangeStart.X, DataRangeEnd.X)
        Y1 = Math.Min(DataRangeStart.Y, DataRangeEnd.Y)
        Y2 = Math.Max(DataRangeStart.Y, DataRangeEnd.Y)

        MaxX = 0
        MaxY = 0
        Dim XTemp As Integer = 0


        ' Calcula Nova Janela de Pontos

        Dim NewPontosJanela As Integer = 0
        Dim OldPontoInicial As Integer = 0
        Dim OldPontoFinal As Integer = 0
        Dim OldPontosJanela As Integer = 0
        OldPontoInicial = gstrucChart.PlotPontoInicial
        OldPontosJanela = gstrucChart.PontosJanela

        ' The new window is the old point count scaled by the selected fraction of the axis. For
        ' example, PontosJanela 1000, X1 200, X2 400 and an active max of 1000 give 200 points.
        NewPontosJanela = (gstrucChart.PontosJanela * (X2 - X1)) / CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMaxValue()

        ' Faz o zoom de X
        If Not X1 = X2 And Not Y1 = Y2 Then

            ' A very narrow selection is clamped to a minimum window of 2 points.
            If NewPontosJanela > 2 Then
                fintQtdPontos = NewPontosJanela
                gstrucChart.PontosJanela = NewPontosJanela
            Else
                gstrucChart.PontosJanela = 2
                fintQtdPontos = 2
                NewPontosJanela = 2

            End If

            ' This maps the axis positions to offsets within the old window. With the numbers
            ' above, the offsets are 200 and 400.
            PlotPontoInicial = OldPontosJanela * X1 / CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMaxValue()
            PlotPontoFinal = OldPontosJanela * X2 / CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMaxValue()


            ' Offsets are relative to the old start. If the old start was 50, the plot covers
            ' points 250 to 450, and sintSizeSequencia becomes 201.
            gstrucChart.PlotPontoInicial = PlotPontoInicial + OldPontoInicial
            gstrucChart.PlotPontoFinal = PlotPontoFinal + OldPontoInicial
            gstructDadosTrend.sintSizeSequencia = (gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial) + 1

            ' The scale type and point range are set before Sub_PlotSequencia, which replots using
            ' these values.
            gstrucChart.TipoEscala = 1
            Sub_PlotSequencia()

            ' The Y limits are applied after replotting so the selected height is what stays on
            ' screen. They are then stored in EsUsVMaxY and EsUsVMinY.
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser = Y1
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser = Y2
            gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser, Decimal)
            gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser, Decimal)

            ' Layout is recalculated so the new axis limits take effect before the form repaints.
            VbChartWin1.Chart.RecalcLayout()

            Me.Refresh()
        End If


    End Sub
#End Region

#End Region
End Class
