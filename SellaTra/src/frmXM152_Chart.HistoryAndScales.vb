' Loads logged readings for one sequence from a Jet history database into the form's six line
' series (columns EAI0 to EAI4 and TAMB) and styles the axes that show them. Both loaders follow
' the same path. They query XM152_Grafico ordered by IndexTotal into a DataTable and fill each
' series' Y values from its column and X values from Date_Time. They then rebuild the six value
' scales through AjusteScalaEixos, put a fixed-format date-time scale on PrimaryX and bind each
' series to its own coloured axis. SubUpdateXM152Chart takes the sequence as a parameter and ends
' by applying the scale checkbox through ShowScale, which can also be called alone to switch
' between per-series axes and one shared PrimaryY. SubHistoricoXM152Chart reads the sequence from
' gstructDadosTrend, adds a paging window on the time axis, copies the first and last timestamps
' into the filter controls and records channel 0's extremes, holding fblnControlChart True while
' it works.
Imports Nevron
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm

Partial Public Class frmXM152_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the contents of all six series with the rows of one sequence and redraws the chart.
    ''' The integer is concatenated directly into the WHERE clause, and rows arrive in IndexTotal
    ''' order, which is the order points are added to each series. Any exception, including a
    ''' missing file or column, ends in the same generic message box.
    ''' </summary>
    Public Sub SubUpdateXM152Chart(ByVal pintSequence As Integer)

        Try
            Dim conConexao As New OleDb.OleDbConnection
            Dim cmdComando As New OleDb.OleDbCommand
            Dim adpGrafico As New OleDb.OleDbDataAdapter
            ' The connection is never opened explicitly because DataAdapter.Fill opens a closed
            ' connection itself and closes it again when it is done.
            conConexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmdComando.Connection = conConexao
            cmdComando.CommandText = "Select * From XM152_Grafico WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"
            adpGrafico.SelectCommand = cmdComando

            Dim tblDados As New DataTable
            adpGrafico.Fill(tblDados)

            ' Each series is cleared before filling, so a second call replaces the previous
            ' sequence instead of appending to it. All six series take X from the same Date_Time
            ' column, so point i of every series shares one timestamp.
            NlineCanal0.Values.Clear()
            NlineCanal0.Values.FillFromDataTable(tblDados, "EAI0")
            NlineCanal0.XValues.Clear()
            NlineCanal0.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(tblDados, "EAI1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(tblDados, "EAI2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(tblDados, "EAI3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(tblDados, "EAI4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(tblDados, "TAMB")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(tblDados, "Date_Time")

            ' Fresh linear scale configurators are built for the six value axes on every load,
            ' replacing any styling they had before.
            AjusteScalaEixos()

            Dim datetimeScale As NDateTimeScaleConfigurator
            datetimeScale = New NDateTimeScaleConfigurator()

            datetimeScale.EnableUnitSensitiveFormatting = False
            ' Turning off unit-sensitive formatting makes every label use this one fixed pattern.
            datetimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            datetimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            datetimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
            ' With both rounding flags off, the axis range ends at the first and last timestamps
            ' instead of being widened out to the nearest major tick.
            datetimeScale.RoundToTickMax = False
            datetimeScale.RoundToTickMin = False

            ' PrimaryX gets a new configurator on every load, so the label pattern, angle and font
            ' are reset each time.
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = datetimeScale

            MostrarMarcador_Valor(NlineCanal0, False, False)
            ' Each series is bound by switching PrimaryY off and its own coloured axis on. Channel
            ' 0 alone stays on PrimaryY, and temperature is also taken off SecondaryY.
            NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanal1, False, False)
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)

            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)

            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)

            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            ' ShowScale runs after the bindings above, so when the checkbox is cleared it moves
            ' every series back onto PrimaryY and hides five of the scales. The per-axis bindings
            ' only remain when the box is checked.
            UpdateAxis(tblDados)
            ShowSeriesChart()
            'Mostrar ou Ocultar escalas
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

            conConexao.Dispose()
            cmdComando.Dispose()
            adpGrafico.Dispose()
            tblDados.Dispose()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Switches between two layouts. With pblnShow True, each series is drawn against its own
    ''' coloured scale. With False, all six share PrimaryY and only the red scale stays visible,
    ''' since m_RedAxis is made visible in both cases.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Try
            m_RedAxis.Visible = True
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow

            m_Black.Visible = pblnShow
            m_Brown.Visible = pblnShow
            m_Gray.Visible = pblnShow

            ' Channel 0 stays on PrimaryY in both modes. Each other series leaves PrimaryY and goes
            ' back to its own coloured axis here.
            If pblnShow Then
                NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)
                NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)
                NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)
                NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
            Else
                NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
            End If

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Gives each of the six value axes a new linear scale whose ruler, ticks and labels share one
    ''' colour. Labels use #0.##, which shows at most two decimals and at least one integer digit:
    ''' 3.14159 shows as 3.14, 5 as 5 and 0.5 as 0.5.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim scale As NLinearScaleConfigurator
        scale = New NLinearScaleConfigurator

        m_RedAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scale.RulerStyle.BorderStyle.Color = Color.Red
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red scale draws major grid lines, on the left and back walls, so the grid
        ' follows that axis alone.
        scale.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Each axis is handed its configurator right after it is created, and the variable is then
        ' pointed at a new instance, so no two axes share one.
        scale = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scale.RulerStyle.BorderStyle.Color = Color.Green
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scale = New NLinearScaleConfigurator
        m_Gray.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scale.RulerStyle.BorderStyle.Color = Color.Gray
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Gray
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Gray
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scale = New NLinearScaleConfigurator
        m_Brown.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scale.RulerStyle.BorderStyle.Color = Color.Brown
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scale = New NLinearScaleConfigurator
        m_Black.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Black)
        scale.RulerStyle.BorderStyle.Color = Color.Black
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Black
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Black
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Black)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scale = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = scale

        With scale
            .RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
            .RulerStyle.BorderStyle.Color = Color.Blue
            .InnerMajorTickStyle.LineStyle.Color = Color.Blue
            .OuterMajorTickStyle.LineStyle.Color = Color.Blue
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

    End Sub
    ''' <summary>
    ''' Returns at once while m_DateTimeScale is Nothing. Otherwise it switches that scale to
    ''' unit-sensitive formatting, unlike the fixed pattern the loaders set on PrimaryX, hands it
    ''' the unit array built below and refreshes the chart.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Return
        End If

        Dim units As NDateTimeUnit()
        Dim arr As New ArrayList
        ' An upper bound of Count - 1 gives one slot per list element. A count of 0 gives ReDim
        ' units(-1), a zero-length array, and the loop below then runs zero times.
        ReDim units(arr.Count - 1)
        For index As Integer = 0 To units.Length - 1
            Try
                ' An element that is not an NDateTimeUnit raises an exception that is swallowed,
                ' leaving that slot at its default value.
                units(index) = CType(arr(index), NDateTimeUnit)
            Catch e As Exception
            End Try
        Next index

        m_DateTimeScale.EnableUnitSensitiveFormatting = True

        m_DateTimeScale.AutoDateTimeUnits = units

        m_Chart.Refresh()
    End Sub
    ''' <summary>
    ''' Loads the sequence held in gstructDadosTrend.sintHistoricoSequencia and sets up paged
    ''' browsing of it. fblnControlChart is True from the start until the method finishes or fails.
    ''' An empty result makes the Rows(-1) lookup below throw IndexOutOfRangeException, which lands
    ''' in the first catch after the series have already been cleared.
    ''' </summary>
    Public Sub SubHistoricoXM152Chart()
        Try
            fblnControlChart = True
            Dim conConexao As New OleDb.OleDbConnection
            Dim cmdComando As New OleDb.OleDbCommand
            Dim adpGrafico As New OleDb.OleDbDataAdapter
            conConexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmdComando.Connection = conConexao
            cmdComando.CommandText = "Select * From XM152_Grafico  Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
                                    " ORDER BY IndexTotal ASC  ;"
            adpGrafico.SelectCommand = cmdComando

            Dim tblDados As New DataTable
            adpGrafico.Fill(tblDados)

            NlineCanal0.Values.Clear()
            NlineCanal0.Values.FillFromDataTable(tblDados, "EAI0")
            NlineCanal0.XValues.Clear()
            NlineCanal0.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(tblDados, "EAI1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(tblDados, "EAI2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(tblDados, "EAI3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(tblDados, "EAI4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(tblDados, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(tblDados, "TAMB")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(tblDados, "Date_Time")

            AjusteScalaEixos()

            Dim datetimeScale As NDateTimeScaleConfigurator
            datetimeScale = New NDateTimeScaleConfigurator()

            ' Unlike SubUpdateXM152Chart, this method leaves the tick-rounding flags alone, so the
            ' scale keeps the configurator's default range rounding.
            datetimeScale.EnableUnitSensitiveFormatting = False
            datetimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            datetimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            datetimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = datetimeScale

            MostrarMarcador_Valor(NlineCanal0, False, False)
            NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanal1, False, False)
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)

            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)

            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)

            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            ' Funcão de paginação somente para gráficos XY
            If m_Chart Is Nothing Then
                Return
            End If

            Dim dtMaxData As Date
            Dim dtFirstData As Date
            Dim dtFinalData As Date
            Dim tsLarg As TimeSpan
            Dim tsRange As TimeSpan
            Dim dtpageView As NDateTimeAxisPagingView

            ' First and last timestamps come from row position, that is by IndexTotal. If the last
            ' row's Date_Time is earlier than the first, the span is negative and none of the
            ' branches below matches.
            dtMaxData = tblDados.Rows(tblDados.Rows.Count - 1)("Date_Time")
            dtFirstData = tblDados.Rows(0)("Date_Time")

            tsLarg = dtMaxData - dtFirstData

            ' The branch is chosen by the largest non-zero component of the span, and the page
            ' covers only the whole units of that component, starting at the first timestamp.
            ' Example: 3 days 5 h gives a 3-day page and a small change of Fix(3 * 24 / 20) =
            ' Fix(3.6) = 3 hours, one twentieth of the page rounded down.
            If tsLarg.Days > 0 Then
                tsRange = New TimeSpan(0, tsLarg.Days, 0)
                dtpageView = New NDateTimeAxisPagingView(dtFirstData, New NDateTimeSpan(Fix(tsLarg.Days), NDateTimeUnit.Day))
                With dtpageView
                    .SmallChange = New NDateTimeSpan(Fix(tsLarg.Days * 24 / 20), NDateTimeUnit.Hour)
                End With
                dtpageView.Enabled = True
                dtpageView.AutoSmallChange = True
            ElseIf tsLarg.Hours > 0 Then
                tsRange = New TimeSpan(0, tsLarg.Hours, 0)
                dtpageView = New NDateTimeAxisPagingView(dtFirstData, New NDateTimeSpan(Fix(tsLarg.Hours), NDateTimeUnit.Hour))
                With dtpageView
                    .SmallChange = New NDateTimeSpan(Fix(tsLarg.Hours * 60 / 20), NDateTimeUnit.Minute)
                End With
                dtpageView.Enabled = True
                dtpageView.AutoSmallChange = True
            ElseIf tsLarg.Minutes > 0 Then
                tsRange = New TimeSpan(0, tsLarg.Minutes, 0)
                dtpageView = New NDateTimeAxisPagingView(dtFirstData, New NDateTimeSpan(Fix(tsLarg.Minutes), NDateTimeUnit.Minute))
                With dtpageView
                    .SmallChange = New NDateTimeSpan(Fix(tsLarg.Minutes * 60 / 20), NDateTimeUnit.Second)
                End With
                dtpageView.Enabled = True
                dtpageView.AutoSmallChange = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dtpageView
            ' The scrollbar and its reset button on PrimaryX let the user move the page across the
            ' data that lies beyond the first page.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            ' Ajusta data e hora do filtro de dados
            lblTimeInicial.Text = Format(dtFirstData, "HH:mm:ss")
            ' The start pickers take the first timestamp and the end pickers take the last, so the
            ' filter initially covers the whole sequence.
            dtpTimeInicial.Value = dtFirstData
            dtpDataInicial.Value = dtFirstData

            ' Because tsLarg is dtMaxData - dtFirstData, dtFinalData equals dtFirstData, and the
            ' duration passed to FunStrDuracao below is the full span tsLarg.
            dtFinalData = dtMaxData - tsLarg
            lblTimeFinal.Text = Format(dtMaxData, "HH:mm:ss")
            dtpTimeFinal.Value = dtMaxData
            dtpDataFinal.Value = dtMaxData

            ' Whole days are counted into the hours. Example: 1 day 2 h 15 min shows as 26:15:00.
            MaskedTextBox1.Text = FunStrDuracao(dtMaxData - dtFinalData)

            ShowSeriesChart()
            chartControl.Refresh()

            conConexao.Dispose()
            cmdComando.Dispose()
            adpGrafico.Dispose()
            tblDados.Dispose()
            ' The flag is cleared before Sub_CheckFieldDate_Time_Text runs, so that call sees
            ' fblnControlChart as False.
            fblnControlChart = False

            Sub_CheckFieldDate_Time_Text()

            ' The results of FindMaxValue and FindMinValue are used as indices into Values to read
            ' channel 0's largest and smallest readings. Only channel 0 feeds these two values.
            fdbdMaxValueXS = NlineCanal0.Values(NlineCanal0.Values.FindMaxValue())
            fdbdMinValueXS = NlineCanal0.Values(NlineCanal0.Values.FindMinValue())

        Catch ex As IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
        End Try

    End Sub

End Class
