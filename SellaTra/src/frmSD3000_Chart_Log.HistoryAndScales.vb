' Loads the selected equipment's log table from the Access log file into seven Nevron line series
' and builds the chart around them. SubHistoricoSD3000Chart drives the work: it reads every row in
' Index order and fills each series' Y values, X times and point labels. It then styles the
' per-series Y axes through AjusteScalaEixos, sizes the X axis paging window from the time span of
' the data, and copies the first and last timestamps into the date and time pickers. Each picker
' change calls SubUpdateScalaTempoXFromDateTimePicker and stores the new value in a form field.
' The Start and Stop buttons set and clear the trend bit in gintOnLineStatus and switch which
' buttons are enabled.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.Dom

Partial Public Class frmSD3000_Chart_Log
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the historical chart from disk on each call. Values and X values are cleared before
    ''' each fill, so a second call replaces those points instead of appending to them.
    ''' </summary>
    Public Sub SubHistoricoSD3000Chart()
        Try
            Dim mintIDTrend As Integer = 0
            Dim mstrTrendNome As String = ""
            ' Fills mstrTrendNome, which chooses the table that is read below.
            Call Sub_GetIDandNomeEqui(mintIDTrend, mstrTrendNome)
            ' Held True while the chart is being filled. It is set back to False at the normal end
            ' and in both Catch blocks.
            fblnControlChart = True
            Dim objConn As New OleDb.OleDbConnection
            Dim objCmmd As New OleDb.OleDbCommand
            Dim objDAdapt As New OleDb.OleDbDataAdapter
            'promove a instancia do recordset
            objConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source =  " & gstrFilePathLOG
            objCmmd.Connection = objConn
            ' The table name is the equipment name plus "_Log". Removing "]" keeps the whole name
            ' inside the bracketed identifier. Ordering by Index fixes which rows become the first
            ' and last point used later for the time span.
            objCmmd.CommandText = "Select * FROM [" & Replace(mstrTrendNome, "]", "") & "_Log]  ORDER BY [Index] ASC  ;"
            objDAdapt.SelectCommand = objCmmd
            Dim objDT As New DataTable
            ' Fill opens the closed connection itself and closes it again when the read is done.
            objDAdapt.Fill(objDT)
            ''Linha do Chanal XS
            NlineCanalXS.Values.Clear()
            ' The TAG column becomes each point's label. Series built by CreateLineSeries use the
            ' label format "<label>", so that text is what the data labels show.
            NlineCanalXS.Values.FillFromDataTable(objDT, "XS")
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(objDT, "Date_Time")
            NlineCanalXS.Labels.FillFromDataTable(objDT, "TAG")

            ' Each remaining series follows the same pattern. Only the Y column changes; every
            ' series shares Date_Time as X and TAG as label.
            NlineCanalXSLin.Values.Clear()
            NlineCanalXSLin.Values.FillFromDataTable(objDT, "BrixMel")
            NlineCanalXSLin.XValues.Clear()
            NlineCanalXSLin.XValues.FillFromDataTable(objDT, "Date_Time")
            NlineCanalXSLin.Labels.FillFromDataTable(objDT, "TAG")

            NlineRSLin.Values.Clear()
            NlineRSLin.Values.FillFromDataTable(objDT, "BrixMassa")
            NlineRSLin.XValues.Clear()
            NlineRSLin.XValues.FillFromDataTable(objDT, "Date_Time")
            NlineRSLin.Labels.FillFromDataTable(objDT, "TAG")


            NlineMETA.Values.Clear()
            NlineMETA.Values.FillFromDataTable(objDT, "Pol")
            NlineMETA.XValues.Clear()
            NlineMETA.XValues.FillFromDataTable(objDT, "Date_Time")
            NlineMETA.Labels.FillFromDataTable(objDT, "TAG")

            NlineCanalCorrente.Values.Clear()
            NlineCanalCorrente.Values.FillFromDataTable(objDT, "Pureza")
            NlineCanalCorrente.XValues.Clear()
            NlineCanalCorrente.XValues.FillFromDataTable(objDT, "Date_Time")
            NlineCanalCorrente.Labels.FillFromDataTable(objDT, "TAG")

            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(objDT, "RS")
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(objDT, "Date_Time")
            NlineCanalRS.Labels.FillFromDataTable(objDT, "TAG")


            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(objDT, "TempInterna")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(objDT, "Date_Time")
            NlineTAMB.Labels.FillFromDataTable(objDT, "TAG")


            ' Every load creates fresh scale configurators for the coloured Y axes.
            Call AjusteScalaEixos()


            ' Turning off unit-sensitive formatting makes every X label use the one fixed
            ' day/month/year and time pattern. The labels are tilted 45 degrees relative to the
            ' view.
            Dim configurator As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator()
            configurator.EnableUnitSensitiveFormatting = False
            configurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            configurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)
            configurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, Drawing.FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = configurator


            ' Every series here gets markers and value labels switched on before it is bound to an
            ' axis.
            MostrarMarcador_Valor(NlineCanalXS, True, True)
            NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanalXSLin, True, True)
            ' This series is taken off both the primary and secondary Y axes.
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)


            MostrarMarcador_Valor(NlineRSLin, True, True)
            NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            ' Each further series is taken off the primary Y axis and drawn against its own
            ' coloured axis, whose styling comes from AjusteScalaEixos.
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)

            MostrarMarcador_Valor(NlineMETA, True, True)
            NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
            NlineMETA.Name = "Pol"

            MostrarMarcador_Valor(NlineCanalCorrente, True, True)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
            NlineCanalCorrente.Name = "Pureza"


            MostrarMarcador_Valor(NlineCanalRS, True, True)
            NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            ' This legend name is fetched through GetStrings with gintLanguage added to the index,
            ' the same way the button messages are built. The other series use fixed names.
            NlineCanalRS.Name = GetStrings(585 + gintLanguage)
            MostrarMarcador_Valor(NlineTAMB, True, True)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"


            If m_Chart Is Nothing Then Return
            'Captura a data e hora inicial e final da tabela, para, em caso de escolher Flexível, mostrar a data em 2 campos de controle do tipo DateTimePicker.
            Dim dateFinal As DateTime = CDate(objDT.Rows(objDT.Rows.Count - 1)("Date_Time"))
            ' The first and last rows by Index give the span. They are the earliest and latest
            ' times only if Date_Time rises with Index. An empty table makes these row lookups
            ' fail, which ends in the IndexOutOfRangeException handler.
            Dim dateInicial As DateTime = CDate(objDT.Rows(0)("Date_Time"))
            Dim dateDif As TimeSpan = dateFinal - dateInicial
            Dim ts As TimeSpan
            Dim pagingView As NDateTimeAxisPagingView = Nothing
            'If the axis type is NDateTimeAxisPagingView then we will need to setup its window size and small change.
            If dateDif.Days > 0 Then
                ' Only the largest non-zero component of the span picks the window. For 3 days 5 h
                ' the window is 3 days, and SmallChange is Fix(3*24/20) = 3 hours. The extra 5 h
                ' is reached by scrolling.
                ts = New TimeSpan(0, dateDif.Days, 0)
                pagingView = New NDateTimeAxisPagingView(dateInicial, New NDateTimeSpan(Fix(dateDif.Days), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan(Fix(dateDif.Days * 24 / 20), NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf dateDif.Hours > 0 Then
                ts = New TimeSpan(0, dateDif.Hours, 0)
                ' The span is under a day here. For 5 h 10 min the window is 5 hours and
                ' SmallChange is Fix(5*60/20) = 15 minutes.
                pagingView = New NDateTimeAxisPagingView(dateInicial, New NDateTimeSpan(Fix(dateDif.Hours), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(Fix(dateDif.Hours * 60 / 20), NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf dateDif.Minutes > 0 Then
                ts = New TimeSpan(0, dateDif.Minutes, 0)
                ' The span is under an hour. For 7 min the window is 7 minutes and SmallChange is
                ' Fix(7*60/20) = 21 seconds.
                pagingView = New NDateTimeAxisPagingView(dateInicial, New NDateTimeSpan(Fix(dateDif.Minutes), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(Fix(dateDif.Minutes * 60 / 20), NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            Else
                ' The window covers only the seconds part of the span, and paging is left off.
                pagingView = New NDateTimeAxisPagingView(dateInicial, New NDateTimeSpan(Fix(dateDif.Seconds), NDateTimeUnit.Second))
                pagingView.Enabled = False
            End If

            ' A span under one minute gets a disabled paging view and no scrollbar.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = pagingView.Enabled
            ' The reset button is always made visible, even when the scrollbar holding it is
            ' hidden.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)

            lblTimeInicial.Text = Format(dateInicial, "HH:mm:ss")
            ' Assigning picker values raises their ValueChanged handlers. Each handler calls
            ' SubUpdateScalaTempoXFromDateTimePicker and overwrites its matching dt field with
            ' these loaded times.
            Me.dtpTimeInicial.Value = dateInicial
            Me.dtpDataInicial.Value = dateInicial

            Dim dateInicialCenario As DateTime = dateFinal - dateDif
            lblTimeFinal.Text = Format(dateFinal, "HH:mm:ss")
            Me.dtpTimeFinal.Value = dateFinal
            Me.dtpDataFinal.Value = dateFinal
            ' dateInicialCenario equals dateInicial, so this is the full span. Whole days are
            ' counted into the hours, so 1 day 2 h 5 min shows as 26:05:00.
            Me.MaskedTextBox1.Text = FunStrDuracao(dateFinal - dateInicialCenario)

            ShowSeriesChart()
            chartControl.Refresh()
            'free the recordset object
            objConn.Dispose()
            objCmmd.Dispose()
            objDAdapt.Dispose()
            objDT.Dispose()
            fblnControlChart = False
            Call Sub_CheckFieldDate_Time_Text()
        Catch Err As IndexOutOfRangeException
            ' An IndexOutOfRangeException, such as from an empty table, only clears the flag and
            ' shows no message.
            fblnControlChart = False


        Catch ex As Exception
            fblnControlChart = False
            ' Any other failure, such as a missing file, table or column, clears the flag and
            ' shows the exception text.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Gives each coloured Y axis its own new linear scale. The ruler is filled with the darker
    ''' shade, while its border and the major ticks use the lighter one. All labels use "#0.##", so
    ''' 12.345 shows as "12.35" and 7 shows as "7".
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim redScaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = redScaleConfigurator
        redScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        redScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        redScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        redScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red axis draws major grid lines, and only on the back and left walls.
        redScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        redScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        redScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Create the green scale configurator
        Dim greenScaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = greenScaleConfigurator
        greenScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        greenScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green

        greenScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        greenScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        greenScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        greenScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        Dim blueScaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = blueScaleConfigurator
        blueScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        blueScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue


        blueScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        blueScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        blueScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        blueScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim greenScaleConfiguratoEM As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_VioletAxis.ScaleConfigurator = greenScaleConfiguratoEM
        greenScaleConfiguratoEM.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        greenScaleConfiguratoEM.RulerStyle.BorderStyle.Color = Color.Violet

        greenScaleConfiguratoEM.InnerMajorTickStyle.LineStyle.Color = Color.Violet
        greenScaleConfiguratoEM.OuterMajorTickStyle.LineStyle.Color = Color.Violet
        greenScaleConfiguratoEM.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)

        greenScaleConfiguratoEM.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim greenScaleConfiguratoAmbPis As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_BrownAxis.ScaleConfigurator = greenScaleConfiguratoAmbPis
        greenScaleConfiguratoAmbPis.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        greenScaleConfiguratoAmbPis.RulerStyle.BorderStyle.Color = Color.Brown

        greenScaleConfiguratoAmbPis.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        greenScaleConfiguratoAmbPis.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        greenScaleConfiguratoAmbPis.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)

        greenScaleConfiguratoAmbPis.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim greenScaleConfiguratoPress As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_OrangeAxis.ScaleConfigurator = greenScaleConfiguratoPress
        greenScaleConfiguratoPress.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        greenScaleConfiguratoPress.RulerStyle.BorderStyle.Color = Color.Orange

        greenScaleConfiguratoPress.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        greenScaleConfiguratoPress.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        greenScaleConfiguratoPress.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)

        greenScaleConfiguratoPress.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim rightScaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = rightScaleConfigurator
        rightScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        rightScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise

        rightScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        rightScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        rightScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)

        rightScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")




    End Sub

    'This sample shows how to make a date time scale unit sensitive (auto units will depend on its outer start and end.
    Private Sub UpdateDateTimeScale()
        ' Does nothing when no date-time scale has been assigned.
        If m_DateTimeScale Is Nothing Then Return
        ' Define your custom NDateTimeUnits set
        Dim setOfDateTimeUnits As New ArrayList

        ' VB array bounds are upper bounds, so Count - 1 gives exactly Count elements. With the
        ' list as built here that is a zero-length array, and the loop body never runs.
        Dim defineAutoUnits As NDateTimeUnit() = _
                New NDateTimeUnit(setOfDateTimeUnits.Count - 1) {}
        For n As Integer = 0 To defineAutoUnits.Length - 1
            Try
                defineAutoUnits(n) = CType(setOfDateTimeUnits(n), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next

        ' Enable unit sensitive formatting
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        ' Set autoUnits to m_DateTimeScale
        m_DateTimeScale.AutoDateTimeUnits = defineAutoUnits

        ' Refresh the chart
        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a line series to m_Chart that is plotted against its X values. Its border and markers
    ''' use darkColor; lightColor is not applied to any style here. Labels show the point's label
    ''' text with no backplane and a zero-width arrow.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim lineSeries As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        lineSeries.UseXValues = True
        lineSeries.BorderStyle.Color = darkColor

        lineSeries.DataLabelStyle.Format = "<label>"

        lineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        lineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        lineSeries.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)

        lineSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)

        lineSeries.DataLabelStyle.Visible = True

        lineSeries.InflateMargins = True

        lineSeries.MarkerStyle.Visible = True
        lineSeries.MarkerStyle.BorderStyle.Color = darkColor
        lineSeries.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        lineSeries.MarkerStyle.PointShape = PointShape.Cylinder

        ' Marker width and height are 1% of the parent, so markers scale with the chart size.
        lineSeries.MarkerStyle.Width = New NLength(1, NRelativeUnit.ParentPercentage)
        lineSeries.MarkerStyle.Height = New NLength(1, NRelativeUnit.ParentPercentage)

        Return lineSeries
    End Function
    ''' <summary>
    ''' Switches a series' markers and value labels independently. It sets no return value, so
    ''' callers use it only for these two side effects.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor


    End Function
#Region "Command Buttons and Date Time Pickers"

    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        ' gcstOnlineState is tested as a bit mask. If that bit is clear in gintOnLineStatus,
        ' trending cannot start and the message is shown.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Nothing and an empty path give the same message. They are tested separately because
        ' reading Length on Nothing would throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        ' ORs in the trend bit and leaves every other bit unchanged.
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState
    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        ' If Start is still enabled, trending was never started, so Stop does nothing.
        If cmdIniciar.Enabled = True Then Exit Sub
        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True

        cmdParar.Enabled = False
        ' And Not clears only the trend bit. With status 3 and a trend bit of 2, the result is 1.
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLTrendState)
    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim mintIDTrend As Integer = 0
        Dim mstrTrendNome As String = ""
        Call Sub_GetIDandNomeEqui(mintIDTrend, mstrTrendNome)
        ' Opens the history form through its default instance.
        frmHistorico.Show()
    End Sub
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        ' The scale update runs before this field is assigned, so during the update the field
        ' still holds the earlier value. The other three picker handlers use the same order.
        dtDataInicial = Me.dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub


    Private Sub dtpTimeFinal_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub


    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = Me.dtpTimeInicial.Value
    End Sub

    ''' <summary>
    ''' Copies the two cursor positions into text boxes. The X cursor value is an OLE Automation
    ''' date, so FromOADate turns it back into a date and time for display.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'sets the text boxes texts to the cursors
        Me.XAxisTextBox.Text = System.DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        ' The Y value is rounded to three decimals, so 12.34567 shows as "12.346".
        Me.YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
    End Sub

#End Region

End Class
