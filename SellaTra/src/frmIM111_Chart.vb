' Records and displays a trend of three measured signals, Entrada, Saida and Temperatura, kept in
' the table IM111_grafico of a DAO/Jet history file. FunblnUpdateChartIM111 appends one sample per
' call and, unless the Scroll Bar tool is selected, reloads the current Sequencia through
' SubUpdateIM111Chart. SubHistoricoIM111Chart loads a stored Sequencia for review instead. Both
' loaders fill the three line series, put each series on its own Y axis, and build a date-time
' paging view on the X axis, which the range pickers, the unit options and the scroll bar then
' move. The flags fblnControlChart and fblnCameFromScroll let code write the pickers without their
' ValueChanged handlers rebuilding the page. Combo boxes and buttons swap in cursor, zoom, scroll
' and print tools.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm
Imports Nevron.Dom

''' <summary>
''' The form is an MDI child of frmMain and reads and changes module-level state: gstructDadosTrend
''' holds the history file path and the sequence under review, and gintOnLineStatus holds the status
''' bits that start and stop logging.
''' </summary>
Public Class frmIM111_Chart

#Region "Variables"

    ''' <summary>
    ''' The single chart of chartControl. It is set in Initialize and again in Sub_LoadControls.
    ''' CreateLineSeries adds series to it, so it must be assigned before any series is created.
    ''' </summary>
    Private m_Chart As NChart

    ''' <summary>
    ''' Each Y axis carries the color of the series drawn on it: red primary Y for Entrada, green
    ''' secondary Y for Saida, and a blue custom vertical axis for Temperatura.
    ''' </summary>
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    ''' <summary>
    ''' UpdateDateTimeScale returns at once while this is Nothing.
    ''' </summary>
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As Nevron.Chart.NDataBindingManager
    'Series
    Private NlineEntrada As NLineSeries
    Private NlineSaida As NLineSeries
    Private NlineTemperatura As NLineSeries

    Dim dtDataInicial As Date
    Dim dtTimeInicial As Date
    Dim dtDataFinal As Date
    Dim dtTimeFinal As Date
    ''' <summary>
    ''' These two cursors are separate objects from m_HorizontalAxisCursor and m_VerticalAxisCursor,
    ''' and only chartControl_MouseDown touches them.
    ''' </summary>
    Dim horzAxisCursor As New NAxisCursor
    Dim vertAxisCursor As New NAxisCursor
    ''' <summary>
    ''' Created in Sub_LoadControls and attached to axes by UpdateCursorFromControls. Their
    ''' ValueChanged events feed XAxisTextBox and YAxisTextBox through OnValueChanged.
    ''' </summary>
    Dim m_HorizontalAxisCursor As NAxisCursor
    Dim m_VerticalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Both tools are created once in the constructor and reused each time
    ''' InteractivityToolComboBox selects Data Zoom (index 1) or Data Cursor (index 2).
    ''' </summary>
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    ''' <summary>
    ''' These are the axes the cursors currently sit on, set by UpdateCursorFromControls. The
    ''' interactivity handler and ResetAxesButton call Cursors.Clear on them, so both must be
    ''' assigned before those run.
    ''' </summary>
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis

    ''' <summary>
    ''' The primary X axis whose scroll bar events are wired in Initialize. Its scroll value is read
    ''' as an OLE Automation date.
    ''' </summary>
    Private axis As NAxis
    Private axisY As NAxis
    ''' <summary>
    ''' While True, SubUpdateScalaTempoXFromDateTimePicker returns at once, so code can set the four
    ''' pickers one by one without each change rebuilding the paging view.
    ''' </summary>
    Private fblnControlChart As Boolean
    ''' <summary>
    ''' Set only for the length of ScrollBar_ValueChanged. It has the same effect as
    ''' fblnControlChart when UpdatePreviewChart writes the pickers.
    ''' </summary>
    Private fblnCameFromScroll As Boolean
    ''' <summary>
    ''' Printed through OnPrintPage and previewed from NButton1_Click.
    ''' </summary>
    Private m_PrintDocument As Printing.PrintDocument
    ''' <summary>
    ''' The largest and smallest Entrada values found by the last successful SubHistoricoIM111Chart.
    ''' ResetAxesButton_Click uses them as the primary Y range.
    ''' </summary>
    Public fdbdMaxValueXS As Double = 0
    Public fdbdMinValueXS As Double = 0
#End Region

