' Loads one stored recording from an Access history file into the chart. Rows whose Sequencia
' matches the selected value are read, ordered by IndexTotal, into a DataTable. Each of the
' sixteen channel columns and the ambient temperature column becomes one line series plotted
' against Date_Time. The time between the first and last row then sizes a paging view on the X
' axis and fills the start and end labels, the date and time pickers and the duration box.
' fblnControlChart is set while this runs and is cleared at the normal end and in both catch
' blocks.
Imports VB = Microsoft.VisualBasic

Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron.Chart
Imports Nevron.Chart.WinForm

Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form



    '************************************************************************
    ' Função para fazer o chart dos canais
    Public Sub SubHistoricoXM210ETHChart()
        Dim objCommand As System.Data.OleDb.OleDbCommand
        Dim dataTableHistorico As DataTable
        ' Stays Nothing unless one of the Days, Hours or Minutes branches below runs. Whatever it
        ' holds is what the X axis receives as its paging view.
        Dim NDate_TimePagingView As NDateTimeAxisPagingView = Nothing
        Dim DateTimeconfig As NDateTimeScaleConfigurator
        Dim dtAux As DateTime
        Dim dtFim As DateTime
        Dim dtInicio As DateTime
        Dim tsDiferencaData As TimeSpan

        Try
            ' por enquanto rodando uma vez..
            fblnControlChart = True
            Dim objConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection
            objCommand = New System.Data.OleDb.OleDbCommand
            Dim oleDbDataAdapter As New System.Data.OleDb.OleDbDataAdapter

            ' The Jet 4.0 provider opens the file named in the shared trend settings. That file
            ' must be an Access database containing the XM210ETH_Grafico table.
            objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            objCommand.Connection = objConnection
            ' OLE DB binds ? placeholders by position, so the parameter name added next is not
            ' matched against the text and its single value fills the only placeholder. Rows come
            ' back ordered by IndexTotal, and later code takes the first and last rows as the ends
            ' of the time range.
            objCommand.CommandText = "Select * From XM210ETH_Grafico Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            objCommand.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            oleDbDataAdapter.SelectCommand = objCommand
            dataTableHistorico = New System.Data.DataTable
            ' Fill opens the closed connection, reads every matching row and closes it again, so
            ' no explicit Open is needed. Zero matches leave an empty table, which later makes the
            ' time-range row lookup throw.
            oleDbDataAdapter.Fill(dataTableHistorico)

            ' Each series is cleared before filling, so a repeated load replaces earlier points
            ' instead of appending to them. Values and XValues come from the same rows in the same
            ' order, so point i of every series pairs that row's Canal_N value with its Date_Time.
            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(dataTableHistorico, "Canal_1")

            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(dataTableHistorico, "Canal_2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(dataTableHistorico, "Canal_3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(dataTableHistorico, "Canal_4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal5.Values.Clear()
            NlineCanal5.Values.FillFromDataTable(dataTableHistorico, "Canal_5")
            NlineCanal5.XValues.Clear()
            NlineCanal5.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal6.Values.Clear()
            NlineCanal6.Values.FillFromDataTable(dataTableHistorico, "Canal_6")
            NlineCanal6.XValues.Clear()
            NlineCanal6.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal7.Values.Clear()
            NlineCanal7.Values.FillFromDataTable(dataTableHistorico, "Canal_7")
            NlineCanal7.XValues.Clear()
            NlineCanal7.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal8.Values.Clear()
            NlineCanal8.Values.FillFromDataTable(dataTableHistorico, "Canal_8")
            NlineCanal8.XValues.Clear()
            NlineCanal8.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")

            NlineCanal9.Values.Clear()
            NlineCanal9.Values.FillFromDataTable(dataTableHistorico, "Canal_9")
            NlineCanal9.XValues.Clear()
            NlineCanal9.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal10.Values.Clear()
            NlineCanal10.Values.FillFromDataTable(dataTableHistorico, "Canal_10")
            NlineCanal10.XValues.Clear()
            NlineCanal10.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal11.Values.Clear()
            NlineCanal11.Values.FillFromDataTable(dataTableHistorico, "Canal_11")
            NlineCanal11.XValues.Clear()
            NlineCanal11.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal12.Values.Clear()
            NlineCanal12.Values.FillFromDataTable(dataTableHistorico, "Canal_12")
            NlineCanal12.XValues.Clear()
            NlineCanal12.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal13.Values.Clear()
            NlineCanal13.Values.FillFromDataTable(dataTableHistorico, "Canal_13")
            NlineCanal13.XValues.Clear()
            NlineCanal13.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal14.Values.Clear()
            NlineCanal14.Values.FillFromDataTable(dataTableHistorico, "Canal_14")
            NlineCanal14.XValues.Clear()
            NlineCanal14.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal15.Values.Clear()
            NlineCanal15.Values.FillFromDataTable(dataTableHistorico, "Canal_15")
            NlineCanal15.XValues.Clear()
            NlineCanal15.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")


            NlineCanal16.Values.Clear()
            NlineCanal16.Values.FillFromDataTable(dataTableHistorico, "Canal_16")
            NlineCanal16.XValues.Clear()
            NlineCanal16.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")

            ' Ambient temperature uses the same Date_Time X values as the sixteen channels and,
            ' below, the same primary Y axis.
            NlineTempAmb.Values.Clear()
            NlineTempAmb.Values.FillFromDataTable(dataTableHistorico, "TempAmbiente")
            NlineTempAmb.XValues.Clear()
            NlineTempAmb.XValues.FillFromDataTable(dataTableHistorico, "Date_Time")

            ' Runs after all seventeen series hold their new data and before the X axis gets its
            ' date-time configurator.
            AjusteScalaEixos()


            ' With unit-sensitive formatting off, every label uses the fixed day/month/year
            ' hour:minute:second pattern. The labels are drawn at 45 degrees relative to the view
            ' in bold 8-point Arial.
            DateTimeconfig = New Nevron.Chart.NDateTimeScaleConfigurator
            DateTimeconfig.EnableUnitSensitiveFormatting = False
            DateTimeconfig.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            DateTimeconfig.LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
            DateTimeconfig.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = DateTimeconfig


            ' Every series is passed to MostrarMarcador_Valor with False, False and bound to the
            ' primary Y axis. Names are assigned here only for channels 4 to 16 and the ambient
            ' series, so channels 1 to 3 keep whatever names they already had.
            MostrarMarcador_Valor(NlineCanal1, False, False)
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal4.Name = "Canal 4"

            MostrarMarcador_Valor(NlineCanal5, False, False)
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal5.Name = "Canal 5"
            MostrarMarcador_Valor(NlineCanal6, False, False)
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal6.Name = "Canal 6"
            MostrarMarcador_Valor(NlineCanal7, False, False)
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal7.Name = "Canal 7"

            MostrarMarcador_Valor(NlineCanal8, False, False)
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal8.Name = "Canal 8"

            MostrarMarcador_Valor(NlineCanal9, False, False)
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal9.Name = "Canal 9"
            MostrarMarcador_Valor(NlineCanal10, False, False)
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal10.Name = "Canal 10"
            MostrarMarcador_Valor(NlineCanal11, False, False)
            NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal11.Name = "Canal 11"
            MostrarMarcador_Valor(NlineCanal12, False, False)
            NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal12.Name = "Canal 12"


            MostrarMarcador_Valor(NlineCanal13, False, False)
            NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal13.Name = "Canal 13"

            MostrarMarcador_Valor(NlineCanal14, False, False)
            NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal14.Name = "Canal 14"
            MostrarMarcador_Valor(NlineCanal15, False, False)
            NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal15.Name = "Canal 15"
            MostrarMarcador_Valor(NlineCanal16, False, False)
            NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal16.Name = "Canal 16"


            MostrarMarcador_Valor(NlineTempAmb, False, False)
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineTempAmb.Name = "Temp Amb"


            If m_Chart Is Nothing = True Then
                Exit Sub
            End If

            ' dtAux comes from the last row and dtFim from the first, so dtFim is the start of the
            ' range despite its name. Because the order is by IndexTotal, the difference is
            ' positive only when Date_Time rises with it.
            dtAux = CDate(dataTableHistorico.Rows(dataTableHistorico.Rows.Count - 1).Item("Date_Time"))
            dtFim = CDate(dataTableHistorico.Rows(0).Item("Date_Time"))
            tsDiferencaData = dtAux - dtFim

            ' Only the largest non-zero component of the span is used, not the total time: 1 day 5
            ' h gives a one-day page starting at dtFim. The small step is that page split into 20
            ' parts and truncated, so 3 days gives 72/20 = 3.6, which becomes 3 hours.
            If tsDiferencaData.Days > 0 Then
                Dim tsAux As TimeSpan = New TimeSpan(0, tsDiferencaData.Days, 0)
                NDate_TimePagingView = New NDateTimeAxisPagingView(dtFim, New Nevron.NDateTimeSpan(VB.Fix(tsDiferencaData.Days), Nevron.NDateTimeUnit.Day))
                NDate_TimePagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(VB.Fix((tsDiferencaData.Days * 24) / 20)), Nevron.NDateTimeUnit.Hour)
                NDate_TimePagingView.Enabled = True
                NDate_TimePagingView.AutoSmallChange = True
            ElseIf tsDiferencaData.Hours > 0 Then
                Dim tsAux As TimeSpan = New TimeSpan(0, tsDiferencaData.Hours, 0)
                NDate_TimePagingView = New NDateTimeAxisPagingView(dtFim, New Nevron.NDateTimeSpan(VB.Fix(tsDiferencaData.Hours), Nevron.NDateTimeUnit.Hour))
                NDate_TimePagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(VB.Fix((tsDiferencaData.Hours * 60) / 20)), Nevron.NDateTimeUnit.Minute)
                NDate_TimePagingView.Enabled = True
                NDate_TimePagingView.AutoSmallChange = True
            ElseIf tsDiferencaData.Minutes > 0 Then
                Dim tsAux As TimeSpan = New TimeSpan(0, tsDiferencaData.Minutes, 0)
                NDate_TimePagingView = New NDateTimeAxisPagingView(dtFim, New Nevron.NDateTimeSpan(VB.Fix(tsDiferencaData.Minutes), Nevron.NDateTimeUnit.Minute))
                NDate_TimePagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(VB.Fix((tsDiferencaData.Minutes * 60) / 20)), Nevron.NDateTimeUnit.Second)
                NDate_TimePagingView.Enabled = True
                NDate_TimePagingView.AutoSmallChange = True
            End If

            ' The view built above is installed on the X axis and its scrollbar is made visible
            ' before the chart control is handed to AddAxisScrollToolOnce.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = NDate_TimePagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            AddAxisScrollToolOnce(chartControl)

            ' The start fields (the label and both pickers) all take dtFim, the first row's time,
            ' while the end fields below take dtAux, the last row's time.
            lblTimeInicial.Text = Format$(dtFim, "HH:mm:ss")
            dtpTimeInicial.Value = dtFim
            dtpDataInicial.Value = dtFim


            ' dtInicio works out to dtFim again, so the duration passed to FunStrDuracao equals
            ' tsDiferencaData.
            dtInicio = dtAux - tsDiferencaData
            lblTimeFinal.Text = Format$(dtAux, "HH:mm:ss")
            dtpTimeFinal.Value = dtAux
            dtpDataFinal.Value = dtAux
            ' The duration text counts whole days into the hours. For example, 1 day 2 h 3 min
            ' 4 s gives 26:03:04.
            MaskedTextBox1.Text = FunStrDuracao(dtAux - dtInicio)
            ' Runs only after the series, axis configuration, paging view and date fields are all
            ' set, and is followed by a redraw of the control.
            ShowSeriesChart()
            chartControl.Refresh()


            objConnection.Dispose()
            objCommand.Dispose()
            oleDbDataAdapter.Dispose()
            dataTableHistorico.Dispose()

            ' The flag is cleared first, so fblnControlChart is already False when
            ' Sub_CheckFieldDate_Time_Text runs.
            fblnControlChart = False
            Call Sub_CheckFieldDate_Time_Text()
        Catch ex As IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
        End Try

    End Sub

End Class
