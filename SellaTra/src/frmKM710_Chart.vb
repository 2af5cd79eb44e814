' Shows a live and historical trend chart of two values, Entrada and Saida, stored as rows of the
' KM710_grafico table in a history database, and lets the user page, scroll, zoom, place cursors
' on, save and print it. FunblnUpdateChartKM710 appends one sample per call and then reloads the
' current sequence through SubUpdateKM710Chart, which fills both line series and calls UpdateAxis
' to open a date-time window ending at the newest sample. SubHistoricoKM710Chart loads a stored
' sequence instead and opens a window spanning its data. The date/time pickers, the
' Minutos/Horas/Dias options and their numeric boxes all rebuild that window, and the
' fblnControlChart and fblnCameFromScroll flags stop code-driven picker writes from rebuilding it
' again. The interactivity combo installs one Nevron tool at a time, and its Scroll Bar entry
' (index 3) stops the per-sample reload.
Imports DAO
Imports Nevron
Imports Nevron.Diagram
Imports Nevron.Editors
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.View
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.Wizard
Imports System.Data.OleDb
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Dialog
Imports Nevron.Dom
Imports Nevron.Editors.PDN
Imports System.Drawing.Printing

Public Class frmKM710_Chart
#Region "Declarações"
    ''' <summary>
    ''' First chart of chartControl, set in Initialize and again in Sub_LoadControls; every series,
    ''' axis and paging call below goes through it, and UpdateAxis returns early while it is
    ''' Nothing.
    ''' </summary>
    Private m_Chart As NChart = Nothing
    ''' <summary>
    ''' PrimaryY axis, which carries Entrada and keeps the red scale and the floor/back grid lines.
    ''' </summary>
    Private m_RedAxis As NAxis
    ''' <summary>
    ''' SecondaryY axis, which carries Saida; it is hidden at start and shown or hidden by ShowScale
    ''' from chkShowScale.
    ''' </summary>
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager
    Private NlineEntrada As NLineSeries
    Private NlineSaida As NLineSeries
    ''' <summary>
    ''' These four hold the latest value of each picker, copied by its ValueChanged handler after
    ''' the view has been rebuilt.
    ''' </summary>
    Dim dtDataInicial As DateTime
    Dim dtTimeInicial As DateTime
    Dim dtDataFinal As DateTime
    Dim dtTimeFinal As DateTime
    'Formações gráfico
    Dim horzAxisCursor As New NAxisCursor
    ''' <summary>
    ''' Besides these two, the cursors placed on the axes are m_HorizontalAxisCursor and
    ''' m_VerticalAxisCursor; these two only get a snap mode in chartControl_MouseDown.
    ''' </summary>
    Dim vertAxisCursor As New NAxisCursor
    ''' <summary>
    ''' Goes on the PrimaryX axis, so its value is an OLE Automation date that OnValueChanged
    ''' converts with DateTime.FromOADate.
    ''' </summary>
    Private m_HorizontalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Goes on the Y axis of the pen chosen in CursorPen (PrimaryY for Entrada, SecondaryY for
    ''' Saída), so its value is a plain reading.
    ''' </summary>
    Private m_VerticalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Both tools are built once in New and reused each time the interactivity combo selects them,
    ''' rather than being recreated like the other tools.
    ''' </summary>
    Private m_DataCursorTool As WinForm.NDataCursorTool
    Private m_DataZoomTool As WinForm.NDataZoomTool
    ''' <summary>
    ''' Set by UpdateCursorFromControls to the axes now holding the cursors, so the next call can
    ''' clear them; the interactivity combo handler dereferences both, so they must be set before it
    ''' runs.
    ''' </summary>
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis
    ''' <summary>
    ''' PrimaryX axis, kept so ScrollBar_ValueChanged can read its scroll bar value.
    ''' </summary>
    Private axis As NAxis
    Private axisY As NAxis
    ''' <summary>
    ''' True while code writes the pickers, so their ValueChanged handlers leave
    ''' SubUpdateScalaTempoXFromDateTimePicker at once instead of rebuilding the view from
    ''' half-written values.
    ''' </summary>
    Dim fblnControlChart As Boolean
    ''' <summary>
    ''' True only while ScrollBar_ValueChanged runs, for the same purpose: UpdatePreviewChart writes
    ''' the pickers from the scrolled view and those writes must not rebuild it.
    ''' </summary>
    Dim fblnCameFromScroll As Boolean
    ''' <summary>
    ''' Created in Initialize with OnPrintPage as its PrintPage handler; NButton1_Click keeps the
    ''' page setup choices on it, so they carry over to later previews.
    ''' </summary>
    Dim m_PrintDocument As PrintDocument
#End Region

    ''' <summary>
    ''' Order matters: InitializeComponent creates chartControl and the pickers that Initialize and
    ''' the label writes use, and the tools are created last since nothing before needs them.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The form becomes a child of the main MDI window, which is shown so the child has a
        ' visible host.
        Me.MdiParent = frmMain
        'Load Main Window
        frmMain.Show()
        Initialize()

        ' Both time labels start at the current time until a load or a window change writes real
        ' limits.
        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        '-- Instancia Ferramentas de Zomm e Cursor.
        m_DataCursorTool = New WinForm.NDataCursorTool
        m_DataZoomTool = New WinForm.NDataZoomTool
    End Sub
    ''' <summary>
    ''' Builds the chart once: background, header, the two axes, both series and their scales, the
    ''' scroll bar handlers and the print document. m_Chart and the axes are taken before
    ''' CreateLineSeries runs, since that method adds series to m_Chart.
    ''' </summary>
    Public Sub Initialize()

        ' Create the gradient background fill style
        chartControl.Settings.RenderDevice = RenderDevice.GDI

        ' Horizontal gradient from white to a pale blue-grey behind the whole control.
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, _
            Color.White, Color.FromArgb(234, 234, 244))

        ' Add a header label
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")

        ' Palatino Linotype, 18pt whith gradient filling
        header.TextStyle.TextFormat = TextFormat.XML

        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center

        ' Apply drop shadow
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White

        ' Place the header at the bottom-right corner of the chart
        header.ContentAlignment = ContentAlignment.BottomRight
        ' The header sits 2% of the parent size in from the bottom-right corner set just above.
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), _
            New NLength(2, NRelativeUnit.ParentPercentage))

        ' Get the chart object
        m_Chart = chartControl.Charts(0)

        ' Locate the chart at (5,15) relatively to the control
        m_Chart.BoundsMode = BoundsMode.Stretch
        ' With Stretch bounds the plot fills the control from an offset of 5% across and 15% down.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), _
            New NLength(15, NRelativeUnit.ParentPercentage))

        ' Get the red and green axes
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' The secondary Y axis stays hidden until ShowScale is called with True.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)

        ' Hide the green axis
        m_GreenAxis.Visible = False

        ' Create the line series and add it to the chart
        Dim Entrada As NLineSeries = CreateLineSeries(Color.Red, Color.DarkRed)
        ' Bind the series to the chart object
        NlineEntrada = Entrada
        ' Entrada is kept off PrimaryY here; the loaders turn it on once data is filled.
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)


        NlineEntrada.Name = "Entrada"

        ' Create the line series and add it to the chart
        Dim Saida As NLineSeries = CreateLineSeries(Color.Green, Color.DarkGreen)

        NlineSaida = Saida
        ' Saida is kept off both Y axes here; the loaders put it on SecondaryY, and ShowScale
        ' decides whether it is on PrimaryY too.
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida.Name = "Saida"

        ' Create a linear scale configurator for red axis
        Dim scale As NLinearScaleConfigurator = New NLinearScaleConfigurator
        'Color and vissible
        m_RedAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scale.RulerStyle.BorderStyle.Color = Color.Red
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Red

        ' Only the red axis draws major grid lines, on the floor and back walls, so the grid
        ' follows Entrada's scale.
        scale.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        ' Create a linear scale configurator for green axis
        scale = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scale.RulerStyle.BorderStyle.Color = Color.Green
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Green

        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        ' Both Y axes are docked before the first refresh so the green one, once shown, appears
        ' next to the red one.
        UpdateAxisAnchors()

        ' Repaint the chart
        chartControl.Refresh()

        '*********************************************************
        '*Eixos X Y
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        ' Moving the X scroll bar re-reads the window into the pickers and readouts; its reset
        ' button reloads the stored history sequence.
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        m_PrintDocument = New PrintDocument()
        ' Every page the print document asks for is drawn by OnPrintPage.
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage
    End Sub
    ''' <summary>
    ''' Resets the paging view by reloading the history sequence, which reopens a window spanning
    ''' all its stored samples; the wait cursor covers the database read.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)

        '  scroll bar reset button was pressed - reset the paging view
        '  to its initial values.
        Application.UseWaitCursor = True
        SubHistoricoKM710Chart()

        Application.UseWaitCursor = False

    End Sub
    ''' <summary>
    ''' Runs when the X scroll bar moves: it refreshes the legend, copies the new window into the
    ''' pickers, looks up the sample at the scroll position to fill the value boxes in Scroll Bar
    ''' mode, and updates the cursor readouts.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        '   scroll bar value has changed - update the first
        '   series' first visible point according to the new value
        fblnCameFromScroll = True
        ShowSeriesChart()
        UpdatePreviewChart()

        ' The scroll bar value is an OLE Automation date on the X axis, converted back to a
        ' DateTime for the lookup.
        Dim DateScroll As DateTime = DateTime.FromOADate(axis.ScrollBar.Value)
        Dim Db As Database
        Db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim strSQL As Object
        Dim rst As Recordset
        ' A parameterized DAO query on the shown sequence, matching the stored text form of the
        ' time, so a row is found only when DateScroll.ToString equals a stored date_Time_Text
        ' exactly; otherwise the recordset is at EOF and the boxes keep their values.
        strSQL = "PARAMETERS pSequencia Long, pDateTimeText Text; SELECT * FROM KM710_grafico WHERE Sequencia = pSequencia AND date_Time_Text = pDateTimeText;"

        Dim qdf As QueryDef = Db.CreateQueryDef("", strSQL)
        qdf.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
        qdf.Parameters("pDateTimeText").Value = DateScroll.ToString
        rst = qdf.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)

        ' Index 3 is Scroll Bar in InteractivityToolComboBox; only in that mode do the value boxes
        ' follow the scroll position, and an unchecked series leaves its box empty.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            If Not rst.EOF = True Then
                If chkEntrada.Checked Then txtEntrada.Text = rst.Fields("Entrada").Value Else txtEntrada.Text = String.Empty
                If chkSaida.Checked Then txtSaida.Text = rst.Fields("Saida").Value Else txtSaida.Text = String.Empty
                txtAxisX.Text = DateScroll.ToString
            End If
        End If
        rst.Close()
        Db.Close()

        ' Same readouts as OnValueChanged: the X cursor as a date and the Y cursor rounded to
        ' three decimals.
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()

        fblnCameFromScroll = False
    End Sub
    ''' <summary>
    ''' Copies the X axis paging view into the pickers, labels, duration box and unit controls, so
    ''' they show what the scroll bar currently displays.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        '--
        Try
            Dim dtimeIniciR1 As DateTime
            Dim AxisScroll As NDateTimeAxisPagingView

            ' IIf evaluates both arms and yields Nothing when the paging view is not a date-time
            ' one; AxisScroll.Begin then throws and the empty Catch leaves every control as it
            ' was.
            AxisScroll = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)

            ' every time the paging view changes, update the paging view in the control.
            dtimeIniciR1 = AxisScroll.Begin
            dtpDataInicial.Value = AxisScroll.Begin
            dtpTimeInicial.Value = AxisScroll.Begin

            ' The end shown is begin plus the view length; for example a begin of 10:00:00 with a
            ' 2-hour length writes 12:00:00 to both final pickers.
            Dim tsTempInterval As New TimeSpan(AxisScroll.Length.Ticks)

            dtpDataFinal.Value = AxisScroll.Begin + tsTempInterval
            dtpTimeFinal.Value = AxisScroll.Begin + tsTempInterval

            ' The box shows the picker difference, whole days counted into the hours. For example,
            ' 10:24:02 to 11:54:02 gives 01:30:00, which selects Horas with the value 1.
            MaskedTextBox1.Text = FunStrDuracao(CType(dtpTimeFinal.Value - dtpTimeInicial.Value, System.TimeSpan))
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' Create a TimeSpan object to the exact amount of time between the two dates.
            Dim interval As TimeSpan = tsTempInterval

            ' Select the unit of the period.
            If System.Math.Abs(interval.Days) > 0 Then
                nUDDias.Value = interval.Days
                optDias.Checked = True
            ElseIf System.Math.Abs(interval.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = interval.Hours
            ElseIf System.Math.Abs(interval.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = interval.Minutes
            End If

        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the X window from the checked unit option and its numeric box, ending at the final
    ''' picker moment; called by the option and numeric handlers, and writes the result back to the
    ''' pickers and labels.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            Dim dtimeIniciR1 As DateTime
            Dim pagingView As NDateTimeAxisPagingView
            Dim dtFinal As DateTime
            Dim dtInicial As DateTime
            Dim tsPeriod As TimeSpan
            ' Each moment takes the date from the Data picker and the time of day from the Time
            ' picker, so the two pickers of a pair act as one value.
            dtFinal = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            dtInicial = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            tsPeriod = dtFinal - dtInicial
            ' A non-positive span, such as both pairs equal as they are after Load, leaves the
            ' view unchanged.
            If tsPeriod.TotalSeconds <= 0 Then Exit Sub

            ' For example a final moment of 14:00:00 with Horas set to 3 gives begin 11:00:00 and
            ' a 3-hour window ending at 14:00:00.
            If optMinutos.Checked = True Then
                Dim interval As New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                Dim begin As DateTime = dtFinal - interval

                Dim nInterval As New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)

                pagingView = New NDateTimeAxisPagingView(begin, nInterval)
                pagingView.Enabled = True
            ElseIf optHoras.Checked = True Then
                Dim interval As New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                Dim begin As DateTime = dtFinal - interval
                Dim nInterval As New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour)

                pagingView = New NDateTimeAxisPagingView(begin, nInterval)
                pagingView.Enabled = True
            Else
                Dim interval As New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                Dim begin As DateTime = dtFinal - interval
                Dim nInterval As New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day)

                pagingView = New NDateTimeAxisPagingView(begin, nInterval)
                pagingView.Enabled = True
            End If

            ' The new view replaces the previous one on the X axis, and the reset button stays
            ' visible so ScrollBar_Reset can restore the full history window.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' add the axis scroll interactivity tool
            AddAxisScrollToolOnce(chartControl)

            ' every time the paging view changes, update the paging view in the control.
            dtimeIniciR1 = pagingView.Begin
            ' fblnControlChart is held True while the pickers are written, so their ValueChanged
            ' handlers do not rebuild the view from the picker values.
            fblnControlChart = True
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin

            ' The picker end is begin plus view length, which equals the final moment used above.
            Dim tsTempInterval As New TimeSpan(pagingView.Length.Ticks)

            dtpDataFinal.Value = pagingView.Begin + tsTempInterval
            dtpTimeFinal.Value = pagingView.Begin + tsTempInterval
            fblnControlChart = False

            ' The duration box and time labels are rewritten from the pickers just set, so they
            ' match the new window.
            MaskedTextBox1.Text = FunStrDuracao(CType(dtpTimeFinal.Value - dtpTimeInicial.Value, System.TimeSpan))
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()
        Catch ex As System.Exception
            ' The flag is cleared here too, since an exception thrown while it is True would
            ' otherwise leave every later picker edit ignored.
            fblnControlChart = False
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the X window from the four pickers when the user edits one, starting at the initial
    ''' moment; code-driven writes are filtered out by the two flags.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            Dim pagingView As NDateTimeAxisPagingView
            Dim dtFinal As DateTime
            Dim dtInicial As DateTime
            Dim tsPeriod As TimeSpan
            Dim tsTempo As TimeSpan
            ' Set while code writes the pickers, from SubUpdateScalaTempoX, UpdateAxis, Load, the
            ' history loader or the scroll handler.
            If fblnControlChart Or fblnCameFromScroll Then Exit Sub
            dtFinal = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            dtInicial = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            tsPeriod = dtFinal - dtInicial
            ' A final moment before the initial one shows a warning and leaves the view; equal
            ' moments return silently.
            If tsPeriod.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If tsPeriod.TotalSeconds = 0 Then Exit Sub

            ' The window starts at the initial moment, and its length is the largest whole unit in
            ' the gap, truncated. For example, 2 days 5 hours gives a 2-day window, and 3 hours 40
            ' minutes gives a 3-hour window, and 45 seconds a 45-second window.
            If tsPeriod.Days > 0 Then
                Dim begin As DateTime = dtInicial
                Dim nInterval As New NDateTimeSpan(Fix(tsPeriod.Days), NDateTimeUnit.Day)

                pagingView = New NDateTimeAxisPagingView(begin, nInterval)
                pagingView.Enabled = True
            ElseIf tsPeriod.Hours > 0 Then
                Dim begin As DateTime = dtInicial
                Dim nInterval As New NDateTimeSpan(Fix(tsPeriod.Hours), NDateTimeUnit.Hour)

                pagingView = New NDateTimeAxisPagingView(begin, nInterval)
                pagingView.Enabled = True
            ElseIf tsPeriod.Minutes > 0 Then
                Dim begin As DateTime = dtInicial
                Dim nInterval As New NDateTimeSpan(Fix(tsPeriod.Minutes), NDateTimeUnit.Minute)

                pagingView = New NDateTimeAxisPagingView(begin, nInterval)
                pagingView.Enabled = True
            Else
                Dim begin As DateTime = dtInicial
                Dim nInterval As New NDateTimeSpan(Fix(tsPeriod.Seconds), NDateTimeUnit.Second)

                pagingView = New NDateTimeAxisPagingView(begin, nInterval)
                pagingView.Enabled = True
            End If
            ' The new view is written on Charts(0), the same chart that m_Chart refers to.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView
            ' always show the scroll bar reset button
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' add the axis scroll interactivity tool
            AddAxisScrollToolOnce(chartControl)
            ' The box gets the full gap, not the truncated window; 3 hours 40 minutes shows that
            ' whole gap while the window is 3 hours.
            MaskedTextBox1.Text = FunStrDuracao(dtFinal - dtInicial)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            tsTempo = tsPeriod

            ' Syncs the unit option and count with the gap, largest unit first. When this changes
            ' a value or option, its handler calls SubUpdateScalaTempoX, which replaces the window
            ' just set with one built from these controls and ending at the final moment.
            If System.Math.Abs(tsTempo.Days) > 0 Then
                nUDDias.Value = tsTempo.Days
                optDias.Checked = True
            ElseIf System.Math.Abs(tsTempo.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = tsTempo.Hours
            ElseIf System.Math.Abs(tsTempo.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = tsTempo.Minutes
            End If

            chartControl.Refresh()
        Catch ex As System.Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Both Y axes dock to the front-left zone, so when the green one is visible it stands beside
    ''' the red one on the same side; it refreshes the control right away.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        ' Dock the red and green axes to the left
        m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        chartControl.Refresh()
    End Sub
    ''' <summary>
    ''' Rebuilds the legend by hand from the two check boxes: it is cleared first so items never
    ''' pile up, then Entrada and Saida are added in that order, each with a thick line mark in its
    ''' series colour. An unchecked series is hidden and its value box emptied.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Dim legend As NLegend = chartControl.Legends(0)

        legend.Visible = True
        legend.Mode = LegendMode.Manual

        legend.Data.Items.Clear()

        If chkEntrada.Checked Then
            NlineEntrada.Visible = True
            Dim entradaItem As New NLegendItemCellData
            entradaItem.Text = "Entrada"
            entradaItem.MarkShape = LegendMarkShape.Rectangle
            With entradaItem
                .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                .MarkLineStyle.Color = Color.Red
            End With
            legend.Data.Items.Add(entradaItem)
        Else
            NlineEntrada.Visible = False
            txtEntrada.Text = String.Empty
        End If
        If chkSaida.Checked Then
            Dim saidaItem As New NLegendItemCellData
            saidaItem.Text = "Saida"
            saidaItem.MarkShape = LegendMarkShape.Rectangle
            With saidaItem
                .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                .MarkLineStyle.Color = Color.Green
            End With
            legend.Data.Items.Add(saidaItem)
            NlineSaida.Visible = True
        Else
            NlineSaida.Visible = False
            txtSaida.Text = String.Empty
        End If

        chartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Sets an X window of the selected unit and count ending at the newest sample. The table must
    ''' be ordered by IndexTotal ascending, as both loaders request, so its last row is the newest.
    ''' For example a newest sample at 10:30:00 with Minutos set to 15 gives 10:15:00 to 10:30:00.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' Open the database 
        If m_Chart Is Nothing Then
            Exit Sub
        End If

        Try
            Dim interval As TimeSpan
            Dim nScaleTime As DateTime 'Ponto inicial calculado pelo scrolling
            Dim dtFinalInicial As DateTime 'Ponto Final  gráfico
            Dim dtFim As DateTime 'Ponto final DataTime
            Dim dateDurationData As TimeSpan
            ' An empty table makes Rows(Count - 1) throw IndexOutOfRangeException, caught by the
            ' first Catch, and the default Nothing argument throws NullReferenceException, caught
            ' by the second; either way the view stays as it was.
            dtFinalInicial = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
            dtFim = pDT_Inicial.Rows(0)("Date_Time")
            dateDurationData = dtFinalInicial - dtFim

            Dim pagingView As NDateTimeAxisPagingView
            If optMinutos.Checked = True Then
                interval = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                nScaleTime = dtFinalInicial - interval
                Dim nInterval As New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)
                pagingView = New NDateTimeAxisPagingView(nScaleTime, nInterval)
            ElseIf optHoras.Checked = True Then
                interval = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                nScaleTime = dtFinalInicial - interval
                Dim nInterval As New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour)
                pagingView = New NDateTimeAxisPagingView(nScaleTime, nInterval)
            Else

                interval = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                nScaleTime = dtFinalInicial - interval
                Dim nInterval As New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day)
                pagingView = New NDateTimeAxisPagingView(nScaleTime, nInterval)
            End If
            ' Enabling the view turns on paging, so only the window is shown and the scroll bar
            ' can move it over the rest of the data.
            pagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' Add interactivity tool
            AddAxisScrollToolOnce(chartControl)
            ' Held True while the pickers are written so their handlers do not rebuild the window
            ' just set; cleared after the duration box.
            fblnControlChart = True

            lblTimeInicial.Text = Format((dtFinalInicial - interval), "HH:mm:ss")
            dtpTimeInicial.Value = dtFinalInicial - interval
            dtpDataInicial.Value = dtFinalInicial - interval
            Dim dt As DateTime
            dt = dtFinalInicial - interval

            lblTimeFinal.Text = Format(dtFinalInicial, "HH:mm:ss")
            dtpTimeFinal.Value = dtFinalInicial
            dtpDataFinal.Value = dtFinalInicial
            ' dt equals the window start, so the box shows exactly the selected interval, for
            ' example 15 minutes.
            MaskedTextBox1.Text = FunStrDuracao(dtFinalInicial - dt)
            fblnControlChart = False

            chartControl.Refresh()
        Catch ecxNum As System.IndexOutOfRangeException
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Appends one sample to the history file, numbering it after the last row, then refreshes the
    ''' chart and hands at most one pending form request to frmMain.tmrFormShow.
    ''' </summary>
    Public Function FunblnUpdateChartKM710(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim intIndex As Integer
        Dim intIndexTotal As Integer
        Dim intSequence As Integer = 0
        Dim intId_Equip As Integer
        Dim strNome_Equip As String
        Dim db As Database
        Dim rst As Recordset
        Dim strSQL As String = ""
        Dim intValue_Modbus As Integer = 0

        intIndex = 0

        ' Any runtime error jumps to ErrorHandler, which closes the history file and returns, so
        ' every step after the failing one is skipped.
        On Error GoTo ErrorHandler

        intIndexTotal = 0

        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Open recordset based on db
        strSQL = "SELECT * FROM KM710_grafico ORDER BY IndexTotal ASC;"

        ' The whole table is read in IndexTotal order only so MoveLast reaches the row with the
        ' highest IndexTotal.
        rst = db.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        ' Check for empty table; otherwise, read last index + 1
        If rst.EOF = False Then
            ' Last index
            rst.MoveLast()
            intIndexTotal = rst.Fields("IndexTotal").Value
            intIndex = rst.Fields("Index").Value
            intSequence = rst.Fields("Sequencia").Value
            intIndex = intIndex + 1
            intIndexTotal = intIndexTotal + 1
        Else
            intIndexTotal = 1
            intIndex = 1
            intSequence = 1
        End If

        ' Index wraps at 32768, so each sequence holds indexes 1 to 32767: a last row with Index
        ' 32767 and Sequencia 2 yields Index 1 and Sequencia 3, while IndexTotal keeps rising
        ' across sequences.
        If intIndex = 32768 Then
            intSequence = intSequence + 1
            intIndex = 1
        End If

        rst.AddNew()
        rst.Fields("Sequencia").Value = intSequence
        rst.Fields("Index").Value = intIndex
        rst.Fields("Varredura").Value = 1
        rst.Fields("Tipo_Grafico").Value = 1
        rst.Fields("IndexTotal").Value = intIndexTotal
        ' On a read error both values are stored as 0, so the row and its time are kept with zeros
        ' in both columns.
        If pblnErrorLeitura = True Then
            rst.Fields("Entrada").Value = 0
            rst.Fields("Saida").Value = 0
        Else
            ' Both values come from the KM710_Modbus table of Trab.mdb in the database folder,
            ' found by their mnemonic, and are stored as Integer; a value box shows the reading
            ' only when its series is checked.
            strSQL = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = '" & "EAI" & "' ;"
            intValue_Modbus = _
            MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", _
                                        strSQL, _
                                        "Mnemonico")
            rst.Fields("Entrada").Value = intValue_Modbus
            If chkEntrada.Checked Then txtEntrada.Text = intValue_Modbus Else txtEntrada.Text = String.Empty

            strSQL = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = '" & "OUT" & "' ;"
            intValue_Modbus = _
            MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", _
                                        strSQL, _
                                        "Mnemonico")
            rst.Fields("Saida").Value = intValue_Modbus
            If chkSaida.Checked Then txtSaida.Text = intValue_Modbus Else txtSaida.Text = String.Empty

        End If
        ' The text column is written with the current culture's DateTime.ToString form, the same
        ' form ScrollBar_ValueChanged compares against.
        rst.Fields("Date_Time").Value = DateTime.Now
        rst.Fields("date_Time_Text").Value = DateTime.Now.ToString

        intId_Equip = 0
        strNome_Equip = ""
        ' The helper fills both ByRef arguments; only the equipment id is stored in the row.
        Call Sub_GetIDandNomeEqui(intId_Equip, strNome_Equip)

        rst.Fields("Tipo_Equip").Value = intId_Equip

        rst.Update()
        rst.Close()
        db.Close()

        'Reload datatable
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            ' Reloading passes only the current sequence, so right after a wrap the chart restarts
            ' with the single new row.
            SubUpdateKM710Chart(intSequence)
        End If

        ' The request flags are checked in a fixed order; the first set one is cleared, the timer
        ' gets a distinct interval for it and is started, and the function returns, so other
        ' pending flags wait for later calls.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmPSM750 = True Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigXM210 = True Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmXM210_Dwl_Up = True Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        'frmMonitoraAlarmeKM710
        If gblnShowfrmMonitoraAlarmeKM710 = True Then
            gblnShowfrmMonitoraAlarmeKM710 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigKM710 = True Then
            gblnShowfrmConfigKM710 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If


        If gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If

        Exit Function
' Resume clears the error and jumps to the cleanup; with On Error Resume Next, closing a recordset
' or database that is Nothing or already closed raises nothing here.
ErrorHandler:
        Resume LiberaRecursos
LiberaRecursos:
        On Error Resume Next
        rst.Close()
        db.Close()
    End Function

    ''' <summary>
    ''' On close the Grafico menu and toolbar button are reset, the history file path is cleared so
    ''' Iniciar asks for a file again, and the history form is closed when open.
    ''' </summary>
    Private Sub frmKM710_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Pinta o botão quando o formulario é fechado
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, _
                                           frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
    End Sub
    ''' <summary>
    ''' Loads one sequence of the history file into both series, rebuilds the Y and X scales, opens
    ''' the window ending at the newest sample and refreshes the legend.
    ''' </summary>
    Public Sub SubUpdateKM710Chart(ByVal pintSequence As Integer)
        '--Da forma que esta pode causar problema de outofmemory.
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter

        ' Jet OLE DB positional parameters are bound by order, so the single ? takes pintSequence
        ' whatever the parameter is named.
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        cmd.Connection = conn
        cmd.CommandText = "Select * From KM710_Grafico WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
        cmd.Parameters.AddWithValue("@Sequencia", pintSequence)
        da.SelectCommand = cmd
        Dim dt As New DataTable
        ' Fill opens the closed connection itself and closes it again after reading.
        da.Fill(dt)

        ' Values and X values are cleared and refilled from the same table rows, so every point
        ' pairs its Entrada or Saida with its own Date_Time.
        NlineEntrada.Values.Clear()
        NlineEntrada.Values.FillFromDataTable(dt, "Entrada")
        NlineEntrada.XValues.Clear()
        NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

        NlineSaida.Values.Clear()
        NlineSaida.Values.FillFromDataTable(dt, "Saida")
        NlineSaida.XValues.Clear()
        NlineSaida.XValues.FillFromDataTable(dt, "Date_Time")
        'Nova modificação em 02 de julho de 2013
        AjusteScalaEixos()

        ' Unit-sensitive formatting is off so every tick uses the same day/month/year and time
        ' format, labels are tilted 45 degrees, and tick rounding is off so the axis range ends at
        ' the data instead of the nearest tick.
        Dim scale As New NDateTimeScaleConfigurator
        scale.EnableUnitSensitiveFormatting = False
        scale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

        Dim scaleTime As NDateTimeScaleConfigurator = scale
        scaleTime.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
        scaleTime.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

        scaleTime.RoundToTickMax = False
        scaleTime.RoundToTickMin = False
        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = scaleTime

        ' Markers and value labels are turned off, overriding what CreateLineSeries set for both
        ' series.
        MostrarMarcador_Valor(NlineEntrada, False, False)
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

        MostrarMarcador_Valor(NlineSaida, False, False)
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

        ' UpdateAxis runs after the new scale is set so its window applies to the new data, and
        ' ShowScale runs last so the check box decides whether Saida also sits on PrimaryY.
        UpdateAxis(dt)
        ShowSeriesChart()
        ShowScale(chkShowScale.Checked)

        chartControl.Refresh()

        'Libera variaveis da memória
        conn.Dispose()
        cmd.Dispose()
        da.Dispose()
        dt.Dispose()
    End Sub
    ''' <summary>
    ''' Shows or hides the green axis; while it is hidden Saida is also plotted against PrimaryY and
    ''' shares the red scale, while shown it is taken off PrimaryY and keeps its SecondaryY binding
    ''' from the loaders.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        m_GreenAxis.Visible = pblnShow
        If pblnShow Then
            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Else
            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, True)
        End If

    End Sub
    ''' <summary>
    ''' Loads the history sequence in gstructDadosTrend.sintHistoricoSequencia and opens a window
    ''' starting at its first sample and spanning its data, then writes the limits to the pickers
    ''' and makes sure the text time column exists.
    ''' </summary>
    Public Sub SubHistoricoKM710Chart()
        '--Da forma que esta pode causar problema de outofmemory.
        Try
            ' Held True across the whole load so the picker writes further down do not rebuild the
            ' window.
            fblnControlChart = True
            'Reload datatable

            Dim conn As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim da As New OleDbDataAdapter

            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = conn
            cmd.CommandText = "Select * From KM710_Grafico " & _
            " Where Sequencia = ?" & _
            " ORDER BY IndexTotal ASC  ;"
            cmd.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            da.SelectCommand = cmd
            Dim dt As New DataTable

            da.Fill(dt)
            NlineEntrada.Values.Clear()

            NlineEntrada.Values.FillFromDataTable(dt, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(dt, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(dt, "Date_Time")
            ' Range AxisPrimaryX
            AjusteScalaEixos()

            Dim scale As New NDateTimeScaleConfigurator
            '                               Disable unit-sensitive formatting ...
            scale.EnableUnitSensitiveFormatting = False
            '                               ... and as a result specify a data-time 
            scale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            '                               value formatter providing the same format
            '                               for all axis tick labels
            Dim scaleTime As NDateTimeScaleConfigurator = scale
            '                               Set rotation angle ...
            scaleTime.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)

            scaleTime.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = scaleTime

            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)
            'Mostra linha do Padrao
            MostrarMarcador_Valor(NlineSaida, False, False)
            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

            If m_Chart Is Nothing Then
                Exit Sub
            End If

            Dim dtFinal As DateTime
            Dim dtInicio As DateTime
            Dim dateDuration As TimeSpan
            Dim dateDurationData As TimeSpan
            Dim periodo As DateTime
            ' Rows are ordered by IndexTotal, so row 0 is the oldest sample and the last row the
            ' newest.
            dtFinal = dt.Rows(dt.Rows.Count - 1)("Date_Time")
            dtInicio = dt.Rows(0)("Date_Time")
            dateDurationData = dtFinal - dtInicio

            Dim pagingView As NDateTimeAxisPagingView
            ' The window length is the span truncated to its largest unit, with a small step of a
            ' twentieth of it: 2 days 6 hours gives a 2-day window stepping 2 hours, 5 hours gives
            ' 15-minute steps, and 40 minutes gives 120-second steps.
            If dateDurationData.Days > 0 Then
                dateDuration = New TimeSpan(0, dateDurationData.Days, 0)
                periodo = dtInicio
                Dim nInterval As New NDateTimeSpan(Fix(dateDurationData.Days), NDateTimeUnit.Day)
                pagingView = New NDateTimeAxisPagingView(periodo, nInterval)
                pagingView.SmallChange = New NDateTimeSpan(Fix(dateDurationData.Days * 24 / 20), NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf dateDurationData.Hours > 0 Then
                dateDuration = New TimeSpan(0, dateDurationData.Hours, 0)
                periodo = dtInicio
                Dim nInterval As New NDateTimeSpan(Fix(dateDurationData.Hours), NDateTimeUnit.Hour)
                pagingView = New NDateTimeAxisPagingView(periodo, nInterval)
                pagingView.SmallChange = New NDateTimeSpan(Fix(dateDurationData.Hours * 60 / 20), NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf dateDurationData.Minutes > 0 Then
                dateDuration = New TimeSpan(0, dateDurationData.Minutes, 0)
                periodo = dtInicio
                Dim nInterval As New NDateTimeSpan(Fix(dateDurationData.Minutes), NDateTimeUnit.Minute)
                pagingView = New NDateTimeAxisPagingView(periodo, nInterval)
                pagingView.SmallChange = New NDateTimeSpan(Fix(dateDurationData.Minutes * 60 / 20), NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If

            ' A span under one minute matches no branch, so pagingView is still Nothing when it is
            ' assigned here.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            ' always show the scroll bar
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            ' always show the scroll bar reset button
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' add the axis scroll interactivity tool
            AddAxisScrollToolOnce(chartControl)

            ' The pickers and labels are set to the first and last sample while fblnControlChart
            ' is True, so their handlers leave the window alone.
            lblTimeInicial.Text = Format(dtInicio, "HH:mm:ss")
            dtpTimeInicial.Value = dtInicio
            dtpDataInicial.Value = dtInicio
            Dim dt2pInicial As DateTime
            ' Final minus span is the first sample again, so the duration box shows the whole
            ' stored span.
            dt2pInicial = dtFinal - dateDurationData

            lblTimeFinal.Text = Format(dtFinal, "HH:mm:ss")
            dtpTimeFinal.Value = dtFinal
            dtpDataFinal.Value = dtFinal
            MaskedTextBox1.Text = FunStrDuracao(dtFinal - dt2pInicial)
            ShowSeriesChart()
            chartControl.Refresh()

            'Libera variaveis da memória
            conn.Dispose()
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()

            fblnControlChart = False

            ' Runs after the load, so a file without the text time column gets it added and filled
            ' before the scroll handler queries it.
            Call Sub_CheckFieldDate_Time_Text()
        Catch ecxNum As System.IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As System.Exception
            fblnControlChart = False
        End Try
    End Sub
    ''' <summary>
    ''' Gives both Y axes new linear scales in their series colours, with labels of at most two
    ''' decimals: 3.14159 shows as 3.14 and 5 as 5. Only the red axis draws grid lines.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim scale As NLinearScaleConfigurator = New NLinearScaleConfigurator
        'Color and vissible
        m_RedAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scale.RulerStyle.BorderStyle.Color = Color.Red
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Red

        scale.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' Format the value to show values with maximum two decimal digits in a 
        ' culture-sensitive way
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Create a linear scale configurator for green axis
        scale = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scale.RulerStyle.BorderStyle.Color = Color.Green
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Green

        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        ' Format the value to show values with maximum two decimal digits in a 
        ' culture-sensitive way
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    End Sub
    ''' <summary>
    ''' Sets the automatic date-time units of m_DateTimeScale and repaints, returning at once while
    ''' that scale is Nothing.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        ' Get out instantly if the chart is being initialized
        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If

        Dim units As NDateTimeUnit()

        ' Create the array of selected date time units
        Dim checkedUnits As New ArrayList
        Dim i As Integer = 0

        ' checkedUnits is built empty here, so ReDim to -1 makes a zero-length array and the loop
        ' body does not run.
        ReDim units(checkedUnits.Count - 1)
        Do While (i < units.Length)
            Try
                units(i) = checkedUnits.Item(i)
            Catch ex As System.Exception
            End Try
            i += 1
        Loop

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units

        ' Repaint the chart
        m_Chart.Refresh()
    End Sub
    ''' <summary>
    ''' Adds a line series to m_Chart and styles it with the dark colour for its border and cylinder
    ''' markers sized at 2% of the parent; lightColor is not read in the body. The loaders later
    ''' hide the markers and value labels set here.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        ' Add a line series to the chart
        Dim lineSeries As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' With X values on, points are placed at their Date_Time values, so uneven sampling shows
        ' as uneven spacing instead of by index.
        lineSeries.UseXValues = True
        lineSeries.BorderStyle.Color = darkColor

        ' Set series data label style
        lineSeries.DataLabelStyle.Format = "<value> <label>"

        lineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        lineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        lineSeries.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)

        lineSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        lineSeries.DataLabelStyle.Visible = True
        lineSeries.InflateMargins = True

        ' Show markers

        lineSeries.MarkerStyle.Visible = True

        lineSeries.MarkerStyle.BorderStyle.Color = darkColor
        lineSeries.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)

        lineSeries.MarkerStyle.PointShape = PointShape.Cylinder

        lineSeries.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        lineSeries.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return lineSeries
    End Function
    ''' <summary>
    ''' Turns a series' point markers and value labels on or off; both loaders call it with False,
    ''' False.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean) As Object
        'Define que o marcador de pontos serão visualizados
        line.MarkerStyle.Visible = pblnMarcador
        'Define que as legendas dos valores serão visualizados
        line.DataLabelStyle.Visible = pblnValor
    End Function
    ''' <summary>
    ''' Starts logging only when the device is online and a history file has been chosen, then swaps
    ''' the button states and sets the trend bit in gintOnLineStatus.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdIniciar.Click
        ' The online bit is tested through a mask; the message comes from GetStrings at an offset
        ' by the current language.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Nothing check comes first because reading Length on a Nothing path would throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar" &
                   " os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar" &
                   " no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar" &
                   " os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar" &
                   " no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)

            Exit Sub
        End If
        ' Or sets the trend bit without touching any other bit of the status word.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState
    End Sub
    ''' <summary>
    ''' Stops logging only while it is running (Iniciar disabled), restores the buttons and clears
    ''' the trend bit with And Not, leaving the other bits.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdParar.Click
        If cmdIniciar.Enabled = True Then Exit Sub
        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False
        gintOnLineStatus = gintOnLineStatus And Not gcstOLTrendState
    End Sub
    ''' <summary>
    ''' Fetches the equipment id and name, which are not used further here, and opens the history
    ''' form.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHistorico.Click
        Dim intId_Equip As Integer = 0
        Dim strNome_Equip As String = ""
        Call Sub_GetIDandNomeEqui(intId_Equip, strNome_Equip)
        frmHistorico.Show()

    End Sub
    ''' <summary>
    ''' Each picker handler rebuilds the window first, then records the picker value in its field.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpDataInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub
    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub
    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub
    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown


    End Sub
    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpDataFinal.ValueChanged

        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub
    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value

    End Sub

    ''' <summary>
    ''' Shared by both axis cursors: the X reading is shown as a date and the Y reading rounded to
    ''' three decimals, so 12.34567 shows as 12.346.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
    End Sub
    ''' <summary>
    ''' All four pickers are set to now and the controls are loaded while fblnControlChart is True,
    ''' so none of these writes rebuilds the chart's window.
    ''' </summary>
    Private Sub frmKM710_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeFinal.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeInicial.Value
        Call Sub_LoadControls()
        fblnControlChart = False
    End Sub
    ''' <summary>
    ''' Makes sure the history table has the Date_Time_Text column: when it is absent the column is
    ''' added as 255-character text and every row is filled from its Date_Time value. Any exception
    ''' is swallowed after the wait cursor is cleared.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Try
            Application.UseWaitCursor = True

            Dim Db As Database
            Db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            If MOD_FunBool_CampoExistente(Db, "KM710_Grafico", "Date_Time_Text") = False Then
                Call Mod_SubAdicionaCampo(Db, "KM710_Grafico", "Date_Time_Text", DataTypeEnum.dbText, 255, False, False, False)

                ' Open recordset based on db
                Dim strSQL As Object = "SELECT * FROM KM710_grafico ORDER BY IndexTotal ASC;"
                Dim rst As Recordset

                rst = Db.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                ' Fill the new field from Date_Time
                If rst.EOF = False Then
                    ' Each row is edited in turn and Date_Time is stored into the text column,
                    ' where the date is converted to text.
                    Do While Not rst.EOF
                        rst.Edit()
                        rst.Fields("Date_Time_Text").Value = rst.Fields("Date_Time").Value
                        rst.Update()
                        rst.MoveNext()
                    Loop
                    rst.MoveLast()
                End If
                rst.Close()
            End If
            Db.Close()
            Application.UseWaitCursor = False
        Catch ex As System.Exception
            Application.UseWaitCursor = False
        End Try
    End Sub
    ''' <summary>
    ''' Fills the combos, creates both axis cursors and selects the defaults; the order matters
    ''' because each selection raises a handler that uses what came before.
    ''' </summary>
    Private Sub Sub_LoadControls()

        ' Populate the cursor drawn combo
        Me.CursorPen.Items.Add("Entrada")
        Me.CursorPen.Items.Add("Saída")

        ' Populate the interactivity tool combo
        Me.InteractivityToolComboBox.Items.Add("None")
        Me.InteractivityToolComboBox.Items.Add("Data Zoom")
        Me.InteractivityToolComboBox.Items.Add("Data Cursor")
        Me.InteractivityToolComboBox.Items.Add("Scroll Bar")
        Me.InteractivityToolComboBox.Items.Add("Zoom")
        Me.InteractivityToolComboBox.Items.Add("Offset")

        ' Populate the horizontal axis combo
        Me.HorizontalAxisSnapModeComboBox.Items.Add("None")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Populate the vertical axis combo
        Me.VerticalAxisSnapModeComboBox.Items.Add("None")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        m_Chart = chartControl.Charts(0)

        ' Prepare the cursor
        m_HorizontalAxisCursor = New NAxisCursor
        Me.m_HorizontalAxisCursor.BeginEndAxis = StandardAxis.PrimaryY

        AddHandler Me.m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor
        Me.m_VerticalAxisCursor.BeginEndAxis = StandardAxis.PrimaryX

        AddHandler Me.m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        ' When this changes the box, it raises UpdateCursorFromControls before any pen is chosen,
        ' so only snap and sync settings apply.
        Me.MouseMoveCheckBox.Checked = True

        ' Select the first combo items
        Me.CursorPen.SelectedIndex = 0
        Me.InteractivityToolComboBox.SelectedIndex = 0
        Me.HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        Me.VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim c As NChart = chartControl.Charts(0)

        ' Clear the selection and select the chart
        Me.chartControl.Controller.Selection.Clear()
        Me.chartControl.Controller.Selection.Add(c)
    End Sub
    ''' <summary>
    ''' Applies the snap modes, the pen choice and the mouse sync check boxes to the two axis
    ''' cursors, then replaces the chart's range selection.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            ' Set the horizontal axis snap mode
            Me.m_HorizontalAxisCursor.AxisValueSnapMode = _
                CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Set the vertical axis snap mode
            Me.m_VerticalAxisCursor.AxisValueSnapMode = _
                CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If Me.primaryYAxis IsNot Nothing Then Me.primaryYAxis.Cursors.Clear()

            ' Set cursors to the axes
            Select Case Me.CursorPen.SelectedIndex
                ' Entrada's pen puts the Y cursor on PrimaryY and Saída's on SecondaryY; both put
                ' the X cursor on PrimaryX, clearing each axis first so a cursor is never added
                ' twice.
                Case 0
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Me.primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 1
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Me.primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
            End Select

            ' Check which events should be synchronized
            Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
            Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = MouseAction.None

            If Me.MouseDownCheckBox.Checked Then
                Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = _
                    Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown

                Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = _
                    Me.m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
            End If

            If Me.MouseUpCheckBox.Checked Then
                Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = _
                    Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp

                Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = _
                    Me.m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
            End If

            If Me.MouseMoveCheckBox.Checked Then
                Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = _
                    Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove

                Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = _
                    Me.m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
            End If

            ' Clear the previous selections from the chart
            Dim c As NCartesianChart = CType(Me.chartControl.Charts(0), NCartesianChart)
            c.RangeSelections.Clear()

            ' Create the new range selection
            Dim rangeSelection As New NRangeSelection()
            rangeSelection.HorizontalAxisId = StandardAxis.PrimaryX
            rangeSelection.VerticalAxisId = StandardAxis.PrimaryY
            rangeSelection.HorizontalAxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Add the new selection
            c.RangeSelections.Add(rangeSelection)

        Catch ex As System.Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by all three unit options: only the numeric box of the checked unit stays enabled,
    ''' then the window is rebuilt from it.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optMinutos.CheckedChanged
        If optMinutos.Checked Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False

        ElseIf optHoras.Checked Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False

        Else
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True

        End If
        SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' Changing any count rebuilds the window ending at the final picker moment.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nUDMinutos.ValueChanged
        SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' The scale switch acts at once only while logging is stopped (Iniciar enabled).
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' While logging is stopped, enables paging on both axes and repaints.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        If cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Sets minor-tick snapping on the two cursor fields declared with New.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        ' Snap the chart cursors to the minor ticks
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    End Sub
    ''' <summary>
    ''' Installs the tool for the chosen combo index as the controller's only tool, moves the axis
    ''' cursors as that tool needs, and shows the X scroll bar only in Scroll Bar mode. Any
    ''' exception shows a message.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            ' Create the specified interactivity tool
            Dim tool As WinForm.NTool = Nothing

            Select Case Me.InteractivityToolComboBox.SelectedIndex
                Case 0
                    tool = New WinForm.NAxisScrollTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 1
                    Dim resetAxisTool As New WinForm.NAxisScrollTool
                    chartControl.Controller.Tools.Add(resetAxisTool)
                    Dim tool2 As NChart = chartControl.Charts(0)

                    tool = Me.m_DataZoomTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 2
                    ' Only the data cursor mode puts the axis cursors back on the axes; every
                    ' other mode clears them.
                    tool = Me.m_DataCursorTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    Me.primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 3
                    ' A set trend bit means logging is running; Scroll Bar mode then warns that
                    ' the chart stops updating though samples keep being logged.
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If

                    tool = New WinForm.NAxisScrollTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    ' While logging is stopped, paging is enabled on both axes and the scroll bar
                    ' and reset button are shown; while logging they are hidden here, and
                    ' FunblnUpdateChartKM710 shows the scroll bar on its next sample.
                    If cmdIniciar.Enabled = True Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                        chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If

                Case 4
                    tool = New WinForm.NZoomTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 5
                    tool = New WinForm.NOffsetTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
            End Select

            ' Any other mode hides the scroll bar and its reset button.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Clear the previous interactivity tools
            chartControl.Controller.Tools.Clear()

            ' Set the newly selected interactivity tool
            chartControl.Controller.Tools.Add(tool)

            chartControl.Refresh()


        Catch ex As System.Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CursorPen.SelectedIndexChanged
        ' Update the axis cursors
        UpdateCursorFromControls()
    End Sub
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        ' Update the axis cursors
        UpdateCursorFromControls()

    End Sub
    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        ' Update the axis cursors
        UpdateCursorFromControls()
    End Sub
    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseDownCheckBox.CheckedChanged
        ' Update the axis cursors
        UpdateCursorFromControls()
    End Sub
    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseUpCheckBox.CheckedChanged
        ' Update the axis cursors
        UpdateCursorFromControls()
    End Sub
    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        ' Update the axis cursors
        UpdateCursorFromControls()
    End Sub
    ''' <summary>
    ''' Reloads the history sequence with its full-span window, the same as the scroll bar reset
    ''' button.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetAxesButton.Click
        Application.UseWaitCursor = True
        SubHistoricoKM710Chart()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Saves a 500 by 400 JPEG of the chart at screen resolution and also copies a JPEG to the
    ''' clipboard; a failure shows a message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using dialog = New SaveFileDialog()
            Try
                Dim fName As String
                dialog.InitialDirectory = gstrAppPath & "Working"
                dialog.Filter = "(*.jpg)|*.jpg"
                dialog.Title = "Salvar gráfico."
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    fName = dialog.FileName
                    ' Save to file
                    chartControl.ImageExporter.SaveToFile(fName, New NSize(500, 400), _
                                                          NResolution.ScreenResolution, New NJpegImageFormat())

                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If


            Catch ex As System.Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)

            End Try
        End Using
    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nUDDias.ValueChanged
        SubUpdateScalaTempoX()
    End Sub
    Private Sub optHoras_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)

    End Sub
    Private Sub optDias_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)

    End Sub
    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

#Region "Print Chart"

    ''' <summary>
    ''' Lays out one page inside the margins: the header text at the top, the chart in the space
    ''' between, and the footer text at the bottom, then frees the font and brush.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Print header and footer
        Dim margin As Rectangle = ev.MarginBounds
        Dim chartMargin As New RectangleF(margin.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, margin.Height)
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"
        Dim font As Font = New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)
        Dim headerSize As SizeF = ev.Graphics.MeasureString(header, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footer, font)
        Dim headerRect As New RectangleF(chartMargin.Left, chartMargin.Top, chartMargin.Width, _
            headerSize.Height)
        ev.Graphics.DrawString(header, font, brush, headerRect)
        ' The chart gets the margin height minus both text heights; a 900-unit margin with 23-unit
        ' header and footer leaves 854 for the chart.
        Dim chartBounds As New NRectangleF(chartMargin.Left, headerRect.Bottom, chartMargin.Width, _
            chartMargin.Height - headerSize.Height - footerSize.Height)

        ' Print the chart
        Dim view As New NChartPrintView(chartControl.Document, ev.Graphics)
        view.Print(chartBounds)
        view.Dispose()

        Dim footerRect As New RectangleF(chartMargin.Left, chartMargin.Bottom - footerSize.Height, _
            chartMargin.Width, footerSize.Height)

        ev.Graphics.DrawString(footer, font, brush, footerRect)

        ' Clean up
        font.Dispose()
        brush.Dispose()
    End Sub
    ''' <summary>
    ''' Shows page setup on the print document's settings, stores the choices back on it and opens a
    ''' print preview, whose pages are drawn by OnPrintPage; errors show their message.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            Using setupDialog As New System.Windows.Forms.PageSetupDialog()

            setupDialog.PrinterSettings = m_PrintDocument.PrinterSettings
            setupDialog.PageSettings = m_PrintDocument.DefaultPageSettings

            ' Cancel leaves the print document's settings unchanged and shows no preview.
            If (setupDialog.ShowDialog() = DialogResult.Cancel) Then
                Exit Sub
            End If

            m_PrintDocument.PrinterSettings = setupDialog.PrinterSettings
            m_PrintDocument.DefaultPageSettings = setupDialog.PageSettings

            Using previewDialog As New PrintPreviewDialog

            previewDialog.Document = m_PrintDocument
            previewDialog.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