#Region "Initialize"
    ''' <summary>
    ''' Builds the chart in Initialize before the form loads, so the series, axes and scroll-bar
    ''' handlers exist before Sub_LoadControls and the first data load use them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain
        ' Because MdiParent is the default frmMain instance, frmMain is shown here so the child
        ' has a visible container.
        frmMain.Show()

        Initialize()

        ' Both labels start at the current time. Later they echo the picker times of the current
        ' page as HH:mm:ss.
        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        ' Create the data cursor tool
        m_DataCursorTool = New NDataCursorTool()


        ' Create the data zoom tool
        m_DataZoomTool = New NDataZoomTool()
    End Sub
    ''' <summary>
    ''' Sets up the whole chart once: background, title, three Y axes, three detached line series,
    ''' scale styles and axis anchors. It then wires the X scroll bar and the print handler. The
    ''' series stay off every Y axis here; SubUpdateIM111Chart and SubHistoricoIM111Chart attach
    ''' each one to its own axis when data arrives.
    ''' </summary>
    Sub Initialize()

        ' Add a gradient fill to the background of the chart view 
        chartControl.Settings.RenderDevice = RenderDevice.GDI
        ' The view background runs horizontally from white to a light grey-blue.
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Add chart title 
        Dim label As NLabel = chartControl.Labels.AddHeader("Trend")

        label.TextStyle.TextFormat = TextFormat.XML
        label.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18.0F, FontStyle.Italic)
        label.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        label.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        label.TextStyle.ShadowStyle.Type = ShadowType.Solid
        label.TextStyle.ShadowStyle.Color = Color.White
        label.ContentAlignment = ContentAlignment.BottomRight
        label.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' Configure the chart 
        m_Chart = chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        ' The plot is placed 5% of the parent from the left and 15% from the top.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' Create the RedAxis, GreenAxis and BlueAxis 
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' The green and blue axes start hidden; ShowScale makes them visible when chkShowScale is
        ' checked.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False
        ' The third Y axis is a custom vertical axis, because the chart has only two standard Y
        ' axes. Its AxisId is what DisplayOnAxis and the cursor code use to reach it.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        ' Add series to the chart 
        NlineEntrada = CreateLineSeries(Color.Red, Color.DarkRed)
        ' Detaching Entrada from the primary Y axis here leaves nothing drawn until data is loaded
        ' and DisplayOnAxis sets it again.
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"
        NlineSaida = CreateLineSeries(Color.Green, Color.DarkGreen)
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida.Name = "Saida"

        ' Temperatura is taken off all three Y axes, including the custom one, until a data load
        ' binds it to m_BlueAxis.
        NlineTemperatura = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineTemperatura.Name = "Temperatura"

        ' Configure axes 
        Dim configurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        ' Only the red axis draws major grid lines, on the left and back walls, so the grid
        ' follows the Entrada scale. AjusteScalaEixos later replaces these configurators with
        ' copies that also carry a number format.
        m_RedAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        configurator.RulerStyle.BorderStyle.Color = Color.Red
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        configurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}


        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        configurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        configurator.RulerStyle.BorderStyle.Color = Color.Green
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.Green

        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        configurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        configurator.RulerStyle.BorderStyle.Color = Color.Blue
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        ' All three Y axes are docked to the same FrontLeft zone.
        UpdateAxisAnchors()

        chartControl.Refresh()

        ' Moving the scroll thumb updates the pickers and the value boxes. The reset button
        ' reloads the stored sequence.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' Page-setup and preview in NButton1_Click use this document, so its PrintPage handler
        ' must be attached once here.
        m_PrintDocument = New Printing.PrintDocument()
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage


    End Sub

    ''' <summary>
    ''' Reset reloads the reviewed sequence, which builds a fresh paging view over the whole
    ''' recorded range. The wait cursor is shown for the duration of the database read.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)

        System.Windows.Forms.Application.UseWaitCursor = True
        SubHistoricoIM111Chart()
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Runs on every scroll-bar move. It syncs the range pickers to the new page and, in Scroll Bar
    ''' mode, shows the recorded values at the scroll position. It opens the history file on each
    ''' call and closes it before returning.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim objDate As Date
        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim strSQL As Object

        ' Raised before UpdatePreviewChart writes the pickers, so their ValueChanged handlers
        ' return without building a competing paging view; it is cleared at the end.
        fblnCameFromScroll = True
        ShowSeriesChart()
        UpdatePreviewChart()

        ' The scroll value is a date in OLE Automation form. For example, 45000.5 is noon of the
        ' day numbered 45000.
        objDate = Date.FromOADate(axis.ScrollBar.Value)

        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' The row is matched on its text timestamp, not its Date_Time value.
        ' FunblnUpdateChartIM111 writes that text with Date.Now.ToString, and the lookup builds it
        ' with objDate.ToString, so both sides use the same default formatting of the same
        ' culture.
        strSQL = "SELECT * FROM IM111_grafico WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
        " AND date_Time_Text = '" & _
        objDate.ToString & "';"

        rs = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Values are shown only in Scroll Bar mode (index 3) and only when a row matched. Each box
        ' is filled only when its pen is checked and is emptied otherwise.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            If rs.EOF = False Then
                If chkEntrada.Checked = True Then
                    txtEntrada.Text = rs.Fields("Entrada").Value
                Else
                    txtEntrada.Text = String.Empty
                End If

                If chkSaida.Checked = True Then
                    txtSaida.Text = rs.Fields("Saida").Value
                Else
                    txtSaida.Text = String.Empty
                End If

                If chkTemp.Checked = True Then
                    txtTemp.Text = rs.Fields("Temperatura").Value
                Else
                    txtTemp.Text = String.Empty
                End If


                txtAxisX.Text = objDate.ToString
            End If
        End If

        rs.Close()
        db.Close()

        ' The horizontal cursor sits on the date-time X axis, so its value is converted back from
        ' OLE Automation form. The vertical value is rounded to three decimals, so 12.34567 shows
        ' as 12.346.
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

        fblnCameFromScroll = False


    End Sub
    ''' <summary>
    ''' Copies the current X paging view back into the date and time pickers, the labels, the
    ''' duration box and the unit options, so the controls match what the scroll bar shows.
    ''' </summary>
    Private Sub UpdatePreviewChart()


        Dim Agora As Date
        Dim currentAxisPagingView As NDateTimeAxisPagingView
        'handle the case when we switch to a linear axis
        Try

        ' When the axis carries any other paging view, the variable is Nothing and the first
        ' member access throws. The empty Catch absorbs that, and the controls are left as they
        ' were.
        currentAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)

        Agora = currentAxisPagingView.Begin
        dtpDataInicial.Value = currentAxisPagingView.Begin
        dtpTimeInicial.Value = currentAxisPagingView.Begin
        Dim TotalSpan As TimeSpan
        ' The end of the page is its Begin plus its Length in ticks. A page from 08:00 lasting 2
        ' hours sets both final pickers to 10:00.
        TotalSpan = New TimeSpan(currentAxisPagingView.Length.Ticks)
        dtpDataFinal.Value = currentAxisPagingView.Begin + TotalSpan
        dtpTimeFinal.Value = currentAxisPagingView.Begin + TotalSpan
        ' Whole days of the span are counted into the hours of the box. For example, 1 day 10
        ' minutes shows as 24:10.
        MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)


        lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")

        lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


        Dim objTimeSpan As TimeSpan
        ' The whole span is kept, so a span of 1 day 2 hours selects Dias with 1.
        objTimeSpan = TotalSpan


        ' Setting these option and numeric controls raises their own handlers, which call
        ' SubUpdateScalaTempoX. That method does not check fblnControlChart or fblnCameFromScroll,
        ' so the page is rebuilt from the pickers just written. A span under one minute changes
        ' none of the unit controls.
        Select Case Math.Abs(objTimeSpan.Days)

            Case Is > 0

                nUDDias.Value = CDec(objTimeSpan.Days)
                optDias.Checked = True

            Case 0

                Select Case Math.Abs(objTimeSpan.Hours)

                    Case Is > 0

                        optHoras.Checked = True
                        nUDHoras.Value = CDec(objTimeSpan.Hours)

                    Case 0


                        Select Case Math.Abs(objTimeSpan.Minutes)

                            Case Is > 0

                                optMinutos.Checked = True
                                nUDMinutos.Value = CDec(objTimeSpan.Minutes)
                        End Select
                End Select
        End Select
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the X paging view from the unit option and its numeric box whenever they change.
    ''' The page ends at the final date and time and reaches back the chosen number of minutes,
    ''' hours or days. The result is then written back to the pickers.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()

        Try

            Dim objTimeSpan As TimeSpan

            Dim currentAxisPagingView As NDateTimeAxisPagingView
            Dim dtDataTimeFinal As Date
            Dim dtDataTimeInicial As Date
            Dim elapsedTimeSpan As TimeSpan
            Dim timeSpanPagingView As TimeSpan


            Dim Agora As Date

            ' Date comes from the date picker and time from the time picker. Seconds are the
            ' finest part kept, so milliseconds from either picker are dropped.
            dtDataTimeFinal = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            dtDataTimeInicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)


            elapsedTimeSpan = dtDataTimeFinal - dtDataTimeInicial
            ' An empty or reversed range leaves the current page untouched and gives no message.
            If elapsedTimeSpan.TotalSeconds <= 0 Then
                Exit Sub

            End If

            ' Example: final 10:30 with Minutos at 15 gives a page from 10:15 lasting 15 minutes.
            ' Hours and days work the same way with their own unit.
            If optMinutos.Checked = True Then
                objTimeSpan = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)

                Agora = dtDataTimeFinal - objTimeSpan
                currentAxisPagingView = New NDateTimeAxisPagingView(Agora, New NDateTimeSpan(CType(Convert.ToInt32(Fix(nUDMinutos.Value)), Int64), NDateTimeUnit.Minute))
                currentAxisPagingView.Enabled = True

            ElseIf optHoras.Checked = True Then
                objTimeSpan = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)

                Agora = dtDataTimeFinal - objTimeSpan

                currentAxisPagingView = New NDateTimeAxisPagingView(Agora, New NDateTimeSpan(CType(Convert.ToInt32(Fix(nUDHoras.Value)), Int64), NDateTimeUnit.Hour))
                currentAxisPagingView.Enabled = True

            Else

                ' When neither Minutos nor Horas is checked, the page is counted in days.
                objTimeSpan = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)

                Agora = dtDataTimeFinal - objTimeSpan

                currentAxisPagingView = New NDateTimeAxisPagingView(Agora, New NDateTimeSpan(CType(Convert.ToInt32(Fix(nUDDias.Value)), Int64), NDateTimeUnit.Day))
                currentAxisPagingView.Enabled = True

            End If

            ' Assign paging view to the axis 
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = currentAxisPagingView
            ' The reset button on the X scroll bar is shown whenever a new paging view is set.
            ' Pressing it runs ScrollBar_Reset.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            'Add Tool
            AddAxisScrollToolOnce(chartControl)

            Dim endDate As Date

            ' These assignments are wrapped in fblnControlChart, so the picker ValueChanged
            ' handlers do not rebuild the page while the pickers are being changed one by one.
            fblnControlChart = True
            endDate = currentAxisPagingView.Begin
            dtpDataInicial.Value = currentAxisPagingView.Begin
            dtpTimeInicial.Value = currentAxisPagingView.Begin

            timeSpanPagingView = New TimeSpan(currentAxisPagingView.Length.Ticks)
            dtpDataFinal.Value = currentAxisPagingView.Begin + timeSpanPagingView
            dtpTimeFinal.Value = currentAxisPagingView.Begin + timeSpanPagingView
            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)


            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")

            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            fblnControlChart = False
            chartControl.Refresh()

        Catch ex As Exception
            fblnControlChart = False
            MsgBox("Internal error!", MsgBoxStyle.Critical)

        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the X paging view from the four date and time pickers whenever one of them changes.
    ''' The page starts at the initial date and time. The unit controls are updated to match, unless
    ''' code is writing the pickers under one of the two flags.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try

            ' When either flag is set, the picker change came from code, and acting on a
            ' half-written range would build a page from mixed old and new values.
            If fblnControlChart = True Or fblnCameFromScroll = True Then

                Exit Sub
            End If
            Dim objTimeSpan As TimeSpan

            Dim currentAxisPagingView As NDateTimeAxisPagingView
            Dim dtDataTimeFinal As Date
            Dim dtDataTimeInicial As Date
            Dim elapsedTimeSpan As TimeSpan

            ' Both ends are built to whole seconds, so a range is always a whole number of seconds
            ' and the check for zero below is exact.
            dtDataTimeFinal = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            dtDataTimeInicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            elapsedTimeSpan = dtDataTimeFinal - dtDataTimeInicial

            ' A final date and time earlier than the initial one raises a warning and changes
            ' nothing. An equal pair exits silently.
            If elapsedTimeSpan.TotalDays < 0 Then

                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub

            End If

            If elapsedTimeSpan.TotalSeconds = 0 Then
                Exit Sub

            End If

            ' The page length is the largest whole unit of the range, with the rest dropped: 1 day
            ' 5 h gives a 1-day page, and 2 h 40 min a 2-hour page. A range under one minute
            ' gives a page of those seconds.
            If elapsedTimeSpan.Days > 0 Then

                currentAxisPagingView = New NDateTimeAxisPagingView(dtDataTimeInicial, New NDateTimeSpan(Fix(elapsedTimeSpan.Days), NDateTimeUnit.Day))
                currentAxisPagingView.Enabled = True

            ElseIf elapsedTimeSpan.Hours > 0 Then

                currentAxisPagingView = New NDateTimeAxisPagingView(dtDataTimeInicial, New NDateTimeSpan(Fix(elapsedTimeSpan.Hours), NDateTimeUnit.Hour))
                currentAxisPagingView.Enabled = True

            ElseIf elapsedTimeSpan.Minutes > 0 Then

                currentAxisPagingView = New NDateTimeAxisPagingView(dtDataTimeInicial, New NDateTimeSpan(Fix(elapsedTimeSpan.Minutes), NDateTimeUnit.Minute))
                currentAxisPagingView.Enabled = True

            Else

                currentAxisPagingView = New NDateTimeAxisPagingView(dtDataTimeInicial, New NDateTimeSpan(Fix(elapsedTimeSpan.Seconds), NDateTimeUnit.Second))
                currentAxisPagingView.Enabled = True

            End If

            ' Assign paging view to the axis 
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = currentAxisPagingView
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)


            ' The duration box shows the full picker range, not the shortened page length. For a 1
            ' day 5 h range it shows the whole span while the page covers one day.
            MaskedTextBox1.Text = FunStrDuracao(dtDataTimeFinal - dtDataTimeInicial)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")

            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


            ' The whole range is kept as in UpdatePreviewChart, so the unit shown matches the page
            ' above. A 1 day 5 h range pages by 1 day and sets Dias to 1.
            objTimeSpan = elapsedTimeSpan
            Select Case Math.Abs(objTimeSpan.Days)

                Case Is > 0

                    nUDDias.Value = CDec(objTimeSpan.Days)
                    optDias.Checked = True


                Case 0

                    Select Case Math.Abs(objTimeSpan.Hours)
                        Case Is > 0
                            optHoras.Checked = True
                            nUDHoras.Value = CDec(objTimeSpan.Hours)
                        Case 0

                            Select Case Math.Abs(objTimeSpan.Minutes)

                                Case Is > 0

                                    optMinutos.Checked = True
                                    nUDMinutos.Value = CDec(objTimeSpan.Minutes)

                            End Select
                    End Select
            End Select

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)

        End Try


    End Sub

    ''' <summary>
    ''' Docks all three Y axes in the FrontLeft zone and redraws the chart. Any failure only shows a
    ''' message box.
    ''' </summary>
    Private Sub UpdateAxisAnchors()


        Try

            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            chartControl.Refresh()

        Catch ex As Exception

            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the legend by hand from the three pen checkboxes and shows or hides each series to
    ''' match. Unchecked pens also have their value box emptied. Legend entries keep the order
    ''' Entrada, Saida, Temperatura and use the same red, green and blue as the series.
    ''' </summary>
    Private Sub ShowSeriesChart()

        Try


            ' The code takes the chart's first legend as the one it rebuilds.
            Dim legend As NLegend = chartControl.Legends(0)

            ' Make the legend always visible 
            legend.Visible = True

            ' Set the legend Mode to Manual 
            legend.Mode = LegendMode.Manual

            ' Clear any manual item data that might be associated with the legend 
            legend.Data.Items.Clear()

            ' Create new legend item data and add it to the legend 
            Dim dataItem As NLegendItemCellData

            ' Each pen follows the same pattern. When checked, its series is visible and a 3-pixel
            ' line item in its color is added. When unchecked, the series is hidden and its text
            ' box cleared.
            If chkEntrada.Checked = True Then


                NlineEntrada.Visible = True

                dataItem = New NLegendItemCellData()
                dataItem.Text = "Entrada"
                dataItem.MarkShape = LegendMarkShape.Line
                dataItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                dataItem.MarkLineStyle.Color = Color.Red
                legend.Data.Items.Add(dataItem)
            Else

                NlineEntrada.Visible = False
                txtEntrada.Text = String.Empty
            End If

            If chkSaida.Checked = True Then

                dataItem = New NLegendItemCellData()
                dataItem.Text = "Saida"
                dataItem.MarkShape = LegendMarkShape.Line
                dataItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                dataItem.MarkLineStyle.Color = Color.Green
                legend.Data.Items.Add(dataItem)

                NlineSaida.Visible = True

            Else
                NlineSaida.Visible = False
                txtSaida.Text = String.Empty
            End If

            If chkTemp.Checked = True Then

                dataItem = New NLegendItemCellData()
                dataItem.Text = "Temperatura"
                dataItem.MarkShape = LegendMarkShape.Line
                dataItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                dataItem.MarkLineStyle.Color = Color.Blue
                legend.Data.Items.Add(dataItem)

                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If


            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Sets a live paging view that ends at the newest sample of the given table and spans the
    ''' number of units chosen in the option controls. The pickers and labels are then set to match.
    ''' It is called by SubUpdateIM111Chart after each reload.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        If m_Chart Is Nothing Then
            Return
        End If


        Try

            Dim currentAxisPagingView As NDateTimeAxisPagingView
            Dim timeSpanPagingView As TimeSpan
            Dim endDate As Date
            Dim dataInicial As Date
            Dim beginDate As Date
            Dim TotalTimeSpan As TimeSpan


            ' The table is sorted by IndexTotal, so its last row holds the newest Date_Time. An
            ' empty table fails here with IndexOutOfRangeException, and the handler below exits
            ' quietly. A missing table falls into the general Catch, which also does nothing.
            endDate = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            beginDate = pDT_Inicial.Rows(0).Item("Date_Time")

            TotalTimeSpan = endDate - beginDate

            ' Example: newest sample 14:20:00 with Horas at 2 gives a page starting 12:20:00 and
            ' lasting 2 hours, so the newest data sits at the right edge.
            If optMinutos.Checked = True Then

                timeSpanPagingView = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)

                currentAxisPagingView = New NDateTimeAxisPagingView(endDate - timeSpanPagingView, New NDateTimeSpan(CType(Convert.ToInt32(Fix(nUDMinutos.Value)), Int64), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked = True Then

                timeSpanPagingView = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)

                currentAxisPagingView = New NDateTimeAxisPagingView(endDate - timeSpanPagingView, New NDateTimeSpan(CType(Convert.ToInt32(Fix(nUDHoras.Value)), Int64), NDateTimeUnit.Hour))
            Else

                timeSpanPagingView = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)

                currentAxisPagingView = New NDateTimeAxisPagingView(endDate - timeSpanPagingView, New NDateTimeSpan(CType(Convert.ToInt32(Fix(nUDDias.Value)), Int64), NDateTimeUnit.Day))
            End If
            currentAxisPagingView.Enabled = True

            ' Assign paging view to the axis 
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = currentAxisPagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            'Add Tool
            AddAxisScrollToolOnce(chartControl)

            'Set Control Chart
            fblnControlChart = True

            ' The flag is held while the pickers are written, so their ValueChanged handlers do
            ' not start their own page rebuild.
            lblTimeInicial.Text = Format(endDate - timeSpanPagingView, "HH:mm:ss")
            dtpTimeInicial.Value = endDate - timeSpanPagingView
            dtpDataInicial.Value = endDate - timeSpanPagingView

            dataInicial = endDate - timeSpanPagingView
            lblTimeFinal.Text = Format(endDate, "HH:mm:ss")
            dtpTimeFinal.Value = endDate
            dtpDataFinal.Value = endDate
            MaskedTextBox1.Text = FunStrDuracao(endDate - dataInicial)
            fblnControlChart = False

            chartControl.Refresh()

        Catch ex As System.IndexOutOfRangeException
            Exit Sub
        Catch ex As Exception


        End Try

    End Sub
    ''' <summary>
    ''' Appends one sample row to the history file and then refreshes the display. It returns True
    ''' on success and False after any runtime error. With pblnErrorLeitura True, a row of zeros is
    ''' written and the live values are not read.
    ''' </summary>
    Public Function FunblnUpdateChartIM111(ByVal pblnErrorLeitura As Boolean) As Boolean


        Dim db As DAO.Database
        Dim rs As DAO.Recordset

        Dim intIndexTotal As Integer
        Dim intSequencia As Integer = 0
        Dim shtIndex As Integer = 0
        Dim intTipoGrafico As Integer
        Dim strCommand As String = ""
        Dim sngValue As Single = 0

        ' Any runtime error jumps to ErrorHandler, which closes the history file and exits
        ' quietly with False. Every step after the failing one is skipped, including the
        ' form-show hand-off below.
        On Error GoTo ErrorHandler
        intIndexTotal = 0
        ' The history file named in gstructDadosTrend must already be chosen. cmdIniciar refuses
        ' to start without it.
        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        strCommand = "SELECT * FROM IM111_grafico ORDER BY IndexTotal ASC;"


        rs = db.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then

            ' Rows are ordered by IndexTotal, so the last one holds the highest counters to
            ' continue from.
            rs.MoveLast()

            ' The new row continues from the last one: IndexTotal and Index each go up by one, and
            ' Sequencia stays the same.
            intIndexTotal = rs.Fields("IndexTotal").Value
            shtIndex = rs.Fields("Index").Value
            intSequencia = rs.Fields("Sequencia").Value
            shtIndex += 1
            intIndexTotal += 1

        Else
            ' An empty table starts all three counters at 1.
            intIndexTotal = 1
            shtIndex = 1
            intSequencia = 1
        End If

        ' Index runs from 1 to 32767 within one Sequencia. Example: the last row has Index 32767
        ' and Sequencia 4, so the new row becomes Sequencia 5 with Index 1. IndexTotal keeps
        ' growing across sequences, and the chart below then reloads only the new sequence.
        If shtIndex = 32768 Then
            intSequencia += 1
            shtIndex = 1
        End If

        ' The new row is built field by field and is stored only when Update runs below.
        rs.AddNew()

        rs.Fields("Sequencia").Value = intSequencia
        rs.Fields("Index").Value = shtIndex
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = intIndexTotal

        ' A failed reading stores zeros in all three signals and jumps past the reads, so the
        ' value boxes keep their last text.
        If pblnErrorLeitura = True Then
            rs.Fields("Entrada").Value = 0
            rs.Fields("Saida").Value = 0
            rs.Fields("Temperatura").Value = 0
            GoTo LimpaCampos
        Else
            'EAI1
            strCommand = "SELECT * FROM [IM111_Modbus] WHERE Mnemonico = 'EAI1' ;"
            ' Each signal is looked up by its Mnemonico in the Trab.mdb configuration database.
            ' The same value is stored in the row and shown in its box when the pen is checked.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            rs.Fields("Entrada").Value = sngValue
            If chkEntrada.Checked = True Then
                txtEntrada.Text = sngValue
            Else
                txtEntrada.Text = String.Empty
            End If
            'Vout
            strCommand = "SELECT * FROM [IM111_Modbus] WHERE Mnemonico = 'VOUT' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            rs.Fields("Saida").Value = sngValue
            If chkSaida.Checked = True Then
                txtSaida.Text = sngValue
            Else
                txtSaida.Text = String.Empty
            End If
            'Temperatura Ambiente

            strCommand = "SELECT * FROM [IM111_Modbus] WHERE Mnemonico = 'TAMB' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            rs.Fields("Temperatura").Value = sngValue
            If chkTemp.Checked = True Then
                txtTemp.Text = sngValue
            Else
                txtTemp.Text = String.Empty
            End If

        End If

