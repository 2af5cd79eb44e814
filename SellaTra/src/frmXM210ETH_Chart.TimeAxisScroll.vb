' Keeps the chart's date-time X axis paging window in step with the start and end date and time
' pickers, the duration box and the days, hours and minutes selectors. A scroll goes through
' ScrollBar_ValueChanged, which redraws the series, copies the new window into the pickers through
' UpdatePreviewChart and, in one interactivity mode, loads the stored channel readings for the
' scrolled-to instant from the history database. SubUpdateScalaTempoX builds a window of the
' chosen length that ends at the final picker time. SubUpdateScalaTempoXFromDateTimePicker builds
' one that starts at the initial picker time and covers the picker span. The fblnCameFromScroll
' flag is set only while a scroll is handled, and it makes the picker-driven rebuild return at
' once, so picker updates made during a scroll do not replace the paging view.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls

Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes a scroll-bar reset to the reset-axes button's click handler, passing that button as
    ''' sender.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        ResetAxesButton_Click(ResetAxesButton, New System.EventArgs)
    End Sub

    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtFromTrend As Date
        Dim db As DAO.Database
        Dim qdf As DAO.QueryDef
        Dim rs As DAO.Recordset
        Dim strSQL As String
        Dim i As Short

        ' Stays True for the whole handler and is cleared in the Finally, so
        ' SubUpdateScalaTempoXFromDateTimePicker ignores the picker changes UpdatePreviewChart
        ' makes below, even if a step throws.
        fblnCameFromScroll = True
        Try

        Call ShowSeriesChart()
        Call UpdatePreviewChart()

        ' Only when the interactivity tool list is at index 3 are the channel boxes refilled from
        ' the history file; otherwise only the cursor readouts below change.
        If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
            ' The scroll bar value is an OLE Automation date number, so it converts straight to
            ' the instant at the window position.
            dtFromTrend = Date.FromOADate(axis.ScrollBar.Value)
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            rs = Nothing
            Try
            ' The row is matched on the history sequence and on the timestamp as text, so a row is
            ' found only when the stored text equals Date.ToString of the scroll instant in the
            ' current culture; no match leaves the boxes as they were.
            strSQL = "PARAMETERS prmSequencia Long, prmDateTimeText Text(255); SELECT * FROM XM210ETH_grafico WHERE Sequencia = prmSequencia AND date_Time_Text = prmDateTimeText;"
            qdf = db.CreateQueryDef("", strSQL)
            qdf.Parameters("prmSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            qdf.Parameters("prmDateTimeText").Value = dtFromTrend.ToString
            rs = qdf.OpenRecordset(2)
            If Not rs.EOF Then
                ' Indexes 1 to 16 read the columns Canal_1 to Canal_16, each gated by its own
                ' check box; index 17 reads TempAmbiente and is gated by chkTempAmb. Unchecked
                ' entries are blanked rather than keeping an old value.
                For i = 1 To 17
                    If i <> 17 Then
                        If Me.fArrayOfCheckBox(i).Checked Then
                            Me.fArrayOfTextBox(i).Text = CInt(rs.Fields("Canal_" & i).Value)
                        Else
                            Me.fArrayOfTextBox(i).Text = String.Empty
                        End If
                    Else
                        If chkTempAmb.Checked Then
                            Me.fArrayOfTextBox(i).Text = CInt(rs.Fields("TempAmbiente").Value)
                        Else
                            Me.fArrayOfTextBox(i).Text = String.Empty
                        End If
                    End If
                Next
            End If
            Finally
                ' Hands the recordset and database to Sub_FechaDAO whether or not the query
                ' succeeded; rs was set to Nothing beforehand, so it has a defined value even when
                ' opening the query fails.
                Sub_FechaDAO(rs, db)
            End Try
        End If

        ' The horizontal cursor value is an OA date and is shown as a date; the vertical one is
        ' rounded to three decimals, so 12.34567 shows as 12.346.
        Me.XAxisTextBox.Text = CStr(Date.FromOADate(m_HorizontalAxisCursor.Value))
        Me.YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

        Finally
        fblnCameFromScroll = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current X axis paging window into the controls without changing the chart: begin
    ''' goes to both initial pickers, begin plus length to both final pickers, and the length
    ''' chooses the unit selector.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Dim dnow As Date
        Dim dblPagingLength As TimeSpan
        Dim diffTime As TimeSpan
        Dim pv As NDateTimeAxisPagingView

        Try
            ' If the paging view is not a date-time one, pv is Nothing, the next line throws, and
            ' the empty Catch leaves every control as it was.
            pv = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)
            dnow = pv.Begin
            dtpDataInicial.Value = pv.Begin
            dtpTimeInicial.Value = pv.Begin
            dblPagingLength = New TimeSpan(pv.Length.Ticks)
            dtpDataFinal.Value = pv.Begin + dblPagingLength
            dtpTimeFinal.Value = pv.Begin + dblPagingLength

            ' Whole days are counted into the hours, so a page of 1 day 2 hours shows 26:00:00.
            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' nUDDias is set before optDias, as the days option rebuilds the view from it.
            diffTime = dblPagingLength

            ' Only the largest non-zero unit is used: a page of 1 day 2 hours sets nUDDias to 1
            ' and leaves the hour count alone, and a page under one minute changes no selector.
            If Math.Abs(diffTime.Days) > 0 Then
                Me.nUDDias.Value = diffTime.Days
                Me.optDias.Checked = True
            ElseIf Math.Abs(diffTime.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = diffTime.Hours
            ElseIf Math.Abs(diffTime.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = diffTime.Minutes
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the paging view from the checked unit option and its count, anchored so the window
    ''' ends at the final picker time, then writes the resulting window back into the pickers.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Dim dnow As Date
        Dim dtCheckFinalTime As DateTime
        Dim dtCheckInitialTime As DateTime
        Dim dblPagingLength As TimeSpan
        Dim pv As NDateTimeAxisPagingView
        Dim diffTime As TimeSpan
        Dim settedDateTime As DateTime
        Dim diffDate As TimeSpan

        Try
            ' Date comes from the date picker and time of day from the time picker; milliseconds
            ' are dropped.
            dtCheckFinalTime = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            dtCheckInitialTime = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            diffDate = dtCheckFinalTime - dtCheckInitialTime
            ' A final time that is not after the initial one leaves the chart untouched and shows
            ' no message.
            If diffDate.TotalSeconds <= 0 Then Exit Sub

            If Me.optMinutos.Checked Then
                diffTime = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)
                ' The window starts the chosen count before the final time: with a final time of
                ' 10:00 and 2 hours selected, it runs from 08:00 to 10:00, whatever the initial
                ' picker held.
                settedDateTime = dtCheckFinalTime - diffTime
                pv = New NDateTimeAxisPagingView(settedDateTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                pv.Enabled = True
            ElseIf Me.optHoras.Checked Then
                diffTime = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                settedDateTime = dtCheckFinalTime - diffTime
                pv = New NDateTimeAxisPagingView(settedDateTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                pv.Enabled = True
            Else
                ' The days branch also runs when neither the minutes nor the hours option is
                ' checked.
                diffTime = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0, 0)
                settedDateTime = dtCheckFinalTime - diffTime
                pv = New NDateTimeAxisPagingView(settedDateTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                pv.Enabled = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pv
            AddAxisScrollToolOnce(chartControl)

            dnow = pv.Begin
            ' Writing the window back moves the initial pickers to the computed start, so the
            ' pickers then show exactly the chart window.
            dtpDataInicial.Value = pv.Begin
            dtpTimeInicial.Value = pv.Begin
            dblPagingLength = New TimeSpan(pv.Length.Ticks)
            dtpDataFinal.Value = pv.Begin + dblPagingLength
            dtpTimeFinal.Value = pv.Begin + dblPagingLength

            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Me.chartControl.Refresh()

        Catch ex As Exception
            ' Any exception is reported only as a generic message.
            MsgBox("Internal error!", vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the paging view from the picker span, starting at the initial time, then sets the
    ''' unit selectors to match that span.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Dim dtCheckFinalTime As DateTime
        Dim dtCheckInitialTime As DateTime
        Dim dblDiffTime As TimeSpan
        Dim settedDateTime As Date
        Dim pv As NDateTimeAxisPagingView
        Dim diffDate As TimeSpan

        Try
            ' Returns at once while fblnControlChart is set or while a scroll is being handled, so
            ' picker updates made in code do not feed back into the chart.
            If Me.fblnControlChart Or fblnCameFromScroll Then Exit Sub

            dtCheckFinalTime = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            dtCheckInitialTime = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            diffDate = dtCheckFinalTime - dtCheckInitialTime
            ' A reversed range is rejected with a warning that the final date and time must be
            ' later than the initial one; an equal range is ignored silently.
            If diffDate.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf diffDate.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' The window length is the span cut down to its largest whole unit: 08:00 to 10:30 has
            ' Days 0 and Hours 2, so the view runs from 08:00 to 10:00, while MaskedTextBox1 below
            ' still shows the full span.
            If diffDate.Days > 0 Then
                settedDateTime = dtCheckInitialTime
                pv = New NDateTimeAxisPagingView(settedDateTime, New NDateTimeSpan(Fix(diffDate.Days), NDateTimeUnit.Day))
                pv.Enabled = True
            ElseIf (diffDate.Hours > 0) Then
                settedDateTime = dtCheckInitialTime
                pv = New NDateTimeAxisPagingView(settedDateTime, New NDateTimeSpan(Fix(diffDate.Hours), NDateTimeUnit.Hour))
                pv.Enabled = True
            ElseIf (diffDate.Minutes > 0) Then
                settedDateTime = dtCheckInitialTime
                pv = New NDateTimeAxisPagingView(settedDateTime, New NDateTimeSpan(Fix(diffDate.Minutes), NDateTimeUnit.Minute))
                pv.Enabled = True
            Else
                ' Spans under one minute get a window of diffDate.Seconds seconds.
                settedDateTime = dtCheckInitialTime
                pv = New NDateTimeAxisPagingView(settedDateTime, New NDateTimeSpan(Fix(diffDate.Seconds), NDateTimeUnit.Second))
                pv.Enabled = True
            End If

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pv
            AddAxisScrollToolOnce(chartControl)

            MaskedTextBox1.Text = FunStrDuracao(dtCheckFinalTime - dtCheckInitialTime)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


            dblDiffTime = diffDate

            ' Uses the same unit selection as UpdatePreviewChart; a span under a minute leaves the
            ' selectors unchanged even though the chart uses a seconds window.
            If Math.Abs(dblDiffTime.Days) > 0 Then
                Me.nUDDias.Value = dblDiffTime.Days
                Me.optDias.Checked = True
            ElseIf Math.Abs(dblDiffTime.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = dblDiffTime.Hours
            ElseIf Math.Abs(dblDiffTime.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = dblDiffTime.Minutes
            End If

            Me.chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Docks all seventeen value axes, C1 to C16 plus the TEMP axis, in the front-left zone, then
    ''' redraws the chart.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        m_AxBrown_C1.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkBlue_C2.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkCyan_C3.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkGoldenrod_C4.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkGray_C5.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkGreen_C6.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkKhaki_C7.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkMagenta_C8.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkOrange_C9.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkRed_C10.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkSalmon_C11.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkSeaGreen_C12.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkTurquoise_C13.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkViolet_C14.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDeepPink_C15.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxLightBlue_C16.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxMagenta_TEMP.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        Me.chartControl.Refresh()
    End Sub

End Class
