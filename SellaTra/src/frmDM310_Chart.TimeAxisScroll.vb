' Keeps the chart's bottom time axis, its scroll bar and the form's date and time pickers in step,
' and reads logged channel values for a scrolled-to moment. A scroll moves the view, then
' UpdatePreviewChart copies the view's begin and length into the pickers, labels, duration box and
' span option. The shared fblnCameFromScroll flag makes SubUpdateScalaTempoXFromDateTimePicker
' ignore those picker changes until the scroll handler finishes. SubUpdateScalaTempoX builds a
' view that ends at the final picker time from the chosen unit and count, while
' SubUpdateScalaTempoXFromDateTimePicker builds one that starts at the initial picker time from
' the picker difference. UpdateAxisAnchors docks the value axes at the front left.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Presentation
Imports Nevron.UI.WinForm.Controls
Imports DAO

Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

#Region " Fields "

#End Region

#Region " Controls "
#End Region

#Region " Methods "

    ''' <summary>
    ''' Resetting the scroll bar runs the same code as a click on the reset-axes button, passing
    ''' that button as sender.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
        Me.ResetAxesButton_Click(Me.ResetAxesButton, New EventArgs())
    End Sub

    ''' <summary>
    ''' Brings the chart, pickers and readout boxes in line with the scrolled position, and when the
    ''' combo box has index 3 selected also loads that moment's row from the history database into
    ''' the channel text boxes.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim dt As Date

        ' Set before the chart and pickers are touched, so the picker handler returns early
        ' instead of rebuilding the view; the outer Finally clears it even when a step throws.
        Me.fblnCameFromScroll = True
        Try
        Call Me.ShowSeriesChart()

        Me.UpdatePreviewChart()

        Dim fintNumCanal As Integer = 0
        Dim fstrNomeEquipamento As String = ""

        Call Sub_GetIDandNomeEqui(fintNumCanal, fstrNomeEquipamento)

        Dim fintMaxCh As Integer = 0 'VARIAVEL PARA SELECAO DO ENCERRAMENTO DA LEITURA

        ' Channel code 1 or 6 reads 10 channel fields and any other code reads 16; the text box
        ' after the last channel holds ambient temperature, so that is index 11 or 17.
        If fintNumCanal = 1 Or fintNumCanal = 6 Then
            fintMaxCh = 10
        Else
            fintMaxCh = 16
        End If

        If (Me.InteractivityToolComboBox.SelectedIndex = 3) Then

            ' The scroll bar value is an OLE Automation date, a day count with the time of day as
            ' its fraction, so FromOADate turns it back into the moment being shown.
            dt = Date.FromOADate(Me.axis.ScrollBar.Value)

            'ABRINDO A TABELA DE HISTORICO E LISTANDO O REGISTRO QUE CONTEM A DATA E HORA 

            Dim pDB As DAO.Database = Nothing
            Dim pRecordHistorico As DAO.Recordset = Nothing

            Try
            pDB = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            Dim strSQLHistorico As String

            ' The table name is the equipment name plus _Grafico. Removing ] keeps the name inside
            ' its brackets, and doubling ' keeps the date inside its literal. The row is matched
            ' on the text form of the date, so dt.ToString, which follows the current culture, has
            ' to give the same text as date_Time_Text holds.
            strSQLHistorico = "SELECT * FROM [" & Replace(fstrNomeEquipamento, "]", "") & "_Grafico] WHERE Sequencia = " & _
                        gstructDadosTrend.sintHistoricoSequencia & _
                        " AND date_Time_Text = '" & Replace(dt.ToString, "'", "''") & "';"

            pRecordHistorico = pDB.OpenRecordset(strSQLHistorico, _
                                                DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' With no matching row the text boxes keep whatever values they had before.
            If pRecordHistorico.EOF = False Then
                Dim sinti As Short

                ' One pass beyond the channel count handles the ambient temperature slot with the
                ' same checked-or-blank rule.
                For sinti = 1 To fintMaxCh + 1
                    If sinti <> fintMaxCh + 1 Then

                        If Me.fArrayOfCheckBox(sinti).Checked = True Then
                            ' CInt rounds the stored value to a whole number, halves to even, so
                            ' 23.6 shows as 24 and 22.5 as 22.
                            Me.fArrayOfTextBox(sinti).Text = CInt(pRecordHistorico.Fields("Canal_" & sinti).Value)
                        Else
                            Me.fArrayOfTextBox(sinti).Text = String.Empty
                        End If
                    Else
                        'TEMPERATURA AMBIENTE
                        If Me.chkTempAmb.Checked = True Then
                            Me.fArrayOfTextBox(sinti).Text = CInt(pRecordHistorico.Fields("TempAmbiente").Value)
                        Else
                            Me.fArrayOfTextBox(sinti).Text = String.Empty
                        End If
                    End If
                Next
            End If

            Finally
                ' The recordset is closed before its database; either may still be Nothing if
                ' opening failed.
                If pRecordHistorico IsNot Nothing Then pRecordHistorico.Close()
                If pDB IsNot Nothing Then pDB.Close()
            End Try
        End If
        ' These readouts come from the axis cursors, not the scroll bar: X is turned back from an
        ' OLE date and Y is rounded to three decimals.
        Me.XAxisTextBox.Text = CStr(Date.FromOADate(Me.m_HorizontalAxisCursor.Value))
        Me.YAxisTextBox.Text = Math.Round(Me.m_VerticalAxisCursor.Value, 3).ToString()

        Finally
        Me.fblnCameFromScroll = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the bottom axis paging view into the pickers, labels, duration box and span option,
    ''' so they describe what the chart now shows.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        Dim dtHora As DateTime
        Dim MyDateTime As NDateTimeAxisPagingView
        Dim ts2 As TimeSpan
        Dim t As TimeSpan

        Try
            ' IIf evaluates both branches and returns Object, hence the CType. When the view is
            ' not a date-time view, MyDateTime is Nothing and reading Begin throws, so the empty
            ' Catch leaves the controls as they were.
            MyDateTime = CType(IIf(TypeOf Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView Is NDateTimeAxisPagingView, _
                                   Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView, Nothing), _
                               NDateTimeAxisPagingView)

            dtHora = MyDateTime.Begin

            Me.dtpDataInicial.Value = MyDateTime.Begin
            Me.dtpTimeInicial.Value = MyDateTime.Begin

            ' The end time is Begin plus the view length, converted to a TimeSpan through its tick
            ' count.
            t = New TimeSpan(MyDateTime.Length.Ticks)

            Me.dtpDataFinal.Value = MyDateTime.Begin + t ' data final
            Me.dtpTimeFinal.Value = MyDateTime.Begin + t

            Me.MaskedTextBox1.Text = FunStrDuracao(Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value)
            ' "HH" is the 24-hour clock, so 14:05:09 shows as 14:05:09.
            Me.lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The days, hours, minutes and seconds of the picker difference are kept, and the
            ' largest nonzero unit selects the option. So 1 day 02:30:00 selects the days option
            ' and sets nUDDias to 1. nUDDias is set first, so the days option rebuilds the view from
            ' the new count.
            ts2 = New TimeSpan((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Days, _
                               (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Hours, _
                               (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, _
                               (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds)
            If Math.Abs(ts2.Days) > 0 Then
                Me.nUDDias.Value = ts2.Days
                Me.optDias.Checked = True
            ElseIf Math.Abs(ts2.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = ts2.Hours
            ElseIf Math.Abs(ts2.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = ts2.Minutes

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the bottom axis view from the option buttons and count boxes, anchored at the final
    ''' picker date and time and reaching back by the count, then writes the resulting window back
    ''' to the pickers.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()

        Dim dtHora As DateTime
        Dim yearDateTime As NDateTimeAxisPagingView
        Dim _yt As TimeSpan

        Try
            ' Each end joins the date picker's date with the time picker's time, to the whole
            ' second.
            Dim dthDataHoraFinal As DateTime = New DateTime(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            Dim dthDataHoraInicial As DateTime = New DateTime(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)
            Dim dtTotal As TimeSpan = dthDataHoraFinal - dthDataHoraInicial

            ' A final moment at or before the initial one leaves the view unchanged.
            If dtTotal.TotalSeconds <= 0 Then Exit Sub

            If Me.optMinutos.Checked = True Then
                _yt = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)
                ' Example: a final time of 10:00 with 30 minutes gives a view that begins at 09:30
                ' and is 30 minutes long.
                yearDateTime = New NDateTimeAxisPagingView(dthDataHoraFinal - _yt, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), NDateTimeUnit.Minute))
                yearDateTime.Enabled = True

            ElseIf Me.optHoras.Checked = True Then
                _yt = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                yearDateTime = New NDateTimeAxisPagingView(dthDataHoraFinal - _yt, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDHoras.Value)), NDateTimeUnit.Hour))
                yearDateTime.Enabled = True

            Else
                ' Days is the fallback when neither the minutes nor the hours option is checked.
                _yt = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0, 0)
                yearDateTime = New NDateTimeAxisPagingView(dthDataHoraFinal - _yt, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDDias.Value)), NDateTimeUnit.Day))
                yearDateTime.Enabled = True

            End If
            m_Chart.Axis(StandardAxis.Bottom).PagingView = yearDateTime
            AddAxisScrollToolOnce(chartControl)

            dtHora = yearDateTime.Begin
            ' The pickers take the view's begin and end, so the initial picker moves to the final
            ' moment minus the span instead of keeping its own value.
            Me.dtpDataInicial.Value = yearDateTime.Begin
            Me.dtpTimeInicial.Value = yearDateTime.Begin

            Dim strTimeSpan As NDateTimeSpan
            strTimeSpan = yearDateTime.Length

            Dim t As TimeSpan
            t = New TimeSpan(strTimeSpan.Ticks)

            Me.dtpDataFinal.Value = yearDateTime.Begin + t ' data final
            Me.dtpTimeFinal.Value = yearDateTime.Begin + t

            'obtendo o intervalo total
            Me.MaskedTextBox1.Text = FunStrDuracao(Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value)
            Me.lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Me.chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the view from the two picker pairs, starting at the initial moment, and then sets
    ''' the unit option and count to match the span.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()

        Dim tmDateTime As NDateTimeAxisPagingView = Nothing

        Try
            ' Returns at once while either flag is set, so picker changes made during a scroll or
            ' while fblnControlChart is set do not rebuild the view.
            If Me.fblnControlChart = True Then Exit Sub
            If Me.fblnCameFromScroll = True Then Exit Sub

            Dim dthDataHoraFinal As DateTime = New DateTime(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            Dim dthDataHoraInicial As DateTime = New DateTime(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)
            Dim dtTotal As TimeSpan = dthDataHoraFinal - dthDataHoraInicial

            ' A negative span shows a warning that the final date and time must come after the
            ' initial one; a zero span exits silently.
            If dtTotal.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If dtTotal.TotalSeconds = 0 Then Exit Sub

            ' Only the largest nonzero unit is kept and the rest is truncated: 2 days 5 hours
            ' gives a 2-day view, and 3 hours 45 minutes gives a 3-hour view. Under one minute the
            ' view is of those seconds.
            If dtTotal.Days > 0 Then
                tmDateTime = New NDateTimeAxisPagingView(dthDataHoraInicial, New NDateTimeSpan(Fix(dtTotal.Days), NDateTimeUnit.Day))
                tmDateTime.Enabled = True

            ElseIf dtTotal.Hours > 0 Then
                tmDateTime = New NDateTimeAxisPagingView(dthDataHoraInicial, New NDateTimeSpan(Fix(dtTotal.Hours), NDateTimeUnit.Hour))
                tmDateTime.Enabled = True

            ElseIf dtTotal.Minutes > 0 Then
                tmDateTime = New NDateTimeAxisPagingView(dthDataHoraInicial, New NDateTimeSpan(Fix(dtTotal.Minutes), NDateTimeUnit.Minute))
                tmDateTime.Enabled = True

            Else
                tmDateTime = New NDateTimeAxisPagingView(dthDataHoraInicial, New NDateTimeSpan(Fix(dtTotal.Seconds), NDateTimeUnit.Second))
                tmDateTime.Enabled = True

            End If
            Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView = tmDateTime
            AddAxisScrollToolOnce(chartControl)

            ' The duration box shows the full difference, so a 2 day 5 hour span still shows its 5
            ' hours even though the view covers 2 days.
            Me.MaskedTextBox1.Text = FunStrDuracao(dthDataHoraFinal - dthDataHoraInicial)
            Me.lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' Same unit selection as in UpdatePreviewChart; under one minute neither an option nor
            ' a count changes.
            Dim ts2 As TimeSpan = dtTotal
            If Math.Abs(ts2.Days) > 0 Then
                Me.nUDDias.Value = ts2.Days
                Me.optDias.Checked = True
            ElseIf Math.Abs(ts2.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = ts2.Hours
            ElseIf Math.Abs(ts2.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = ts2.Minutes

            End If

            Call Me.chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Docks each channel axis and the temperature axis in the chart's front-left zone. Axes 11 to
    ''' 16 are docked only when the channel code is 5 and otherwise keep their current anchor.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Dim fintNumCanal As Integer = 0
        Dim fstrNomeEquipamento As String = ""

        Call Sub_GetIDandNomeEqui(fintNumCanal, fstrNomeEquipamento)

        m_AxBrown_C1.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkBlue_C2.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkCyan_C3.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkGoldenrod_C4.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkGray_C5.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkGreen_C6.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkKhaki_C7.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkMagenta_C8.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkOrange_C9.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        m_AxDarkRed_C10.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)


        If fintNumCanal = 5 Then

            m_AxDarkSalmon_C11.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

            m_AxDarkSeaGreen_C12.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

            m_AxDarkTurquoise_C13.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

            m_AxDarkViolet_C14.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

            m_AxDeepPink_C15.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

            m_AxLightBlue_C16.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        End If
        m_AxMagenta_TEMP.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        Me.chartControl.Refresh()

    End Sub

End Class
