' Repositions the historical trend chart around a scroll value. It reads the Index range of the
' current sequence from the Jet database file named in gstructDadosTrend, sets the horizontal
' scroll bar range from it, and centres a window of fintQtdPontos indexes on the requested value.
' The chart series are bound to the window query. A second OleDb query fills the per-channel text
' boxes for the exact scroll index, and a data reader over the same window builds the per-channel
' tooltip collections. Chart axis state is written back into gstrucChart at the end, and
' fblnScrollProcessing is raised while the work runs and cleared on every exit after it is set,
' including the error handler.
Imports System.Data.OleDb
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData

Partial Public Class frmVBChart
	Inherits System.Windows.Forms.Form

#Region "   Initialize Scroll Bar for Trend Graphic"

	''' <summary>
	''' pintNewValue is the Index at the centre of the plotted window and also the single row whose
	''' values are shown in the channel text boxes.
	''' </summary>
	Sub Sub_UpdateScrollBarGrafico(ByVal pintNewValue As Integer, Optional ByVal pstrPathFile As String = "")

		Dim DBconnection As OleDbConnection
		Dim commandObj As OleDbCommand
		Dim adapter As OleDbDataAdapter

		Dim i As Integer
		Dim blnEscalaAuto As Boolean
		Dim dbase As DAO.Database
		Dim exectime As Double
		Dim tmStart As Double
		Dim intQtdRegistros As Integer
		Dim intHalfWindosSize As Integer
		Dim intIndexStart As Integer
		Dim intIndexEnd As Integer
		Dim intIndexMin As Integer
		Dim intIndexMax As Integer
		Dim rs As DAO.Recordset
		Dim strQuery As String
		Dim intIDEqui As Integer
		Dim intQtdCanal As Integer
		Dim drRow As DataRow
		Dim dTable As DataTable
		Dim strDataField As String
		Dim intPosX As Integer
		Dim strNomeEQui As String
		Dim strCanal As String

		intQtdRegistros = 0
		intIndexEnd = 0
		intIndexStart = 0
		intHalfWindosSize = 0
		i = 0
		intIndexMin = 0
		intIndexMax = 0
		intIDEqui = 0
		strNomeEQui = ""
		strQuery = ""

		With gstructDadosTrend
			' These two exits happen before fblnScrollProcessing is raised, so the flag keeps
			' whatever value it already had.
			If IsNothing(.strPathFileHistoricoTrend) Then Exit Sub
			If .strPathFileHistoricoTrend.Length = 0 Then Exit Sub  ' No Data available to display
		End With

		'===========================================================================

		fblnScrollProcessing = True

		' The OleDb objects are created before error handling is switched on, so the handler can
		' always call Close on DBconnection.
		DBconnection = New OleDbConnection
		commandObj = New OleDbCommand
		adapter = New OleDbDataAdapter

		' From here any runtime error jumps to ErrorHandlerUpdate, which reports it, passes the
		' DAO objects to Sub_FechaDAO, closes the connection and clears fblnScrollProcessing.
		On Error GoTo ErrorHandlerUpdate

		With gstructDadosTrend

			If .strPathFileHistoricoTrend Is Nothing Then
				fblnScrollProcessing = False
				Exit Sub
			End If

			' This connection stays open for the rest of the routine and serves both the
			' single-row text box query and the tooltip reader near the end.
			DBconnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & .strPathFileHistoricoTrend
			commandObj.Connection = DBconnection
			DBconnection.Open()

			With gstrucChart
				' A window size of zero or less leaves nothing to plot, so the routine closes the
				' connection and stops.
				If .PontosJanela <= 0 Then
					DBconnection.Close()
					fblnScrollProcessing = False
					Exit Sub
				End If

			End With

			' When the online trend bit is not set in gintOnLineStatus, the window size is taken
			' from the chart settings; otherwise fintQtdPontos keeps its current value.
			If (gintOnLineStatus And gcstOLTrendState) <> gcstOLTrendState Then
				fintQtdPontos = gstrucChart.PontosJanela
			End If

			' intIDEqui and strNomeEQui are 0 and empty before this call; the table name
			' [strNomeEQui_Grafico] and the channel count below depend on what it leaves in them.
			Sub_GetIDandNomeEqui(intIDEqui, strNomeEQui)

			intQtdCanal = 0
			' Equipment ids 1 and 6 have ten channel columns and ids 2 and 5 have sixteen; any
			' other id leaves intQtdCanal at 0 and matches neither chart branch below.
			Select Case intIDEqui
				Case 1, 6
					intQtdCanal = 10
				Case 2, 5
					intQtdCanal = 16
			End Select

			tmStart = DateAndTime.Timer
			' DAO is used only to find the Index range of the sequence; the data itself is read
			' through OleDb later.
			dbase = DAODBEngine_definst.OpenDatabase(.strPathFileHistoricoTrend)

			' Rows are sorted by Index, so MoveFirst and MoveLast below land on the smallest and
			' largest Index of this sequence.
			strQuery = "SELECT * FROM [" & strNomeEQui & "_Grafico] Where " & _
					"Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
					" ORDER BY Index, Index ASC ;"

			' main recordSet.
			rs = dbase.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

			' The first and last Index bound the scroll bar, and the largest is also kept as
			' sintSizeSequencia.
			If (rs.EOF = False) Then
				' On the first pass, rs.Movelast goes all the way to the end.
				rs.MoveFirst()
				intIndexMin = rs.Fields("Index").Value
				rs.MoveLast()
				intIndexMax = rs.Fields("Index").Value

				' Setup the range of the scroll bar.
				HScrollBar1.Minimum = intIndexMin
				HScrollBar1.Maximum = intIndexMax
				gstructDadosTrend.sintSizeSequencia = intIndexMax
			Else
				' No rows for this sequence: the DAO and OleDb objects are closed and the chart is
				' left as it was.
				rs.Close()
				rs = Nothing
				dbase.Close()
				dbase = Nothing
				DBconnection.Close()
				fblnScrollProcessing = False
				Exit Sub
			End If

			rs.Close()
			rs = Nothing
			dbase.Close()
			dbase = Nothing

			' sintSizeSequencia is the largest Index, so a sequence whose only row has Index 0
			' also stops here.
			If (gstructDadosTrend.sintSizeSequencia = 0) Then
				DBconnection.Close()
				fblnScrollProcessing = False
				Exit Sub
			End If

		End With

		If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
			fblnScrollProcessing = False
			Exit Sub
		End If

		' The window cannot be wider than the largest Index. For example, with intIndexMax 60 and
		' fintQtdPontos 100 the window becomes 60, and outside online trend mode that size is also
		' saved as PontosJanela.
		If intIndexMax < fintQtdPontos Then
			fintQtdPontos = intIndexMax
			If (gintOnLineStatus And gcstOLTrendState) <> gcstOLTrendState Then
				gstrucChart.PontosJanela = fintQtdPontos.ToString
			End If
		End If

		' The division yields a Double that is rounded to Integer on assignment with
		' round-half-to-even, so a window of 5 gives a half width of 2 and a window of 7 gives 4.
		intHalfWindosSize = fintQtdPontos / 2
		' This start is provisional; it is recomputed from the clamped end index below.
		intIndexStart = pintNewValue - intHalfWindosSize - 1

		If intIndexStart < 0 Then
			intIndexStart = 0
		End If

		' Worked example with fintQtdPontos 100 and Maximum 1000: value 500 gives end 550 and
		' start 450; value 980 gives end clamped to 1000 and start 900; value 10 gives end 60 and
		' start -40, clamped to 0, so near the beginning the range is shorter than the window.
		intIndexEnd = pintNewValue + intHalfWindosSize

		If intIndexEnd > HScrollBar1.Maximum Then
			intIndexEnd = HScrollBar1.Maximum
		End If

		' Deriving the start from the clamped end keeps the full window width when the value is
		' close to the Maximum.
		intIndexStart = intIndexEnd - fintQtdPontos

		If intIndexStart < 0 Then
			intIndexStart = 0
		End If

		' The series bound below read their Canal_n and Date_time columns through dp, filtered to
		' the inclusive index range intIndexStart to intIndexEnd of the current sequence.
		dp.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
		dp.SelectString = "Select * From [" & strNomeEQui & "_Grafico] Where " & _
				"Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
				" AND [Index] >= " & intIndexStart & _
				" AND [Index] <= " & intIndexEnd & _
				" ORDER BY Index ASC ;"
		dp.OpenConnection()

		gstrucChart.PlotPontoInicial = intIndexStart
		gstrucChart.PlotPontoFinal = intIndexEnd

		blnEscalaAuto = False
		' Get XY series type
		sub_SelectTipoGrafico()

		' Each branch names every series with localized string 93 + gintLanguage plus the channel
		' number and binds Y to the matching Canal_n column; only one series in each branch gets
		' the Date_time X binding.
		Select Case intIDEqui
			Case 1, 6

				Channel_1_H.SeriesName = GetStrings(93 + gintLanguage) & "_1"
				Channel_1_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_1")
				Channel_2_H.SeriesName = GetStrings(93 + gintLanguage) & "_2"
				Channel_2_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_2")
				Channel_3_H.SeriesName = GetStrings(93 + gintLanguage) & "_3"
				Channel_3_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_3")
				Channel_4_H.SeriesName = GetStrings(93 + gintLanguage) & "_4"
				Channel_4_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_4")
				Channel_5_H.SeriesName = GetStrings(93 + gintLanguage) & "_5"
				Channel_5_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_5")
				Channel_6_H.SeriesName = GetStrings(93 + gintLanguage) & "_6"
				Channel_6_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_6")
				Channel_7_H.SeriesName = GetStrings(93 + gintLanguage) & "_7"
				Channel_7_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_7")
				Channel_8_H.SeriesName = GetStrings(93 + gintLanguage) & "_8"
				Channel_8_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_8")
				Channel_9_H.SeriesName = GetStrings(93 + gintLanguage) & "_9"
				Channel_9_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_9")
				Channel_10_H.SeriesName = GetStrings(93 + gintLanguage) & "_10"
				Channel_10_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_10")
				' Date time is common to all series
				Channel_10_H.BindComponent(SeriesComponent.ValueX, dp, "Date_time")

				' XY plot.
				With VbChartWin1.Chart

					' RemoveAllSeries drops the series from the previous scroll position before
					' they are re-added. LabelSeries is reassigned after each AddSeries, so the
					' last one added, Channel_10_H, ends as the X label source, and that is the
					' series carrying Date_time.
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

					CType(.GetSeriesDrawing(Channel_1_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_2_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_3_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_4_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_5_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_6_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_7_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_8_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_9_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
					CType(.GetSeriesDrawing(Channel_10_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White

					' blnEscalaAuto serves only as a scratch flag here: first it carries VerValor
					' for the value labels, then VerMarcador for the point symbols.
					If gstrucChart.VerValor Then
						blnEscalaAuto = True
					Else
						blnEscalaAuto = False
					End If

					.GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = blnEscalaAuto

					If gstrucChart.VerMarcador Then
						blnEscalaAuto = True
					Else
						blnEscalaAuto = False
					End If

					.GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = blnEscalaAuto

				End With
			Case 2, 5

				Channel_1_H.SeriesName = GetStrings(93 + gintLanguage) & "_1"
				Channel_1_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_1")
				Channel_2_H.SeriesName = GetStrings(93 + gintLanguage) & "_2"
				Channel_2_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_2")
				Channel_3_H.SeriesName = GetStrings(93 + gintLanguage) & "_3"
				Channel_3_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_3")
				Channel_4_H.SeriesName = GetStrings(93 + gintLanguage) & "_4"
				Channel_4_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_4")
				Channel_5_H.SeriesName = GetStrings(93 + gintLanguage) & "_5"
				Channel_5_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_5")
				Channel_6_H.SeriesName = GetStrings(93 + gintLanguage) & "_6"
				Channel_6_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_6")
				Channel_7_H.SeriesName = GetStrings(93 + gintLanguage) & "_7"
				Channel_7_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_7")
				Channel_8_H.SeriesName = GetStrings(93 + gintLanguage) & "_8"
				Channel_8_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_8")
				Channel_9_H.SeriesName = GetStrings(93 + gintLanguage) & "_9"
				Channel_9_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_9")
				Channel_10_H.SeriesName = GetStrings(93 + gintLanguage) & "_10"
				Channel_10_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_10")
				Channel_11_H.SeriesName = GetStrings(93 + gintLanguage) & "_11"
				Channel_11_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_11")
				Channel_12_H.SeriesName = GetStrings(93 + gintLanguage) & "_12"
				Channel_12_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_12")
				Channel_13_H.SeriesName = GetStrings(93 + gintLanguage) & "_13"
				Channel_13_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_13")
				Channel_14_H.SeriesName = GetStrings(93 + gintLanguage) & "_14"
				Channel_14_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_14")
				Channel_15_H.SeriesName = GetStrings(93 + gintLanguage) & "_15"
				Channel_15_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_15")
				Channel_16_H.SeriesName = GetStrings(93 + gintLanguage) & "_16"
				Channel_16_H.BindComponent(SeriesComponent.ValueY1, dp, "Canal_16")

				' Date time is common to all series
				If intIDEqui = 2 Or intIDEqui = 26 Then
					' For equipment 2 the ambient temperature series carries the Date_time X
					' values; otherwise Channel_16_H does.
					Temp_Amb_H.SeriesName = "Temp_Amb"
					Temp_Amb_H.BindComponent(SeriesComponent.ValueY1, dp, "TempAmbiente")
					Temp_Amb_H.BindComponent(SeriesComponent.ValueX, dp, "Date_time")
				Else
					Channel_16_H.BindComponent(SeriesComponent.ValueX, dp, "Date_time")
				End If

				' XY plot.
				With VbChartWin1.Chart

					' As in the ten-channel branch, the last series added becomes LabelSeries:
					' Temp_Amb_H for equipment 2 and Channel_16_H otherwise, which matches the
					' series bound to Date_time.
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

					If intIDEqui = 2 Or intIDEqui = 26 Then
						TempAmb_Index_H = .AddSeries(Temp_Amb_H)
						.Grid.AxisX.LabelSeries = Temp_Amb_H
					End If

					' Drawings are addressed here by position 0 to 15 rather than through the
					' stored Channel_n_Index_H values; the temperature series gets the same white
					' labels and line thickness separately below.
					For i = 0 To 15
						CType(.GetSeriesDrawing(i).MarkerLabelProperties, TextPainter).Color = Color.White
						.GetSeriesDrawing(i).MarkerLine.Thickness = 1
					Next

					If gstrucChart.VerValor Then
						blnEscalaAuto = True
					Else
						blnEscalaAuto = False
					End If

					.GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_11_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_12_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_13_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_14_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_15_Index_H).MarkerLabelsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_16_Index_H).MarkerLabelsOn = blnEscalaAuto

					If intIDEqui = 2 Or intIDEqui = 26 Then
						.GetSeriesDrawing(TempAmb_Index_H).MarkerLabelsOn = blnEscalaAuto
						CType(.GetSeriesDrawing(TempAmb_Index_H).MarkerLabelProperties, TextPainter).Color = Color.White
						.GetSeriesDrawing(TempAmb_Index_H).MarkerLine.Thickness = 1
					End If

					If gstrucChart.VerMarcador Then
						blnEscalaAuto = True
					Else
						blnEscalaAuto = False
					End If

					.GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_11_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_12_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_13_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_14_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_15_Index_H).SymbolsOn = blnEscalaAuto
					.GetSeriesDrawing(Channel_16_Index_H).SymbolsOn = blnEscalaAuto

					If intIDEqui = 2 Or intIDEqui = 26 Then
						.GetSeriesDrawing(TempAmb_Index_H).SymbolsOn = blnEscalaAuto
					End If

				End With

		End Select

		With VbChartWin1.Chart

			.Grid.AxisX.AxisMode = AxisMode.Linear
			.Grid.AxisX.AxisScale = AxisScaleType.Linear
			.Grid.AxisX.AxisPosition = AxisPositionType.Zero

			' TipoEscala 1 is the user scale, where the Y limits, tick count and grid flags come
			' from gstrucChart. Any other value lets the chart choose the Y limits and copies the
			' resulting values back into gstrucChart.
			If gstrucChart.TipoEscala = 1 Then
				.Grid.AxisY.AxisScale = AxisScaleType.Linear
				.Grid.AxisY.MaxAxisValueUser = gstrucChart.EsUsVMaxY
				.Grid.AxisY.MinAxisValueUser = gstrucChart.EsUsVMinY
				.Grid.AxisY.MajorTickCount = gstrucChart.EsUsDivY
				.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
				.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
				If gstrucChart.PontosJanela > 20 Then
					.Grid.AxisX.MajorTickCount = 20
				End If
			Else
				.Grid.AxisY.AxisScale = AxisScaleType.CoordinateLinear
				.Grid.AxisY.MajorTickCount = 5
				gstrucChart.EsUsVMaxY = .Grid.AxisY.GetActiveMaxValue
				gstrucChart.EsUsVMinY = .Grid.AxisY.GetActiveMinValue
				gstrucChart.EsUsDivY = .Grid.AxisY.MajorTickCount
				gstrucChart.VerGridX = .Grid.AxisX.GridLinesOn
				gstrucChart.VerGridY = .Grid.AxisY.GridLinesOn
			End If

			' This is set after the scale branch, so the X axis ends with 8 major ticks whichever
			' branch ran.
			.Grid.AxisX.MajorTickCount = 8
			VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo
			' The mask shows at least one integer digit and up to two decimals, so 3.14159 is
			' shown as 3.14 and 0.5 as 0.5.
			.Grid.AxisY.LabelFormatMask = "#0.##"
			VbChartWin1.Chart.Grid.MarginAxisBottom = 130
			' The 270 degree rotation stands the date labels on end, and the 130 bottom margin
			' leaves room for them.
			VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270
			VbChartWin1.Chart.Grid.MarginAxisLeft = 70

			'Colocando o grade de um jeito que o X não atrapalhe a leitura entre as linhas da plotagem.
			.Grid.AxisX.GridLineProperties.Transparency = 50
			' In automatic mode the Y grid lines are turned on. In user mode VerGridY is kept.
			If gstrucChart.TipoEscala <> 1 Then
				.Grid.AxisY.GridLinesOn = True
			End If
			.Grid.AxisY.GridLineProperties.Transparency = 50

			With .Legend

				' With no border and a fully transparent background, the legend does not hide the
				' plot lines behind it.
				.Border.BorderType = BorderType.None
				.Background.Color = Color.Transparent
				.Background.Transparency = 100

			End With

			' Layout is recalculated after all axis and legend settings, so the redraw triggered
			' by Refresh uses them.
			.RecalcLayout()
			Me.Refresh()

			'--------==========================================================
			'* Sub to update graphic with info from dbase regarding date/time
			'--------==========================================================

			dTable = New DataTable
			' This uses the same rule as earlier and gives the number of text boxes to clear and
			' fill.
			Select Case intIDEqui
				Case 1, 6
					intQtdCanal = 10
				Case 2, 5
					intQtdCanal = 16
			End Select

			With commandObj

				' Only the row at exactly Index = pintNewValue is fetched. If none exists the
				' boxes stay blank after the clearing below, and if several match, the last row's
				' values remain.
				.CommandText = "SELECT * FROM [" & strNomeEQui & "_Grafico] WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
						" AND Index = " & pintNewValue & " ;"

			End With

			adapter.SelectCommand = commandObj
			adapter.Fill(dTable)


			' Clean the fields.
			For i = 1 To intQtdCanal
				' fArrayOfTextBox is indexed from 1, matching the Canal_n column numbers.
				fArrayOfTextBox(i).Text = String.Empty
			Next

			txtTempAmb.Text = ""

			' Change the label, reflecting the new data at the recordset.
			For Each drRow In dTable.Rows

				For i = 1 To intQtdCanal

					strDataField = "Canal_" & i

					If IsDBNull(drRow.Item(strDataField)) <> True Then
						fArrayOfTextBox(i).Text = drRow.Item(strDataField)
					End If

				Next

				' TempAmbiente is read for every equipment type; DataRow.Item throws when the
				' column is missing, which sends control to ErrorHandlerUpdate.
				If IsDBNull(drRow.Item("TempAmbiente")) <> True Then
					txtTempAmb.Text = drRow.Item("TempAmbiente")
				End If

			Next

			' These objects are finished with here; DBconnection stays open for the tooltip reader
			' below.
			commandObj.Dispose()
			adapter.Dispose()
			dTable.Dispose()

			dp.CloseConnection()

			'--------================================================================================================================
			'* Sub to update the tooltips used to show information about the each channel when the user pass the mouse over channels.
			'--------================================================================================================================

			Dim rsCall As OleDbDataReader
			Dim SQLQuery As OleDbCommand

			SQLQuery = New OleDbCommand

			' ReDim toolTips(16) gives 17 collections: 0 to 15 for the sixteen channels and 16 for
			' the ambient temperature, with channel i going into toolTips(i - 1).
			ReDim toolTips(16)
			For i = 0 To 16
				toolTips(i) = New System.Collections.Specialized.StringCollection()
			Next

			strQuery = "Select * From [" & strNomeEQui & "_Grafico] Where " & _
					 "Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
					 " AND [Index] >= " & intIndexStart & _
					 " AND [Index] <= " & intIndexEnd & _
					 " ORDER BY Index ASC ;"

			SQLQuery.Connection = DBconnection
			SQLQuery.CommandText = strQuery
			' The reader walks the same inclusive window that the chart plots, in Index order,
			' over the connection opened at the start.
			rsCall = SQLQuery.ExecuteReader()


			' For equipment 2 the loop below makes one extra pass, i = 17, which reads
			' TempAmbiente into toolTips(16).
			If intIDEqui = 2 Or intIDEqui = 26 Then
				intQtdCanal += 1
			End If

			While rsCall.Read()

				strCanal = ""

				For i = 1 To intQtdCanal

					If i < 17 Then

						strCanal = "Canal_" & i

						' A value is appended only when it is not null, so a collection has one
						' entry per window row only if that channel has no nulls in the window.
						If IsDBNull(rsCall.Item(strCanal)) <> True Then

							' Each entry is the localized channel label, the channel number, the
							' value and the unit text currently shown in fArrayOfUnitLabel(i).
							toolTips(i - 1).Add(GetStrings(93 + gintLanguage) & " " & i & ": " & rsCall.Item(strCanal).ToString & " " & fArrayOfUnitLabel(i).Text)

						End If

					Else

						strCanal = "TempAmbiente"

						If IsDBNull(rsCall.Item(strCanal)) <> True Then

							toolTips(i - 1).Add("Temp Ambiente: " & rsCall.Item(strCanal).ToString & " ºC")

						End If

					End If

				Next

			End While

			' The reader is closed before its connection, and the connection is then disposed
			' along with the command.
			rsCall.Close()
			DBconnection.Close()
			DBconnection.Dispose()
			SQLQuery.Dispose()

		End With

		With VbChartWin1.Chart
			' This runs after both scale modes, so in user mode gstrucChart also ends up holding
			' the chart's active Y limits and tick count instead of the values assigned earlier.
			gstrucChart.EsUsVMaxY = .Grid.AxisY.GetActiveMaxValue
			gstrucChart.EsUsVMinY = .Grid.AxisY.GetActiveMinValue
			gstrucChart.EsUsDivY = .Grid.AxisY.MajorTickCount
			gstrucChart.VerGridX = .Grid.AxisX.GridLinesOn
			gstrucChart.VerGridY = .Grid.AxisY.GridLinesOn
		End With

		intPosX = Channel_1_H.DataPointCount(0)

		exectime = DateAndTime.Timer
		dp.CloseConnection()
		fblnScrollProcessing = False

		Exit Sub

ErrorHandlerUpdate:
		' Depending on where the error occurred, rs and dbase may still be Nothing or already
		' closed when they are handed to Sub_FechaDAO.
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		Sub_FechaDAO(rs, dbase)
		' Closing the connection also closes any data reader still open on it.
		DBconnection.Close()
		fblnScrollProcessing = False

	End Sub

#End Region

End Class