LimpaCampos:
        ' The timestamp is stored twice: as a date for charting and as text for the exact-match
        ' lookup in ScrollBar_ValueChanged.
        rs.Fields("Date_Time").Value = Date.Now
        rs.Fields("date_Time_Text").Value = Date.Now.ToString
        intTipoGrafico = 0
        strCommand = ""
        ' intTipoGrafico is reset to 0 and passed to Sub_GetIDandNomeEqui, and whatever it holds
        ' afterwards is stored in Tipo_Equip.
        Sub_GetIDandNomeEqui(intTipoGrafico, strCommand)
        rs.Fields("Tipo_Equip").Value = intTipoGrafico
        rs.Update()
        rs.Close()
        db.Close()

        ' In Scroll Bar mode the chart is not reloaded, so the view the user scrolled to stays put
        ' while rows keep being written. In any other mode the scroll bar is hidden and the
        ' current sequence is redrawn.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()


        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False

            SubUpdateIM111Chart(intSequencia)

        End If

        ' Only the first pending show-form flag in this chain is handled. It is cleared,
        ' frmMain.tmrFormShow gets a distinct Interval value for that flag, and the timer is
        ' enabled. Any other pending flag waits for a later call.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmPSM750 = True Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM210 = True Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmXM210_Dwl_Up = True Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeIM111 = True Then
            gblnShowfrmMonitoraAlarmeIM111 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigIM111 = True Then
            gblnShowfrmConfigIM111 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If
        FunblnUpdateChartIM111 = True
        Exit Function
