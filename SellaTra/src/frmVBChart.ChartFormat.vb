' Loads and formats the trend chart on this form. TEC2 reads up to 1000 rows for the current
' equipment and history sequence from a Jet OLE DB file and binds them to the chart under ten
' localized series names. It then calls Format_Chart, which either applies the user scale kept in
' gstrucChart or, in automatic mode, copies the chart's own axis limits back into gstrucChart. The
' remaining handlers forward scrollbar moves, open the history and user-scale forms, map a
' chart-type name to a chart type, and limit two text boxes to digits.
Imports GraphicsServer.GSNet.SeriesData
Imports GraphicsServer.GSNet.Charting
Imports System.Net.Sockets
Imports MTGCCombobox.MTGCCombo

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll

        ' Scroll events are ignored while fblnScrollProcessing is set; otherwise the new bar
        ' position goes to the update routine with an empty second argument.
        If Not fblnScrollProcessing Then
            Call Sub_UpdateScrollBarGrafico(e.NewValue, "")
        End If
    End Sub

    Private Sub Format_Chart()
        'Axis X
        VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Default
        ' These casts assume the X axis object is a linear 2D axis; any other axis type would
        ' raise InvalidCastException here.
        CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.Linear
        CType(VbChartWin1.Chart.Grid.AxisX, Axis2DLinear).AxisPosition = AxisPositionType.Far

        ' TipoEscala 1 selects the user scale, so the Y limits, tick count and both grid flags
        ' come from gstrucChart. Any other value lets the chart pick its own limits, and
        ' gstrucChart is filled from the chart instead.
        If gstrucChart.TipoEscala = 1 Then
            'Axis Y
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Linear
            ' Max, min and tick count are all taken from gstrucChart, so they must already hold
            ' sensible values before this method runs in user mode.
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = gstrucChart.EsUsVMaxY
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = gstrucChart.EsUsVMinY
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = gstrucChart.EsUsDivY

            VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
        Else
            'Axis Y
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.LinearReverse
            ' Automatic mode always uses 5 major Y ticks, whatever EsUsDivY held before.
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = 5
            ' The limits the chart actually uses are written back into gstrucChart. A later switch
            ' to user scale therefore starts from what is on screen rather than from old values.
            gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue
            gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue
            gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount
            ' Both grid flags are saved before Y grid lines are forced on further down, so
            ' VerGridY keeps the state from before this call.
            gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        End If

        ' The axis background colour is applied in both scale modes.
        VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

        'Axis X Labels
        CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MajorTickCount = 8

        'Chart Grid Spacing
        VbChartWin1.Chart.Grid.MarginAxisBottom = 130
        ' X labels are turned 270 degrees to read vertically, and the 130 bottom margin set above
        ' leaves room for them.
        VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270

        'Chart Grid Spacing
        VbChartWin1.Chart.Grid.MarginAxisLeft = 70


        ' Set X-Axis Gridlines
        VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
        ' In automatic mode the Y grid lines are turned on. In user mode VerGridY is kept.
        If gstrucChart.TipoEscala <> 1 Then
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
        End If
        ' Both grid line sets use the same transparency of 50.
        VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

    End Sub

    Private Sub TEC2()


        Dim cn1 As New System.Data.OleDb.OleDbConnection
        Dim cms1 As New System.Data.OleDb.OleDbCommand
        Dim da1 As New System.Data.OleDb.OleDbDataAdapter
        Dim ds1 As New DataSet
        Dim ds2 As New DataSet
        ' Ten series names, indexes 0 to 9, one for each column handed to AutoBindData below.
        Dim strAxisY(9) As String

        Dim newSeries As GraphicsServer.GSNet.SeriesData.Series
        Dim i As Integer = 0
        Dim strIDEquipamento As String = ""

        Dim dt As New Data.DataTable

        Application.UseWaitCursor = True
        Try
        ' The equipment id returned here becomes part of the table name in the query.
        Call Sub_GetIDandNomeEqui(i, strIDEquipamento)
        VbChartWin1.Chart.RemoveAllSeries() ' Delete any previous data from the data connections


        ds1.Clear()

        ' The Jet 4.0 provider opens the history file whose path is held in gstructDadosTrend.
        cn1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
                               "Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        cms1.Connection = cn1
        ' Closing brackets in the id are doubled so the id stays inside the bracketed table name.
        ' Index is bracketed in the filter, and the range 1 to 1000 caps the number of rows read.
        cms1.CommandText = "Select * From [" & Replace(strIDEquipamento, "]", "]]") & _
                           "_Grafico] " & _
                           "Where Sequencia = ?" & _
                           " AND [Index] >= 1 AND [Index] <= 1000 ORDER BY Index ASC ;"
        ' OLE DB parameters are matched by position, not by name, so this value fills the single ?
        ' in the query.
        cms1.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)

        da1.SelectCommand = cms1
        ' Fill opens the closed connection itself and closes it again after reading, so no
        ' explicit Open is needed.
        da1.Fill(ds1)

        'AXIS - nomes das variveis
        strAxisY(0) = GetStrings(93 + gintLanguage) & "_1"
        ' Every name is the same localized text, chosen by gintLanguage, with a suffix from _1 to
        ' _10.
        strAxisY(1) = GetStrings(93 + gintLanguage) & "_2"
        strAxisY(2) = GetStrings(93 + gintLanguage) & "_3"
        strAxisY(3) = GetStrings(93 + gintLanguage) & "_4"
        strAxisY(4) = GetStrings(93 + gintLanguage) & "_5"
        strAxisY(5) = GetStrings(93 + gintLanguage) & "_6"
        strAxisY(6) = GetStrings(93 + gintLanguage) & "_7"
        strAxisY(7) = GetStrings(93 + gintLanguage) & "_8"
        strAxisY(8) = GetStrings(93 + gintLanguage) & "_9"
        strAxisY(9) = GetStrings(93 + gintLanguage) & "_10"

        VbChartWin1.Chart.AutoBindData(ds1, ds1.Tables(0).TableName, strAxisY)
        ' Formatting runs after binding, so in automatic mode the limits read back into
        ' gstrucChart reflect the data just loaded.
        Call Format_Chart()

        newSeries = New GraphicsServer.GSNet.SeriesData.Series()
        ' A new, empty Series is given to the X axis as its label series.
        VbChartWin1.Chart.Grid.AxisX.LabelSeries = newSeries
        ' The layout is recalculated once, after binding and all formatting are done.
        VbChartWin1.Chart.RecalcLayout()


        Finally
        ' This runs whether or not an exception is thrown above, so the wait cursor is cleared.
        Application.UseWaitCursor = False
        End Try

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        Dim intEquipamento As Integer = 0
        Dim strIDEquipamento As String = ""

        ' The id and index returned here are not passed on; only the history form is opened.
        Call Sub_GetIDandNomeEqui(intEquipamento, strIDEquipamento)

        ' Show is non-modal, so this handler returns as soon as the form appears.
        frmHistorico.Show()

    End Sub

    Private Sub sub_SelectTipoGrafico()

        ' Each known name sets the matching chart type. A name that matches no case leaves the
        ' current chart type unchanged.
        Select Case gstrucChart.TipoChart
            Case "Line2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DLine
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DStackedBar
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DStackedBar
            Case "BarStacked2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DStackedBarLandscape
            Case "BarStacked3D"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DStackedBar
            Case "BarStacked3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DStackedBarFlat
            Case "BarStackedFloating2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DStackedBarFloating
            Case "BarStackedFloating2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DStackedBarFloatingLandscape
            Case "BarStackedFloating3D"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DStackedBarFloating
            Case "BarStackedFloating3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DStackedBarFloatingFlat
            Case "BarStackedPercent2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DPercentageStackedBar
            Case "BarStackedPercent2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DPercentageStackedBarLandscape
            Case "BarStackedPercent3D"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DPercentageStackedBar
            Case "BarStackedPercent3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DPercentageStackedBarFlat
            Case "BarZCluster3D"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DClusteredBar
            Case "BarZCluster3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DClusteredBarFlat
            Case "Bubble2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DBubble
            Case "CandleStick2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DCandle
            Case "Funnel"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DFunnel
            Case "Gantt2D"
                VbChartWin1.Chart.ChartType = ChartType.Gantt2D
            Case "HighLow2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DHiLo
            Case "Line3D"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DLine
            Case "Pie2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DPie
            Case "Pie3D"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DPie
            Case "Polar2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DPolarScatter
            Case "Radar2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DRadarScatter
            Case "Range2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DRangeBar
            Case "Scatter2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DScatter
            Case "Scatter3D"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DScatter
            Case "Surface3D"
                VbChartWin1.Chart.ChartType = ChartType.Basic3DSurface
            Case "Volume2D"
                VbChartWin1.Chart.ChartType = ChartType.Basic2DVolume

        End Select

    End Sub

    Private Sub chkMarcadores_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkCanal_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCanal_1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Backspace (8) and the digits 0 to 9 (codes 48 to 57) pass through. Any other key is replaced
    ''' with the null character and beeps; for example "5" (53) is kept, while "a" (97) is blocked.
    ''' </summary>
    Private Sub txtVarredura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii <> 8 Then
            If KeyAscii < 48 Or KeyAscii > 57 Then
                e.KeyChar = Chr(0)
                Beep()

            End If
        End If

    End Sub

    Private Sub txtVarredura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same digits-and-backspace filter as txtVarredura_KeyPress.
    ''' </summary>
    Private Sub txtQtdPontos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii <> 8 Then
            If KeyAscii < 48 Or KeyAscii > 57 Then
                e.KeyChar = Chr(0)
                Beep()

            End If
        End If
    End Sub

    Private Sub txtQtdPontos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdEscUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscUser.Click
        ' The user-scale form opens non-modally through its default instance.
        frmEscalaUsuarioTrend.Show()
    End Sub

End Class
