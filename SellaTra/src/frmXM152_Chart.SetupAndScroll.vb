' Builds and drives the multi-channel trend chart of the XM152 form. Initialize sets up the Nevron
' chart with six colored line series and six matching vertical axes, and subscribes to the X-axis
' scrollbar and print events. The visible X window is an NDateTimeAxisPagingView set from two
' directions: SubUpdateScalaTempoX and SubUpdateScalaTempoXFromDateTimePicker build it from the
' date/time pickers and duration controls, and UpdatePreviewChart copies it back into those
' controls after a scroll. The flags fblnCameFromScroll and fblnControlChart are shared state:
' while either is True, the picker-driven method does not rebuild the window. On each scroll, the
' channel values at the scrollbar time are also read from the historic trend database through DAO.
#Region " Imports "
Imports DAO
Imports System.Drawing.Printing
Imports Nevron
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Presentation
#End Region 'Code Imports

Partial Public Class frmXM152_Chart
    Inherits System.Windows.Forms.Form

#Region " Private Methods "

    ''' <summary>
    ''' Must run before the other methods, because it fills m_Chart, the six axis fields, the six
    ''' series fields, axis and m_PrintDocument, which they read. Each call adds another set of
    ''' event subscriptions, so a second call would run ScrollBar_ValueChanged twice per scroll.
    ''' </summary>
    Public Sub Initialize()
        chartControl.Settings.RenderDevice = RenderDevice.GDI

        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Add a header to the chart
        Dim header As Nevron.Chart.NLabel = chartControl.Labels.AddHeader("Trend")
        ' With TextFormat.XML the header string is read as formatted text markup rather than as
        ' literal text.
        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight                                                                                            'Alinhamento do titulo do grafico.
        ' Both coordinates are percentages of the parent, so the header keeps its relative place
        ' when the control is resized.
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' The control's first chart holds every series. Stretch lets it fill the area that starts
        ' 5% from the left and 15% from the top, below the header.
        m_Chart = chartControl.Charts(0)                                                                                                                                   'Configurar o grafico.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' m_RedAxis is the built-in primary Y axis and is the only vertical axis left visible; the
        ' green axis and the four custom axes added below all start hidden.
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)                                                                                                         'Configura o eixo vertical esquerdo.

        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)                                                                                                       'Configura o eixo vertical direito.
        m_GreenAxis.Visible = False

        ' The four custom axes share the FrontLeft dock zone with the primary Y axis, and
        ' UpdateAxisAnchors is called only after all of them exist.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)                                 'Configura o eixo temperatura/pressăo.
        m_BlueAxis.Visible = False                                                                                                                                   'Faz com que o eixo năo seja visivel.

        m_Gray = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)                                    'Configura o eixo Canal 2.
        m_Gray.Visible = False                                                                                                                                        'Faz com que o eixo năo seja visivel.

        m_Brown = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)                                 'Configura o eixo Canal 3.
        m_Brown.Visible = False                                                                                                                                        'Faz com que o eixo năo seja visivel.

        m_Black = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)                                  'Configura o eixo Canal 4.
        m_Black.Visible = False                                                                                                                                        'Faz com que o eixo năo seja visivel.

        ' CreateLineSeries takes a line color and a darker second color, each in the same hue as
        ' the scale configured for that channel further down. The blue series is named TAMB, the
        ' same as the database field read for it in ScrollBar_ValueChanged.
        NlineCanal0 = CreateLineSeries(Color.Red, Color.DarkRed)                                                                                        'Cria o canal.
        NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanal0.DisplayOnAxis(m_RedAxis.AxisId, False)                                                                                                'Associa a serie ao eixo "eixo_vertical".
        NlineCanal0.Name = "Canal 0"                                                                                                                                'Define o nome da serie.

        NlineCanal1 = CreateLineSeries(Color.Green, Color.DarkGreen)                                                                                      'Cria o canal.
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanal1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, False)                                                                                          'Associa a serie ao eixo "eixo_vertical".
        NlineCanal1.Name = "Canal 1"                                                                                                                               'Define o nome da serie.

        NlineTemperatura = CreateLineSeries(Color.Blue, Color.DarkBlue)                                                                                    'Cria o canal "Temperatura".
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)                                                                                         'Associa a serie ao eixo "eixo_vertical".
        NlineTemperatura.Name = "TAMB"                                                                                                                             'Define o nome da serie.

        NlineCanal2 = CreateLineSeries(Color.Gray, Color.DarkGray)                                                                                   'Cria o canal.
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanal2.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanal2.DisplayOnAxis(m_Gray.AxisId, False)                                                                                               'Associa a serie ao eixo "eixo_vertical".
        NlineCanal2.Name = "Canal 2"                                                                                                                       'Define o nome da serie.

        NlineCanal3 = CreateLineSeries(Color.Brown, Color.Brown)                                                                                    'Cria o canal.
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanal3.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanal3.DisplayOnAxis(m_Brown.AxisId, False)                                                                                            'Associa a serie ao eixo "eixo_vertical".
        NlineCanal3.Name = "Canal 3"                                                                                                                          'Define o nome da serie.

        NlineCanal4 = CreateLineSeries(Color.Black, Color.Black)                                                                                       'Cria o canal.
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanal4.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanal4.DisplayOnAxis(m_Black.AxisId, False)                                                                                             'Associa a serie ao eixo "eixo_vertical".
        NlineCanal4.Name = "Canal 4"                                                                                                                        'Define o nome da serie.
        ' Each axis gets its own linear scale whose ruler, major ticks and labels use the series
        ' color, so each scale can be matched to its line. Only the red scale draws major grid
        ' lines, on the back and left walls.
        Dim config0 As New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = config0
        config0.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        config0.RulerStyle.BorderStyle.Color = Color.Red
        config0.InnerMajorTickStyle.LineStyle.Color = Color.Red
        config0.OuterMajorTickStyle.LineStyle.Color = Color.Red
        config0.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        config0.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        Dim config1 As New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = config1
        config1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        config1.RulerStyle.BorderStyle.Color = Color.Green
        config1.InnerMajorTickStyle.LineStyle.Color = Color.Green
        config1.OuterMajorTickStyle.LineStyle.Color = Color.Green
        config1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        Dim config23 As New NLinearScaleConfigurator                                                               'Configura do eixo "eixo_vertical_pressao/temperatura".
        m_BlueAxis.ScaleConfigurator = config23
        config23.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        config23.RulerStyle.BorderStyle.Color = Color.Blue
        config23.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        config23.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        config23.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        Dim config24 As New NLinearScaleConfigurator                                                              'Configura do "Canal 2".
        m_Gray.ScaleConfigurator = config24
        config24.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        config24.RulerStyle.BorderStyle.Color = Color.Gray
        config24.InnerMajorTickStyle.LineStyle.Color = Color.Gray
        config24.OuterMajorTickStyle.LineStyle.Color = Color.Gray
        config24.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)

        Dim config25 As New NLinearScaleConfigurator                                                              'Configura do eixo "Canal 3".
        m_Brown.ScaleConfigurator = config25
        config25.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        config25.RulerStyle.BorderStyle.Color = Color.Brown
        config25.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        config25.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        config25.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)

        Dim config26 As New NLinearScaleConfigurator                                                              'Configura do eixo "Canal 4".
        m_Black.ScaleConfigurator = config26
        config26.RulerStyle.FillStyle = New NColorFillStyle(Color.Black)
        config26.RulerStyle.BorderStyle.Color = Color.Black
        config26.InnerMajorTickStyle.LineStyle.Color = Color.Black
        config26.OuterMajorTickStyle.LineStyle.Color = Color.Black
        config26.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Black)

        ' Runs after all axes and their scales exist and before the first Refresh, so the first
        ' drawing already reflects it.
        UpdateAxisAnchors()                                                                                                                                                      'Actualiza a "anchor" dos canais adicionais.
        chartControl.Refresh()                                                                                                                                             'Refresh ao chart.
        ' The field axis keeps the primary X axis for ScrollBar_ValueChanged, which reads its
        ' ScrollBar.Value as the current time. Both scrollbar events are wired here, so neither
        ' handler runs before Initialize.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset
        ' One print document is created and kept in the field; OnPrintPage handles each PrintPage
        ' event it raises.
        m_PrintDocument = New PrintDocument
        AddHandler Me.m_PrintDocument.PrintPage, AddressOf Me.OnPrintPage
    End Sub

    ''' <summary>
    ''' Pressing the scrollbar reset button reloads the historic chart through
    ''' SubHistoricoXM152Chart, with the application-wide wait cursor shown while it runs.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)

        Application.UseWaitCursor = True
        SubHistoricoXM152Chart()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Runs on every scroll of the X axis. fblnCameFromScroll stays True while UpdatePreviewChart
    ''' writes the new window into the date/time pickers, so SubUpdateScalaTempoXFromDateTimePicker
    ''' returns at once instead of rebuilding the view from them. The flag is cleared on the last
    ''' line.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        fblnCameFromScroll = True
        ShowSeriesChart()
        UpdatePreviewChart()
        ' The scrollbar value is read as an OLE Automation date, a Double whose whole part counts
        ' days and whose fraction is the time of day, so a fraction of 0.5 is noon.
        Dim dtmTime As Date = Date.FromOADate(axis.ScrollBar.Value)
        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim qd As DAO.QueryDef
        Dim Strsql
        ' Each scroll opens the historic trend database at
        ' gstructDadosTrend.strPathFileHistoricoTrend and closes it near the end of this method.
        db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' Values are passed as query parameters rather than concatenated into the SQL. The row is
        ' matched by exact text on date_Time_Text against dtmTime.ToString, which follows the
        ' current culture's format, so a row is found only when the stored text has that same
        ' form.
        Strsql = "PARAMETERS pSequencia Long, pDateTimeText Text ( 255 ); SELECT * FROM XM152_grafico WHERE Sequencia = pSequencia AND date_Time_Text = pDateTimeText;"
        qd = db.CreateQueryDef("", Strsql)
        qd.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
        qd.Parameters("pDateTimeText").Value = dtmTime.ToString

        rs = qd.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)
        ' The text boxes are filled only when tool index 3 is selected and a matching row exists;
        ' otherwise they keep their previous contents. Only the first matching row is read.
        If InteractivityToolComboBox.SelectedIndex = 3 Then

            If Not rs.EOF Then
                ' A checked box shows its column and an unchecked one clears its text box. Canal
                ' 0, 1, temperature, 2, 3 and 4 map to EAI0, EAI1, TAMB, EAI2, EAI3 and EAI4.
                If chkCanal0.Checked = True Then
                    txtCanal0.Text = rs.Fields("EAI0").Value

                Else
                    txtCanal0.Text = String.Empty
                End If
                If chkCanal1.Checked = True Then
                    txtCanal1.Text = rs.Fields("EAI1").Value

                Else
                    txtCanal1.Text = String.Empty
                End If
                If chkTemp.Checked = True Then
                    txtTemp.Text = rs.Fields("TAMB").Value

                Else
                    txtTemp.Text = String.Empty
                End If
                If chkCanal2.Checked = True Then
                    txtCanal2.Text = rs.Fields("EAI2").Value

                Else
                    txtCanal2.Text = String.Empty
                End If
                If ChkCanal3.Checked = True Then
                    txtCanal3.Text = rs.Fields("EAI3").Value

                Else
                    txtCanal3.Text = String.Empty
                End If
                If ChkCanal4.Checked = True Then
                    txtCanal4.Text = rs.Fields("EAI4").Value

                Else
                    txtCanal4.Text = String.Empty
                End If
                ' txtAxisX shows the scrollbar time as the same text that was used to look up the
                ' row.
                txtAxisX.Text = dtmTime.ToString

            End If

        End If
        rs.Close()
        db.Close()

        ' The cursor readouts are refreshed on every scroll, whatever tool is selected. The
        ' horizontal cursor is also an OLE date, and the vertical value is rounded to three
        ' decimals, e.g. 12.34567 shows as 12.346.
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
        fblnCameFromScroll = False
    End Sub

    ''' <summary>
    ''' Copies the X paging view back into the form: start and end go into the pickers, then the
    ''' duration text and HH:mm:ss labels are set, and the largest non-zero whole unit goes into the
    ''' duration option and spinner.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        ' Update the preview chart
        Dim valueMin As Date
        ' Failures are ignored. For example, a spinner value outside its NumericUpDown
        ' Minimum–Maximum range throws, and the remaining updates are silently skipped.
        Try
            ' Set the values for the preview scrollbar
            Dim vk As Nevron.Chart.NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)
            ' When the paging view is not a date-time view, vk is Nothing and reading Begin
            ' throws; the empty Catch absorbs it and leaves every control unchanged.
            valueMin = vk.Begin
            dtpDataInicial.Value = vk.Begin
            dtpTimeInicial.Value = vk.Begin

            ' The view's Length becomes a TimeSpan through its tick count, and Begin plus that
            ' span is the window end written into both end pickers.
            Dim ts As New TimeSpan(vk.Length.Ticks)
            dtpDataFinal.Value = vk.Begin + ts
            dtpTimeFinal.Value = vk.Begin + ts

            ' Whole days are counted into the hours, so a span of 1 day 2 h appears as 26 hours.
            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim diftempo As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            ' Only the largest non-zero unit is kept. 1 day 5 h selects days with 1 in nUDDias,
            ' dropping the 5 h, and 3 h 20 min selects hours with 3. A window under one minute
            ' changes no option.
            If Math.Abs(diftempo.Days) > 0 Then
                nUDDias.Value = diftempo.Days
                optDias.Checked = True
            ElseIf Math.Abs(diftempo.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = diftempo.Hours
            ElseIf Math.Abs(diftempo.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = diftempo.Minutes
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the X window from the end moment and the duration chosen by the minute, hour or day
    ''' option. The window ends at the end picker values and starts that duration earlier, and the
    ''' pickers and labels are then rewritten to the window actually applied.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()

        Dim valueMin As Date
        Try

            ' Each moment joins the date of a date picker with the hour, minute and second of the
            ' matching time picker, so milliseconds are dropped.
            Dim dtmVal2 As Date = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtmVal1 As Date = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim ts As TimeSpan = dtmVal2 - dtmVal1
            ' An end that is not after the start stops here without a message. Apart from this
            ' check the start is not used, because the window start is derived from the end.
            If ts.TotalSeconds <= 0 Then Exit Sub

            Dim SVK As Nevron.Chart.NDateTimeAxisPagingView
            Dim ts2 As TimeSpan
            ' The options pick the unit, and days are the fallback when neither minutes nor hours
            ' is checked. Example: end 10:00 with optHoras and nUDHoras 3 gives ts2 of 3 h and a
            ' view beginning at 07:00 with a 3-hour span.
            If optMinutos.Checked = True Then
                ts2 = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                Dim span As New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute)
                SVK = New Nevron.Chart.NDateTimeAxisPagingView(CDate(dtmVal2 - ts2), span)
                SVK.Enabled = True
            ElseIf optHoras.Checked = True Then
                ts2 = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                Dim span As New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour)
                SVK = New Nevron.Chart.NDateTimeAxisPagingView(CDate(dtmVal2 - ts2), span)
                SVK.Enabled = True
            Else
                ts2 = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                Dim span As New NDateTimeSpan(CInt(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day)
                SVK = New Nevron.Chart.NDateTimeAxisPagingView(CDate(dtmVal2 - ts2), span)
                SVK.Enabled = True
            End If
            ' The new view replaces the previous one on the primary X axis. The reset button is
            ' shown so ScrollBar_Reset can be reached, and AddAxisScrollToolOnce is called on
            ' every apply.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = SVK
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)

            valueMin = SVK.Begin
            ' Writing the applied window back makes the start picker show the end minus the
            ' duration rather than what the user typed, e.g. 07:00 in the example above.
            dtpDataInicial.Value = SVK.Begin
            dtpTimeInicial.Value = SVK.Begin

            Dim ts3 As New TimeSpan(SVK.Length.Ticks)
            dtpDataFinal.Value = SVK.Begin + ts3
            dtpTimeFinal.Value = SVK.Begin + ts3

            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            chartControl.Refresh()

        Catch ex As Exception
            ' Any failure while building or applying the view shows a generic critical message,
            ' and the chart keeps whatever state had been reached.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the X window directly from the start and end pickers, but only while neither
    ''' fblnControlChart nor fblnCameFromScroll is set, so picker writes made during a scroll do not
    ''' feed back into the view.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()

        Try
            If fblnControlChart Or fblnCameFromScroll Then Exit Sub

            Dim dtmVal2 As Date = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtmVal1 As Date = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim ts As TimeSpan = dtmVal2 - dtmVal1
            ' A negative span warns the user and a zero span exits silently; both leave the
            ' current view in place.
            If ts.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf ts.TotalSeconds = 0 Then
                Exit Sub
            End If

            Dim SVK As Nevron.Chart.NDateTimeAxisPagingView = Nothing
            ' Only the largest whole unit of the span sets the window length, counted from the
            ' start moment. 09:00 to 11:30 gives a 2-hour window ending at 11:00, and 2 days 6 h
            ' gives a 2-day window. A positive span under one minute matches no branch, so SVK
            ' stays Nothing and is assigned as the view.
            If ts.Days > 0 Then
                Dim span As New NDateTimeSpan(CInt(Fix(ts.Days)), Nevron.NDateTimeUnit.Day)
                SVK = New Nevron.Chart.NDateTimeAxisPagingView(dtmVal1, span)
                SVK.Enabled = True
            ElseIf ts.Hours > 0 Then
                Dim span As New NDateTimeSpan(CInt(Fix(ts.Hours)), Nevron.NDateTimeUnit.Hour)
                SVK = New Nevron.Chart.NDateTimeAxisPagingView(dtmVal1, span)
                SVK.Enabled = True
            ElseIf ts.Minutes > 0 Then
                Dim span As New NDateTimeSpan(CInt(Fix(ts.Minutes)), Nevron.NDateTimeUnit.Minute)
                SVK = New Nevron.Chart.NDateTimeAxisPagingView(dtmVal1, span)
                SVK.Enabled = True
            End If

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = SVK
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)

            ' The duration text uses the full picker span, not the shortened window. In the
            ' 09:00–11:30 case it is built from 2 h 30 min while the axis shows two hours.
            MaskedTextBox1.Text = FunStrDuracao(dtmVal2 - dtmVal1)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The same largest-unit rule as in UpdatePreviewChart updates the duration option and
            ' spinner, so a later SubUpdateScalaTempoX call reuses this length.
            Dim diftempo As TimeSpan = dtmVal2 - dtmVal1

            If Math.Abs(diftempo.Days) > 0 Then
                nUDDias.Value = diftempo.Days
                optDias.Checked = True
            ElseIf Math.Abs(diftempo.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = diftempo.Hours
            ElseIf Math.Abs(diftempo.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = diftempo.Minutes
            End If
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub

#End Region 'Code privado

End Class
