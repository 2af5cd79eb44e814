' Loads one recorded session of sixteen channel readings plus ambient temperature from an Access
' history file and redraws the form's Nevron chart with it. The single method queries the rows for
' the current sequence number, copies each column into its line series with the shared Date_Time
' column as the X values, and then rebuilds the bottom date-time axis. It sizes a paging window
' and scroll bar from the span between the first and last sample, and copies those two instants
' into the start and end labels, pickers and duration box. The form-level flag fblnControlChart is
' raised for the whole rebuild and lowered again on success and in both exception handlers.
Imports Nevron
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom


Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the chart for the session chosen in gstructDadosTrend.sintHistoricoSequencia. Every
    ''' existing series is cleared and refilled, so calling it again replaces the previous session
    ''' instead of adding to it.
    ''' </summary>
    Public Sub SubHistoricoXM210Chart()
        Try


            ' Raised before any work and lowered on success and in each Catch below, so the flag
            ' marks only the time the chart is being rebuilt.
            fblnControlChart = True

            Dim connXM210_Chart As New OleDb.OleDbConnection
            Dim cmdXM210_Chart As New OleDb.OleDbCommand
            Dim adapXM210_Chart As New OleDb.OleDbDataAdapter
            Dim tableXM210_Chart As DataTable
            Dim pagingView As NDateTimeAxisPagingView

            ' The Jet 4.0 OLE DB provider opens the Access history file at the path held in
            ' gstructDadosTrend.
            connXM210_Chart.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            cmdXM210_Chart.Connection = connXM210_Chart

            ' The ORDER BY on IndexTotal fixes the row order that the start and end times read
            ' further down depend on.
            cmdXM210_Chart.CommandText = "Select * From XM210_Grafico Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            ' OleDb binds parameters by position to the ? placeholder, so the name given here is
            ' not used for matching; only the order of the added parameters counts.
            cmdXM210_Chart.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)

            adapXM210_Chart.SelectCommand = cmdXM210_Chart

            tableXM210_Chart = New DataTable

            ' Fill opens the closed connection itself and closes it again afterwards, so no
            ' explicit Open is needed.
            adapXM210_Chart.Fill(tableXM210_Chart)

            'linhas
            NlineCanal1.Values.Clear()
            ' Each series clears its old points first and then takes its Y values from its own
            ' column and its X values from Date_Time, so all seventeen series share the same time
            ' base, point for point.
            NlineCanal1.Values.FillFromDataTable(tableXM210_Chart, "Canal_1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(tableXM210_Chart, "Canal_2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(tableXM210_Chart, "Canal_3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(tableXM210_Chart, "Canal_4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal5.Values.Clear()
            NlineCanal5.Values.FillFromDataTable(tableXM210_Chart, "Canal_5")
            NlineCanal5.XValues.Clear()
            NlineCanal5.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal6.Values.Clear()
            NlineCanal6.Values.FillFromDataTable(tableXM210_Chart, "Canal_6")
            NlineCanal6.XValues.Clear()
            NlineCanal6.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal7.Values.Clear()
            NlineCanal7.Values.FillFromDataTable(tableXM210_Chart, "Canal_7")
            NlineCanal7.XValues.Clear()
            NlineCanal7.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal8.Values.Clear()
            NlineCanal8.Values.FillFromDataTable(tableXM210_Chart, "Canal_8")
            NlineCanal8.XValues.Clear()
            NlineCanal8.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal9.Values.Clear()
            NlineCanal9.Values.FillFromDataTable(tableXM210_Chart, "Canal_9")
            NlineCanal9.XValues.Clear()
            NlineCanal9.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal10.Values.Clear()
            NlineCanal10.Values.FillFromDataTable(tableXM210_Chart, "Canal_10")
            NlineCanal10.XValues.Clear()
            NlineCanal10.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal11.Values.Clear()
            NlineCanal11.Values.FillFromDataTable(tableXM210_Chart, "Canal_11")
            NlineCanal11.XValues.Clear()
            NlineCanal11.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal12.Values.Clear()
            NlineCanal12.Values.FillFromDataTable(tableXM210_Chart, "Canal_12")
            NlineCanal12.XValues.Clear()
            NlineCanal12.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal13.Values.Clear()
            NlineCanal13.Values.FillFromDataTable(tableXM210_Chart, "Canal_13")
            NlineCanal13.XValues.Clear()
            NlineCanal13.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal14.Values.Clear()
            NlineCanal14.Values.FillFromDataTable(tableXM210_Chart, "Canal_14")
            NlineCanal14.XValues.Clear()
            NlineCanal14.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal15.Values.Clear()
            NlineCanal15.Values.FillFromDataTable(tableXM210_Chart, "Canal_15")
            NlineCanal15.XValues.Clear()
            NlineCanal15.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineCanal16.Values.Clear()
            NlineCanal16.Values.FillFromDataTable(tableXM210_Chart, "Canal_16")
            NlineCanal16.XValues.Clear()
            NlineCanal16.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")

            NlineTempAmb.Values.Clear()
            NlineTempAmb.Values.FillFromDataTable(tableXM210_Chart, "TempAmbiente")
            NlineTempAmb.XValues.Clear()
            NlineTempAmb.XValues.FillFromDataTable(tableXM210_Chart, "Date_Time")


            'muda escala eixo Y para mostrar valor float
            AjusteScalaEixos()

            'neverom chart 
            'define eixos e intervalos
            Dim dateTimeConfig As New NDateTimeScaleConfigurator()

            'config eixo canal
            dateTimeConfig.EnableUnitSensitiveFormatting = False
            ' With unit-sensitive formatting off, this one pattern is used for the labels, so each
            ' tick shows both date and time.
            dateTimeConfig.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            'tela de atualizacao de grafico, define angulo da escala no eixo DateTime.
            dateTimeConfig.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)
            dateTimeConfig.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            ' A fresh configurator is built and assigned on every load, replacing whatever scale
            ' settings the bottom axis had before.
            m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = dateTimeConfig


            ' All seventeen series are attached to the left axis, so channels and ambient
            ' temperature share one value scale.
            MostrarMarcador_Valor(NlineCanal1, False, False) 'False: nao mostra o value
            NlineCanal1.DisplayOnAxis(StandardAxis.Left, True) 'apresenta escala no eixo de temperatura


            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.Left, True)

            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.Left, True)

            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.Left, True)
            ' Names are set here only from channel 4 on and for the ambient series; channels 1 to
            ' 3 keep the names they already had.
            NlineCanal4.Name = "Canal 4"


            MostrarMarcador_Valor(NlineCanal5, False, False)
            NlineCanal5.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal5.Name = "Canal 5"

            MostrarMarcador_Valor(NlineCanal6, False, False)
            NlineCanal6.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal6.Name = "Canal 6"

            MostrarMarcador_Valor(NlineCanal7, False, False)
            NlineCanal7.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal7.Name = "Canal 7"

            MostrarMarcador_Valor(NlineCanal8, False, False)
            NlineCanal8.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal8.Name = "Canal 8"

            MostrarMarcador_Valor(NlineCanal9, False, False)
            NlineCanal9.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal9.Name = "Canal 9"

            MostrarMarcador_Valor(NlineCanal10, False, False)
            NlineCanal10.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal10.Name = "Canal 10"

            MostrarMarcador_Valor(NlineCanal11, False, False)
            NlineCanal11.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal11.Name = "Canal 11"

            MostrarMarcador_Valor(NlineCanal12, False, False)
            NlineCanal12.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal12.Name = "Canal 12"

            MostrarMarcador_Valor(NlineCanal13, False, False)
            NlineCanal13.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal13.Name = "Canal 13"

            MostrarMarcador_Valor(NlineCanal14, False, False)
            NlineCanal14.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal14.Name = "Canal 14"

            MostrarMarcador_Valor(NlineCanal15, False, False)
            NlineCanal15.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal15.Name = "Canal 15"

            MostrarMarcador_Valor(NlineCanal16, False, False)
            NlineCanal16.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanal16.Name = "Canal 16"

            MostrarMarcador_Valor(NlineTempAmb, False, False)
            NlineTempAmb.DisplayOnAxis(StandardAxis.Left, True)
            NlineTempAmb.Name = "Temp Amb"


            'cria barra de rolagem
            'se nao existir chart aqui dispara objnullerr e cancela tudo
            If m_Chart Is Nothing Then Exit Sub

            ' With rows sorted by ascending IndexTotal, xinicial is the last sample and xFinal the
            ' first, so tempoTotal is the recorded span. An empty table gives row index -1, which
            ' raises IndexOutOfRangeException and ends in the first Catch.
            Dim xinicial As Date = tableXM210_Chart.Rows(tableXM210_Chart.Rows.Count - 1)("Date_Time")
            Dim xFinal As Date = tableXM210_Chart.Rows(0)("Date_Time")
            Dim tempoTotal As TimeSpan = xinicial - xFinal
            Dim PagingViewTempo As TimeSpan


            ''''''''''''''''''''''''''''''''''''''''
            'cria com escala automarca em 1 dia
            ''''''''''''''''''''''''''''''''''''''''
            If tempoTotal.Days > 0 Then
                ' Only the largest nonzero unit picks the branch, and the window covers only the
                ' whole count of that unit from the first sample. A span of 3 days 5 hours gives a
                ' 3-day window; the remaining 5 hours are reached with the scroll bar.
                PagingViewTempo = New TimeSpan(0, tempoTotal.Days, 0)

                'OBS: nao consegui mostrar a pagingView sem estar relativo a um PagingView de tempo
                ' Deve ser especificado principalmente em dias caso a barra seja relativo a tempo.
                pagingView = New NDateTimeAxisPagingView(xFinal, New NDateTimeSpan(Fix(tempoTotal.Days), NDateTimeUnit.Day))

                ' The small step is about one twentieth of the window, truncated by Fix: 5 days
                ' gives 120 / 20 = 6 hours, and 1 day gives 1.2, which becomes 1 hour.
                pagingView.SmallChange = New NDateTimeSpan(Fix(tempoTotal.Days * 24 / 20), NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

                ''''''''''''''''''''''''''''''''''''''''''''
                'cria com salas em 1 hora
                ''''''''''''''''''''''''''''''''''''''''''''
            ElseIf tempoTotal.Hours > 0 Then
                ' Reached only when the span is under a day; 2 h 45 min gives a 2-hour window.
                PagingViewTempo = New TimeSpan(0, tempoTotal.Hours, 0)

                ' Deve ser especificado principalmente em dias caso a barra seja relativo a tempo.
                pagingView = New NDateTimeAxisPagingView(xFinal, New NDateTimeSpan(Fix(tempoTotal.Hours), NDateTimeUnit.Hour))

                ' Hours * 60 / 20 works out to three minutes per hour of window: 2 hours gives a
                ' 6-minute step.
                pagingView.SmallChange = New NDateTimeSpan(Fix(tempoTotal.Hours * 60 / 20), NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

                ''''''''''''''''''''''''''''''''''''''''''
                'cria com salas em 1 minuto
                ''''''''''''''''''''''''''''''''''''''''''
            ElseIf tempoTotal.Minutes > 0 Then
                ' Reached only when the span is under an hour; 10 min 40 s gives a 10-minute
                ' window.
                PagingViewTempo = New TimeSpan(0, tempoTotal.Minutes, 0)

                ' Deve ser especificado principalmente em dias caso a barra seja relativo a tempo.
                pagingView = New NDateTimeAxisPagingView(xFinal, New NDateTimeSpan(Fix(tempoTotal.Minutes), NDateTimeUnit.Minute))

                ' Minutes * 60 / 20 works out to three seconds per minute of window: 10 minutes
                ' gives a 30-second step.
                pagingView.SmallChange = New NDateTimeSpan(Fix(tempoTotal.Minutes * 60 / 20), NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

            End If


            ' If no branch ran, because the span is under a minute or the last sample is not later
            ' than the first, pagingView is still Nothing when it is assigned here.
            m_Chart.Axis(StandardAxis.Bottom).PagingView = pagingView
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True


            '''''''''''''''''''''''''''''''''''''''''''
            'habilita barra de rolamneto para cursor
            '''''''''''''''''''''''''''''''''''''''''''
            AddAxisScrollToolOnce(chartControl)


            ''''''''''''''''''''''''''''''''''''''''''''
            ' trava os horarios aonde inicia o chart
            '''''''''''''''''''''''''''''''''''''''''''
            lblTimeInicial.Text = Format(xFinal, "HH:mm:ss")
            ' The date and time pickers both get the full first-sample value, while the label
            ' shows only its clock time.
            dtpTimeInicial.Value = xFinal
            dtpDataInicial.Value = xFinal

            ' xinicial minus tempoTotal is the first sample's time again, so the duration shown
            ' below is the full span from first to last row.
            Dim pagingViewFinal As Date = xinicial - tempoTotal
            lblTimeFinal.Text = Format(xinicial, "HH:mm:ss")
            dtpTimeFinal.Value = xinicial
            dtpDataFinal.Value = xinicial
            ' Whole days of the duration are counted into the hours. A session of 1 day 2:03:04
            ' shows 26:03:04.
            MaskedTextBox1.Text = FunStrDuracao(xinicial - pagingViewFinal)

            ' Runs only after the series, axis and paging window are all set, followed by a
            ' refresh so the new session is drawn at once.
            ShowSeriesChart()
            chartControl.Refresh()

            ' These objects are released only on the success path; neither Catch below disposes
            ' them.
            connXM210_Chart.Dispose()
            cmdXM210_Chart.Dispose()
            adapXM210_Chart.Dispose()
            tableXM210_Chart.Dispose()

            fblnControlChart = False

            ' Called only after the flag has been lowered, so this check runs outside the rebuild
            ' period.
            Sub_CheckFieldDate_Time_Text()

        Catch exIndex As System.IndexOutOfRangeException
            ' An empty result set lands here through the Rows(-1) lookup; the flag is lowered and
            ' the error is otherwise dropped, leaving the chart with whatever the series held at
            ' that point.
            fblnControlChart = False

        Catch ex As Exception
            ' Any other failure, such as a missing history file or a column absent from the table,
            ' also just lowers the flag and returns without a message.
            fblnControlChart = False

        End Try
    End Sub
End Class
