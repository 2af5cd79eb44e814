' Keeps the chart's time window, the date and time pickers and the span controls in step, in both
' directions. A window set from the span option and count (SubUpdateScalaTempoX) or from the
' pickers (SubUpdateScalaTempoXFromDateTimePicker) becomes a date-time paging view on the primary
' X axis. When the user scrolls, ScrollBar_ValueChanged redraws and UpdatePreviewChart copies the
' view's begin and length back into the pickers, labels and span controls. The shared flag
' fblnCameFromScroll stays raised for the whole scroll handler, so
' SubUpdateScalaTempoXFromDateTimePicker returns at once if it is reached while the pickers are
' being rewritten. In one interactivity mode, scrolling also loads the stored channel readings for
' the scrolled-to time into the text boxes.
Option Strict Off
Option Explicit On

Imports Nevron.Chart.WinForm
Imports Nevron.Chart


Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form


#Region "Scroll Control"
    ''' <summary>
    ''' Reset from the scroll bar runs the same handler as the reset axes button, passing that
    ''' button as sender.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        ResetAxesButton_Click(ResetAxesButton, New EventArgs())
    End Sub
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Raised before anything else and lowered in the Finally, so it stays True through the
        ' redraw, UpdatePreviewChart's picker writes and the database read. The outer Try has no
        ' Catch, so an error still reaches the caller after the flag is cleared.
        fblnCameFromScroll = True
        Try
        Call ShowSeriesChart()
        UpdatePreviewChart()

        ' Only with the fourth interactivity tool entry (index 3) is the stored reading at the
        ' scroll position looked up.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            Dim VarData As Date
            ' The scroll value is an OLE Automation date number whose fractional part is the time
            ' of day, so a value ending in .5 is noon.
            VarData = DateTime.FromOADate(axis.ScrollBar.Value)

            Dim VarCnx As DAO.Database
            ' The history file is opened on every scroll event in this mode and closed in the
            ' Finally below. The open sits outside the inner Try, so a failed open skips those
            ' close calls, but the outer Finally still clears the flag.
            VarCnx = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Dim qdfGrafico As DAO.QueryDef = Nothing
            Dim tbl_Grafico As DAO.Recordset = Nothing
            Try

            Dim strSQL As String
            ' Both values are bound as query parameters. The date is matched as text, so a row is
            ' found only when date_Time_Text holds exactly the string that VarData.ToString gives
            ' under the current culture.
            strSQL = "PARAMETERS [pSequencia] Long, [pDataHora] Text ( 255 ); " & _
            "SELECT * FROM XM210_grafico WHERE Sequencia = [pSequencia] " & _
            "AND date_Time_Text = [pDataHora];"
            qdfGrafico = VarCnx.CreateQueryDef("", strSQL)
            qdfGrafico.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            qdfGrafico.Parameters("pDataHora").Value = VarData.ToString
            tbl_Grafico = qdfGrafico.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' With no matching row, the text boxes keep their previous values.
            If tbl_Grafico.EOF = False Then

                Dim sinti As Short
                ' Indexes 1 to 16 are read from Canal_1 to Canal_16, and index 17 from
                ' TempAmbiente. A box whose check box is cleared is emptied. CInt rounds halves to
                ' even, so 23.5 shows 24 and 22.5 shows 22.
                For sinti = 1 To 17

                    ' Apresentar Valores de todos os canais e temperatura ambiente
                    If sinti <> 17 Then
                        If fArrayOfCheckBox(sinti).Checked Then
                            fArrayOfTextBox(sinti).Text = CInt(tbl_Grafico.Fields.Item("Canal_" & CStr(sinti)).Value)
                        Else
                            fArrayOfTextBox(sinti).Text = String.Empty
                        End If
                    Else
                        If chkTempAmb.Checked Then
                            fArrayOfTextBox(sinti).Text = CInt(tbl_Grafico.Fields.Item("TempAmbiente").Value)
                        Else
                            fArrayOfTextBox(sinti).Text = String.Empty
                        End If
                    End If
                Next sinti

            End If

            Finally
                ' Closed in reverse order of opening. The Nothing checks cover a failure before
                ' the query or recordset was created.
                If tbl_Grafico IsNot Nothing Then tbl_Grafico.Close()
                If qdfGrafico IsNot Nothing Then qdfGrafico.Close()
                VarCnx.Close()
            End Try

        End If

        ' The cursor readouts are updated whatever the tool mode. X is converted back from an OLE
        ' date, and Y is rounded to three decimals, so 12.34567 shows 12.346.
        XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
        Finally
        fblnCameFromScroll = False
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current paging view of the first chart's primary X axis back into the pickers,
    ''' labels, duration box and span controls. If the axis holds no date-time paging view,
    ''' pagingView is Nothing, the first read of Begin raises, and the empty Catch leaves every
    ''' control as it was.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        Try

            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView
            pagingView = IIf(TypeOf (chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView) Is Nevron.Chart.NDateTimeAxisPagingView, chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView, Nothing)

            Dim dtTemp_Inicio As Date = pagingView.Begin
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin

            ' The end is begin plus the view length in ticks. For example, begin 08:00 with a 6 h
            ' length gives 14:00 in both the final date and final time pickers.
            Dim time_Scroll As New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + time_Scroll
            dtpTimeFinal.Value = pagingView.Begin + time_Scroll

            ' Whole days of the gap are counted into the hours, so a window of 1 day 2 h shows
            ' as 26:00:00.
            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The whole window length, days included, so a 1 day 3 h window selects days with a
            ' value of 1. nUDDias is set before optDias, as the days option rebuilds the view from it.
            Dim time_Final As TimeSpan = time_Scroll

            ' Only the largest non-zero component is used. A length of 2 h 45 min selects hours
            ' with a value of 2, and the minutes are dropped. A window under one minute leaves the
            ' span controls unchanged.
            If Math.Abs(time_Final.Days) > 0 Then
                nUDDias.Value = time_Final.Days
                optDias.Checked = True
            ElseIf Math.Abs(time_Final.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = time_Final.Hours
            ElseIf Math.Abs(time_Final.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = time_Final.Minutes
            End If

        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Builds the window from the chosen unit and count, anchored at the final picker time, then
    ''' rewrites the initial pickers to match. For example, a final time of 12:00 with hours and a
    ''' count of 3 gives a view from 09:00 with a 3 h span, and the initial pickers then show 09:00.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try

            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView

            ' The date comes from the date picker and the time of day from the time picker, to
            ' whole seconds; milliseconds are dropped.
            Dim varDateFinal As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim varDateInicial As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim time_Final As TimeSpan = varDateFinal - varDateInicial

            ' The initial time serves only this check. A gap of zero or less leaves the view
            ' unchanged; otherwise the window length comes from the count alone.
            If time_Final.TotalSeconds <= 0 Then
                Exit Sub
            End If

            Dim _interval As TimeSpan
            If optMinutos.Checked Then
                _interval = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)

                Dim begin As DateTime = varDateFinal - _interval
                Dim _Span As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute)
                pagingView = New NDateTimeAxisPagingView(begin, _Span)

                pagingView.Enabled = True
            ElseIf optHoras.Checked Then
                _interval = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                Dim begin As DateTime = varDateFinal - _interval
                Dim _Span As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour)
                pagingView = New NDateTimeAxisPagingView(begin, _Span)

                pagingView.Enabled = True
            Else
                _interval = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                Dim begin As DateTime = varDateFinal - _interval
                Dim _Span As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day)

                pagingView = New NDateTimeAxisPagingView(begin, _Span)

                pagingView.Enabled = True
            End If

            ' Enable the scroll bar for the primary x
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView

            ' Each rebuild calls AddAxisScrollToolOnce after assigning the new view.
            AddAxisScrollToolOnce(chartControl)

            ' The pickers are rewritten from the view itself, so the range they show matches the
            ' window just applied rather than what the user had typed.
            Dim dtTemp_Inicio As Date = pagingView.Begin
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin

            Dim time_Scroll As TimeSpan
            Dim _Span2 As Nevron.NDateTimeSpan = pagingView.Length
            time_Scroll = New TimeSpan(_Span2.Ticks)

            dtpDataFinal.Value = pagingView.Begin + time_Scroll
            dtpTimeFinal.Value = pagingView.Begin + time_Scroll

            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()

        Catch ex As Exception
            ' Any error ends with a generic message. By then the new view may already be assigned
            ' to the axis.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the window from the pickers: it begins at the initial time, and its length is the
    ''' largest whole unit of the gap. Unlike SubUpdateScalaTempoX, it does not rewrite the pickers,
    ''' so with a gap of 1 day 5 h the final pickers still show 5 h past the window's end.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try

            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView

            ' Se o gráfico estiver em processo de geração => retornar à rotina chamadora
            If (fblnControlChart Or fblnCameFromScroll) Then
                ' While ScrollBar_ValueChanged has fblnCameFromScroll raised, this returns without
                ' touching the view.
                Exit Sub
            End If

            Dim varDateFinal As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim varDateInicial As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim time_Final As TimeSpan
            time_Final = varDateFinal - varDateInicial

            ' A negative gap warns the user, while a zero gap returns without any message.
            If time_Final.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If time_Final.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' The window starts at the initial time and uses only the largest whole unit in the
            ' gap. 1 day 5 h gives a 1 day window and 3 h 40 min gives 3 h. A gap under one minute
            ' gives a window of its seconds.
            If time_Final.Days > 0 Then
                Dim begin As DateTime = varDateInicial
                Dim _Span As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(CLng(Fix(time_Final.Days)), Nevron.NDateTimeUnit.Day)
                pagingView = New NDateTimeAxisPagingView(begin, _Span)
                pagingView.Enabled = True
            ElseIf time_Final.Hours > 0 Then
                Dim begin As DateTime = varDateInicial
                Dim _Span As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(CLng(Fix(time_Final.Hours)), Nevron.NDateTimeUnit.Hour)
                pagingView = New NDateTimeAxisPagingView(begin, _Span)
                pagingView.Enabled = True
            ElseIf time_Final.Minutes > 0 Then
                Dim begin As DateTime = varDateInicial
                Dim _Span As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(CLng(Fix(time_Final.Minutes)), Nevron.NDateTimeUnit.Minute)
                pagingView = New NDateTimeAxisPagingView(begin, _Span)
                pagingView.Enabled = True
            Else
                Dim begin As DateTime = varDateInicial
                Dim _Span As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(CLng(Fix(time_Final.Seconds)), Nevron.NDateTimeUnit.Second)
                pagingView = New NDateTimeAxisPagingView(begin, _Span)
                pagingView.Enabled = True
            End If

            ' Assigned on chartControl.Charts(0), the same chart that UpdatePreviewChart reads
            ' back.
            chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
            AddAxisScrollToolOnce(chartControl)


            ' The day part of the gap is counted into the hours here as well.
            MaskedTextBox1.Text = FunStrDuracao(varDateFinal - varDateInicial)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' Days are kept, as in UpdatePreviewChart.
            Dim time_Scroll As TimeSpan = time_Final

            ' The gap is positive here, so the Abs calls never change a value. The same
            ' largest-unit rule applies as for the window, so 3 h 40 min sets hours to 3.
            If Math.Abs(time_Scroll.Days) > 0 Then
                nUDDias.Value = time_Scroll.Days
                optDias.Checked = True
            ElseIf Math.Abs(time_Scroll.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = time_Scroll.Hours
            ElseIf Math.Abs(time_Scroll.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = time_Scroll.Minutes
            End If

            chartControl.Refresh()
        Catch ex As Exception

            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Docks the sixteen C-numbered axes and the TEMP axis to the left dock zone with the same
    ''' flag, then redraws.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        m_AxBrown_C1.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkBlue_C2.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkCyan_C3.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkGoldenrod_C4.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkGray_C5.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkGreen_C6.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkKhaki_C7.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkMagenta_C8.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkOrange_C9.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkRed_C10.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkSalmon_C11.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkSeaGreen_C12.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkTurquoise_C13.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDarkViolet_C14.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxDeepPink_C15.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxLightBlue_C16.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)
        m_AxMagenta_TEMP.Anchor = New NDockAxisAnchor(AxisDockZone.Left, True)

        chartControl.Refresh()

    End Sub

#End Region


End Class
