' Drives the time axis and series display of a Nevron chart of logged channels. Three routines set
' the primary X axis paging view. UpdateAxis fits a window that ends at the last row of a loaded
' table. SubUpdateScalaTempoX fits the width chosen by the minutes/hours/days options and spin
' boxes, ending at the final picker moment. SubUpdateScalaTempoXFromDateTimePicker fits the span
' between the start and end pickers. Each writes the result back to the pickers, labels and
' duration box, and while UpdateAxis writes the pickers, fblnControlChart makes the picker routine
' return early; ShowSeriesChart rebuilds the legend and series visibility from the channel check
' boxes.
Imports Nevron
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports SellaTra.Mod_General

Partial Public Class frmSD3000_Chart_Log
    Inherits System.Windows.Forms.Form

    'Axis variables

    'Canais

#Region " Charts stuff "
    ''' <summary>
    ''' Rebuilds the X window from the unit option and its spin box, ending at the moment given by
    ''' the final date and time pickers. Example: Hours selected, 3 in nUDHoras and a final moment
    ''' of 10:00 give a view from 07:00 spanning 3 hours.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            ' The date part comes from the date picker and the time of day from the separate time
            ' picker; seconds are kept and milliseconds are dropped.
            Dim pDate_Final As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, _
                                            dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, _
                                            dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim pDate_Inicial As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, _
                                              dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, _
                                              dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim pTime_Difference As TimeSpan = pDate_Final - pDate_Inicial

            ' The initial moment is only used for this order check: an end at or before the start
            ' leaves the chart untouched; otherwise the start is recomputed from the end below.
            If pTime_Difference.TotalSeconds <= 0 Then Exit Sub

            Dim pTime_Min_Dateluminus As TimeSpan
            Dim pDateTimeSpan As NDateTimeSpan
            Dim pDateTimeAxisPagingView As NDateTimeAxisPagingView

            If optMinutos.Checked = True Then
                ' The TimeSpan(hours, minutes, seconds) form, so this is N minutes; the window
                ' start is the final moment minus that.
                pTime_Min_Dateluminus = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                Dim pDate_Min_Display_new As DateTime = pDate_Final - pTime_Min_Dateluminus
                pDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Min_Display_new, pDateTimeSpan)
                pDateTimeAxisPagingView.Enabled = True
            ElseIf optHoras.Checked = True Then
                pTime_Min_Dateluminus = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                Dim pDate_Min_Display_new As DateTime = pDate_Final - pTime_Min_Dateluminus
                pDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Min_Display_new, pDateTimeSpan)
                pDateTimeAxisPagingView.Enabled = True
            Else
                ' The five-argument form is days, hours, minutes, seconds, milliseconds, so this
                ' is N whole days.
                pTime_Min_Dateluminus = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                Dim pDate_Min_Display_new As DateTime = pDate_Final - pTime_Min_Dateluminus
                pDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Min_Display_new, pDateTimeSpan)
                pDateTimeAxisPagingView.Enabled = True
            End If

            ' Replacing the paging view moves the visible X range to the new window.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pDateTimeAxisPagingView

            'Enable the reset button so we can reset if necessary.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' Lets the user scroll the paged axis; each of the three window routines calls it
            ' after setting the view.
            AddAxisScrollToolOnce(chartControl)

            Dim pDate_Begin As DateTime = pDateTimeAxisPagingView.Begin
            ' The window is written back, so the start pickers now show the computed begin rather
            ' than what the user had typed.
            dtpDataInicial.Value = pDateTimeAxisPagingView.Begin
            dtpTimeInicial.Value = pDateTimeAxisPagingView.Begin

            ' The end shown is the begin plus the view's length, rebuilt as a TimeSpan from its
            ' ticks.
            Dim pTime_Length As New TimeSpan(pDateTimeAxisPagingView.Length.Ticks)
            dtpDataFinal.Value = pDateTimeAxisPagingView.Begin + pTime_Length
            dtpTimeFinal.Value = pDateTimeAxisPagingView.Begin + pTime_Length
            ' Whole days of the window are counted into the hours of the box, so a window of 1 day
            ' 3 hours gives 27:00:00.
            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
            ' The labels show only the time of day, so a window crossing midnight shows a later
            ' start than end.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()
        Catch ex As Exception
            ' Any failure ends here with a generic message and no refresh, including a picker
            ' value outside its MinDate/MaxDate, which DateTimePicker rejects with an exception.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the X window from the span the user sets in the start and end pickers, then moves
    ''' the unit option and spin box to match.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            Dim pDateTimeAxisPagingView As NDateTimeAxisPagingView = Nothing

            ' Returns at once while fblnControlChart is set, as UpdateAxis does around its own
            ' picker writes, or while fblnCameFromScroll is set, so picker changes made by code do
            ' not rebuild the window again.
            If fblnControlChart = True Or fblnCameFromScroll Then Exit Sub

            Dim pDate_Final As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, _
                                            dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, _
                                            dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim pDate_Inicial As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, _
                                              dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, _
                                              dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim pTime_Difference As TimeSpan = pDate_Final - pDate_Inicial
            ' A negative span shows a warning from the string table, with the index offset by
            ' gintLanguage; a zero span does nothing.
            If pTime_Difference.TotalDays < 0 Then
                MsgBox(GetStrings(601 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf pTime_Difference.TotalSeconds = 0 Then
                Exit Sub
            End If

            Dim pDateTimeSpan As NDateTimeSpan
            ' Only the largest whole unit of the range is used and the rest is dropped. 1 day 5
            ' hours gives a 1-day view, and 2 h 40 min gives a 2-hour view. A range under one
            ' minute gives a view in seconds.
            If pTime_Difference.Days > 0 Then
                pDateTimeSpan = New Nevron.NDateTimeSpan(Fix(pTime_Difference.Days), NDateTimeUnit.Day)
                ' Unlike SubUpdateScalaTempoX, the window here starts at the initial moment and
                ' runs forward by the truncated amount.
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Inicial, pDateTimeSpan)
                pDateTimeAxisPagingView.Enabled = True
            ElseIf pTime_Difference.Hours > 0 Then
                pDateTimeSpan = New Nevron.NDateTimeSpan(Fix(pTime_Difference.Hours), NDateTimeUnit.Hour)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Inicial, pDateTimeSpan)
                pDateTimeAxisPagingView.Enabled = True
            ElseIf pTime_Difference.Minutes > 0 Then
                pDateTimeSpan = New Nevron.NDateTimeSpan(Fix(pTime_Difference.Minutes), NDateTimeUnit.Minute)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Inicial, pDateTimeSpan)
                pDateTimeAxisPagingView.Enabled = True
            Else
                pDateTimeSpan = New Nevron.NDateTimeSpan(Fix(pTime_Difference.Seconds), NDateTimeUnit.Second)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Inicial, pDateTimeSpan)
                pDateTimeAxisPagingView.Enabled = True
            End If

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pDateTimeAxisPagingView

            'Enable the reset button so we can reset if necessary.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            ' The box gets the full span, not the truncated one, so a range of 2 h 40 min is shown
            ' whole while the view covers 2 hours.
            MaskedTextBox1.Text = FunStrDuracao(pDate_Final - pDate_Inicial)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' Mirrors the same largest-unit choice into the option buttons and spin box, so later
            ' calls to SubUpdateScalaTempoX or UpdateAxis keep this width. A span under one minute
            ' changes neither. An amount beyond a spin box's Maximum makes NumericUpDown throw,
            ' and the catch then shows the error after the view has already changed.
            Dim tmSpanNew As TimeSpan = pTime_Difference
            If Math.Abs(tmSpanNew.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = tmSpanNew.Days
            ElseIf Math.Abs(tmSpanNew.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = tmSpanNew.Hours
            ElseIf Math.Abs(tmSpanNew.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = tmSpanNew.Minutes
            End If

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Docks all seven coloured value axes in the front-bottom zone of the chart and redraws.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
            m_VioletAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
            m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
            m_OrangeAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
            m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the legend by hand from the channel check boxes and shows or hides the matching
    ''' line series. The legend is cleared and set to manual mode first, so it lists only the
    ''' checked channels, in the order of the checks below, each with a 3-pixel rectangle mark in
    ''' its colour.
    ''' </summary>
    Private Sub ShowSeriesChart()

        Try
            Dim m_ChartLegend As NLegend = chartControl.Legends(0)
            m_ChartLegend.Visible = True
            m_ChartLegend.Data.Items.Clear()
            m_ChartLegend.Mode = LegendMode.Manual
            Dim pLegend As NLegendItemCellData

            If chkCanalXS.Checked Then
                pLegend = New NLegendItemCellData
                ' Two captions, this one and the one for chkCanalRS, come from the localized
                ' string table with the gintLanguage offset; the rest are fixed text.
                pLegend.Text = GetStrings(584 + gintLanguage)
                pLegend.MarkShape = LegendMarkShape.Rectangle
                pLegend.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pLegend.MarkLineStyle.Color = System.Drawing.Color.Red
                m_ChartLegend.Data.Items.Add(pLegend)

                NlineCanalXS.Visible = True
            Else
                NlineCanalXS.Visible = False
                ' Unchecking a channel also blanks its value box.
                txtCanalXS.Text = ""
            End If

            If chkBrixMel.Checked Then
                pLegend = New NLegendItemCellData
                pLegend.Text = "Brix Mel"
                pLegend.MarkShape = LegendMarkShape.Rectangle
                pLegend.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pLegend.MarkLineStyle.Color = System.Drawing.Color.Green
                m_ChartLegend.Data.Items.Add(pLegend)

                ' Check boxes and series do not share names: chkBrixMel drives NlineCanalXSLin,
                ' chkBrixMassa drives NlineRSLin, chkPol drives NlineMETA and chkPureza drives
                ' NlineCanalCorrente.
                NlineCanalXSLin.Visible = True
            Else
                NlineCanalXSLin.Visible = False
                txtBrixMel.Text = ""
            End If

            If chkBrixMassa.Checked Then
                pLegend = New NLegendItemCellData
                pLegend.Text = "Brix Massa"
                pLegend.MarkShape = LegendMarkShape.Rectangle
                pLegend.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pLegend.MarkLineStyle.Color = System.Drawing.Color.Blue
                m_ChartLegend.Data.Items.Add(pLegend)

                NlineRSLin.Visible = True
            Else
                NlineRSLin.Visible = False
                txtBrixMassa.Text = ""
            End If

            If chkPol.Checked Then
                pLegend = New NLegendItemCellData
                pLegend.Text = "Pol"
                pLegend.MarkShape = LegendMarkShape.Rectangle
                pLegend.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pLegend.MarkLineStyle.Color = System.Drawing.Color.Violet
                m_ChartLegend.Data.Items.Add(pLegend)

                NlineMETA.Visible = True
            Else
                NlineMETA.Visible = False
                txtPol.Text = ""
            End If

            If chkPureza.Checked Then
                pLegend = New NLegendItemCellData
                pLegend.Text = "Pureza"
                pLegend.MarkShape = LegendMarkShape.Rectangle
                pLegend.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pLegend.MarkLineStyle.Color = System.Drawing.Color.Black
                m_ChartLegend.Data.Items.Add(pLegend)

                NlineCanalCorrente.Visible = True
            Else
                NlineCanalCorrente.Visible = False
                txtPureza.Text = ""
            End If

            If chkCanalRS.Checked Then
                pLegend = New NLegendItemCellData
                pLegend.Text = GetStrings(585 + gintLanguage)
                pLegend.MarkShape = LegendMarkShape.Rectangle
                pLegend.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pLegend.MarkLineStyle.Color = System.Drawing.Color.Orange
                m_ChartLegend.Data.Items.Add(pLegend)

                NlineCanalRS.Visible = True
            Else
                NlineCanalRS.Visible = False
                txtCanalRS.Text = ""
            End If

            If chkTAMB.Checked Then
                pLegend = New NLegendItemCellData
                pLegend.Text = "Temp Amb"
                pLegend.MarkShape = LegendMarkShape.Rectangle
                pLegend.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pLegend.MarkLineStyle.Color = System.Drawing.Color.Turquoise
                m_ChartLegend.Data.Items.Add(pLegend)

                NlineTAMB.Visible = True
            Else
                NlineTAMB.Visible = False
                txtTAMB.Text = ""
            End If

            ' One redraw after all seven channels are set.
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Fits the X window so it ends at the last row's Date_Time and reaches back by the amount of
    ''' the selected unit, then syncs pickers, labels and duration box. Only the first and last rows
    ''' are read, and the table is taken as time-ordered. Example: a last row at 14:30 with Minutes
    ''' and 45 gives a window from 13:45 to 14:30.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        ' Nothing happens before the chart object exists.
        If m_Chart Is Nothing Then Exit Sub

        Try
            ' With no table passed, reading the rows throws a NullReferenceException. An empty
            ' table throws on the row at position -1. Both catches below swallow these with no
            ' message, leaving the axis as it was.
            Dim pDateLast As DateTime = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            Dim pDateFirst As DateTime = pDT_Inicial.Rows(0).Item("Date_Time")
            Dim pTime_Difference As TimeSpan = pDateLast - pDateFirst
            Dim pTime_Min_Datebluplus As TimeSpan

            Dim pDateTimeAxisPagingView As NDateTimeAxisPagingView
            Dim pDateTimeSpan As NDateTimeSpan

            If optMinutos.Checked = True Then
                pTime_Min_Datebluplus = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                Dim pDate_Min_Display_new As DateTime = pDateLast - pTime_Min_Datebluplus
                pDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Min_Display_new, pDateTimeSpan)
            ElseIf optHoras.Checked = True Then
                pTime_Min_Datebluplus = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                Dim pDate_Min_Display_new As DateTime = pDateLast - pTime_Min_Datebluplus
                pDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Min_Display_new, pDateTimeSpan)
            Else
                pTime_Min_Datebluplus = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                Dim pDate_Min_Display_new As DateTime = pDateLast - pTime_Min_Datebluplus
                pDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day)
                pDateTimeAxisPagingView = New NDateTimeAxisPagingView(pDate_Min_Display_new, pDateTimeSpan)
            End If

            ' Unlike the other two routines, Enabled is set once after the branch instead of in
            ' each case.
            pDateTimeAxisPagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pDateTimeAxisPagingView

            'Enable the reset button so we can reset if necessary.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            ' Raised around the picker writes so that SubUpdateScalaTempoXFromDateTimePicker
            ' returns early instead of rebuilding the window from half-updated pickers; it is
            ' cleared once they are done.
            fblnControlChart = True

            lblTimeInicial.Text = Format(pDateLast - pTime_Min_Datebluplus, "HH:mm:ss")
            dtpTimeInicial.Value = pDateLast - pTime_Min_Datebluplus
            dtpDataInicial.Value = pDateLast - pTime_Min_Datebluplus
            Dim pDateBase As DateTime = pDateLast - pTime_Min_Datebluplus

            lblTimeFinal.Text = Format(pDateLast, "HH:mm:ss")
            dtpTimeFinal.Value = pDateLast
            dtpDataFinal.Value = pDateLast
            ' The box shows exactly the chosen amount, since the base is the last moment minus
            ' that amount.
            MaskedTextBox1.Text = FunStrDuracao(pDateLast - pDateBase)

            fblnControlChart = False

            chartControl.Refresh()

        Catch ex As IndexOutOfRangeException
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