ErrorHandler:
        ' Sub_FechaDAO receives whichever of rs and db were opened before the failure.
        Sub_FechaDAO(rs, db)

    End Function


    ''' <summary>
    ''' On close, the menu and toolbar entries for the chart are restored through frmMain and the
    ''' history path is emptied, so a new file must be chosen next time. An open frmHistorico is
    ''' closed as well.
    ''' </summary>
    Private Sub frmIM111_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Reloads every row of one Sequencia into the three series and rebuilds the axes and the
    ''' paging view. It runs after each new sample is logged. The connection string and query use
    ''' the history file path and the given sequence number, and failures end in a message box.
    ''' </summary>
    Public Sub SubUpdateIM111Chart(ByVal pintSequence As Integer)

        Try

            ''Create connection
            Dim oleDbConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
            Dim oleDbCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand()
            Dim oleDbDataAdapterToDataTableMain As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter()
            Dim dataTable As System.Data.DataTable
            oleDbConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            oleDbCommand.Connection = oleDbConnection
            oleDbCommand.CommandText = "Select * From IM111_Grafico WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"
            oleDbDataAdapterToDataTableMain.SelectCommand = oleDbCommand
            ' Fill DataTable 
            dataTable = New System.Data.DataTable()
            ' Fill opens and closes the connection by itself, so no explicit Open or Close is
            ' needed.
            oleDbDataAdapterToDataTableMain.Fill(dataTable)
            ' Assign data to Series 

            NlineEntrada.Values.Clear()
            ' Each series takes its Y values from its own column and its X values from Date_Time.
            ' Clearing first stops a reload from appending to the old points.
            NlineEntrada.Values.FillFromDataTable(dataTable, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(dataTable, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dataTable, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dataTable, "Date_Time")


            ' The linear Y scales are replaced before the series are rebound, so all three axes
            ' get the "#0.##" label format.
            AjusteScalaEixos()
            Dim formatter As NDateTimeValueFormatter
            Dim DateTimeScale As NDateTimeScaleConfigurator

            ' The X axis gets a fixed dd/MM/yy HH:mm:ss label, because unit-sensitive formatting
            ' is off, and labels tilted 45 degrees so long timestamps fit.
            DateTimeScale = New NDateTimeScaleConfigurator()
            DateTimeScale.EnableUnitSensitiveFormatting = False
            formatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            DateTimeScale.LabelValueFormatter = formatter

            DateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            DateTimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

            ' With tick rounding off, the X scale ends at the data extremes instead of being
            ' widened to the next major tick.
            DateTimeScale.RoundToTickMax = False
            DateTimeScale.RoundToTickMin = False

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = DateTimeScale

            ' Markers and value labels turned on by CreateLineSeries are switched off for the
            ' loaded data, which leaves plain lines.
            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)


            MostrarMarcador_Valor(NlineSaida, False, False)
            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)


            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
            ' Order matters. UpdateAxis sets the page from the filled table, ShowSeriesChart
            ' applies the pen checkboxes, and ShowScale decides whether Saida and Temperatura also
            ' use the red axis.
            UpdateAxis(dataTable)
            ShowSeriesChart()
            ShowScale(chkShowScale.Checked)


            chartControl.Refresh()

            oleDbConnection.Dispose()
            oleDbCommand.Dispose()
            oleDbDataAdapterToDataTableMain.Dispose()
            dataTable.Dispose()

        Catch ex As Exception

            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' With the scale shown, the green and blue axes are visible and Saida and Temperatura scale
    ''' only on their own axes. With it hidden, both series are also placed on the red primary Y
    ''' axis, so all three share one scale. Their own axes keep them either way.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        Try
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow

            If pblnShow = True Then

                NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)

                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)


            Else

                NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)

            End If

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try


    End Sub

    ''' <summary>
    ''' Loads the stored sequence chosen for review (gstructDadosTrend.sintHistoricoSequencia).
    ''' Unlike UpdateAxis, it makes a paging view that starts at the first sample and covers the
    ''' whole recorded range. Afterwards it makes sure the text timestamp column exists and records
    ''' the Entrada range used by ResetAxesButton.
    ''' </summary>
    Public Sub SubHistoricoIM111Chart()

        Try
            ' The flag is held for the whole load, so the picker writes below do not trigger
            ' SubUpdateScalaTempoXFromDateTimePicker. Each exit path clears it again.
            fblnControlChart = True
            ''Create connection
            Dim oleDbConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
            Dim oleDbCommand As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand()
            Dim oleDbDataAdapterToDataTableMain As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter()
            Dim dataTable As System.Data.DataTable
            oleDbConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            oleDbCommand.Connection = oleDbConnection
            ' Rows are ordered by IndexTotal, so the first and last rows hold the earliest and
            ' latest Date_Time.
            oleDbCommand.CommandText = "Select * From IM111_Grafico  Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC  ;"
            oleDbDataAdapterToDataTableMain.SelectCommand = oleDbCommand
            ' Fill DataTable 
            dataTable = New System.Data.DataTable()
            oleDbDataAdapterToDataTableMain.Fill(dataTable)
            ' Assign data to Series 


            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(dataTable, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(dataTable, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dataTable, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dataTable, "Date_Time")

            AjusteScalaEixos()
            Dim formatter As NDateTimeValueFormatter

            Dim DateTimeScale As NDateTimeScaleConfigurator
            DateTimeScale = New NDateTimeScaleConfigurator()
            DateTimeScale.EnableUnitSensitiveFormatting = False
            formatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            DateTimeScale.LabelValueFormatter = formatter
            DateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            DateTimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = DateTimeScale

            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)


            MostrarMarcador_Valor(NlineSaida, False, False)
            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)


            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            Dim currentAxisPagingView As NDateTimeAxisPagingView
            Dim timeSpanPagingView As TimeSpan
            Dim endDate As Date
            Dim beginDate As Date
            Dim TotalTimeSpan As TimeSpan

            If m_Chart Is Nothing Then
                Return
            End If

            ' An empty Sequencia fails here with IndexOutOfRangeException. By then the series have
            ' already been cleared and refilled from the empty table.
            endDate = dataTable.Rows(dataTable.Rows.Count - 1).Item("Date_Time")
            beginDate = dataTable.Rows(0).Item("Date_Time")
            TotalTimeSpan = endDate - beginDate


            ' The page length is the largest whole unit of the range, and SmallChange is that
            ' length split into twenty steps in the next smaller unit, cut to a whole number.
            ' Examples: 2 days 5 h gives a 2-day page with steps of Fix(48/20) = 2 hours; 3 h 10
            ' min gives a 3-hour page with 9-minute steps; 7 min gives 21-second steps.
            If TotalTimeSpan.Days > 0 Then
                timeSpanPagingView = New TimeSpan(0, TotalTimeSpan.Days, 0)
                currentAxisPagingView = New NDateTimeAxisPagingView(beginDate, New NDateTimeSpan(Fix(TotalTimeSpan.Days), NDateTimeUnit.Day))
                currentAxisPagingView.SmallChange = New NDateTimeSpan(Fix((TotalTimeSpan.Days * 24) / 20), NDateTimeUnit.Hour)
                currentAxisPagingView.Enabled = True
                currentAxisPagingView.AutoSmallChange = True
            ElseIf TotalTimeSpan.Hours > 0 Then
                timeSpanPagingView = New TimeSpan(0, TotalTimeSpan.Hours, 0)
                currentAxisPagingView = New NDateTimeAxisPagingView(beginDate, New NDateTimeSpan(Fix(TotalTimeSpan.Hours), NDateTimeUnit.Hour))
                currentAxisPagingView.SmallChange = New NDateTimeSpan(Fix((TotalTimeSpan.Hours * 60) / 20), NDateTimeUnit.Minute)
                currentAxisPagingView.Enabled = True
                currentAxisPagingView.AutoSmallChange = True
            ElseIf TotalTimeSpan.Minutes > 0 Then
                timeSpanPagingView = New TimeSpan(0, TotalTimeSpan.Minutes, 0)
                currentAxisPagingView = New NDateTimeAxisPagingView(beginDate, New NDateTimeSpan(Fix(TotalTimeSpan.Minutes), NDateTimeUnit.Minute))
                currentAxisPagingView.SmallChange = New NDateTimeSpan(Fix((TotalTimeSpan.Minutes * 60) / 20), NDateTimeUnit.Second)
                currentAxisPagingView.Enabled = True
                currentAxisPagingView.AutoSmallChange = True
            End If
            ' Assign paging view to the axis 
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = currentAxisPagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            'Add Tool
            AddAxisScrollToolOnce(chartControl)


            ' The pickers are set from the real first and last samples, not from the page length,
            ' so they show the full stored range.
            lblTimeInicial.Text = Format(beginDate, "HH:mm:ss")
            dtpTimeInicial.Value = beginDate
            dtpDataInicial.Value = beginDate


            Dim dataInicial As Date
            ' dataInicial equals beginDate, so the duration box shows the full recorded span.
            dataInicial = endDate - TotalTimeSpan
            lblTimeFinal.Text = Format(endDate, "HH:mm:ss")
            dtpTimeFinal.Value = endDate
            dtpDataFinal.Value = endDate
            MaskedTextBox1.Text = FunStrDuracao(endDate - dataInicial)
            ShowSeriesChart()
            chartControl.Refresh()

            oleDbConnection.Dispose()
            oleDbCommand.Dispose()
            oleDbDataAdapterToDataTableMain.Dispose()
            dataTable.Dispose()
            fblnControlChart = False

            ' The text timestamp column is added and backfilled for older history files, so the
            ' exact-match lookup in ScrollBar_ValueChanged has a column to read.
            Sub_CheckFieldDate_Time_Text()

            ' Only Entrada sets the range, because ResetAxesButton applies it to the primary Y
            ' axis, which carries Entrada.
            fdbdMaxValueXS = NlineEntrada.Values(NlineEntrada.Values.FindMaxValue())
            fdbdMinValueXS = NlineEntrada.Values(NlineEntrada.Values.FindMinValue())

        Catch ex As System.IndexOutOfRangeException

            ' An empty sequence lands here from the Rows(-1) access. The series have already been
            ' cleared, so the chart shows no data.
            fblnControlChart = False
            Exit Sub
        Catch ex As Exception

            fblnControlChart = False
            Exit Sub

        End Try

    End Sub
    ''' <summary>
    ''' Gives the three Y axes fresh linear scales with their colors and a "#0.##" label format.
    ''' Only the red axis shows a major grid on the left and back walls.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim linearScaleConfigurator As NLinearScaleConfigurator
        Dim LinearToCalculateFormats As NLinearScaleConfigurator

        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' "#0.##" keeps at most two decimals and drops trailing zeros: 12.5 shows as 12.5, 7 as 7,
        ' and 0.456 as 0.46.
        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green

        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = linearScaleConfigurator
        LinearToCalculateFormats = linearScaleConfigurator
        LinearToCalculateFormats.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        LinearToCalculateFormats.RulerStyle.BorderStyle.Color = Color.Blue
        LinearToCalculateFormats.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        LinearToCalculateFormats.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        LinearToCalculateFormats.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        LinearToCalculateFormats.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        LinearToCalculateFormats = Nothing

    End Sub

    ''' <summary>
    ''' Applies a list of automatic date-time units to m_DateTimeScale and turns on unit-sensitive
    ''' formatting.
    ''' </summary>
    Private Sub UpdateDateTimeScale()

        If m_DateTimeScale Is Nothing Then
            Return
        End If

        Dim units As NDateTimeUnit()
        Dim unitsList As ArrayList = New ArrayList()
        ' The list is empty, so the upper bound is -1, which makes a zero-length array; the copy
        ' loop does not run and AutoDateTimeUnits receives an empty array.
        units = New NDateTimeUnit(unitsList.Count - 1) {}


        Dim i As Integer = 0
        While i < units.Length
            Try
                units(i) = CType(unitsList(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
            i = i + 1
        End While

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units
        m_Chart.Refresh()

    End Sub
    ''' <summary>
    ''' Adds one line series to m_Chart and styles it with the two given colors: the dark one for
    ''' the line border and the markers. The returned series starts on the default axes, so callers
    ''' detach it from the Y axes they do not want.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        ' Add line series  
        Dim line As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' X positions come from XValues, which the loaders fill from Date_Time, so points sit at
        ' their real timestamps instead of at evenly spaced indexes.
        line.UseXValues = True
        line.BorderStyle.Color = darkColor
        ' Data labels show the value followed by the point label, with no backplane and a
        ' zero-width leader arrow.
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F)
        line.DataLabelStyle.Visible = True
        line.InflateMargins = True


        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        ' return the newly created line series 
        Return line

    End Function

    ''' <summary>
    ''' Switches the point markers and the value labels of one series on or off. Both loaders call
    ''' it with False, False.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

    ''' <summary>
    ''' Starts logging by setting the trend bit in gintOnLineStatus. It needs the online bit already
    ''' set and a history file path chosen; otherwise a message explains what is missing.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        ' The online bit must be set in gintOnLineStatus before logging can start. The message
        ' text comes from GetStrings at an offset of gintLanguage.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then

            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A Nothing path and an empty path are checked separately because Length cannot be read on
        ' Nothing. Both ask the user to pick a file with the Histórico button.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then

            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        ' Elsewhere the form treats cmdIniciar.Enabled = False as "logging is running": ShowScale
        ' toggling, Scroll Bar mode and the scroll-bar check all look at it.
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState


    End Sub

    ''' <summary>
    ''' Stops logging by clearing the trend bit with And Not, so other bits in gintOnLineStatus stay
    ''' as they were. It does nothing when logging is not running.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        If cmdIniciar.Enabled = True Then Exit Sub
        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False
        gintOnLineStatus = gintOnLineStatus And Not gcstOLTrendState
    End Sub


    ''' <summary>
    ''' Sub_GetIDandNomeEqui runs before frmHistorico is shown. The values it leaves in the two
    ''' locals are not used here.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intTipoGrafico As Integer = 0
        Dim strCommand As String = ""

        Sub_GetIDandNomeEqui(intTipoGrafico, strCommand)
        frmHistorico.Show()

    End Sub

    ''' <summary>
    ''' Each of the four picker handlers rebuilds the page first and then stores the picker value in
    ''' its field. The rebuild is skipped while either suppression flag is set.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value

    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value

    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub
    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value

    End Sub

    ''' <summary>
    ''' Copies both cursor positions to their text boxes whenever either cursor moves, using the
    ''' same conversion as ScrollBar_ValueChanged.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
    End Sub

    ''' <summary>
    ''' All four pickers are set to the current time under fblnControlChart, so their ValueChanged
    ''' handlers do not page the still-empty chart.
    ''' </summary>
    Private Sub frmIM111_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        fblnControlChart = True

        dtpDataInicial.Value = Now()
        dtpTimeFinal.Value = Now()
        dtpDataFinal.Value = Now()
        dtpTimeInicial.Value = Now()

        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeFinal.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeInicial.Value

        ' Sub_LoadControls fills the combo boxes and selects their first items, which raises the
        ' cursor and tool handlers once with defaults.
        Sub_LoadControls()

        fblnControlChart = False

    End Sub
    ''' <summary>
    ''' Adds the Date_Time_Text column to IM111_Grafico when it is missing and fills it from
    ''' Date_Time for every existing row. Files that already have the column are left unchanged.
    ''' Errors are swallowed, and only the wait cursor is reset.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()


        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim strSQL As Object

        Try
            Application.UseWaitCursor = True


            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' The backfill runs only in the same call that creates the column, so rows are never
            ' rewritten once it exists.
            If MOD_FunBool_CampoExistente(db, "IM111_Grafico", "Date_Time_Text") = False Then

                Call Mod_SubAdicionaCampo(db, "IM111_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)


                strSQL = "SELECT * FROM IM111_grafico ORDER BY IndexTotal ASC;"

                rs = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rs.EOF = False Then

                    'Copy Date_time to Date_Time_Text

                    While rs.EOF = False

                        ' Each row is edited in place. The Date_Time value is converted to text by
                        ' DAO as it is written to the text field.
                        rs.Edit()

                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value

                        rs.Update()

                        rs.MoveNext()

                    End While

                    rs.MoveLast()

                End If
                rs.Close()
            End If
            db.Close()
            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False

        End Try

    End Sub
    ''' <summary>
    ''' Fills the tool and cursor combo boxes, creates the two axis cursors, and selects defaults.
    ''' Item order in each combo is part of the logic: indexes are compared directly elsewhere or
    ''' cast to enum values.
    ''' </summary>
    Private Sub Sub_LoadControls()

        CursorPen.Items.Add("Entrada")
        CursorPen.Items.Add("Saída")
        CursorPen.Items.Add("Temperatura")


        ' Interactivity indexes: 0 None, 1 Data Zoom, 2 Data Cursor, 3 Scroll Bar, 4 Zoom, 5
        ' Offset. Index 3 is also tested in ScrollBar_ValueChanged and FunblnUpdateChartIM111.
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' The snap-mode index is cast straight to AxisValueSnapMode, so these items must stay in
        ' that enum's order.
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Configure the chart
        m_Chart = chartControl.Charts(0)

        ' The cursors are created before any combo default is set, because selecting defaults
        ' raises UpdateCursorFromControls, which uses them.
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = 0
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = 2
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' Checking this box, if it was not already checked, raises UpdateCursorFromControls while
        ' CursorPen has no selection. No case matches then, and no cursor is attached yet.
        MouseMoveCheckBox.Checked = True

        ' CursorPen must get its index before InteractivityToolComboBox. Setting it attaches the
        ' cursors and assigns primaryXAxis and primaryYAxis, which the tool handler clears in case
        ' 0.
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim chart As NChart = chartControl.Charts(0)
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)


    End Sub
    ''' <summary>
    ''' Re-applies every cursor option from the controls: the snap modes, which Y axis carries the
    ''' vertical cursor (chosen by pen), the mouse actions that move the cursors, and a fresh range
    ''' selection. Every related combo and checkbox handler calls it.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            ' The combo index is cast directly to the enum, so index 2 gives the third
            ' AxisValueSnapMode value.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' Add the cursors to the axes 
            Select Case CursorPen.SelectedIndex
                ' Pen index 0 puts the vertical cursor on the red primary Y, 1 on the green
                ' secondary Y, and 2 on the blue custom axis. The horizontal cursor always goes on
                ' the primary X axis.
                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' Configure the synchronize-on-mouse actions 
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
            m_VerticalAxisCursor.SynchronizeOnMouseAction = MouseAction.None

            ' Mouse actions are combined with Or. With Down and Move checked, the cursors follow
            ' both a click and a drag; with none checked, they stay put.
            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If

            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
            End If

            ' Clear all range selections  
            Dim cartesianChart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)
            ' Range selections are cleared first, so each call leaves exactly one selection on the
            ' chart.
            cartesianChart.RangeSelections.Clear()
            Dim selection As NRangeSelection = New NRangeSelection()

            selection.HorizontalAxisId = 2
            selection.VerticalAxisId = 0
            selection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            selection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            cartesianChart.RangeSelections.Add(selection)


        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try


    End Sub

    ''' <summary>
    ''' Shared by all three unit radio buttons. It enables only the numeric box of the checked unit,
    ''' days being the fallback, and then rebuilds the page from the pickers' final time.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False

        ElseIf optHoras.Checked = True Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False

        Else

            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If
        ' Running through this method means switching units immediately re-pages the chart to end
        ' at the current final date and time.
        SubUpdateScalaTempoX()

    End Sub

    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        SubUpdateScalaTempoX()

    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' The scale setting is applied here only while logging is stopped. While logging runs,
    ''' SubUpdateIM111Chart applies chkShowScale on each reload instead.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' While logging is stopped, it enables paging on the primary X and Y axes and redraws.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub

    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks


    End Sub

    ''' <summary>
    ''' Installs one interaction tool on the chart controller according to the combo index. Every
    ''' case except Data Cursor also takes the cursors off the current axes. primaryXAxis and
    ''' primaryYAxis must be set; if not, the error is caught and a message box shows.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try


            Dim tool As NTool = Nothing
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0


                    ' Index 0 (None) still installs an axis scroll tool, so the page can be
                    ' scrolled even with no other tool.
                    tool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1

                    Dim axisScrollTool1 As NAxisScrollTool
                    axisScrollTool1 = New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(axisScrollTool1)

                    tool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()


                Case 2
                    ' Data Cursor re-attaches the two cursors to whichever axes the last
                    ' UpdateCursorFromControls chose.
                    tool = m_DataCursorTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    ' Scroll Bar mode stops FunblnUpdateChartIM111 from reloading the chart. If
                    ' logging is running, the user is warned that the chart stops updating while
                    ' logging goes on.
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)

                    End If
                    tool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The scroll bar and its reset button are shown only while logging is stopped;
                    ' while logging runs they are hidden.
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

                    tool = New NZoomTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 5

                    tool = New NOffsetTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

            End Select

            ' Any mode other than Scroll Bar hides the scroll bar and its reset button.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Clearing first leaves only the chosen tool on the controller, replacing whatever
            ' tools were there before.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)


        End Try

    End Sub

    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Reloads the reviewed sequence, removes the cursors, turns off Y paging, and fixes the
    ''' primary Y range to the Entrada minimum and maximum.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        ' Reset the two axes 
        Application.UseWaitCursor = True
        SubHistoricoIM111Chart()
        Dim valueAxis As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)
        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        ' A flat series would give a zero-height range, so the top is raised by 10. Example: min =
        ' max = 5 gives a Y range of 5 to 15.
        If fdbdMinValueXS = fdbdMaxValueXS Then

            fdbdMaxValueXS = fdbdMinValueXS + 10

        End If

        ' The two True arguments go to the NRangeAxisView constructor along with the Entrada
        ' range.
        valueAxis.View = New NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)

        chartControl.Refresh()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged
    End Sub

    ''' <summary>
    ''' Exports the chart as a JPEG to the chosen file and also copies it to the clipboard. Any
    ''' failure shows a message box saying the image could not be saved.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using fileDialog As New SaveFileDialog
            Dim strFilename As String
            Try
                fileDialog.InitialDirectory = gstrAppPath & "Working"
                fileDialog.Filter = "(*.jpg)|*.jpg"
                fileDialog.Title = "Salvar gráfico."
                If fileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    strFilename = fileDialog.FileName

                    ' The exported image is always 500 by 400 at screen resolution, whatever the
                    ' on-screen size of the control.
                    chartControl.ImageExporter.SaveToFile(strFilename, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If


            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
            End Try

        End Using
    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        SubUpdateScalaTempoX()

    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Lays out one printed page inside the margins: a header string at the top, a footer string at
    ''' the bottom, and the chart between them.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' Get the margin bounds 
        Dim margins As Rectangle = ev.MarginBounds

        ' Define the chart bounds 
        Dim chartBounds As New RectangleF(margins.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' Draw custom header 
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"
        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)
        Dim headerSize As SizeF = ev.Graphics.MeasureString(header, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footer, font)

        Dim headerBounds As New RectangleF(chartBounds.Left, chartBounds.Top, chartBounds.Width, headerSize.Height)
        ev.Graphics.DrawString(header, font, brush, headerBounds)

        ' Draw the chart 
        Dim interpretationChartRectangle As New NRectangleF(chartBounds.Left, headerBounds.Bottom, chartBounds.Width, chartBounds.Height - headerSize.Height - footerSize.Height)

        ' The chart height is the margin height minus both text heights. Example: 1000 units of
        ' height with 25 for the header and 25 for the footer leaves 950 for the chart, starting
        ' 25 below the top margin.
        Dim printView As New Nevron.Chart.View.NChartPrintView(chartControl.Document, ev.Graphics)

        ' Print the chart in the chart region 
        printView.Print(interpretationChartRectangle)

        printView.Dispose()

        ' Draw custom footer 
        Dim footerBounds As New RectangleF(chartBounds.Left, chartBounds.Bottom - footerSize.Height, chartBounds.Width, footerSize.Height)

        ' The footer is anchored to the bottom margin, so it sits directly under the chart region.
        ev.Graphics.DrawString(footer, font, brush, footerBounds)

        font.Dispose()
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Lets the user adjust page settings and then shows a print preview of m_PrintDocument, whose
    ''' pages come from OnPrintPage. Cancelling page setup skips the preview, and errors are shown
    ''' as message boxes.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try

            ' Create a new PageSetupDialog  
            Using pageSetupDialog As New PageSetupDialog()

            ' Assign the current printer and page settings to the page setup dialog  
            pageSetupDialog.PrinterSettings = m_PrintDocument.PrinterSettings
            pageSetupDialog.PageSettings = m_PrintDocument.DefaultPageSettings

            ' Get user settings  
            If pageSetupDialog.ShowDialog() = DialogResult.Cancel Then
                ' Returning inside the Using blocks still disposes the dialog.
                Return
            End If

            ' Update the document's printer settings and page settings  
            m_PrintDocument.PrinterSettings = pageSetupDialog.PrinterSettings
            ' The chosen settings are copied back so the preview and later prints use them.
            m_PrintDocument.DefaultPageSettings = pageSetupDialog.PageSettings

            ' Create a new print preview dialog  
            Using printPreviewLannetor As New PrintPreviewDialog()

            ' Specify the document 
            printPreviewLannetor.Document = m_PrintDocument


            ' Show the print preview dialog  
            printPreviewLannetor.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
