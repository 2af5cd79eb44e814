' Builds and drives a multi-axis trend chart for the selected equipment, and keeps the chart's
' time window in sync with the form's date, time and unit controls. Initialize must run first: it
' creates the axes, line series and scale styles, hooks the X-axis scrollbar events and creates
' the print document. A fourth brown axis and series exist only when the equipment ID is 25, and
' every later use of them repeats that test. The scrollbar handler reads the visible window back
' into the pickers and fetches the row at the scroll position from the DAO history file. The two
' SubUpdateScalaTempoX methods go the other way and turn control values into a paging view.
Imports System.Windows.Forms
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Presentation
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI
Imports System.Drawing.Printing

Partial Public Class frmXM112_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the chart once for the current equipment. The axis, series and m_Chart fields it
    ''' assigns are the ones the other methods in this class read.
    ''' </summary>
    Public Sub Initialize()
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        ' The ID comes back by reference and drives the equipment-25 branches below; the name is
        ' not used here.
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        chartControl.Settings.RenderDevice = RenderDevice.GDIPlus
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' create a header
        Dim Trend As NLabel = chartControl.Labels.AddHeader("Trend")
        Trend.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        Trend.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        Trend.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        Trend.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        Trend.TextStyle.ShadowStyle.Type = ShadowType.Solid
        Trend.TextStyle.ShadowStyle.Color = Color.White
        Trend.ContentAlignment = ContentAlignment.BottomRight
        ' The header is anchored at its bottom-right corner, 2% in from the chart area's left and
        ' top edges.
        Trend.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        m_Chart = chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        ' The plot is pushed 15% down from the top, which leaves room for the header above it.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' get all axes needed
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        ' The green secondary axis starts hidden, as do the blue and brown custom axes.
        m_GreenAxis.Visible = False

        ' add a blue axis to the left
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False
        ' m_BrownAxis is created only here, so any code that touches it must first check for ID
        ' 25.
        If intIDEqui = 25 Then
            ' add a brown axis to the left
            m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
            m_BrownAxis.Visible = False
        End If
        ' add the line series
        NlineEntrada = CreateLineSeries(Color.Red, Color.Red)
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        ' These series names match the recordset column names that ScrollBar_ValueChanged reads.
        NlineEntrada.Name = "Entrada"

        NlineSaida1 = CreateLineSeries(Color.Green, Color.Green)
        NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida1.Name = "Saida1"

        NlineTemperatura = CreateLineSeries(Color.Blue, Color.Blue)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineTemperatura.Name = "Temperatura"

        If intIDEqui = 25 Then
            NlineSaida2 = CreateLineSeries(Color.Brown, Color.Brown)
            NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, False)
            NlineSaida2.Name = "Saida2"
        End If
        ' configure red axis
        Dim sc As NScaleConfigurator = New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = sc
        CType(sc, NStandardScaleConfigurator).RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
        CType(sc, NStandardScaleConfigurator).RulerStyle.BorderStyle.Color = Color.Red
        CType(sc, NStandardScaleConfigurator).InnerMajorTickStyle.LineStyle.Color = Color.Red
        CType(sc, NStandardScaleConfigurator).OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red axis draws major grid lines, on the left and back walls.
        CType(sc, NStandardScaleConfigurator).MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        CType(sc, NStandardScaleConfigurator).LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)

        sc = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = sc
        CType(sc, NStandardScaleConfigurator).RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        CType(sc, NStandardScaleConfigurator).RulerStyle.BorderStyle.Color = Color.Green
        CType(sc, NStandardScaleConfigurator).InnerMajorTickStyle.LineStyle.Color = Color.Green
        CType(sc, NStandardScaleConfigurator).OuterMajorTickStyle.LineStyle.Color = Color.Green
        CType(sc, NStandardScaleConfigurator).LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)

        ' configure blue axis
        sc = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = sc
        CType(sc, NStandardScaleConfigurator).RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        CType(sc, NStandardScaleConfigurator).RulerStyle.BorderStyle.Color = Color.Blue
        CType(sc, NStandardScaleConfigurator).InnerMajorTickStyle.LineStyle.Color = Color.Blue
        CType(sc, NStandardScaleConfigurator).OuterMajorTickStyle.LineStyle.Color = Color.Blue
        CType(sc, NStandardScaleConfigurator).LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)

        ' configure brown axis
        If intIDEqui = 25 Then
            sc = New NLinearScaleConfigurator
            m_BrownAxis.ScaleConfigurator = sc
            CType(sc, NStandardScaleConfigurator).RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
            CType(sc, NStandardScaleConfigurator).RulerStyle.BorderStyle.Color = Color.Brown
            CType(sc, NStandardScaleConfigurator).InnerMajorTickStyle.LineStyle.Color = Color.Brown
            CType(sc, NStandardScaleConfigurator).OuterMajorTickStyle.LineStyle.Color = Color.Brown
            CType(sc, NStandardScaleConfigurator).LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        End If

        ' This runs after every axis exists, because UpdateAxisAnchors sets an anchor on each of
        ' them.
        UpdateAxisAnchors()
        ' update the charts
        chartControl.Refresh()

        ' The axis field is kept so ScrollBar_ValueChanged can read the scroll value. Each call to
        ' Initialize attaches these handlers again, so a second call would run every handler twice
        ' per event.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' Create the print document object.
        m_PrintDocument = New PrintDocument
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

    End Sub

    ''' <summary>
    ''' Reset reloads the history with SubHistoricoXM112Chart and shows the wait cursor for the
    ''' whole application until it finishes.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
        System.Windows.Forms.Application.UseWaitCursor = True
        SubHistoricoXM112Chart()
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Runs on every scroll move. It refreshes the series, copies the new window into the pickers,
    ''' and fills the value boxes from the history row at the scroll position.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim db As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing
        Try
            ' While this flag is True, SubUpdateScalaTempoXFromDateTimePicker returns at once.
            ' That stops the picker changes made by UpdatePreviewChart from rebuilding the paging
            ' view mid-scroll.
            fblnCameFromScroll = True
            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            ShowSeriesChart()

            UpdatePreviewChart()

            ' The scrollbar value is an OLE Automation date number, so FromOADate turns it back
            ' into a DateTime.
            Dim dtValueScroll As DateTime = DateTime.FromOADate(axis.ScrollBar.Value)
            db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Dim strSQL As Object
            ' The table name is the equipment name plus "_grafico". The date is matched as text
            ' using DateTime.ToString, which formats with the current culture, so it matches only
            ' rows whose date_Time_Text was stored in that same format.
            strSQL = "SELECT * FROM [" & strNomeEqui & "_grafico] WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND date_Time_Text = '" & dtValueScroll.ToString & "';"
            rs = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' The text boxes are filled only when the interactivity combo is on index 3. If no row
            ' matches, the boxes keep their old values.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                If rs.EOF = False Then
                    If chkEntrada.Checked = True Then txtEntrada.Text = rs.Fields("Entrada").Value Else txtEntrada.Text = String.Empty
                    If chkSaida1.Checked = True Then txtSaida1.Text = rs.Fields("Saida1").Value Else txtSaida1.Text = String.Empty
                    If intIDEqui = 25 Then If Me.chkSaida2.Checked = True Then txtSaida2.Text = rs.Fields("Saida2").Value Else txtSaida2.Text = String.Empty
                    If chkTemp.Checked = True Then txtTemp.Text = rs.Fields("Temperatura").Value Else txtTemp.Text = String.Empty
                    txtAxisX.Text = dtValueScroll.ToString
                End If
            End If

            ' The horizontal cursor also holds an OA date. The vertical cursor value is rounded to
            ' 3 decimals, so 12.34567 shows as 12.346.
            XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

        Catch ex As Exception
        Finally
            fblnCameFromScroll = False
            Sub_FechaDAO(rs, db)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the X axis paging window into the date and time pickers, labels, duration box and
    ''' unit controls. It changes nothing on the chart itself.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try
            ' If the paging view is not a date-time view, this yields Nothing. The next line then
            ' throws, the empty Catch ignores it, and no control is updated.
            Dim axisPagingView As NDateTimeAxisPagingView = CType(IIf(TypeOf (chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView) Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing), NDateTimeAxisPagingView)
            Dim dtInicial As New DateTime
            dtInicial = axisPagingView.Begin
            dtpDataInicial.Value = axisPagingView.Begin
            dtpTimeInicial.Value = axisPagingView.Begin

            Dim dtFinal As New TimeSpan
            ' Length is an NDateTimeSpan, and its Ticks are turned into a TimeSpan so it can be
            ' added to Begin.
            dtFinal = New TimeSpan(axisPagingView.Length.Ticks)
            dtpDataFinal.Value = axisPagingView.Begin + dtFinal
            dtpTimeFinal.Value = axisPagingView.Begin + dtFinal
            ' Whole days are counted into the hours. A window of 1 day 2 hours shows as 26:00:00.
            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            Dim ts As New TimeSpan
            ' ts is the whole length of the view, so a view of one day or more selects the days
            ' unit.
            ts = dtFinal
            ' Example: a 2 h 30 min view checks optHoras and sets nUDHoras to 2. A view under one
            ' minute leaves the unit controls unchanged.
            If Math.Abs(ts.Days) > 0 Then
                nUDDias.Value = ts.Days
                optDias.Checked = True
            ElseIf Math.Abs(ts.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ts.Hours
            ElseIf Math.Abs(ts.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ts.Minutes
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the paging view from the chosen unit and count. The window ends at the picked end
    ''' time and reaches back that many units, then the pickers are rewritten to match the window.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            Dim pagingView As NDateTimeAxisPagingView
            Dim ts As TimeSpan
            ' Each moment is built from the date picker's date plus the time picker's time, to
            ' whole seconds.
            Dim dtFinal As DateTime = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtInicial As DateTime = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim tsValueDate As TimeSpan = dtFinal - dtInicial
            ' The picked range is used only as a guard here: if the end is not after the start,
            ' nothing changes.
            If tsValueDate.TotalSeconds <= 0 Then Exit Sub

            ' Example: with optHoras checked, nUDHoras set to 3 and an end of 12:00, the view runs
            ' from 09:00 for 3 hours.
            If optMinutos.Checked Then
                Dim tspan As TimeSpan = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                Dim dtAux As DateTime = dtFinal - tspan
                Dim nspan As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtAux, nspan)
                pagingView.Enabled = True
            ElseIf optHoras.Checked Then
                Dim tspan As TimeSpan = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                Dim dtAux As DateTime = dtFinal - tspan
                Dim nspan As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtAux, nspan)
                pagingView.Enabled = True
            Else
                ' This branch runs for days, and also when no unit option is checked.
                Dim tspan As TimeSpan = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                Dim dtAux As DateTime = dtFinal - tspan
                Dim nspan As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtAux, nspan)
                pagingView.Enabled = True
            End If
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' The name and the other call sites suggest the scroll tool is added only on the first
            ' call.
            AddAxisScrollToolOnce(chartControl)

            ' The pickers are rewritten from the view actually applied. A picked range of
            ' 08:00–12:00 with 3 hours selected becomes 09:00–12:00.
            Dim dtInicioView As New DateTime
            dtInicioView = pagingView.Begin
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin

            Dim tsFinal As TimeSpan
            Dim nspanFinal As Nevron.NDateTimeSpan = pagingView.Length
            tsFinal = New TimeSpan(nspanFinal.Ticks)
            dtpDataFinal.Value = pagingView.Begin + tsFinal
            dtpTimeFinal.Value = pagingView.Begin + tsFinal
            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the picked start and end into a paging view that starts at the picked start. It also
    ''' updates the duration and the unit controls.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            ' This returns early while the chart is being set up elsewhere (fblnControlChart) or
            ' while a scroll is being handled, so programmatic picker changes do not loop back.
            If fblnControlChart = True Or fblnCameFromScroll = True Then Exit Sub
            Dim dtFinal As DateTime = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtInicial As DateTime = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim ts As TimeSpan = dtFinal - dtInicial
            ' A negative range warns the user that the end must be after the start. A zero range
            ' leaves the view as it is.
            If ts.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                Exit Sub
            End If
            If ts.TotalSeconds = 0 Then Exit Sub

            Dim PagingView As NDateTimeAxisPagingView
            ' The view width is the largest whole unit of the span, and the rest is dropped. 2
            ' days 5 hours gives a 2-day view, and 90 minutes gives a 1-hour view. A span under
            ' one minute, such as 45 seconds, gives a view of those seconds.
            If ts.Days > 0 Then
                Dim ndtspan As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Fix(ts.Days), Nevron.NDateTimeUnit.Day)
                ' Unlike SubUpdateScalaTempoX, this anchors the window at the start, and the
                ' pickers are not rewritten afterward.
                PagingView = New NDateTimeAxisPagingView(dtInicial, ndtspan)
                PagingView.Enabled = True
            ElseIf ts.Hours > 0 Then
                Dim ndtspan As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Fix(ts.Hours), Nevron.NDateTimeUnit.Hour)
                PagingView = New NDateTimeAxisPagingView(dtInicial, ndtspan)
                PagingView.Enabled = True
            ElseIf ts.Minutes > 0 Then
                Dim ndtspan As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Fix(ts.Minutes), Nevron.NDateTimeUnit.Minute)
                PagingView = New NDateTimeAxisPagingView(dtInicial, ndtspan)
                PagingView.Enabled = True
            Else
                Dim ndtspan As Nevron.NDateTimeSpan = New Nevron.NDateTimeSpan(Fix(ts.Seconds), Nevron.NDateTimeUnit.Second)
                PagingView = New NDateTimeAxisPagingView(dtInicial, ndtspan)
                PagingView.Enabled = True
            End If
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = PagingView
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)

            ' The duration shows the full picked range rather than the truncated view width. For
            ' example, 2 days 5 hours shows 53:00:00 while the view spans 2 days.
            MaskedTextBox1.Text = FunStrDuracao(dtFinal - dtInicial)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            Dim tsDiff As TimeSpan
            ' tsDiff is the whole picked range, as ts in UpdatePreviewChart, so whole days select
            ' the days unit.
            tsDiff = dtFinal - dtInicial
            ' Example: a 90-minute range checks optHoras and sets nUDHoras to 1.
            If Math.Abs(tsDiff.Days) > 0 Then
                nUDDias.Value = tsDiff.Days
                optDias.Checked = True
            ElseIf Math.Abs(tsDiff.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = tsDiff.Hours
            ElseIf Math.Abs(tsDiff.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = tsDiff.Minutes
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
        End Try
    End Sub
    ''' <summary>
    ''' Docks every vertical axis into the front-left zone, which stacks the visible ones side by
    ''' side. Errors show a message box instead of propagating.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            ' The brown axis is anchored only for ID 25, the same case in which Initialize creates
            ' it.
            If intIDEqui = 25 Then m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal)
        End Try
    End Sub
End Class
