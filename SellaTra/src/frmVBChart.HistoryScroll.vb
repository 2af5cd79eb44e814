' Redraws the history chart around a scroll position taken from a DAO/Jet history file. The
' routine reads the file path, sequence number and chart settings from the shared structures
' gstructDadosTrend and gstrucChart, and writes some of them back. It first reads the whole
' sequence to learn its last Index and the unit labels. It then binds an OleDB provider, limited
' to a window of Index values, to 10 or 16 channel series chosen by the equipment ID. Finally it
' styles the axes and fills per-channel text boxes from the single row at the scroll position.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData


Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

#Region "ROTINA DESENHA HISTÓRICO"


#Region "INICIALIZA BARRA DE SCROLL"

    ''' <summary>
    ''' Rebuilds the history chart so that it shows a window of fintQtdPontos Index values ending
    ''' near pintNewValue plus half the window, clamped to HScrollBar1.Maximum. It also refreshes
    ''' the unit labels from the last row of the sequence and the channel text boxes from the row
    ''' whose Index equals pintNewValue. It returns early, with nothing changed, when the window
    ''' size is not positive, the history path is empty, sintSizeSequencia is zero or the sequence
    ''' has no rows. pstrPathFile is not read; the file always comes from gstructDadosTrend.
    ''' </summary>
    Public Sub Sub_InitializeScrollBarGrafico(ByVal pintNewValue As Integer, Optional ByVal pstrPathFile As String = "")

        Dim fDB_Pcs As DAO.Database
        Dim fRecordCh As DAO.Recordset
        ' Starts as Nothing so the error handler can tell whether the provider was ever created
        ' before closing it.
        Dim fOleDBDataProvider1 As GraphicsServer.GSNet.SeriesData.OleDBDataProvider = Nothing
        Dim fintcont, fintMax, i, fintStart, fintQtdCh As Integer
        Dim fintmetade, fintLimInf, fintLimSup As Integer
        Dim fintID, fintQtdPontosHistorico As Integer
        Dim fBoolValor As Boolean
        Dim ftempo_inicio, ftempo_fim As Double
        Dim fstrSQL, fstrTrend As String
        Dim fstrNomeCanal As String
        Dim fintTotalCanais, fintEtapas As Integer

        fintStart = 0
        fintMax = 0
        fintLimSup = 0
        i = 0
        fintcont = 0
        fstrSQL = ""
        fintmetade = 0
        fintLimInf = 0
        fstrNomeCanal = ""

        ' Any runtime error below jumps to ErroGeralHistorico, which shows the message and closes
        ' whatever DAO objects and provider connection were opened.
        On Error GoTo ErroGeralHistorico

        'Quantidade de pontos ja na janela
        If gstrucChart.PontosJanela <= 0 Then Exit Sub
        ' fintQtdPontos is a class-level field, not a local one, so the window size chosen here,
        ' possibly shrunk below, stays on the form after the call.
        fintQtdPontos = gstrucChart.PontosJanela
        ' The trend name is cleared before the call; whatever it holds afterwards becomes the
        ' table-name prefix in "[<trend>_Grafico]", and fintID chooses the channel layout.
        fstrTrend = "" : Call Sub_GetIDandNomeEqui(fintID, fstrTrend)

        fintTotalCanais = 0

        ' IDs 1 and 6 use ten channels and IDs 2 and 5 use sixteen; any other ID leaves the count
        ' at 0, so the label and text-box loops do nothing and no series are bound.
        Select Case fintID

            Case 1, 6
                fintTotalCanais = 10
            Case 2, 5
                fintTotalCanais = 16

        End Select

        ftempo_inicio = DateAndTime.Timer

        'obtendo qdtade de pontos do historico contigo valor do ponto incial e tambem a qtdade
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then Exit Sub
        ' An empty path means there is no history to show, so the routine leaves before opening
        ' anything.
        fDB_Pcs = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' The database is already open at this point, so it must be closed before this early exit.
        If gstructDadosTrend.sintSizeSequencia = 0 Then
            fDB_Pcs.Close()
            Exit Sub
        End If

        ' Reads every row of the current history sequence in ascending Index order, only to find
        ' the last Index and the unit labels.
        fstrSQL = "SELECT * FROM [" & fstrTrend & "_Grafico] WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY Sequencia, Index ASC ;"
        fRecordCh = fDB_Pcs.OpenRecordset(fstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        With fRecordCh
            If fRecordCh.EOF = False Then

                .MoveFirst()

                ' Because rows are sorted ascending, the last row holds the highest Index. For
                ' example, a sequence whose rows run from Index 0 to 1500 gives
                ' fintQtdPontosHistorico = 1500.
                .MoveLast()

                fintQtdPontosHistorico = fRecordCh.Fields("Index").Value

                'REATUALIZA OS LABELS DAS UNIDADES
                For i = 1 To fintTotalCanais

                    Dim fnomelbl As String = "Unidade_C_" & i

                    ' Unit labels come from the Unidade_C_1..n columns of that last row; a Null
                    ' column leaves the label's previous text in place. fArrayOfUnitLabel is
                    ' indexed from 1.
                    If IsDBNull(fRecordCh.Fields(fnomelbl).Value) = False Then

                        fArrayOfUnitLabel(i).Text = (fRecordCh.Fields(fnomelbl).Value)

                    End If


                Next i

            Else
                ' No rows for this sequence: both DAO objects are closed and the chart is left as
                ' it was.
                fRecordCh.Close()
                fDB_Pcs.Close()
                Exit Sub

            End If
        End With
        fRecordCh.Close()

        ' The window can never be wider than the history itself. With PontosJanela 200 and a last
        ' Index of 120, the window becomes 120 and that value is written back to
        ' gstrucChart.PontosJanela.
        If fintQtdPontosHistorico < fintQtdPontos Then

            fintQtdPontos = fintQtdPontosHistorico
            gstrucChart.PontosJanela = fintQtdPontos.ToString

        End If

        ' The "/" operator divides as floating point and the result is rounded to Integer with
        ' banker's rounding: a window of 100 gives 50, 5 gives 2 and 7 gives 4.
        fintmetade = (fintQtdPontos / 2)

        ' Perform zooming and set the viewing range.
        fintLimInf = pintNewValue - fintmetade - 1
        If (fintLimInf) < 0 Then
            fintLimInf = 0
        End If
        ' The upper bound is the scroll value plus half the window, capped at HScrollBar1.Maximum.
        ' With a window of 100 and a Maximum of 1000, a scroll value of 500 gives 550, and 980
        ' gives 1030, capped to 1000.
        fintLimSup = pintNewValue + fintmetade
        If fintLimSup > HScrollBar1.Maximum Then
            fintLimSup = HScrollBar1.Maximum
        End If
        ' The lower bound is finally taken as the upper bound minus the window, replacing the
        ' value computed above. That gives 450 for an upper bound of 550 and 900 for 1000. Near
        ' the start, a scroll value of 10 gives 60 - 100 = -40, clamped to 0, so only Index values
        ' 0 to 60 are shown.
        fintLimInf = fintLimSup - fintQtdPontos
        If fintLimInf < 0 Then
            fintLimInf = 0
        End If

        fOleDBDataProvider1 = New GraphicsServer.GSNet.SeriesData.OleDBDataProvider

        Const fstrcOledbCon As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = "

        ' The provider reads the same history file as the DAO database, through the Jet OLE DB
        ' provider.
        fOleDBDataProvider1.ConnectionString = fstrcOledbCon & gstructDadosTrend.strPathFileHistoricoTrend

        With fOleDBDataProvider1
            ' Both bounds are inclusive, so up to fintQtdPontos + 1 rows of this sequence are
            ' bound to the series, in ascending Index order.
            .SelectString = "Select * From [" & fstrTrend & _
            "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & fintLimInf & " AND [Index] <= " & fintLimSup & " ORDER BY Index ASC ;"
        End With

        ' The connection is opened before any series is bound to the provider and stays open until
        ' the end of the routine or the error handler.
        fOleDBDataProvider1.OpenConnection()
        fBoolValor = False 'AMBIENTE BATCH
        ' This call runs after the connection is open and before any series is bound or added to
        ' the chart.
        Call sub_SelectTipoGrafico()

        Select Case fintID

            ' Ten-channel layout: each series Y component is bound to the matching Canal_n column
            ' and named with the localized string at 93 + gintLanguage plus "_n".
            Case 1, 6

                Channel_1_H.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                Channel_1_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_1")

                Channel_2_H.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                Channel_2_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_2")

                Channel_3_H.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                Channel_3_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_3")

                Channel_4_H.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                Channel_4_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_4")

                Channel_5_H.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                Channel_5_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_5")

                Channel_6_H.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                Channel_6_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_6")

                Channel_7_H.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                Channel_7_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_7")

                Channel_8_H.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                Channel_8_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_8")

                Channel_9_H.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                Channel_9_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_9")

                Channel_10_H.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                Channel_10_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_10")
                ' Only the last series gets its Time component bound to Date_time; the X-axis
                ' labels below are taken from that series.
                Channel_10_H.BindComponent(SeriesComponent.Time, fOleDBDataProvider1, "Date_time")

                With VbChartWin1.Chart

                    ' All series are removed before the channels are added again, so repeated
                    ' scrolling does not stack duplicates. The positions returned by AddSeries are
                    ' kept in the Channel_n_Index_H fields and used for styling below.
                    .RemoveAllSeries()

                    Channel_1_Index_H = .AddSeries(Channel_1_H)
                    ' LabelSeries is reassigned after every add, so the value that stays is the
                    ' final one, Channel_10_H, which is the series with Date_time bound.
                    .Grid.AxisX.LabelSeries = Channel_1_H

                    Channel_2_Index_H = .AddSeries(Channel_2_H)
                    .Grid.AxisX.LabelSeries = Channel_2_H

                    Channel_3_Index_H = .AddSeries(Channel_3_H)
                    .Grid.AxisX.LabelSeries = Channel_3_H

                    Channel_4_Index_H = .AddSeries(Channel_4_H)
                    .Grid.AxisX.LabelSeries = Channel_4_H

                    Channel_5_Index_H = .AddSeries(Channel_5_H)
                    .Grid.AxisX.LabelSeries = Channel_5_H

                    Channel_6_Index_H = .AddSeries(Channel_6_H)
                    .Grid.AxisX.LabelSeries = Channel_6_H

                    Channel_7_Index_H = .AddSeries(Channel_7_H)
                    .Grid.AxisX.LabelSeries = Channel_7_H

                    Channel_8_Index_H = .AddSeries(Channel_8_H)
                    .Grid.AxisX.LabelSeries = Channel_8_H

                    Channel_9_Index_H = .AddSeries(Channel_9_H)
                    .Grid.AxisX.LabelSeries = Channel_9_H

                    Channel_10_Index_H = .AddSeries(Channel_10_H)
                    .Grid.AxisX.LabelSeries = Channel_10_H

                    ' Marker labels on every series follow gstrucChart.VerValor, and symbols
                    ' follow gstrucChart.VerMarcador. fBoolValor is reused for both.
                    If gstrucChart.VerValor = True Then

                        fBoolValor = True

                    Else

                        fBoolValor = False

                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = fBoolValor

                    If gstrucChart.VerMarcador = True Then

                        fBoolValor = True

                    Else

                        fBoolValor = False

                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = fBoolValor


                End With

            ' Sixteen-channel layout: same binding pattern over Canal_1..Canal_16, with Date_time
            ' bound only on Channel_16_H, which ends up as the X label series.
            Case 2, 5

                Channel_1_H.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                Channel_1_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_1")

                Channel_2_H.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                Channel_2_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_2")

                Channel_3_H.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                Channel_3_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_3")

                Channel_4_H.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                Channel_4_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_4")

                Channel_5_H.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                Channel_5_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_5")

                Channel_6_H.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                Channel_6_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_6")

                Channel_7_H.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                Channel_7_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_7")

                Channel_8_H.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                Channel_8_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_8")

                Channel_9_H.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                Channel_9_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_9")

                Channel_10_H.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                Channel_10_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_10")

                Channel_11_H.SeriesName = GetStrings(93 + gintLanguage) & "_11"
                Channel_11_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_11")

                Channel_12_H.SeriesName = GetStrings(93 + gintLanguage) & "_12"
                Channel_12_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_12")

                Channel_13_H.SeriesName = GetStrings(93 + gintLanguage) & "_13"
                Channel_13_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_13")

                Channel_14_H.SeriesName = GetStrings(93 + gintLanguage) & "_14"
                Channel_14_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_14")

                Channel_15_H.SeriesName = GetStrings(93 + gintLanguage) & "_15"
                Channel_15_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_15")

                Channel_16_H.SeriesName = GetStrings(93 + gintLanguage) & "_16"
                Channel_16_H.BindComponent(SeriesComponent.Y, fOleDBDataProvider1, "Canal_16")
                Channel_16_H.BindComponent(SeriesComponent.Time, fOleDBDataProvider1, "Date_time")

                With VbChartWin1.Chart

                    .RemoveAllSeries()

                    Channel_1_Index_H = .AddSeries(Channel_1_H)
                    .Grid.AxisX.LabelSeries = Channel_1_H

                    Channel_2_Index_H = .AddSeries(Channel_2_H)
                    .Grid.AxisX.LabelSeries = Channel_2_H

                    Channel_3_Index_H = .AddSeries(Channel_3_H)
                    .Grid.AxisX.LabelSeries = Channel_3_H

                    Channel_4_Index_H = .AddSeries(Channel_4_H)
                    .Grid.AxisX.LabelSeries = Channel_4_H

                    Channel_5_Index_H = .AddSeries(Channel_5_H)
                    .Grid.AxisX.LabelSeries = Channel_5_H

                    Channel_6_Index_H = .AddSeries(Channel_6_H)
                    .Grid.AxisX.LabelSeries = Channel_6_H

                    Channel_7_Index_H = .AddSeries(Channel_7_H)
                    .Grid.AxisX.LabelSeries = Channel_7_H

                    Channel_8_Index_H = .AddSeries(Channel_8_H)
                    .Grid.AxisX.LabelSeries = Channel_8_H

                    Channel_9_Index_H = .AddSeries(Channel_9_H)
                    .Grid.AxisX.LabelSeries = Channel_9_H

                    Channel_10_Index_H = .AddSeries(Channel_10_H)
                    .Grid.AxisX.LabelSeries = Channel_10_H

                    Channel_11_Index_H = .AddSeries(Channel_11_H)
                    .Grid.AxisX.LabelSeries = Channel_11_H

                    Channel_12_Index_H = .AddSeries(Channel_12_H)
                    .Grid.AxisX.LabelSeries = Channel_12_H

                    Channel_13_Index_H = .AddSeries(Channel_13_H)
                    .Grid.AxisX.LabelSeries = Channel_13_H

                    Channel_14_Index_H = .AddSeries(Channel_14_H)
                    .Grid.AxisX.LabelSeries = Channel_14_H

                    Channel_15_Index_H = .AddSeries(Channel_15_H)
                    .Grid.AxisX.LabelSeries = Channel_15_H

                    Channel_16_Index_H = .AddSeries(Channel_16_H)
                    .Grid.AxisX.LabelSeries = Channel_16_H

                    ' This loop styles the series by drawing positions 0 to 15 rather than by the
                    ' stored indices. It therefore expects the sixteen series just added, after
                    ' RemoveAllSeries, to occupy exactly those positions.
                    For i = 0 To 15

                        CType(.GetSeriesDrawing(i).MarkerLabelProperties, TextPainter).Color = Drawing.Color.White
                        .GetSeriesDrawing(i).MarkerLine.Thickness = 1

                    Next i

                    If gstrucChart.VerValor = True Then

                        fBoolValor = True

                    Else

                        fBoolValor = False

                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_11_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_12_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_13_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_14_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_15_Index_H).MarkerLabelsOn = fBoolValor
                    .GetSeriesDrawing(Channel_16_Index_H).MarkerLabelsOn = fBoolValor


                    .GetSeriesDrawing(Channel_11_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_12_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_13_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_14_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_15_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_16_Index_H).MarkerLine.Thickness = 1


                    If gstrucChart.VerMarcador = True Then

                        fBoolValor = True

                    Else

                        fBoolValor = False

                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_11_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_12_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_13_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_14_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_15_Index_H).SymbolsOn = fBoolValor
                    .GetSeriesDrawing(Channel_16_Index_H).SymbolsOn = fBoolValor

                End With

        End Select

        With VbChartWin1.Chart

            ' The X axis is plotted by values on a user-set scale, for both channel layouts.
            VbChartWin1.Chart.Grid.AxisX.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.ByValues
            VbChartWin1.Chart.Grid.AxisX.AxisScale = AxisScaleType.User
            VbChartWin1.Chart.Grid.AxisX.AxisPosition = AxisPositionType.CustomValue

            ' With TipoEscala = 1, the Y range, tick count and grid flags all come from
            ' gstrucChart; otherwise the Y axis auto-scales with 5 major ticks.
            If gstrucChart.TipoEscala = 1 Then 'SCALA USUARIO

                VbChartWin1.Chart.Grid.AxisY.AxisScale = AxisScaleType.User
                VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser = gstrucChart.EsUsVMaxY
                VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser = gstrucChart.EsUsVMinY
                VbChartWin1.Chart.Grid.AxisY.MajorTickCount = gstrucChart.EsUsDivY
                VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
                VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY

            Else

                VbChartWin1.Chart.Grid.AxisY.AxisScale = AxisScaleType.Auto
                VbChartWin1.Chart.Grid.AxisY.MajorTickCount = 5
                ' In auto mode, the active Y range and grid flags are copied back into
                ' gstrucChart. They are read again after RecalcLayout further down, where they
                ' reflect the final layout.
                gstrucChart.EsUsVMaxY = VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue
                gstrucChart.EsUsVMinY = VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue
                gstrucChart.EsUsDivY = VbChartWin1.Chart.Grid.AxisY.MajorTickCount
                gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
                gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

            End If

            VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

            ' The bottom margin of 130 leaves room for the X labels, which are rotated 270 degrees
            ' to run vertically; both axes draw their grid lines at 50 transparency.
            VbChartWin1.Chart.Grid.AxisX.MajorTickCount = 8
            VbChartWin1.Chart.Grid.MarginAxisBottom = 130
            VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270
            VbChartWin1.Chart.Grid.MarginAxisLeft = 70
            VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50

            ' Outside user scale, Y grid lines are forced on; this runs after VerGridY was copied,
            ' and the later write-back records the forced value.
            If gstrucChart.TipoEscala <> 1 Then
                VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
            End If
            VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

            With VbChartWin1.Chart.Legend

                ' The legend has no border and a fully transparent background, so it does not hide
                ' the plot beneath it.
                .Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.NoBorder
                .Background.Color = Color.Transparent
                .Background.Transparency = 100

            End With

            ' The layout is recalculated before the active Y range is read back below, so those
            ' values match what is drawn.
            .RecalcLayout()

        End With

        ' This recomputes the same channel count from fintID as at the start of the routine: 10
        ' for IDs 1 and 6, and 16 for IDs 2 and 5.
        Select Case fintID


            Case 1, 6
                fintTotalCanais = 10
            Case 2, 5
                fintTotalCanais = 16

        End Select


        ' Selects only the row at the exact scroll position, to show its channel values in the
        ' text boxes.
        fstrSQL = "SELECT * FROM [" & fstrTrend & "_Grafico] WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Index = " & pintNewValue & " ;"

        ' The boxes are cleared first, so a missing row or a Null column leaves them blank instead
        ' of showing a previous position's values. fArrayOfTextBox is indexed from 1.
        For i = 1 To fintTotalCanais
            fArrayOfTextBox(i).Text = String.Empty
        Next i

        fRecordCh = fDB_Pcs.OpenRecordset(fstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If fRecordCh.EOF = False Then

            For i = 1 To fintTotalCanais
                Dim fnomecanal As String = "Canal_" & i

                If IsDBNull(fRecordCh.Fields(fnomecanal).Value) = False Then

                    fArrayOfTextBox(i).Text = (fRecordCh.Fields(fnomecanal).Value)

                End If

            Next i

        End If

        ' Both DAO objects are closed here on the normal path; on error, the handler closes them
        ' instead.
        fRecordCh.Close()
        fDB_Pcs.Close()

        ' In both scale modes, gstrucChart receives the Y range, tick count and grid flags that
        ' are actually in effect after layout.
        gstrucChart.EsUsVMaxY = VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue
        gstrucChart.EsUsVMinY = VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue
        gstrucChart.EsUsDivY = VbChartWin1.Chart.Grid.AxisY.MajorTickCount
        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        Dim fintcontPoint As Integer = Channel_1_H.DataPointCount(SeriesComponent.X)

        ftempo_fim = DateAndTime.Timer

        ' The provider connection is closed last, after all chart reads. Exit Sub then keeps
        ' control from falling into the error handler.
        fOleDBDataProvider1.CloseConnection()

        Exit Sub

ErroGeralHistorico:

        ' Shows the error text, hands both DAO objects to Sub_FechaDAO, and closes the provider
        ' only if it was created. The routine then ends without redrawing further.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Call Sub_FechaDAO(fRecordCh, fDB_Pcs)
        If fOleDBDataProvider1 IsNot Nothing Then fOleDBDataProvider1.CloseConnection()

    End Sub

#End Region


#End Region

End Class
