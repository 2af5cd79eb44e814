' Loads one recorded session from a Jet database into the existing chart series and sets up the
' time axis for browsing it. It reads the equipment code and name, queries the table named after
' the equipment, and fills one line series per channel plus ambient temperature. Channels 11 to 16
' are loaded only for equipment code 5. It then sizes a paging window from the span between the
' first and last rows and copies the start, end and duration into the date controls.
' fblnControlChart stays True for the whole load and is reset on success and in both error
' handlers.
Imports DevExpress.XtraEditors
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom

Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

#Region "Variaveis Gerais do Formulario "
    ' Códigos dos Canais 
    ' ===============================================

#End Region

#Region "Ações de Eventos"
    ''' <summary>
    ''' Called to show a stored session; gstructDadosTrend must already hold the database path and
    ''' the session number to load.
    ''' </summary>
    Public Sub SubHistoricoDM310Chart()
        Try

            Dim strEquipamento As Integer = 0
            Dim strNomeEqui As String = ""

            ' The code and name used below are the ones held after this call. The name selects the
            ' table, and code 5 enables channels 11 to 16.
            Mod_Comm.Sub_GetIDandNomeEqui(strEquipamento, strNomeEqui)

            fblnControlChart = True ' avisa o controlador de eventos para não gerar erro em qualquer parte do programa

            Dim cnn As New OleDb.OleDbConnection
            Dim cmd As New OleDb.OleDbCommand
            Dim adp As New OleDb.OleDbDataAdapter
            Dim dst As DataTable

            ' Jet 4.0 reads the file at the stored history path. DataAdapter.Fill opens and closes
            ' this connection itself, so it is never opened explicitly.
            cnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = cnn
            cmd.CommandText = "Select * From [" & strNomeEqui & "_Grafico] Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            cmd.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            adp.SelectCommand = cmd
            dst = New DataTable

            adp.Fill(dst)

            ' Each series is cleared before filling so no points from a previously loaded session
            ' remain. Y values come from the channel column and X values from Date_Time in the
            ' same rows, so both lists stay paired index by index.
            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(dst, "Canal_1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.XValues.Clear()
            NlineCanal2.Values.FillFromDataTable(dst, "Canal_2")
            NlineCanal2.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.XValues.Clear()
            NlineCanal3.Values.FillFromDataTable(dst, "Canal_3")
            NlineCanal3.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.XValues.Clear()
            NlineCanal4.Values.FillFromDataTable(dst, "Canal_4")
            NlineCanal4.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal5.Values.Clear()
            NlineCanal5.XValues.Clear()
            NlineCanal5.Values.FillFromDataTable(dst, "Canal_5")
            NlineCanal5.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal6.Values.Clear()
            NlineCanal6.XValues.Clear()
            NlineCanal6.Values.FillFromDataTable(dst, "Canal_6")
            NlineCanal6.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal7.Values.Clear()
            NlineCanal7.XValues.Clear()
            NlineCanal7.Values.FillFromDataTable(dst, "Canal_7")
            NlineCanal7.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal8.Values.Clear()
            NlineCanal8.XValues.Clear()
            NlineCanal8.Values.FillFromDataTable(dst, "Canal_8")
            NlineCanal8.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal9.Values.Clear()
            NlineCanal9.XValues.Clear()
            NlineCanal9.Values.FillFromDataTable(dst, "Canal_9")
            NlineCanal9.XValues.FillFromDataTable(dst, "Date_Time")

            NlineCanal10.Values.Clear()
            NlineCanal10.XValues.Clear()
            NlineCanal10.Values.FillFromDataTable(dst, "Canal_10")
            NlineCanal10.XValues.FillFromDataTable(dst, "Date_Time")

            'DM-310-48
            If strEquipamento = 5 Then

                ' For any other code, these six series are neither cleared nor refilled and keep
                ' what they held.
                NlineCanal11.Values.Clear()
                NlineCanal11.XValues.Clear()
                NlineCanal11.Values.FillFromDataTable(dst, "Canal_11")
                NlineCanal11.XValues.FillFromDataTable(dst, "Date_Time")

                NlineCanal12.Values.Clear()
                NlineCanal12.XValues.Clear()
                NlineCanal12.Values.FillFromDataTable(dst, "Canal_12")
                NlineCanal12.XValues.FillFromDataTable(dst, "Date_Time")

                NlineCanal13.Values.Clear()
                NlineCanal13.XValues.Clear()
                NlineCanal13.Values.FillFromDataTable(dst, "Canal_13")
                NlineCanal13.XValues.FillFromDataTable(dst, "Date_Time")

                NlineCanal14.Values.Clear()
                NlineCanal14.XValues.Clear()
                NlineCanal14.Values.FillFromDataTable(dst, "Canal_14")
                NlineCanal14.XValues.FillFromDataTable(dst, "Date_Time")

                NlineCanal15.Values.Clear()
                NlineCanal15.XValues.Clear()
                NlineCanal15.Values.FillFromDataTable(dst, "Canal_15")
                NlineCanal15.XValues.FillFromDataTable(dst, "Date_Time")

                NlineCanal16.Values.Clear()
                NlineCanal16.XValues.Clear()
                NlineCanal16.Values.FillFromDataTable(dst, "Canal_16")
                NlineCanal16.XValues.FillFromDataTable(dst, "Date_Time")
            End If

            ' Ambient temperature is loaded for every equipment code, from the TempAmbiente
            ' column.
            NlineTempAmb.Values.Clear()
            NlineTempAmb.XValues.Clear()
            NlineTempAmb.Values.FillFromDataTable(dst, "TempAmbiente")
            NlineTempAmb.XValues.FillFromDataTable(dst, "Date_Time")

            ' Runs only after every series holds the new session's data.
            Call AjusteScalaEixos()

            'atribui formatação ao Eixo X (Tempos)

            Dim configurator As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator()
            ' Switching this off lets the single fixed formatter below label every tick, instead
            ' of formats that change with the tick unit.
            configurator.EnableUnitSensitiveFormatting = False

            configurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            ' Tilting the labels 45 degrees keeps the 17-character date-time labels from
            ' overlapping.
            configurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)
            configurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, Drawing.FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = configurator

            MostrarMarcador_Valor(NlineCanal1, False, False)
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ' Names are set from channel 4 on. Channels 1 to 3 keep whatever names they already
            ' have.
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

            'DM-310-48
            If strEquipamento = 5 Then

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
            End If

            MostrarMarcador_Valor(NlineTempAmb, False, False)
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineTempAmb.Name = "Temp Amb"

            ' All remaining steps depend on this check, including disposal and the reset of the
            ' flag.
            If Not m_Chart Is Nothing Then
                Dim dataFinal As Date = dst.Rows(dst.Rows.Count - 1)("Date_Time")
                Dim dDataInicial As Date = dst.Rows(0)("Date_Time")
                Dim tsData As TimeSpan = dataFinal - dDataInicial

                Dim tspTempodeVizualização As TimeSpan
                Dim dtsZoom As NDateTimeSpan
                Dim dtsDataInit As Date = dDataInicial
                Dim Paging As NDateTimeAxisPagingView = Nothing


                ' TimeSpan.Days, .Hours and .Minutes are components, not totals, so the largest
                ' nonzero unit is chosen and smaller parts are dropped. For example, a span of 2
                ' days 5 hours gives a 2-day window, and paging covers the rest. If the span is
                ' under one minute, no branch runs.
                If tsData.Days > 0 Then
                    tspTempodeVizualização = New TimeSpan(0, tsData.Days, 0)
                    dtsZoom = New NDateTimeSpan(Fix(tsData.Days), NDateTimeUnit.Day)

                    Paging = New NDateTimeAxisPagingView(dtsDataInit, dtsZoom)
                    ' The small scroll step is one twentieth of the window, truncated by Fix. For
                    ' example, 2 days gives 48 / 20 = 2.4, so the step is 2 hours. A single day
                    ' gives a 1-hour step.
                    Paging.SmallChange = New NDateTimeSpan(Fix(((tsData.Days * 24) / 20)), NDateTimeUnit.Hour)
                    Paging.Enabled = True
                    Paging.AutoSmallChange = True

                ElseIf tsData.Hours > 0 Then
                    tspTempodeVizualização = New TimeSpan(0, tsData.Hours, 0)
                    dtsZoom = New NDateTimeSpan(Fix(tsData.Hours), NDateTimeUnit.Hour)

                    Paging = New NDateTimeAxisPagingView(dtsDataInit, dtsZoom)
                    ' For example, a span of 3 h 40 min gives a 3-hour window and a step of
                    ' Fix(180 / 20) = 9 minutes.
                    Paging.SmallChange = New NDateTimeSpan(Fix(((tsData.Hours * 60) / 20)), NDateTimeUnit.Minute)
                    Paging.Enabled = True
                    Paging.AutoSmallChange = True

                ElseIf tsData.Minutes > 0 Then
                    tspTempodeVizualização = New TimeSpan(0, tsData.Minutes, 0)
                    dtsZoom = New NDateTimeSpan(Fix(tsData.Minutes), NDateTimeUnit.Minute)

                    Paging = New NDateTimeAxisPagingView(dtsDataInit, dtsZoom)
                    ' For example, a span of 12 minutes gives a step of Fix(720 / 20) = 36
                    ' seconds. Spans of 1 to 3 minutes give steps of 3, 6 and 9 seconds.
                    Paging.SmallChange = New NDateTimeSpan(Fix(((tsData.Minutes * 60) / 20)), NDateTimeUnit.Second)
                    Paging.Enabled = True
                    Paging.AutoSmallChange = True

                End If

                ' When no branch above ran, Paging is still Nothing at this point.
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = Paging
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                AddAxisScrollToolOnce(chartControl)

                ' The start time goes to both the time picker and the date picker, so each control
                ' shows its own part of the same value.
                lblTimeInicial.Text = Format(dDataInicial, "HH:mm:ss")
                dtpTimeInicial.Value = dDataInicial
                dtpDataInicial.Value = dDataInicial

                Dim tsIntervalo As Date = dataFinal - tsData

                lblTimeFinal.Text = Format(dataFinal, "HH:mm:ss")
                dtpTimeFinal.Value = dataFinal
                dtpDataFinal.Value = dataFinal

                ' This shows the session length. For a start at 08:00:00 and an end at 10:30:15 it
                ' is 02:30:15. Whole days of the span are counted into the hours, so 1 day
                ' 02:30:15 shows 26:30:15.
                MaskedTextBox1.Text = FunStrDuracao(dataFinal - tsIntervalo)

                ' Runs after every series is filled and named and the axis is configured.
                Call Me.ShowSeriesChart()

                chartControl.Refresh()

                ' Disposal happens only on this successful path, after the chart has been
                ' refreshed.
                cnn.Dispose()
                cmd.Dispose()
                adp.Dispose()
                dst.Dispose()

                ' The flag is cleared before Sub_CheckFieldDate_Time_Text runs, so that routine
                ' sees the load as finished.
                fblnControlChart = False

                Call Sub_CheckFieldDate_Time_Text()

            End If

        Catch ex As IndexOutOfRangeException
            ' An empty session ends here silently, with the flag reset and no message shown.
            fblnControlChart = False
        Catch ex As Exception
            ' Any other failure also resets the flag and shows the error message.
            fblnControlChart = False
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

End Class
