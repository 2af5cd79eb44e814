' Loads one recorded trend sequence from a Jet database file and draws it on VbChartWin1.
' Sub_PlotSequencia reads the file path, sequence number and point window from gstructDadosTrend
' and gstrucChart. It queries the equipment's _Grafico table through an OleDBDataProvider and
' binds ten or sixteen channel columns to chart series, depending on the equipment id. It then
' applies axis scaling and legend styling, and writes the resulting Y limits, tick count and grid
' flags back into gstrucChart for later plots to reuse. The wait cursor stays on for the whole
' plot and is reset in a Finally block, and tstTesteBind_Click binds two series from a fixed test
' file in a similar way.
Imports System.Drawing.Point

Imports System.Drawing

Imports GraphicsServer.GSNet.SeriesData

Imports GraphicsServer.GSNet.Charting

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    'Subrotina para Plotar o(s) arquivo(s) de historico de trend
    'Ou somente um arquivo de historico
    'Ou varios arquivos de historico o que sera todas as sequencias selecionadas
    Public Sub Sub_PlotSequencia()
        ' Sixteen series and sixteen IDs cover the largest channel layout below; only the
        ' sixteen-channel branch adds Serie11 to Serie16 to the chart.
        Dim Serie1 As Series
        Dim Serie2 As Series
        Dim Serie3 As Series
        Dim Serie4 As Series
        Dim Serie5 As Series
        Dim Serie6 As Series
        Dim Serie7 As Series
        Dim Serie8 As Series
        Dim Serie9 As Series
        Dim Serie10 As Series
        Dim Serie11 As Series
        Dim Serie12 As Series
        Dim Serie13 As Series
        Dim Serie14 As Series
        Dim Serie15 As Series
        Dim Serie16 As Series
        ' These hold the IDs returned by AddSeries, which are then used to reach each series'
        ' drawing properties through GetSeriesDrawing.
        Dim SerieID1 As Integer
        Dim SerieID2 As Integer
        Dim SerieID3 As Integer
        Dim SerieID4 As Integer
        Dim SerieID5 As Integer
        Dim SerieID6 As Integer
        Dim SerieID7 As Integer
        Dim SerieID8 As Integer
        Dim SerieID9 As Integer
        Dim SerieID10 As Integer
        Dim SerieID11 As Integer
        Dim SerieID12 As Integer
        Dim SerieID13 As Integer
        Dim SerieID14 As Integer
        Dim SerieID15 As Integer
        Dim SerieID16 As Integer
        Dim n_Canais As Integer = 0
        ' Declared outside the Try so the Finally block can see it; it stays Nothing until the
        ' path and sequence-size checks pass.
        Dim XDataProvider As OleDBDataProvider = Nothing
        Dim Seq As Integer = 0
        Dim ContRec As Integer = 0
        Dim idequip As Integer = 0
        Dim NomeEquip As String = ""
        Dim Pnt_Ini As Integer = 0
        Dim Pnt_Calc As Integer = 0

        Dim Pnt_Fim As Integer

        Dim Pnt_Sel As Integer


        'alterado o cursor para ampulheta
        Windows.Forms.Application.UseWaitCursor = True
        ' Every way out of the block below passes through Finally, which resets the wait cursor:
        ' the early Exit Sub returns, an exception and the normal end.
        Try

        ' Fills idequip and NomeEquip; idequip picks the channel layout in the Select Case below
        ' and NomeEquip names the table that is queried.
        Call Sub_GetIDandNomeEqui(idequip, NomeEquip)

        ' A missing path ends the plot with nothing queried and the chart left as it was.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then Exit Sub
        ' Length is converted to Boolean, so an empty path (length 0) skips the plot and any other
        ' length enters it.
        If gstructDadosTrend.strPathFileHistoricoTrend.Length Then
            ' A sequence size of zero also ends the plot before any query is made.
            If gstructDadosTrend.sintSizeSequencia = 0 Then
                Exit Sub
            End If

            'Definir esta variavel - Numero de pontos a plotar a partir do inicio do arquivo
            Pnt_Sel = 0

            ' First Index value included in the query; the range is inclusive at both ends.
            Pnt_Sel = gstrucChart.PlotPontoInicial

            'Define posição final do elevador
            Pnt_Fim = 0
            ' Last Index value included; for example, PlotPontoInicial 100 and PlotPontoFinal 399
            ' select rows with Index 100 through 399, at most 300 points.
            Pnt_Fim = gstrucChart.PlotPontoFinal

            'armazena o tamanho da sequencia(numero de pontos a plotar)
            n_Canais = gstructDadosTrend.sintSizeSequencia

            XDataProvider = New OleDBDataProvider
            ' The Jet 4.0 OLE DB provider opens the history file path directly as the data source.
            XDataProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            ' The table name is the equipment name plus _Grafico inside brackets, and any ] in the
            ' name is doubled so it cannot close the bracketed identifier early. Rows are limited
            ' to the selected sequence and Index window and sorted by Index, so points plot in
            ' recording order.
            XDataProvider.SelectString = "Select * From [" & Replace(NomeEquip, "]", "]]") & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & Pnt_Sel & " AND [Index] <= " & Pnt_Fim & " ORDER BY Index ASC ;"
            ' The connection is opened before any series is bound to the provider and is closed
            ' only after the chart has been laid out and refreshed.
            XDataProvider.OpenConnection()

            'Bloco que atualiza a HScrollBar Padrao
            Dim Total_Pnt As Integer
            Total_Pnt = XDataProvider.DataPointCount("IndexTotal")


            ' Moves the horizontal scroll bar to the end of the window, clamped to its Maximum;
            ' for example, with Maximum 1000 and PlotPontoFinal 1200 the bar is set to 1000.
            If Pnt_Fim > HScrollBar1.Maximum Then
                HScrollBar1.Value = HScrollBar1.Maximum
            Else
                HScrollBar1.Value = Pnt_Fim
            End If

            ' New Series objects are created on each call, so no binding from an earlier plot
            ' carries over.
            Serie1 = New Series
            Serie2 = New Series
            Serie3 = New Series
            Serie4 = New Series
            Serie5 = New Series
            Serie6 = New Series
            Serie7 = New Series
            Serie8 = New Series
            Serie9 = New Series
            Serie10 = New Series
            Serie11 = New Series
            Serie12 = New Series
            Serie13 = New Series
            Serie14 = New Series
            Serie15 = New Series
            Serie16 = New Series

            ' IDs start at 0 and are overwritten by AddSeries only for the series the chosen
            ' branch adds.
            SerieID1 = 0
            SerieID2 = 0
            SerieID3 = 0
            SerieID4 = 0
            SerieID5 = 0
            SerieID6 = 0
            SerieID7 = 0
            SerieID8 = 0
            SerieID9 = 0
            SerieID10 = 0
            SerieID11 = 0
            SerieID12 = 0
            SerieID13 = 0
            SerieID14 = 0
            SerieID15 = 0
            SerieID16 = 0

            ' False turns off marker labels and symbols on every series added below.
            Dim MostrarCaptionPosicaoCursor As Boolean = False

            ' Equipment ids 1 and 6 get ten channels, and ids 2 and 5 get sixteen. Any other id
            ' adds no series and skips RemoveAllSeries, so the chart keeps the series it already
            ' had, while the axis settings after the Select still apply.
            Select Case idequip
                Case 1, 6
                    'RMS
                    'DM-310 e D4

                    Serie1.SeriesName = [GetStrings](93 + gintLanguage) & "_1"
                    ' Each series takes its Y values from the matching Canal_n column of the query
                    ' result. Its name is GetStrings entry 93 offset by gintLanguage, with the
                    ' channel number appended.
                    Serie1.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_1")

                    Serie2.SeriesName = [GetStrings](93 + gintLanguage) & "_2"
                    Serie2.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_2")

                    Serie3.SeriesName = [GetStrings](93 + gintLanguage) & "_3"
                    Serie3.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_3")

                    Serie4.SeriesName = [GetStrings](93 + gintLanguage) & "_4"
                    Serie4.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_4")

                    Serie5.SeriesName = [GetStrings](93 + gintLanguage) & "_5"
                    Serie5.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_5")

                    Serie6.SeriesName = [GetStrings](93 + gintLanguage) & "_6"
                    Serie6.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_6")

                    Serie7.SeriesName = [GetStrings](93 + gintLanguage) & "_7"
                    Serie7.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_7")

                    Serie8.SeriesName = [GetStrings](93 + gintLanguage) & "_8"
                    Serie8.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_8")

                    Serie9.SeriesName = [GetStrings](93 + gintLanguage) & "_9"
                    Serie9.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_9")

                    Serie10.SeriesName = [GetStrings](93 + gintLanguage) & "_10"
                    Serie10.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_10")
                    ' Only the last series is bound to Date_time for its X values.
                    Serie10.BindComponent(SeriesComponent.ValueX, XDataProvider, "Date_time")


                    With VbChartWin1.Chart
                        ' Clears the series of any earlier plot before this sequence's channels
                        ' are added.
                        .RemoveAllSeries()

                        'setting axis label to be shown when mouse moves
                        'over surface, setting series marker line thickness
                        'so markers show up better when active

                        SerieID1 = .AddSeries(Serie1)
                        ' LabelSeries is reassigned after each add, so the last assignment wins:
                        ' Serie10, the series bound to Date_time, supplies the X axis labels.
                        .Grid.AxisX.LabelSeries = Serie1

                        SerieID2 = .AddSeries(Serie2)
                        .Grid.AxisX.LabelSeries = Serie2


                        SerieID3 = .AddSeries(Serie3)
                        .Grid.AxisX.LabelSeries = Serie3

                        SerieID4 = .AddSeries(Serie4)
                        .Grid.AxisX.LabelSeries = Serie4

                        SerieID5 = .AddSeries(Serie5)
                        .Grid.AxisX.LabelSeries = Serie5

                        SerieID6 = .AddSeries(Serie6)
                        .Grid.AxisX.LabelSeries = Serie6

                        SerieID7 = .AddSeries(Serie7)
                        .Grid.AxisX.LabelSeries = Serie7

                        SerieID8 = .AddSeries(Serie8)
                        .Grid.AxisX.LabelSeries = Serie8

                        SerieID9 = .AddSeries(Serie9)
                        .Grid.AxisX.LabelSeries = Serie9

                        SerieID10 = .AddSeries(Serie10)
                        .Grid.AxisX.LabelSeries = Serie10

                        ' These set how the markers look (white labels, 1.0 line thickness); the
                        ' two blocks after them decide whether labels and symbols are shown at
                        ' all.
                        .GetSeriesDrawing(SerieID1).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID2).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID3).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID4).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID5).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID6).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID7).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID8).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID9).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(SerieID10).MarkerLabelProperties.Color = Color.White

                        .GetSeriesDrawing(SerieID1).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID2).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID3).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID4).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID5).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID6).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID7).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID8).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID9).MarkerLine.Thickness = 1.0F
                        .GetSeriesDrawing(SerieID10).MarkerLine.Thickness = 1.0F

                        .GetSeriesDrawing(SerieID1).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID2).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID3).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID4).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID5).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID6).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID7).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID8).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID9).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID10).MarkerLabelsOn = MostrarCaptionPosicaoCursor

                        .GetSeriesDrawing(SerieID1).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID2).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID3).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID4).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID5).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID6).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID7).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID8).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID9).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID10).SymbolsOn = MostrarCaptionPosicaoCursor
                    End With

                ' Sixteen-channel layout. It follows the same steps as the ten-channel case, with
                ' Canal_1 to Canal_16 and with Serie16 carrying the Date_time X binding.
                Case 2, 5
                    'MAXVU
                    'DM-300 e D2
                    Serie1.SeriesName = [GetStrings](93 + gintLanguage) & "_1"
                    Serie1.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_1")

                    Serie2.SeriesName = [GetStrings](93 + gintLanguage) & "_2"
                    Serie2.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_2")

                    Serie3.SeriesName = [GetStrings](93 + gintLanguage) & "_3"
                    Serie3.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_3")

                    Serie4.SeriesName = [GetStrings](93 + gintLanguage) & "_4"
                    Serie4.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_4")

                    Serie5.SeriesName = [GetStrings](93 + gintLanguage) & "_5"
                    Serie5.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_5")

                    Serie6.SeriesName = [GetStrings](93 + gintLanguage) & "_6"
                    Serie6.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_6")

                    Serie7.SeriesName = [GetStrings](93 + gintLanguage) & "_7"
                    Serie7.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_7")

                    Serie8.SeriesName = [GetStrings](93 + gintLanguage) & "_8"
                    Serie8.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_8")

                    Serie9.SeriesName = [GetStrings](93 + gintLanguage) & "_9"
                    Serie9.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_9")

                    Serie10.SeriesName = [GetStrings](93 + gintLanguage) & "_10"
                    Serie10.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_10")

                    Serie11.SeriesName = [GetStrings](93 + gintLanguage) & "_11"
                    Serie11.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_11")

                    Serie12.SeriesName = [GetStrings](93 + gintLanguage) & "_12"
                    Serie12.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_12")

                    Serie13.SeriesName = [GetStrings](93 + gintLanguage) & "_13"
                    Serie13.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_13")

                    Serie14.SeriesName = [GetStrings](93 + gintLanguage) & "_14"
                    Serie14.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_14")

                    Serie15.SeriesName = [GetStrings](93 + gintLanguage) & "_15"
                    Serie15.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_15")

                    Serie16.SeriesName = [GetStrings](93 + gintLanguage) & "_16"
                    Serie16.BindComponent(SeriesComponent.ValueY, XDataProvider, "Canal_16")
                    Serie16.BindComponent(SeriesComponent.ValueX, XDataProvider, "Date_time")

                    With VbChartWin1.Chart
                        .RemoveAllSeries()

                        'setting axis label to be shown when mouse moves
                        'over surface, setting series marker line thickness
                        'so markers show up better when active

                        SerieID1 = .AddSeries(Serie1)
                        .Grid.AxisX.LabelSeries = Serie1

                        SerieID2 = .AddSeries(Serie2)
                        .Grid.AxisX.LabelSeries = Serie2


                        SerieID3 = .AddSeries(Serie3)
                        .Grid.AxisX.LabelSeries = Serie3

                        SerieID4 = .AddSeries(Serie4)
                        .Grid.AxisX.LabelSeries = Serie4

                        SerieID5 = .AddSeries(Serie5)
                        .Grid.AxisX.LabelSeries = Serie5

                        SerieID6 = .AddSeries(Serie6)
                        .Grid.AxisX.LabelSeries = Serie6

                        SerieID7 = .AddSeries(Serie7)
                        .Grid.AxisX.LabelSeries = Serie7

                        SerieID8 = .AddSeries(Serie8)
                        .Grid.AxisX.LabelSeries = Serie8

                        SerieID9 = .AddSeries(Serie9)
                        .Grid.AxisX.LabelSeries = Serie9

                        SerieID10 = .AddSeries(Serie10)
                        .Grid.AxisX.LabelSeries = Serie10

                        SerieID11 = .AddSeries(Serie11)
                        .Grid.AxisX.LabelSeries = Serie11

                        SerieID12 = .AddSeries(Serie12)
                        .Grid.AxisX.LabelSeries = Serie12

                        SerieID13 = .AddSeries(Serie13)
                        .Grid.AxisX.LabelSeries = Serie13

                        SerieID14 = .AddSeries(Serie14)
                        .Grid.AxisX.LabelSeries = Serie14

                        SerieID15 = .AddSeries(Serie15)
                        .Grid.AxisX.LabelSeries = Serie15

                        SerieID16 = .AddSeries(Serie16)
                        ' Serie16 is the last LabelSeries assignment, so its Date_time values
                        ' label the X axis.
                        .Grid.AxisX.LabelSeries = Serie16

                        ' Addresses the drawings by the positions 0 to 15 instead of the stored
                        ' SerieID values; ContRec serves only as this loop counter.
                        For ContRec = 0 To 15
                            .GetSeriesDrawing(ContRec).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(ContRec).MarkerLine.Thickness = 1.0F
                        Next

                        .GetSeriesDrawing(SerieID1).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID2).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID3).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID4).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID5).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID6).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID7).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID8).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID9).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID10).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID11).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID12).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID13).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID14).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID15).MarkerLabelsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID16).MarkerLabelsOn = MostrarCaptionPosicaoCursor

                        .GetSeriesDrawing(SerieID1).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID2).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID3).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID4).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID5).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID6).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID7).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID8).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID9).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID10).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID11).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID12).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID13).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID14).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID15).SymbolsOn = MostrarCaptionPosicaoCursor
                        .GetSeriesDrawing(SerieID16).SymbolsOn = MostrarCaptionPosicaoCursor
                    End With

            End Select

            ' These axis settings run after the Select Case, whichever branch ran or if none did.
            With VbChartWin1.Chart
                .Grid.AxisX.AxisMode = AxisMode.AxisModePeriodic
                ' Y starts on a log scale with five major ticks; the TipoEscala check below may
                ' replace both.
                .Grid.AxisY.AxisScale = AxisScaleType.AxisScaleLog
                .Grid.AxisY.MajorTickCount = 5
                .Grid.AxisX.AxisScale = AxisScaleType.AxisScaleLog

                ' More than 20 points in the window sets 20 X major ticks. The X tick count is set
                ' to 8 further down, before the layout is recalculated, and that value replaces
                ' this one.
                If gstrucChart.PontosJanela > 20 Then
                    .Grid.AxisX.MajorTickCount = 20
                End If

                ' Grid lines are turned off on both axes. The Y grid is switched back on a few
                ' lines below, and the user-scale branch can set both from the stored settings.
                .Grid.AxisX.GridLinesOn = False
                .Grid.AxisY.GridLinesOn = False


                'allow X axis labels to be shown in full
                .Grid.MarginAxisBottom = 130


                ' Rotated 270 degrees so the date-time labels run vertically inside the 130-unit
                ' bottom margin set above.
                .Grid.AxisX.LabelProperties.RotateAngle = 270.0F

                'allow Y axis labels to be shown in full
                .Grid.MarginAxisLeft = 70

                .Grid.AxisX.GridLineProperties.Transparency = 50
                .Grid.AxisY.GridLinesOn = True
                .Grid.AxisY.GridLineProperties.Transparency = 50

                ' TipoEscala 1 applies the user-defined Y range stored in gstrucChart. Any other
                ' value keeps the automatic log scale and records the values the chart chose.
                If gstrucChart.TipoEscala = 1 Then
                    ' The user scale takes the stored maximum, minimum and division count; for
                    ' example, max 100, min 0 and 5 divisions give ticks every 20.
                    .Grid.AxisY.AxisScale = AxisScaleType.AxisScaleUser
                    'Define Valor Maximo do Eixo
                    .Grid.AxisY.MaxAxisValueUser = gstrucChart.EsUsVMaxY
                    'Define Valor Minimo do Eixo
                    .Grid.AxisY.MinAxisValueUser = gstrucChart.EsUsVMinY
                    'Define Numero de Divisoes no Eixo
                    .Grid.AxisY.MajorTickCount = gstrucChart.EsUsDivY

                    ' In user mode, grid visibility for both axes also comes from the stored
                    ' settings.
                    .Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
                    .Grid.AxisY.GridLinesOn = gstrucChart.VerGridY

                Else
                    ' In automatic mode, Y is set to log with five ticks. The chart's current Y
                    ' limits, tick count and grid flags are then copied into gstrucChart before
                    ' the layout is recalculated.
                    .Grid.AxisY.AxisScale = AxisScaleType.AxisScaleLog
                    .Grid.AxisY.MajorTickCount = 5

                    'Bloco que grava os valores padrao
                    gstrucChart.EsUsVMaxY = .Grid.AxisY.GetActiveMaxValue
                    gstrucChart.EsUsVMinY = .Grid.AxisY.GetActiveMinValue
                    gstrucChart.EsUsDivY = .Grid.AxisY.MajorTickCount

                    gstrucChart.VerGridX = .Grid.AxisX.GridLinesOn
                    gstrucChart.VerGridY = .Grid.AxisY.GridLinesOn

                End If

                ' The axis background color comes from the stored chart settings.
                .Grid.AxisBackground.Color = gstrucChart.CorFundo
                'adjust data cursor labels to not finance, but to number
                .Grid.AxisY.LabelFormatMask = "#0.##"
                ' Final X tick count for every plot; it replaces the 20 set earlier when the
                ' window exceeds 20 points.
                .Grid.AxisX.MajorTickCount = 8

                With .Legend

                    ' The legend is drawn without a border over a fully transparent background.
                    .Border.BorderType = 0
                    .Background.Color = System.Drawing.Color.Transparent
                    .Background.Transparency = 100
                End With

                ' Recomputes the layout after all axis and legend changes, so the active axis
                ' values read afterwards reflect them.
                .RecalcLayout()
            End With

            ' The form is refreshed while the provider that the series are bound to is still open.
            Me.Refresh()
            XDataProvider.CloseConnection()
            ' Setting the provider to Nothing after closing it means the Finally block does not
            ' close it a second time on the normal path.
            XDataProvider = Nothing


            'Bloco que grava os valores padrao
            gstrucChart.EsUsVMaxY = VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue
            ' Together with the maximum on the line above, these stores run after RecalcLayout in
            ' both scale modes. gstrucChart therefore ends up holding the values the chart
            ' actually applied, replacing those the automatic branch saved before layout.
            gstrucChart.EsUsVMinY = VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue
            gstrucChart.EsUsDivY = VbChartWin1.Chart.Grid.AxisY.MajorTickCount
            gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn


            'alterado o cursor para o padrao do VB
            Windows.Forms.Application.UseWaitCursor = False
        End If
        Finally
            ' The provider is not Nothing here only when an exception occurred after it was
            ' created, because both early exits happen before creation and the normal path clears
            ' it.
            If XDataProvider IsNot Nothing Then XDataProvider.CloseConnection()
            ' Repeats the cursor reset so it also happens on early exits and exceptions.
            Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Handler bound to tstTesteBind. It plots two series from a fixed file named teste dm-310.his
    ''' in the application folder, reading every row of the equipment's _Grafico table with no
    ''' sequence or Index filter.
    ''' </summary>
    Private Sub tstTesteBind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstTesteBind.Click
        VbChartWin1.Chart.RemoveAllSeries()
        Dim Serie0 As Series
        Dim Serie1 As Series
        Dim XDataProvider As OleDBDataProvider

        Dim IDequip As Integer = 0
        Dim Saida As String = ""
        Call Sub_GetIDandNomeEqui(IDequip, Saida)


        XDataProvider = New OleDBDataProvider
        ' gstrAppPath is joined directly to the file name, so it must end with a path separator.
        XDataProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPath & "teste dm-310.his"
        ' With no WHERE or ORDER BY, rows come back in whatever order Jet returns them.
        XDataProvider.SelectString = "Select * From [" & Replace(Saida, "]", "]]") & "_Grafico] ; "
        XDataProvider.OpenConnection()


        Serie0 = New Series
        Serie0.SeriesName = [GetStrings](93 + gintLanguage) & "_1"
        ' Unlike Sub_PlotSequencia, the Y column name here is the GetStrings text with _1 appended
        ' rather than Canal_1, so it must match a column of that name in the test file.
        Serie0.BindComponent(SeriesComponent.ValueY, XDataProvider, [GetStrings](93 + gintLanguage) & "_1")
        ' Both series in this handler bind their X values to Date_time.
        Serie0.BindComponent(SeriesComponent.ValueX, XDataProvider, "Date_time")

        Serie1 = New Series
        Serie1.SeriesName = [GetStrings](93 + gintLanguage) & "_2"
        Serie1.BindComponent(SeriesComponent.ValueY, XDataProvider, [GetStrings](93 + gintLanguage) & "_2")
        Serie1.BindComponent(SeriesComponent.ValueX, XDataProvider, "Date_time")

        Dim SerieID0 As Integer
        Dim SerieID1 As Integer

        With VbChartWin1.Chart
            .RemoveAllSeries()

            'setting axis label to be shown when mouse moves
            'over surface, setting series marker line thickness
            'so markers show up better when active

            SerieID0 = .AddSeries(Serie0)
            ' Serie1 is assigned last, so it supplies the X axis labels.
            .Grid.AxisX.LabelSeries = Serie0

            SerieID1 = .AddSeries(Serie1)
            .Grid.AxisX.LabelSeries = Serie1

        End With

        VbChartWin1.Chart.RecalcLayout()
        Me.Refresh()
        XDataProvider.CloseConnection()


    End Sub

    ''' <summary>
    ''' Enter handler for the channel selection group box; its body is empty, so entering the box
    ''' does nothing.
    ''' </summary>
    Private Sub gbSelectChannel_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbSelectChannel.Enter

    End Sub


End Class
