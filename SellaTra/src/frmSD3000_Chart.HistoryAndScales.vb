' Loads one stored trend sequence for the selected equipment from a Jet OLE DB database file into
' seven time-based line series, gives each its own colored value axis, and sets up an X-axis
' paging view sized from the data's time span. It also holds the start, stop and history button
' handlers for live trending. SubHistoricoSD3000Chart drives the history path in this order:
' query, fill series, AjusteScalaEixos for the axis styles, a fixed-format date scale,
' series-to-axis mapping, paging, then the pickers and the duration box. Live trending is switched
' by setting or clearing the gcstOLTrendState bit in the shared gintOnLineStatus and raising a
' start or finish flag before calling FunblnUpdateChartSD3000.
Partial Public Class frmSD3000_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the chart from the history file for the sequence number in
    ''' gstructDadosTrend.sintHistoricoSequencia. Failures are caught here: an
    ''' IndexOutOfRangeException only clears fblnControlChart, and any other exception also shows
    ''' its message. The later steps read the first and last row, so an empty result ends in the
    ''' silent branch after the series have already been cleared and refilled with nothing.
    ''' </summary>
    Public Sub SubHistoricoSD3000Chart()

        ' *** PLOT POINT ***
        Try

            Dim ts As TimeSpan
            ' Paging view for the X axis; each branch of the span test below assigns it before it
            ' is attached to the axis.
            Dim x As Nevron.Chart.NDateTimeAxisPagingView = Nothing

            ' Raised while the rebuild runs; cleared after the chart and pickers are updated and
            ' in both Catch blocks.
            fblnControlChart = True

            Dim connection_new As New OleDb.OleDbConnection
            Dim command_new As New OleDb.OleDbCommand
            Dim dataadapter_new As New OleDb.OleDbDataAdapter

            '-- Ler ID e nome do equipamento --'
            Dim idEqui As Integer = 0
            Dim nomeEqui As String = ""
            ' Fills idEqui and nomeEqui by reference; nomeEqui picks which table the query reads.
            Call Sub_GetIDandNomeEqui(idEqui, nomeEqui)

            '** Comado para ler a base **'
            connection_new.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            command_new.Connection = connection_new

            'Comando SQL -
            command_new.CommandText = "Select * FROM " & nomeEqui & "_Grafico" & " " & " Where " & "Sequencia = ?" & " ORDER BY " & "IndexTotal" & " " & "ASC" & " " & " ;"
            command_new.Parameters.AddWithValue("Sequencia", gstructDadosTrend.sintHistoricoSequencia)

            '** l'ho usate per il db in access **'
            dataadapter_new.SelectCommand = command_new

            Dim dado_chart_new As New DataTable

            'Popolamento da database per le diverse tabelle
            dataadapter_new.Fill(dado_chart_new)


            'LINE CANALE I
            NlineCanalXS.Values.Clear()
            ' Each series is cleared before filling so a repeated load replaces its points instead
            ' of appending. Values come from one column per channel and XValues from Date_Time for
            ' every series, so all seven share the same time positions, one point per row.
            NlineCanalXS.Values.FillFromDataTable(dado_chart_new, "CXSV")

            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(dado_chart_new, "Date_Time")

            'LINE CANALE I LIN
            NlineCanalXSLin.Values.Clear()
            NlineCanalXSLin.Values.FillFromDataTable(dado_chart_new, "CXSL")
            NlineCanalXSLin.XValues.Clear()
            NlineCanalXSLin.XValues.FillFromDataTable(dado_chart_new, "Date_Time")

            'LINE CANALE R/S LIN
            NlineRSLin.Values.Clear()
            NlineRSLin.Values.FillFromDataTable(dado_chart_new, "CRSL")
            NlineRSLin.XValues.Clear()
            NlineRSLin.XValues.FillFromDataTable(dado_chart_new, "Date_Time")

            'LINE META
            NlineMETA.Values.Clear()
            NlineMETA.Values.FillFromDataTable(dado_chart_new, "CM")
            NlineMETA.XValues.Clear()
            NlineMETA.XValues.FillFromDataTable(dado_chart_new, "Date_Time")

            'LINE CORRENTE
            NlineCanalCorrente.Values.Clear()
            NlineCanalCorrente.Values.FillFromDataTable(dado_chart_new, "CCOR")
            NlineCanalCorrente.XValues.Clear()
            NlineCanalCorrente.XValues.FillFromDataTable(dado_chart_new, "Date_Time")

            'LINE R/S 
            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(dado_chart_new, "CRSV")
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(dado_chart_new, "Date_Time")

            'LINE TEMPERATURA AMBIENTE
            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(dado_chart_new, "TEMPI")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(dado_chart_new, "Date_Time")


            ' Gives each custom value axis its own colored linear scale before the series are
            ' attached to those axes below.
            Call AjusteScalaEixos()

            '--Création du ScaleConfigurator
            Dim dateTimeScale As New Nevron.Chart.NDateTimeScaleConfigurator
            ' With unit-sensitive formatting off, every X label uses the one fixed pattern below
            ' whatever the zoom level; labels are drawn at 45 degrees in view space so long
            ' date-times do not overlap.
            dateTimeScale.EnableUnitSensitiveFormatting = False
            dateTimeScale.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeScale.LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
            dateTimeScale.LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)

            'Ajout du ScaleConfigurator à l'axe.
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScale

            '-- Line CHART --


            Call MostrarMarcador_Valor(NlineCanalXS, False, False)
            ' Markers and data labels, which CreateLineSeries turns on, are hidden for every
            ' series here. The first series stays on the primary Y axis; each other series is
            ' taken off it and moved to its own axis, so channels with different ranges get
            ' independent scales.
            NlineCanalXS.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)


            Call MostrarMarcador_Valor(NlineCanalXSLin, False, False)
            NlineCanalXSLin.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineCanalXSLin.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, True)

            Call MostrarMarcador_Valor(NlineRSLin, False, False)
            NlineRSLin.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)

            Call MostrarMarcador_Valor(NlineMETA, False, False)
            NlineMETA.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
            ' Series names come from GetStrings with gintLanguage added to a base index; the
            ' ambient temperature series below gets fixed text instead.
            NlineMETA.Name = GetStrings(588 + gintLanguage)

            Call MostrarMarcador_Valor(NlineCanalCorrente, False, False)
            NlineCanalCorrente.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
            NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)

            Call MostrarMarcador_Valor(NlineCanalRS, False, False)
            NlineCanalRS.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            NlineCanalRS.Name = GetStrings(585 + gintLanguage)

            Call MostrarMarcador_Valor(NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"

            If m_Chart Is Nothing Then
                Exit Sub
            End If

            ' *** Gestione del paging (scorrimento asse) ***
            Dim fecha_f, fecha_i, fecha_temp As DateTime

            ' The last and first rows give the end and start of the data. With no rows, Rows(Count
            ' - 1) asks for position -1 and raises IndexOutOfRangeException, which lands in the
            ' first Catch without any message.
            fecha_f = dado_chart_new.Rows(dado_chart_new.Rows.Count - 1).Item("Date_Time")
            fecha_i = dado_chart_new.Rows(0).Item("Date_Time")

            ts = fecha_f - fecha_i 'calcolo della differenza di data tra inizio e fine

            Dim ts2 As TimeSpan
            ' The page width is the largest whole unit of the span, and ts.Hours and ts.Minutes
            ' are components, not totals. They equal the totals here only because the earlier
            ' branches already failed. A span under one minute gets a disabled paging view and
            ' no scrollbar.
            If ts.Days > 0 Then
                ts2 = New TimeSpan(0, ts.Days, 0) 'Se lo spazio viene impostato maggiore di un giorno

                ' Paging starts at the first sample and the page is a whole number of days. For a
                ' span of 2 days 5 hours, the first page covers fecha_i to fecha_i plus 2 days,
                ' and the remaining 5 hours sit on a later page.
                x = New Nevron.Chart.NDateTimeAxisPagingView(fecha_i, New Nevron.NDateTimeSpan(Fix(ts.Days), Nevron.NDateTimeUnit.Day))
                ' The small step is a twentieth of the page, expressed in the next smaller unit
                ' and truncated: for 2 days it is Fix(48 / 20) = 2 hours.
                x.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix((ts.Days * 24) / 20)), Nevron.NDateTimeUnit.Hour)
                x.Enabled = True
                x.AutoSmallChange = True

            ElseIf ts.Hours > 0 Then
                ts2 = New TimeSpan(0, ts.Hours, 0)

                x = New Nevron.Chart.NDateTimeAxisPagingView(fecha_i, New Nevron.NDateTimeSpan(Fix(ts.Hours), Nevron.NDateTimeUnit.Hour))
                ' For 3 h 40 min the page is 3 hours wide and the step is Fix(180 / 20) = 9
                ' minutes; a 1 hour span gives Fix(60 / 20) = 3 minutes.
                x.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix((ts.Hours * 60) / 20)), Nevron.NDateTimeUnit.Minute)
                x.Enabled = True
                x.AutoSmallChange = True

            ElseIf ts.Minutes > 0 Then
                ts2 = New TimeSpan(0, ts.Minutes, 0)

                x = New Nevron.Chart.NDateTimeAxisPagingView(fecha_i, New Nevron.NDateTimeSpan(Fix(ts.Minutes), Nevron.NDateTimeUnit.Minute))
                ' For a 7 minute span the step is Fix(420 / 20) = 21 seconds.
                x.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix((ts.Minutes * 60) / 20)), Nevron.NDateTimeUnit.Second)
                x.Enabled = True
                x.AutoSmallChange = True
            Else
                ' The width comes from ts.Seconds, which is 0 when the first and last rows share
                ' the same timestamp.
                x = New Nevron.Chart.NDateTimeAxisPagingView(fecha_i, New Nevron.NDateTimeSpan(Fix(ts.Seconds), Nevron.NDateTimeUnit.Second))
                x.Enabled = False
            End If

            ' Scrollbar visibility follows the view's Enabled flag, so only spans of a minute or
            ' more show a scrollbar; the reset button is made visible in every case.
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = x
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = x.Enabled
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)

            'Stampa il primo paging
            lblTimeInicial.Text = Format(fecha_i, "HH:mm:ss")
            ' The ValueChanged handlers for these pickers in this file are empty, so these
            ' assignments trigger nothing further here.
            dtpTimeInicial.Value = fecha_i
            dtpDataInicial.Value = fecha_i

            'Stampa l'ultimo
            fecha_temp = fecha_f - ts 'Cálculo más exacto
            lblTimeFinal.Text = Format(fecha_f, "HH:mm:ss")
            dtpTimeFinal.Value = fecha_f 'Calculo esata time
            dtpDataFinal.Value = fecha_f
            ' fecha_f - fecha_temp is ts again, so the box gets its hours, minutes and seconds;
            ' whole days are counted into the hours, and 1 day 02:03:04 shows as 26:03:04.
            MaskedTextBox1.Text = FunStrDuracao(fecha_f - fecha_temp)

            ShowSeriesChart()

            'Actualizza il chart
            chartControl.Refresh()

            connection_new.Dispose()
            command_new.Dispose()
            dataadapter_new.Dispose()
            dado_chart_new.Dispose()

            fblnControlChart = False

            '** Control Rellenar **'
            Call Sub_CheckFieldDate_Time_Text()
            Call Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

        Catch ex As System.IndexOutOfRangeException

            fblnControlChart = False

        Catch ex As System.Exception

            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Seven passes of the same pattern: a new NLinearScaleConfigurator is assigned to one custom
    ''' axis, then its ruler, major ticks and labels are colored. Each axis gets its own instance,
    ''' so editing one block does not restyle another axis. Only the red scale shows major grid
    ''' lines, on the left and back walls. Labels use "#0.##", so 3.14159 shows as 3.14, 0.5 as 0.5
    ''' and 5 as 5.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim linearScaleConfigurator As New Nevron.Chart.NLinearScaleConfigurator

        '** --- Scala X1 titolo e label Ruler --- **

        ' Imposta la scala
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator

        'Colore dell'asse
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red

        'Configure major ticks' colors
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red

        ' Configure major grid lines' visibility
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}

        ' Configure label style
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)

        'Formattatore
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' ** --- Scala X2 titolo e label Ruler --- **
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator

        ' Set linear scale configurator to the axis
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator

        'axis colors 
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green

        ' Configure major ticks' colors
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green

        ' Configure label style
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)

        ' Set a value formatter
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' ** --- Scala X3 titolo e label Ruler --- **
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator

        ' Set linear scale configurator to the axis
        m_BlueAxis.ScaleConfigurator = linearScaleConfigurator

        'axis colors
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue

        ' Configure major ticks' colors
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue

        ' Configure label style
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)

        ' Set a value formatter
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' ** --- Scala X4 titolo e label Ruler --- **
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator

        ' Set linear scale configurator to the axis
        m_VioletAxis.ScaleConfigurator = linearScaleConfigurator

        'axis colors
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DimGray)
        ' The violet axis is drawn in DimGray throughout, not in violet.
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DimGray

        ' Configure major ticks' colors
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DimGray
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DimGray

        ' Configure label style
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DimGray)

        ' Set a value formatter
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' ** --- Scala X5 titolo e label Ruler --- **
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator

        ' Set linear scale configurator to the axis
        m_BrownAxis.ScaleConfigurator = linearScaleConfigurator

        'axis colors
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown

        ' Configure major ticks' colors
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown

        ' Configure label style
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)

        ' Set a value formatter
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        ' ** --- Scala X6 titolo e label Ruler --- **
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator

        ' Set linear scale configurator to the axis
        m_OrangeAxis.ScaleConfigurator = linearScaleConfigurator

        'axis colors
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Orange)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Orange

        ' Configure major ticks' colors
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Orange

        ' Configure label style
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Orange)

        ' Set a value formatter
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' ** --- Scala X7 titolo e label Ruler --- **
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator

        ' Set linear scale configurator to the axis
        m_TurquoiseAxis.ScaleConfigurator = linearScaleConfigurator

        'axis colors
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Turquoise)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise

        ' Configure major ticks' colors
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise

        ' Configure label style
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Turquoise)

        ' Set a value formatter
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' Turns on unit-sensitive formatting on m_DateTimeScale, passes it an automatic unit list and
    ''' refreshes the chart; it does nothing while m_DateTimeScale is Nothing.
    ''' </summary>
    Private Sub UpdateDateTimeScale()

        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If

        'Crée un tableau de NDateTimeUnit
        Dim arrayList As New ArrayList
        ' With arrayList.Count at 0, Dim units(-1) declares a zero-length array, so the copy loop
        ' does not run and AutoDateTimeUnits receives an empty array.
        Dim units(arrayList.Count - 1) As Nevron.NDateTimeUnit

        For i As Integer = 0 To units.Length - 1
            Try
                ' An entry that cannot be converted is skipped, which leaves that slot at the
                ' enum's default value.
                units(i) = CType(arrayList(i), Nevron.NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units

        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it, using darkColor for the line border and
    ''' the markers. UseXValues places points at their XValues (the Date_Time column in the history
    ''' load) rather than at their index. Markers and data labels start visible;
    ''' SubHistoricoSD3000Chart hides both through MostrarMarcador_Valor.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As System.Drawing.Color, ByVal darkColor As System.Drawing.Color) As Nevron.Chart.NLineSeries
        Dim line As Nevron.Chart.NLineSeries = DirectCast(m_Chart.Series.Add(Nevron.Chart.SeriesType.Line), Nevron.Chart.NLineSeries)

        line.UseXValues = True

        line.BorderStyle.Color = darkColor

        'Gestione Label
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New Nevron.GraphicsCore.NLength(0, Nevron.GraphicsCore.NGraphicsUnit.Pixel)

        line.DataLabelStyle.ArrowLength = New Nevron.GraphicsCore.NLength(2.5F, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True

        ' InflateMargins enlarges the plot margins so that markers on the edge points are not
        ' clipped.
        line.InflateMargins = True

        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(darkColor)

        ''Tipo marker
        line.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder

        'Grandezza del marker
        line.MarkerStyle.Width = New Nevron.GraphicsCore.NLength(2.0F, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        ' Width and height are both 2% of the parent, so markers scale with the chart's size.
        line.MarkerStyle.Height = New Nevron.GraphicsCore.NLength(2.0F, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)

        Return line

    End Function

    'Nevron - Abilita Marker e Value sul grafico
    Private Function MostrarMarcador_Valor(ByVal line As Nevron.Chart.NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean) As Object

        ' Sets marker and data-label visibility independently; the history load passes False,
        ' False to draw bare lines.
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function


    ''' <summary>
    ''' Starts live trending only when the online bit is set and a history file path exists. On
    ''' success the buttons switch to the running state (start and history off, stop on), the trend
    ''' bit is added to gintOnLineStatus, and FunblnUpdateChartSD3000 is called with
    ''' fblnIsStartingTrendSD3000 raised.
    ''' </summary>
    Private Sub cmdIniciar_Click(sender As System.Object, e As System.EventArgs) Handles cmdIniciar.Click

        ' Bitwise And tests the single gcstOnlineState bit; a zero result means not online, so the
        ' user gets a message and nothing changes.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Return
        End If

        'Iniciando non antecipare, file creazione, scrittura db
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            ' The Nothing test must come before the Length test below, because reading Length on
            ' Nothing raises NullReferenceException; both cases show the same pair of messages.
            MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Iniciando non antecipare, file creazione, scrittura db
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Memorizzazione
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        ' Or sets the trend bit without disturbing the other status bits.
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState

        fblnIsStartingTrendSD3000 = True

        Dim blnOk As Boolean
        blnOk = FunblnUpdateChartSD3000(True)

    End Sub

    ''' <summary>
    ''' Stops live trending. An enabled cmdIniciar means no trend is running, so the click is
    ''' ignored. Otherwise the buttons return to idle and the trend bit is cleared.
    ''' FunblnUpdateChartSD3000 is then called three times, with fblnIsFinishingTrendSD3000 set to
    ''' True before each call. Finally the pause button and the pause flag are reset to the unpaused
    ''' state.
    ''' </summary>
    Private Sub cmdParar_Click(sender As System.Object, e As System.EventArgs) Handles cmdParar.Click

        If cmdIniciar.Enabled Then
            Exit Sub
        End If

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        ' And Not clears only gcstOLTrendState: if that bit were 4, a status of 6 would become 2
        ' and the other bits stay as they were.
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLTrendState)

        fblnIsFinishingTrendSD3000 = True

        Dim blnOk As Boolean
        blnOk = FunblnUpdateChartSD3000(True)

        ' The flag is raised again before each repeat call, so every call sees it True whatever
        ' the previous call did with it.
        fblnIsFinishingTrendSD3000 = True
        blnOk = FunblnUpdateChartSD3000(True)

        fblnIsFinishingTrendSD3000 = True
        blnOk = FunblnUpdateChartSD3000(True)

        ' Tag and Text go back to "Pausar" together with the flag reset, so a later trend starts
        ' unpaused.
        cmdPausarTrend.Tag = "Pausar"
        cmdPausarTrend.Text = "Pausar"
        fblnIsPauseTrendSD3000 = False
    End Sub

    ''' <summary>
    ''' Reads the current equipment ID and name, then shows frmHistorico through its default form
    ''' instance.
    ''' </summary>
    Private Sub cmdHistorico_Click(sender As System.Object, e As System.EventArgs) Handles cmdHistorico.Click

        Dim equiId As Integer = 0
        Dim equiNome As String = ""
        Call Sub_GetIDandNomeEqui(equiId, equiNome)

        'Visualizzazione Form Storico
        frmHistorico.Show()

    End Sub

    ''' <summary>
    ''' This handler and the picker handlers that follow are empty in this file, so changing these
    ''' pickers, including the assignments made when a history is loaded, runs no code here.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataInicial.ValueChanged

    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(sender As System.Object, e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.ValueChanged

    End Sub

    Private Sub dtpDataFinal_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataFinal.ValueChanged

    End Sub

    Private Sub dtpTimeInicial_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeInicial.ValueChanged

    End Sub

End Class
