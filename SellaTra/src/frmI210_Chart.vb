' Records three values (Entrada, Saida and Temperatura) into the I210_grafico table of an Access
' history file and shows them as a trend chart that the user can page, scroll, zoom, inspect with
' cursors, save and print. Each call of FunblnUpdateChartI210 writes one row through DAO. Rows are
' grouped by Sequencia and read back through OLE DB into three line series, each bound to its own
' vertical axis. The X axis page is kept in step with four date/time pickers, three unit radios
' and three up-down counters: a change on either side rebuilds the paging view and rewrites the
' other side. fblnControlChart and fblnCameFromScroll stop picker events from feeding back. Tools,
' axis cursors and the legend are rebuilt from the form's combo boxes and check boxes whenever
' those change.
Option Strict Off
Option Explicit On

Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.Chart.Dom
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.View
Imports System.Data.OleDb

''' <summary>
''' cmdIniciar.Enabled also serves as the logging state: it is False between a click on cmdIniciar
''' and a click on cmdParar, and several handlers test it so they act only while logging is stopped.
''' </summary>
Public Class frmI210_Chart


    ''' <summary>
    ''' Print job used for every preview. Initialize creates it and wires PrintPage to OnPrintPage,
    ''' and NButton1_Click copies the page-setup choices into it.
    ''' </summary>
    Dim m_PrintDocument As System.Drawing.Printing.PrintDocument
    '
    Private m_Chart As Nevron.Chart.NChart
    ''' <summary>
    ''' The red, green and blue axes carry Entrada, Saida and Temperatura in that order. Red is
    ''' PrimaryY, green is SecondaryY and blue is a custom vertical axis added in Initialize; green
    ''' and blue start hidden and are shown only through ShowScale.
    ''' </summary>
    Private m_RedAxis As Nevron.Chart.NAxis
    Private m_GreenAxis As Nevron.Chart.NAxis
    Private m_BlueAxis As Nevron.Chart.NAxis
    Private m_DateTimeScale As Nevron.Chart.NDateTimeScaleConfigurator
    Private dataBindingManager As Nevron.Chart.NDataBindingManager
    '
    Dim NlineEntrada As Nevron.Chart.NLineSeries
    ''' <summary>
    ''' The three series are created once in Initialize. After that only their values are cleared
    ''' and refilled, so these references stay valid for the life of the form.
    ''' </summary>
    Dim NlineSaida As Nevron.Chart.NLineSeries
    Dim NlineTemperatura As Nevron.Chart.NLineSeries

    ''' <summary>
    ''' Copies of the picker values, written once at Load and again after each picker change has
    ''' been applied to the chart.
    ''' </summary>
    Dim dtDataInicial As Date
    Dim dtTimeInicial As Date
    Dim dtDataFinal As Date
    Dim dtTimeFinal As Date

    Private horzAxisCursor As New Nevron.Chart.NAxisCursor
    Private vertAxisCursor As New Nevron.Chart.NAxisCursor
    ''' <summary>
    ''' Cursors placed on axes by UpdateCursorFromControls and by the Data Cursor choice. Their
    ''' ValueChanged events, hooked in Sub_LoadControls, feed XAxisTextBox and YAxisTextBox through
    ''' OnValueChanged.
    ''' </summary>
    Private m_HorizontalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_VerticalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_DataCursorTool As Nevron.Chart.WinForm.NDataCursorTool
    Private m_DataZoomTool As Nevron.Chart.WinForm.NDataZoomTool

    ''' <summary>
    ''' Axes that currently hold the cursors, set by UpdateCursorFromControls from the CursorPen
    ''' choice. They stay Nothing until CursorPen has a selection, and the InteractivityToolComboBox
    ''' handler dereferences them, so CursorPen must be selected first.
    ''' </summary>
    Private primaryXAxis As Nevron.Chart.NAxis
    Private primaryYAxis As Nevron.Chart.NAxis
    Private axis As Nevron.Chart.NAxis
    Private axisY As Nevron.Chart.NAxis

    ''' <summary>
    ''' True while code itself writes the date/time pickers. SubUpdateScalaTempoXFromDateTimePicker
    ''' returns at once while it is set, so those writes do not rebuild the paging view.
    ''' </summary>
    Private fblnControlChart As Boolean
    ''' <summary>
    ''' True only while ScrollBar_ValueChanged runs. It stops the picker writes made by
    ''' UpdatePreviewChart from rebuilding the page the scroll bar has just moved.
    ''' </summary>
    Private fblnCameFromScroll As Boolean

    ''' <summary>
    ''' Filled from the Entrada series by SubHistoricoI210Chart and used by ResetAxesButton_Click as
    ''' the PrimaryY view range.
    ''' </summary>
    Public fdbdMaxValueXS As Double = 0 ''Valor Max. Eixo de X
    Public fdbdMinValueXS As Double = 0 ''Valor Min. Eixo de X

    ''' <summary>
    ''' Builds the chart once, makes the form an MDI child of frmMain and shows the main form. The
    ''' data-zoom and data-cursor tools are created here but are installed only when chosen in
    ''' InteractivityToolComboBox.
    ''' </summary>
    Public Sub New()
        '------------------------------------------------------------

        ' This call is required by the designer.

        MyBase.New()

        Me.InitializeComponent()

        MdiParent = frmMain

        frmMain.Show()

        Initialize()

        lblTimeInicial.Text = Format(Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Now, "HH:mm:ss")

        m_DataCursorTool = New Nevron.Chart.WinForm.NDataCursorTool()
        m_DataZoomTool = New Nevron.Chart.WinForm.NDataZoomTool()

    End Sub
    ''' <summary>
    ''' Sets up the header, the plot area, the three vertical axes and the three series. It then
    ''' hooks the X axis scroll bar and the print document, so it must run before any data is loaded
    ''' or printed.
    ''' </summary>
    Public Sub Initialize()

        chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDIPlus
        chartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        'Add a header
        Dim label As Nevron.Chart.NLabel = chartControl.Labels.AddHeader("Trend") '
        label.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        'Set a font and a color for the text
        label.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        label.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        'Set the horizontal alignment for the text to its center
        label.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        'Shadow the title text
        label.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        label.TextStyle.ShadowStyle.Color = Color.White
        'Position the header in the lower right corner of the chart
        label.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        ' The offset is given in percent of the control, so the header keeps its place relative to
        ' the control as the form is resized.
        label.Location = New Nevron.GraphicsCore.NPointL(New NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))
        'Get the first chart
        m_Chart = chartControl.Charts(0)

        ' Stretch lets the plot area follow the control's size. The location leaves 5% of the
        ' control free at the left and 15% at the top.
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch

        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        'Get references to the three standard axes
        m_RedAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False

        'Create a new custom axis
        m_BlueAxis = m_Chart.Axes.AddCustomAxis( _
            Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        'Create three new line series and add the same number of points to both
        NlineEntrada = CreateLineSeries(Color.Red, Color.DarkRed)
        ' Each series starts detached from every vertical axis it could use. SubUpdateI210Chart
        ' and SubHistoricoI210Chart attach each series to its own axis after loading data.
        NlineEntrada.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"

        NlineSaida = CreateLineSeries(Color.Green, Color.DarkGreen)
        NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, False)
        NlineSaida.Name = "Saida"

        NlineTemperatura = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, False)
        ' The custom axis is addressed by its AxisId because it has no StandardAxis value.
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineTemperatura.Name = "Temperatura"

        Dim linearConfigurator As Nevron.Chart.NLinearScaleConfigurator

        'Change the color of the first (left) axis to red
        linearConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Floor}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)

        'Change the color of the second axis to green
        linearConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)

        'Change the color of the third (left) axis to blue
        linearConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)

        'Assign anchors to the three axes, so that they appear next to each other and inside the view of the chart.
        'This will display the chart like a business chart
        UpdateAxisAnchors()

        'Refresh the control
        chartControl.Refresh()

        ' The X axis scroll bar drives history browsing: moving it refreshes the pickers and value
        ' boxes, and its reset button reloads the whole sequence.
        axis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        'set the document 
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()

        'hook up the print page event
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage
    End Sub

    ''' <summary>
    ''' Reloads the selected history sequence, which also restores a paging view that spans the
    ''' whole sequence. The wait cursor covers the database read.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        Application.UseWaitCursor = True
        SubHistoricoI210Chart()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Runs after the user scrolls the X axis. It refreshes the legend and series visibility and
    ''' copies the new page into the pickers. It then looks up the sample whose stored text time
    ''' equals the scroll position and shows that sample's values.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        fblnCameFromScroll = True
        ShowSeriesChart()

        'Update preview chart
        UpdatePreviewChart()

        Dim ldtData As DateTime
        Dim strSQL As String
        Dim ldtResgistro As DAO.Recordset
        Dim ldtConsulta As DAO.QueryDef

        ' The scroll bar value is an OLE Automation date, so it is turned back into a DateTime
        ' before it is used as a lookup key.
        ldtData = DateTime.FromOADate(axis.ScrollBar.Value)

        Dim ldtDataBase As DAO.Database
        ldtDataBase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' The match is made on date_Time_Text, which FunblnUpdateChartI210 writes with
        ' Date.Now.ToString and Sub_CheckFieldDate_Time_Text backfills. A row is found only when
        ' the scroll position formats to exactly the same text, down to the second.
        strSQL = "PARAMETERS pSequencia Long, pDataTexto Text ( 255 ); SELECT * FROM I210_grafico WHERE Sequencia = pSequencia AND date_Time_Text = pDataTexto;"
        ldtConsulta = ldtDataBase.CreateQueryDef("", strSQL)
        ldtConsulta.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
        ldtConsulta.Parameters("pDataTexto").Value = ldtData.ToString
        ldtResgistro = ldtConsulta.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Values are shown only in Scroll Bar mode, which is index 3 by the item order set in
        ' Sub_LoadControls, and only for series whose check box is ticked. With no matching row,
        ' the boxes keep their earlier text.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            If ldtResgistro.EOF = False Then
                If chkEntrada.Checked Then
                    txtEntrada.Text = ldtResgistro.Fields("Entrada").Value
                Else
                    txtEntrada.Text = String.Empty
                End If

                If chkSaida.Checked Then
                    txtSaida.Text = ldtResgistro.Fields("Saida").Value
                Else
                    txtSaida.Text = String.Empty
                End If
                If chkTemp.Checked Then
                    txtTemp.Text = ldtResgistro.Fields("Temperatura").Value
                Else
                    txtTemp.Text = String.Empty
                End If
                txtAxisX.Text = ldtData.ToString
            End If
        End If
        ' Both DAO objects are closed whether or not a row was found.
        ldtResgistro.Close()
        ldtDataBase.Close()

        '''''Update the Info Panel
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
        ' Cleared last, so that every picker write made above is ignored by
        ' SubUpdateScalaTempoXFromDateTimePicker.
        fblnCameFromScroll = False
    End Sub



    ''' <summary>
    ''' Copies the X axis paging view into the controls. Begin goes into both start pickers, begin
    ''' plus page length into both end pickers, the duration into MaskedTextBox1, and the unit into
    ''' the radio and up-down pair.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        Dim ldtCurrentPageBeginDate As DateTime
        Dim ldtSpanPage As TimeSpan
        Dim ldtSpanPageAxisX As TimeSpan

        Try

            ' IIf evaluates both arguments and yields Nothing when the paging view is not a
            ' date-time one. In that case the next line throws, and the empty Catch leaves every
            ' control unchanged.
            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView = DirectCast(IIf(TypeOf chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView Is Nevron.Chart.NDateTimeAxisPagingView, chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView, Nothing), Nevron.Chart.NDateTimeAxisPagingView)
            ldtCurrentPageBeginDate = pagingView.Begin

            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin
            ' Length is turned into a TimeSpan through its tick count so that it can be added to
            ' Begin.
            ldtSpanPage = New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + ldtSpanPage
            dtpTimeFinal.Value = pagingView.Begin + ldtSpanPage
            ' Whole days are counted into the hours of the duration box, so 1 day 2 hours shows
            ' as 26:00.
            MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            ' The whole span is used, so a span of one day or more selects Dias. Checking a radio
            ' button or changing an up-down value fires its handler, which reruns
            ' SubUpdateScalaTempoX.
            ldtSpanPageAxisX = dtpTimeFinal.Value - dtpTimeInicial.Value

            ' For example, a page from 08:00 to 10:30 gives Days 0 and Hours 2, so Horas is
            ' checked with a count of 2. A page shorter than one minute matches no branch and
            ' leaves the unit controls as they were.
            If Math.Abs(ldtSpanPageAxisX.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = ldtSpanPageAxisX.Days
            ElseIf Math.Abs(ldtSpanPageAxisX.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ldtSpanPageAxisX.Hours
            ElseIf Math.Abs(ldtSpanPageAxisX.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ldtSpanPageAxisX.Minutes
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X axis page from the unit controls. The page ends at the picker end date/time
    ''' and reaches back by the up-down count in the checked unit; the pickers are then rewritten
    ''' from the new page. For example, an end of 10:00 with Horas at 3 gives a page from 07:00 to
    ''' 10:00.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Dim ldtCurrentPageBeginDate As DateTime
        Dim ldtSpanPage As TimeSpan
        Dim ldtSpanPageAxisX As TimeSpan
        Dim ldtDataHoraFinal As DateTime
        Dim ldtDataHoraInicial As DateTime
        Dim ldtSpan As TimeSpan
        Try

            ' The date comes from the date picker and the time of day from the time picker.
            ' Milliseconds are dropped because only hour, minute and second are copied.
            ldtDataHoraFinal = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            ldtDataHoraInicial = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)


            ldtSpan = ldtDataHoraFinal - ldtDataHoraInicial

            ' An end at or before the start leaves the current page untouched and shows no
            ' message.
            If ldtSpan.TotalSeconds <= 0 Then
                Exit Sub
            End If

            If optMinutos.Checked Then

                ldtSpanPageAxisX = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                ldtCurrentPageBeginDate = ldtDataHoraFinal - ldtSpanPageAxisX
                Dim ldtSpanUnidade As New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute)
                Dim pagingView As New Nevron.Chart.NDateTimeAxisPagingView(ldtCurrentPageBeginDate, ldtSpanUnidade)
                pagingView.Enabled = True
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                AddAxisScrollToolOnce(chartControl)

                ldtCurrentPageBeginDate = pagingView.Begin

                ' These picker writes raise the pickers' ValueChanged handlers, and neither guard
                ' flag is set here, so SubUpdateScalaTempoXFromDateTimePicker runs for each write,
                ' in every branch.
                dtpDataInicial.Value = pagingView.Begin
                dtpTimeInicial.Value = pagingView.Begin
                ldtSpanPage = New TimeSpan(pagingView.Length.Ticks)
                dtpDataFinal.Value = pagingView.Begin + ldtSpanPage
                dtpTimeFinal.Value = pagingView.Begin + ldtSpanPage
                MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
                lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
                lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

                chartControl.Refresh()

            ElseIf optHoras.Checked Then
                ldtSpanPageAxisX = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                ldtCurrentPageBeginDate = ldtDataHoraFinal - ldtSpanPageAxisX
                Dim ldtSpanUnidade As New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour)
                Dim pagingView As New Nevron.Chart.NDateTimeAxisPagingView(ldtCurrentPageBeginDate, ldtSpanUnidade)
                pagingView.Enabled = True
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                AddAxisScrollToolOnce(chartControl)

                ldtCurrentPageBeginDate = pagingView.Begin

                dtpDataInicial.Value = pagingView.Begin
                dtpTimeInicial.Value = pagingView.Begin
                ldtSpanPage = New TimeSpan(pagingView.Length.Ticks)
                dtpDataFinal.Value = pagingView.Begin + ldtSpanPage
                dtpTimeFinal.Value = pagingView.Begin + ldtSpanPage
                MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
                lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
                lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

                chartControl.Refresh()

            Else
                ' Also reached when no radio is checked, in which case the page is measured with
                ' nUDDias.
                ldtSpanPageAxisX = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                ldtCurrentPageBeginDate = ldtDataHoraFinal - ldtSpanPageAxisX
                Dim ldtSpanUnidade As New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day)
                Dim pagingView As New Nevron.Chart.NDateTimeAxisPagingView(ldtCurrentPageBeginDate, ldtSpanUnidade)
                pagingView.Enabled = True
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

                AddAxisScrollToolOnce(chartControl)

                ldtCurrentPageBeginDate = pagingView.Begin

                dtpDataInicial.Value = pagingView.Begin
                dtpTimeInicial.Value = pagingView.Begin
                ldtSpanPage = New TimeSpan(pagingView.Length.Ticks)
                dtpDataFinal.Value = pagingView.Begin + ldtSpanPage
                dtpTimeFinal.Value = pagingView.Begin + ldtSpanPage
                MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
                lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
                lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

                chartControl.Refresh()

            End If


        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X axis page from the four pickers, starting the page at the picker start. It
    ''' then syncs the unit radio and up-down, which in turn can move the page so that it ends at
    ''' the picker end through SubUpdateScalaTempoX.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Dim ldtSpanPageAxisX As TimeSpan
        Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView
        Dim ldtDataHoraFinal As DateTime
        Dim ldtDataHoraInicial As DateTime
        Dim ldtSpan As TimeSpan

        Try
            ' Both guards come first. Code that writes the pickers sets one of them, so this
            ' handler does not rebuild a page that was just set.
            If fblnControlChart = True Then Exit Sub

            If fblnCameFromScroll Then Exit Sub
            ldtDataHoraFinal = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            ldtDataHoraInicial = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            ldtSpan = ldtDataHoraFinal - ldtDataHoraInicial

            ' A negative span is reported to the user. A zero span, such as when all pickers hold
            ' the same time, returns without a message.
            If ldtSpan.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf ldtSpan.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' The page length uses the largest non-zero component of the picker span, truncated.
            ' For example, 1 day 5 hours gives a 1-day page, 2 h 45 min gives a 2-hour page, and
            ' 45 s a 45-second page.
            If ldtSpan.Days > 0 Then

                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(ldtDataHoraInicial, New Nevron.NDateTimeSpan(Fix(ldtSpan.Days), Nevron.NDateTimeUnit.Day))
                pagingView.Enabled = True

            ElseIf ldtSpan.Hours > 0 Then

                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(ldtDataHoraInicial, New Nevron.NDateTimeSpan(Fix(ldtSpan.Hours), Nevron.NDateTimeUnit.Hour))
                pagingView.Enabled = True

            ElseIf ldtSpan.Minutes > 0 Then
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(ldtDataHoraInicial, New Nevron.NDateTimeSpan(Fix(ldtSpan.Minutes), Nevron.NDateTimeUnit.Minute))
                pagingView.Enabled = True
            Else
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(ldtDataHoraInicial, New Nevron.NDateTimeSpan(Fix(ldtSpan.Seconds), Nevron.NDateTimeUnit.Second))
                pagingView.Enabled = True
            End If

            ' Charts(0) is the same chart object that m_Chart holds after Initialize.
            chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
            chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)
            ' MaskedTextBox1 shows the full picker span, not the truncated page length.
            MaskedTextBox1.Text = FunStrDuracao(ldtDataHoraFinal - ldtDataHoraInicial)
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            'Update preview chart
            ldtSpanPageAxisX = ldtSpan

            ' Changing the radio or up-down raises their handlers, which rerun
            ' SubUpdateScalaTempoX and move the page so it ends at the picker end with the
            ' truncated length. For example, 08:00 to 10:45 first gives a 2-hour page from 08:00.
            ' If Horas was not checked or nUDHoras was not 2, the page becomes 08:45 to 10:45; if
            ' both already match, no event fires and the page stays at 08:00.
            If Math.Abs(ldtSpanPageAxisX.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = ldtSpanPageAxisX.Days
            ElseIf Math.Abs(ldtSpanPageAxisX.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ldtSpanPageAxisX.Hours
            ElseIf Math.Abs(ldtSpanPageAxisX.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ldtSpanPageAxisX.Minutes
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Docks all three vertical axes in the FrontLeft zone, so they stack at the left of the plot.
    ''' Any failure is reported in a message box instead of reaching the caller.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            m_RedAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
            'Refresh the control
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the legend by hand from the three check boxes and shows or hides each series to
    ''' match. The legend is cleared first, so repeated calls never duplicate entries, and an
    ''' unchecked series also has its value box emptied. The legend colours set here must stay equal
    ''' to the series colours chosen in Initialize.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Dim ledgeLegend As Nevron.Chart.NLegend
        Dim itemCell1 As Nevron.Chart.NLegendItemCellData
        Dim itemCell2 As Nevron.Chart.NLegendItemCellData
        Dim itemCell3 As Nevron.Chart.NLegendItemCellData

        Try

            'Make the first legend visible		
            ledgeLegend = chartControl.Legends(0)
            ledgeLegend.Visible = True

            'Set the legend mode to manual
            ledgeLegend.Mode = Nevron.Chart.LegendMode.Manual

            'Clear the items
            ledgeLegend.Data.Items.Clear()

            'Add three items for the last three series
            If chkEntrada.Checked Then
                NlineEntrada.Visible = True
                itemCell1 = New Nevron.Chart.NLegendItemCellData()

                itemCell1.Text = "Entrada"
                itemCell1.MarkShape = Nevron.Chart.LegendMarkShape.Line
                With itemCell1
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Red
                End With
                ledgeLegend.Data.Items.Add(itemCell1)
            Else
                NlineEntrada.Visible = False
                txtEntrada.Text = String.Empty
            End If

            If chkSaida.Checked Then
                itemCell2 = New Nevron.Chart.NLegendItemCellData()
                itemCell2.Text = "Saida"
                itemCell2.MarkShape = Nevron.Chart.LegendMarkShape.Line
                With itemCell2
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Green
                End With
                ledgeLegend.Data.Items.Add(itemCell2)
                NlineSaida.Visible = True
            Else
                NlineSaida.Visible = False
                txtSaida.Text = String.Empty
            End If

            If chkTemp.Checked Then
                itemCell3 = New Nevron.Chart.NLegendItemCellData()
                itemCell3.Text = "Temperatura"
                itemCell3.MarkShape = Nevron.Chart.LegendMarkShape.Line
                With itemCell3
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Blue
                End With
                ledgeLegend.Data.Items.Add(itemCell3)
                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If


            'Refresh the control
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Sets a page that ends at the newest loaded sample and spans the up-down count in the checked
    ''' unit, then mirrors that page in the pickers and the duration box. For example, a last
    ''' Date_Time of 14:30 with Minutos at 15 gives a page from 14:15 to 14:30.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        Dim ldtSpanPage As TimeSpan
        Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView
        Dim ldtCurrentPageBeginDate As DateTime
        Dim ldtDateTimeEnd As DateTime
        Dim ldtDateTimeBegin As DateTime
        Dim ldtSpan As TimeSpan

        If m_Chart Is Nothing Then Exit Sub

        Try
            ' Rows are expected in ascending IndexTotal order, as the caller's query returns them,
            ' so the last row is taken as the newest time. An empty table throws
            ' IndexOutOfRangeException and a missing table throws a null reference; both are
            ' caught and the axis is left as it was.
            ldtDateTimeEnd = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time"))
            ldtDateTimeBegin = CDate(pDT_Inicial.Rows(0)("Date_Time"))
            ldtSpan = ldtDateTimeEnd - ldtDateTimeBegin

            If optMinutos.Checked Then
                ldtSpanPage = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                ldtCurrentPageBeginDate = ldtDateTimeEnd - ldtSpanPage
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(ldtCurrentPageBeginDate, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then
                ldtSpanPage = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                ldtCurrentPageBeginDate = ldtDateTimeEnd - ldtSpanPage
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(ldtCurrentPageBeginDate, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))
            Else
                ldtSpanPage = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                ldtCurrentPageBeginDate = ldtDateTimeEnd - ldtSpanPage
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(ldtCurrentPageBeginDate, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day))

            End If
            pagingView.Enabled = True
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)

            ' The guard is held around the picker writes, so their ValueChanged handlers do not
            ' rebuild the page that was just set.
            fblnControlChart = True
            lblTimeInicial.Text = Format(ldtDateTimeEnd - ldtSpanPage, "HH:mm:ss")
            dtpTimeInicial.Value = ldtDateTimeEnd - ldtSpanPage
            dtpDataInicial.Value = ldtDateTimeEnd - ldtSpanPage
            ldtCurrentPageBeginDate = ldtDateTimeEnd - ldtSpanPage
            lblTimeFinal.Text = Format(ldtDateTimeEnd, "HH:mm:ss")
            dtpTimeFinal.Value = ldtDateTimeEnd
            dtpDataFinal.Value = ldtDateTimeEnd
            MaskedTextBox1.Text = FunStrDuracao(ldtDateTimeEnd - ldtCurrentPageBeginDate)
            fblnControlChart = False

            chartControl.Refresh()



        Catch ex As IndexOutOfRangeException

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Appends one sample row to I210_grafico and refreshes the value boxes. It reloads the chart
    ''' unless Scroll Bar mode is active, then starts frmMain's timer for the first pending
    ''' show-form flag. With pblnErrorLeitura True, the three values are stored as zero. The
    ''' function name is never assigned, so it returns False on every path.
    ''' </summary>
    Public Function FunblnUpdateChartI210(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim strPathFileHistorico As String
        Dim sint_varredura_cont As Integer ''Index total
        Dim sint_varredura As Integer  ''Index
        Dim Sequencia As Integer ''Número de sequencia dados armazenados

        Dim rstDadosHistorico As DAO.Recordset = Nothing
        Dim ldbHistorico As DAO.Database = Nothing
        Dim strSQL As String
        Dim sgl_data As Single
        Dim intDeviceID As Integer
        Dim strNomeEqui As String

        Sequencia = 0
        sint_varredura = 0
        sint_varredura_cont = 0
        strSQL = ""
        sgl_data = 0
        ' Any error jumps to Errhandle, which closes whatever is still open and skips both the
        ' chart refresh and the show-form checks.
        On Error GoTo Errhandle

        ''Verifica qual arquivo de Historio grafico devera ser usado
        sint_varredura_cont = 0
        strPathFileHistorico = gstructDadosTrend.strPathFileHistoricoTrend

        ldbHistorico = DAODBEngine_definst.OpenDatabase(strPathFileHistorico)
        With ldbHistorico
            strSQL = "SELECT * FROM I210_grafico ORDER BY IndexTotal ASC;"
            rstDadosHistorico = .OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Counters continue from the row with the highest IndexTotal: the new Index and
            ' IndexTotal are that row's values plus one, and Sequencia is carried over. An empty
            ' table starts all three at 1.
            If rstDadosHistorico.EOF = False Then
                rstDadosHistorico.MoveLast()
                sint_varredura_cont = rstDadosHistorico.Fields("IndexTotal").Value
                sint_varredura = rstDadosHistorico.Fields("Index").Value
                Sequencia = rstDadosHistorico.Fields("Sequencia").Value
                sint_varredura = sint_varredura + 1
                sint_varredura_cont += 1
            Else
                sint_varredura_cont = 1
                sint_varredura = 1
                Sequencia = 1
            End If


            ' Index wraps into a new sequence. For example, a last row with Index 32767 and
            ' Sequencia 4 yields Sequencia 5 and Index 1, while IndexTotal keeps growing. The
            ' chart reloads only the current Sequencia, so after a wrap it restarts with this
            ' single row.
            If sint_varredura = 32768 Then
                Sequencia = Sequencia + 1
                sint_varredura = 1
            End If

            rstDadosHistorico.AddNew()

            rstDadosHistorico.Fields("Sequencia").Value = Sequencia
            rstDadosHistorico.Fields("Index").Value = sint_varredura
            rstDadosHistorico.Fields("Varredura").Value = 1
            rstDadosHistorico.Fields("Tipo_Grafico").Value = 1
            rstDadosHistorico.Fields("IndexTotal").Value = sint_varredura_cont
            If pblnErrorLeitura = True Then
                rstDadosHistorico.Fields("Entrada").Value = 0
                rstDadosHistorico.Fields("Saida").Value = 0
                rstDadosHistorico.Fields("Temperatura").Value = 0
            Else

                ' Each value is read from I210_Modbus in Trab.mdb by its Mnemonico. The value is
                ' stored even when its box is cleared because the series is unticked.
                strSQL = "SELECT * FROM [I210_Modbus] WHERE Mnemonico = 'EAI1' ;"
                sgl_data = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                rstDadosHistorico.Fields("Entrada").Value = sgl_data
                If chkEntrada.Checked Then
                    txtEntrada.Text = sgl_data
                Else
                    txtEntrada.Text = String.Empty
                End If

                strSQL = "SELECT * FROM [I210_Modbus] WHERE Mnemonico = 'VOUT' ;"
                sgl_data = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                rstDadosHistorico.Fields("Saida").Value = sgl_data
                If chkSaida.Checked Then
                    txtSaida.Text = sgl_data
                Else
                    txtSaida.Text = String.Empty
                End If

                strSQL = "SELECT * FROM [I210_Modbus] WHERE Mnemonico = 'TAMB' ;"
                sgl_data = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                rstDadosHistorico.Fields("Temperatura").Value = sgl_data
                If chkTemp.Checked Then
                    txtTemp.Text = sgl_data
                Else
                    txtTemp.Text = String.Empty
                End If
            End If
            ' The text copy uses Date.Now.ToString, the same conversion ScrollBar_ValueChanged
            ' applies to the scroll position, so the two forms must stay alike for lookups to
            ' match.
            rstDadosHistorico.Fields("Date_Time").Value = Date.Now
            rstDadosHistorico.Fields("date_Time_Text").Value = Date.Now.ToString
            intDeviceID = 0
            strNomeEqui = ""
            Sub_GetIDandNomeEqui(intDeviceID, strNomeEqui)
            rstDadosHistorico.Fields("Tipo_Equip").Value = intDeviceID

            ' Update commits the new row. The recordset and the database are set to Nothing after
            ' closing so that Errhandle does not close them again.
            rstDadosHistorico.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            rstDadosHistorico.Close()
            rstDadosHistorico = Nothing


            .Close()
        End With
        ldbHistorico = Nothing
        ' In Scroll Bar mode (index 3), the chart stays on the page the user is browsing and only
        ' the scroll bar is shown. Otherwise the scroll bar is hidden and the chart is reloaded
        ' with the sequence just written.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
            SubUpdateI210Chart(Sequencia)
        End If

        ' Only the first set flag in this order is handled per call: it is cleared and
        ' frmMain.tmrFormShow is enabled with a distinct Interval. Any flags still set wait for
        ' later calls.
        If gblnShowFormGrafico Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowFormMonitoracao Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigDM310 Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmTestComm Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmMonitoraAlarme Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmPSM750 Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigXM210 Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmXM210_Dwl_Up Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmMonitoraAlarmeI210 Then
            gblnShowfrmMonitoraAlarmeI210 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigI210 Then
            gblnShowfrmConfigI210 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigXM101 Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigI200 Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If


        Exit Function

' Reached only through On Error; the earlier Exit Function keeps the normal path out of it.
Errhandle:
        If Not rstDadosHistorico Is Nothing Then rstDadosHistorico.Close()
        If Not ldbHistorico Is Nothing Then ldbHistorico.Close()

    End Function

    ''' <summary>
    ''' Clearing the history path makes cmdIniciar refuse to start until a file is chosen again.
    ''' frmHistorico is closed along with this form when it is open.
    ''' </summary>
    Private Sub frmI210_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") Then frmHistorico.Close()

    End Sub

    ''' <summary>
    ''' Loads every row of one sequence through OLE DB and refills the three series. It then
    ''' restyles the axes, binds each series to its own vertical axis and pages the X axis to the
    ''' newest data. FunblnUpdateChartI210 calls it after each sample written outside Scroll Bar
    ''' mode.
    ''' </summary>
    Public Sub SubUpdateI210Chart(ByVal pintSequence As Integer)
        Dim conn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim DAquisicao As OleDbDataAdapter
        Dim dtbAquisicao As DataTable
        Dim ldtDateTimeScale As Nevron.Chart.NDateTimeScaleConfigurator
        '
        Try

            conn = New OleDbConnection
            cmd = New OleDbCommand
            DAquisicao = New OleDbDataAdapter
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = conn

            ' OLE DB binds ? placeholders by position, so the @Sequencia name only labels the
            ' single parameter.
            cmd.CommandText = "Select * From I210_Grafico WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
            cmd.Parameters.AddWithValue("@Sequencia", pintSequence)
            DAquisicao.SelectCommand = cmd

            dtbAquisicao = New DataTable
            DAquisicao.Fill(dtbAquisicao)


            ' Values and XValues are filled from the same table rows, so point i of each series
            ' pairs its reading with the Date_Time of row i. UseXValues, set in CreateLineSeries,
            ' places each point at that time.
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(dtbAquisicao, "Entrada")

            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dtbAquisicao, "Date_Time")

            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(dtbAquisicao, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(dtbAquisicao, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dtbAquisicao, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dtbAquisicao, "Date_Time")

            ' The linear configurators are recreated on each load with the #0.## label format; for
            ' example, 12.345 is shown as 12.35 and 3 as 3.
            AjusteScalaEixos()

            'Configuring DateTime Scale.
            Dim configurator As New Nevron.Chart.NDateTimeScaleConfigurator()
            'Do not show automatically change the format on the labels of the DateTime scale.  
            'This is useful when you want a constant label format for the scale.
            configurator.EnableUnitSensitiveFormatting = False
            'Set new date time format for the labels of the scale.
            configurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            ldtDateTimeScale = configurator
            ldtDateTimeScale.LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
            ldtDateTimeScale.LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8.0, FontStyle.Bold)
            ' With tick rounding turned off, the X scale ends at the first and last samples
            ' instead of at the nearest ticks.
            ldtDateTimeScale.RoundToTickMax = False
            ldtDateTimeScale.RoundToTickMin = False

            'Set new Date time Scale to the axis. 
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = ldtDateTimeScale

            ' Markers and data labels, switched on in CreateLineSeries, are hidden for loaded
            ' data. Entrada goes on PrimaryY, Saida only on SecondaryY and Temperatura only on the
            ' blue axis. ShowScale, called below, may add PrimaryY back for the last two, so it
            ' must stay after these bindings.
            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineSaida, False, False)
            NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, True)
            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            ' The page is set from the loaded table before the legend and the scale visibility are
            ' applied.
            UpdateAxis(dtbAquisicao)

            ShowSeriesChart()

            ShowScale(chkShowScale.Checked)

            'Invalidate chart
            chartControl.Refresh()

            conn.Dispose()
            cmd.Dispose()
            DAquisicao.Dispose()
            dtbAquisicao.Dispose()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' With scales shown, the green and blue axes are visible and Saida and Temperatura are drawn
    ''' only on them. With scales hidden, both series are also attached to PrimaryY so that each
    ''' remains on a visible axis.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Try
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            If pblnShow Then
                NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            Else
                NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            End If
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the history sequence chosen in gstructDadosTrend and shows it whole. The page starts
    ''' at the first sample and spans the largest whole unit of the duration, with the scroll bar
    ''' and reset button visible. fblnControlChart stays set during the load so picker writes do not
    ''' rebuild the page; it is cleared on both the normal and the exception paths.
    ''' </summary>
    Public Sub SubHistoricoI210Chart()
        Dim conn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim DAquisicao As OleDbDataAdapter
        Dim dtbAquisicao As DataTable
        Dim diferenca As TimeSpan
        Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView
        Dim ldtDateTimeScale As Nevron.Chart.NDateTimeScaleConfigurator
        Dim firstDate As DateTime
        Dim lastDate As DateTime
        Dim tmp As DateTime
        Dim ldtSpanPageAxisX As TimeSpan

        Try
            fblnControlChart = True
            conn = New OleDbConnection
            cmd = New OleDbCommand
            DAquisicao = New OleDbDataAdapter


            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = conn

            cmd.CommandText = "Select * From I210_Grafico  Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            cmd.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            DAquisicao.SelectCommand = cmd

            dtbAquisicao = New DataTable
            DAquisicao.Fill(dtbAquisicao)

            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(dtbAquisicao, "Entrada")

            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dtbAquisicao, "Date_Time")

            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(dtbAquisicao, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(dtbAquisicao, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dtbAquisicao, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dtbAquisicao, "Date_Time")

            AjusteScalaEixos()

            ldtDateTimeScale = New Nevron.Chart.NDateTimeScaleConfigurator
            'Do not show automatically change the format on the labels of the DateTime scale.  
            'This is useful when you want a constant label format for the scale.
            ldtDateTimeScale.EnableUnitSensitiveFormatting = False
            'Set new date time format for the labels of the scale.
            ldtDateTimeScale.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            ldtDateTimeScale.LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
            ldtDateTimeScale.LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8.0, FontStyle.Bold)
            'Set new Date time Scale to the axis.
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = ldtDateTimeScale

            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineSaida, False, False)
            NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, True)
            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            If m_Chart Is Nothing Then Exit Sub

            ' firstDate takes the Date_Time of the final row and lastDate that of the first row,
            ' so diferenca is the whole duration of the sequence. An empty result throws
            ' IndexOutOfRangeException here.
            firstDate = CDate(dtbAquisicao.Rows(dtbAquisicao.Rows.Count - 1)("Date_Time"))
            lastDate = CDate(dtbAquisicao.Rows(0)("Date_Time"))

            diferenca = firstDate - lastDate
            ' The page length is the largest non-zero unit of the duration, truncated, and the
            ' scroll step is a twentieth of it in the next smaller unit, also truncated. For
            ' example, 3 days 4 hours gives a 3-day page with a step of 72/20, so 3 hours; 5 hours
            ' gives 300/20, so 15 minutes; 10 minutes gives 600/20, so 30 seconds. Under one
            ' minute, no branch runs and pagingView stays Nothing.
            If diferenca.Days > 0 Then
                ldtSpanPageAxisX = New TimeSpan(0, diferenca.Days, 0)
                tmp = lastDate
                Dim ldtSpanPage As New Nevron.NDateTimeSpan(Fix(diferenca.Days), Nevron.NDateTimeUnit.Day)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(tmp, ldtSpanPage)
                pagingView.SmallChange = New Nevron.NDateTimeSpan(Math.Round(Fix(diferenca.Days * 24 / 20)), Nevron.NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf diferenca.Hours > 0 Then
                ldtSpanPageAxisX = New TimeSpan(0, diferenca.Hours, 0)
                tmp = lastDate
                Dim ldtSpanPage As New Nevron.NDateTimeSpan(Fix(diferenca.Hours), Nevron.NDateTimeUnit.Hour)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(tmp, ldtSpanPage)
                pagingView.SmallChange = New Nevron.NDateTimeSpan(Math.Round(Fix(diferenca.Hours * 60 / 20)), Nevron.NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf diferenca.Minutes > 0 Then
                ldtSpanPageAxisX = New TimeSpan(0, diferenca.Minutes, 0)
                tmp = lastDate
                Dim ldtSpanPage As New Nevron.NDateTimeSpan(Fix(diferenca.Minutes), Nevron.NDateTimeUnit.Minute)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(tmp, ldtSpanPage)
                pagingView.SmallChange = New Nevron.NDateTimeSpan(Math.Round(Fix(diferenca.Minutes * 60 / 20)), Nevron.NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If

            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)
            lblTimeInicial.Text = Format(lastDate, "HH:mm:ss")
            dtpTimeInicial.Value = lastDate
            dtpDataInicial.Value = lastDate
            ' tmp becomes firstDate minus the duration, which equals lastDate, so MaskedTextBox1
            ' shows the full duration.
            tmp = firstDate - diferenca
            lblTimeFinal.Text = Format(firstDate, "HH:mm:ss")
            dtpTimeFinal.Value = firstDate
            dtpDataFinal.Value = firstDate
            MaskedTextBox1.Text = FunStrDuracao(firstDate - tmp)
            'Update preview chart

            ShowSeriesChart()

            'Invalidate chart
            chartControl.Refresh()

            conn.Dispose()
            cmd.Dispose()
            DAquisicao.Dispose()
            dtbAquisicao.Dispose()

            fblnControlChart = False
            ' Backfills date_Time_Text in older files so that ScrollBar_ValueChanged can find
            ' their rows.
            Sub_CheckFieldDate_Time_Text()
            ' FindMaxValue and FindMinValue return indexes, and Item turns those indexes into the
            ' Entrada extremes kept for ResetAxesButton_Click.
            fdbdMaxValueXS = NlineEntrada.Values.Item(NlineEntrada.Values.FindMaxValue)
            fdbdMinValueXS = NlineEntrada.Values.Item(NlineEntrada.Values.FindMinValue)

        Catch ex As IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the scale configurators of the three vertical axes with new ones in each axis
    ''' colour. Unlike Initialize, it also sets the #0.## numeric label format. Only the red
    ''' configurator has its major grid walls set.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim linearConfigurator As Nevron.Chart.NLinearScaleConfigurator

        'Change the color of the first (left) axis to red
        linearConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Floor}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        '-----------------------
        linearConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'Change the color of the second axis to green
        linearConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        '-----------------------
        linearConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'Change the color of the third (left) axis to blue
        linearConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        linearConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        linearConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


    End Sub

    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then Exit Sub

        Dim arr As New ArrayList()

        ' Create another array that contains the selected units
        Dim selectedUnits As Nevron.NDateTimeUnit() = New Nevron.NDateTimeUnit(arr.Count - 1) {}
        For i As Integer = 0 To selectedUnits.Length - 1
            Try
                selectedUnits(i) = CType(arr(i), Nevron.NDateTimeUnit)
            Catch ex As Exception

            End Try
        Next


        ' Update date time scale
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = selectedUnits

        m_Chart.Refresh()

    End Sub

    ''' <summary>
    ''' Adds a line series to m_Chart, so m_Chart must already be set. UseXValues makes each point
    ''' use its XValues entry as its horizontal position; the loaders fill those entries from
    ''' Date_Time. Markers and value labels are turned on here but are hidden by
    ''' MostrarMarcador_Valor once data is loaded.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As Nevron.Chart.NLineSeries
        Dim series As Nevron.Chart.NLineSeries = CType(m_Chart.Series.Add(Nevron.Chart.SeriesType.Line), Nevron.Chart.NLineSeries)
        series.UseXValues = True
        series.BorderStyle.Color = darkColor
        series.DataLabelStyle.Format = "<value> <label>"
        series.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        series.DataLabelStyle.ArrowStrokeStyle.Width = New Nevron.GraphicsCore.NLength(0, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        series.DataLabelStyle.ArrowLength = New Nevron.GraphicsCore.NLength(2.5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        series.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8.0)
        series.DataLabelStyle.Visible = True
        series.InflateMargins = True
        series.MarkerStyle.Visible = True
        series.MarkerStyle.BorderStyle.Color = darkColor
        series.MarkerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(darkColor)
        series.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder
        series.MarkerStyle.Width = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        series.MarkerStyle.Height = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        Return series

    End Function

    ''' <summary>
    ''' Switches a series' markers and data labels independently. It is called only for this effect
    ''' and returns no value.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As Nevron.Chart.NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function
    ''' <summary>
    ''' Starts logging only when the online-state bit is set in gintOnLineStatus and a history file
    ''' path is chosen. It then sets the trend bit and leaves only Parar enabled. The path is tested
    ''' for Nothing before its Length is read, so an unset path does not throw.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIniciar.Click


        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        ' Or sets the trend bit without touching other status bits. The Scroll Bar tool tests the
        ' same bit to warn that logging continues.
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState
    End Sub
    '
    Private Sub cmdParar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdParar.Click
        ' Acts only while logging, which is recognised by cmdIniciar being disabled, so repeated
        ' clicks do nothing. And Not clears the trend bit and leaves the other status bits intact.
        If Not cmdIniciar.Enabled Then
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            gintOnLineStatus = gintOnLineStatus And Not gcstOLTrendState
        End If
    End Sub

    Private Sub cmdHistorico_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHistorico.Click
        Dim intDeviceID As Integer
        Dim strNomeEqui As String

        intDeviceID = 0
        strNomeEqui = ""
        Sub_GetIDandNomeEqui(intDeviceID, strNomeEqui)

        frmHistorico.Show() 'modeless 

    End Sub

    ''' <summary>
    ''' Each picker handler applies the new value to the paging view before copying it into its
    ''' field. The call returns at once while fblnControlChart or fblnCameFromScroll is set.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dtpDataInicial.ValueChanged

        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated
    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dtpTimeInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub
    ''' <summary>
    ''' Shared by both axis cursors. The X reading is an OLE Automation date and is shown as a date;
    ''' the Y reading is rounded to three decimals, so 12.34567 shows as 12.346.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        'Update the Info Panel
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

    End Sub

    ''' <summary>
    ''' fblnControlChart is held for the whole load, so setting the pickers to Now does not rebuild
    ''' the page.
    ''' </summary>
    Private Sub frmI210_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeFinal.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeInicial.Value

        Sub_LoadControls()
        fblnControlChart = False
    End Sub
    ''' <summary>
    ''' Adds the Date_Time_Text column to I210_Grafico when it is missing and fills it for every row
    ''' from Date_Time, letting DAO convert the date to text. Files that already have the column are
    ''' left unchanged. The wait cursor is reset on both the normal and the exception paths.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim ldbDbData As DAO.Database
        Dim ldbDbRecordSet As DAO.Recordset
        Dim strSQL As Object
        Try
            Application.UseWaitCursor = True
            ldbDbData = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            If Not (MOD_FunBool_CampoExistente(ldbDbData, "I210_Grafico", "Date_Time_Text")) Then
                Mod_SubAdicionaCampo(ldbDbData, "I210_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)
                strSQL = "SELECT * FROM I210_grafico ORDER BY IndexTotal ASC;"
                ldbDbRecordSet = ldbDbData.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If ldbDbRecordSet.EOF = False Then
                    While ldbDbRecordSet.EOF = False
                        ldbDbRecordSet.Edit()
                        ldbDbRecordSet.Fields("Date_Time_Text").Value = ldbDbRecordSet.Fields("Date_Time").Value
                        ldbDbRecordSet.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                        ldbDbRecordSet.MoveNext()
                    End While
                    ldbDbRecordSet.MoveLast()
                End If
                ldbDbRecordSet.Close()

            End If
            ldbDbData.Close()
            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
        End Try
    End Sub
    ''' <summary>
    ''' Fills the combo boxes, creates the two axis cursors and sets the starting selections. Item
    ''' order matters: InteractivityToolComboBox indexes select the tool cases, and the snap-mode
    ''' indexes are cast straight to AxisValueSnapMode, so those items must follow that enum's
    ''' order.
    ''' </summary>
    Private Sub Sub_LoadControls()

        CursorPen.Items.Add("Entrada")
        CursorPen.Items.Add("Saída")
        CursorPen.Items.Add("Temperatura")

        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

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


        '' Select the right chart
        m_Chart = chartControl.Charts(0)

        '' Create a horizontal axis cursor and set it to be updated when the mouse is pressed
        m_HorizontalAxisCursor = New Nevron.Chart.NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = StandardAxis.PrimaryY
        ' Each cursor's ValueChanged event is reached through its NValueAxisMarker type, and both
        ' events feed OnValueChanged.
        AddHandler CType(m_HorizontalAxisCursor, NValueAxisMarker).ValueChanged, AddressOf OnValueChanged

        '' Create a vertical axis cursor and set it to be updated when the mouse comes down
        m_VerticalAxisCursor = New Nevron.Chart.NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = StandardAxis.PrimaryX
        AddHandler CType(m_VerticalAxisCursor, NValueAxisMarker).ValueChanged, AddressOf OnValueChanged

        '' Set the options
        MouseMoveCheckBox.Checked = True

        ' CursorPen is selected before InteractivityToolComboBox because the tool handler clears
        ' cursors on primaryXAxis and primaryYAxis, and only UpdateCursorFromControls sets those
        ' axes.
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        '' Set the primary chart as selected
        Dim chart As NChart = chartControl.Charts(0)
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub

    ''' <summary>
    ''' Reapplies every cursor option from the controls: the snap modes, the pair of axes carrying
    ''' the cursors, mouse synchronisation and a new range selection. Each call starts from scratch,
    ''' so it can run after any single control change.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            '' Update the cursors depending on the user choice
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, Nevron.Chart.AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, Nevron.Chart.AxisValueSnapMode)

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' Pen 0 puts the vertical cursor on PrimaryY (Entrada), pen 1 on SecondaryY (Saida)
            ' and pen 2 on the blue axis (Temperatura); the horizontal cursor always goes on
            ' PrimaryX. Clearing both axes before adding keeps a single copy of each cursor.
            Select Case CursorPen.SelectedIndex
                Case 0
                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1
                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2
                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' Synchronisation is reset to None and then built up with Or. For example, Down and
            ' Move ticked gives Down Or Move, while nothing ticked leaves the cursors not
            ' following the mouse.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = Nevron.GraphicsCore.MouseAction.None
            m_VerticalAxisCursor.SynchronizeOnMouseAction = Nevron.GraphicsCore.MouseAction.None

            '' Update the synchronizing of the axes
            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Down
            End If

            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Up
            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Move
            End If

            '' Add a range selection
            Dim cartesianChart As Nevron.Chart.NCartesianChart = CType(chartControl.Charts(0), Nevron.Chart.NCartesianChart)
            ' The range selection is replaced each time, not added to, and always uses PrimaryX
            ' and PrimaryY, whichever pen is chosen.
            cartesianChart.RangeSelections.Clear()

            Dim rangeSelection As New Nevron.Chart.NRangeSelection()
            rangeSelection.HorizontalAxisId = Nevron.Chart.StandardAxis.PrimaryX
            rangeSelection.VerticalAxisId = Nevron.Chart.StandardAxis.PrimaryY
            rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, Nevron.Chart.AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, Nevron.Chart.AxisValueSnapMode)
            cartesianChart.RangeSelections.Add(rangeSelection)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by all three unit radios through optHoras and optDias. The up-down of the checked
    ''' unit is enabled, the other two are disabled, and the page is rebuilt. A switch raises
    ''' CheckedChanged for each radio whose state changed, so SubUpdateScalaTempoX can run more than
    ''' once.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMinutos.CheckedChanged
        If (optMinutos.Checked) Then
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
    ''' Any up-down change rebuilds the page whatever radio is checked, but SubUpdateScalaTempoX
    ''' reads only the up-down of the checked unit.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles nUDMinutos.ValueChanged

        SubUpdateScalaTempoX()
    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()

    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chkShowScale.CheckedChanged

        ' Ignored while logging. During logging, SubUpdateI210Chart applies ShowScale with this
        ' box's state on every reload.
        If Not cmdIniciar.Enabled Then Exit Sub

        ShowScale(chkShowScale.Checked)

        'Invalidate chart
        chartControl.Refresh()
    End Sub

    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not cmdIniciar.Enabled Then Exit Sub

        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView.Enabled = True
        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = True

        'Invalidate chart
        chartControl.Refresh()
    End Sub


    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
    End Sub

    ''' <summary>
    ''' Installs the single tool matching the selection and adjusts the cursors and the X scroll bar
    ''' to suit it. Only Data Cursor (2) keeps the axis cursors, and only Scroll Bar (3) keeps the
    ''' scroll bar, and then only while logging is stopped.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try

            With InteractivityToolComboBox

                Dim ctrlTool As Nevron.Chart.WinForm.NTool = Nothing

                Select Case .SelectedIndex
                    Case 0
                        ctrlTool = New Nevron.Chart.WinForm.NAxisScrollTool()

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                    Case 1
                        Dim newTool As New NAxisScrollTool()
                        chartControl.Controller.Tools.Add(newTool)

                        ctrlTool = m_DataZoomTool

                        Dim Chart As Nevron.Chart.NChart = chartControl.Charts(0)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                    Case 2
                        ctrlTool = m_DataCursorTool

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 3
                        ' Logging continues in Scroll Bar mode: FunblnUpdateChartI210 still writes
                        ' samples but no longer reloads the chart.
                        If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                            MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                        End If

                        ctrlTool = New Nevron.Chart.WinForm.NAxisScrollTool()

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                        ' With logging stopped, paging is enabled on both axes and the scroll bar
                        ' is shown with its reset button. While logging, both are hidden.
                        If cmdIniciar.Enabled Then
                            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView.Enabled = True
                            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = True
                            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
                            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                            chartControl.Refresh()
                        Else
                            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
                            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                            chartControl.Refresh()
                        End If

                    Case 4
                        ctrlTool = New Nevron.Chart.WinForm.NZoomTool()

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                    Case 5
                        ctrlTool = New Nevron.Chart.WinForm.NOffsetTool()

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                End Select
                If InteractivityToolComboBox.SelectedIndex <> 3 Then
                    m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
                    m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                End If
                ' Only the selected tool stays installed. Clearing here also removes the
                ' NAxisScrollTool added by the paging-view updates.
                chartControl.Controller.Tools.Clear()
                chartControl.Controller.Tools.Add(ctrlTool)
                chartControl.Refresh()

            End With

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Reloads the whole history sequence and removes the cursors. It then turns off Y paging and
    ''' fixes the Y view to the Entrada range saved by SubHistoricoI210Chart.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResetAxesButton.Click
        Application.UseWaitCursor = True
        SubHistoricoI210Chart()

        Dim axisY As Nevron.Chart.NAxis = chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY)


        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = False
        ' A flat series would give an empty range, so the top is raised by 10; for example, a
        ' minimum and maximum of 5 become a range of 5 to 15.
        If fdbdMinValueXS = fdbdMaxValueXS Then
            fdbdMaxValueXS = fdbdMinValueXS + 10
        End If
        axisY.View = New Nevron.Chart.NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True) '
        chartControl.Refresh()
        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Saves a 500 by 400 JPEG at screen resolution to the chosen file and also copies the chart to
    ''' the clipboard as a JPEG. A cancelled dialog does nothing, and any failure shows a message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        Using sfDialog As New SaveFileDialog()
            Dim strFileName As String
            Try
                'dialog  
                sfDialog.InitialDirectory = gstrAppPath & "Working"
                sfDialog.Filter = "(*.jpg)|*.jpg"
                sfDialog.Title = "Salvar gráfico."

                'save
                If sfDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    strFileName = sfDialog.FileName
                    chartControl.ImageExporter.SaveToFile(strFileName, New Nevron.GraphicsCore.NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution, New Nevron.GraphicsCore.NJpegImageFormat)
                    chartControl.ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat)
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

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Lays out one page inside the margins: header text at the top, the chart in the space
    ''' between, and footer text at the bottom. For example, with a margin height of 900 and a
    ''' header and footer each 25 high, the chart gets a height of 850.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        'help us play with coordinates
        Dim printableArea As New System.Drawing.RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)
        Dim headerText As String = "Custom Header"
        Dim footerText As String = "Custom Footer"

        'set fonts and brushes for header/footer printing
        Dim font As New System.Drawing.Font("Arial", 15)
        Dim brush As System.Drawing.Brush = New System.Drawing.SolidBrush(Color.Black)

        'measure height of text
        Dim headerHeight As System.Drawing.SizeF = ev.Graphics.MeasureString(headerText, font)
        Dim footerHeight As System.Drawing.SizeF = ev.Graphics.MeasureString(footerText, font)

        'create rectangle for printing
        Dim topRect As New System.Drawing.RectangleF(printableArea.Left, printableArea.Top, printableArea.Width, headerHeight.Height)

        'print the header
        ev.Graphics.DrawString(headerText, font, brush, topRect)

        'get the rest of the space on the page 
        Dim rect As New Nevron.GraphicsCore.NRectangleF(printableArea.Left, topRect.Bottom, printableArea.Width, printableArea.Height - headerHeight.Height - footerHeight.Height)

        'use NPrintView to print the chart 
        Dim view As Nevron.Chart.View.NChartPrintView = New Nevron.Chart.View.NChartPrintView(chartControl.Document, ev.Graphics)
        ' NChartPrintView renders the chart document onto the printer Graphics within rect, and it
        ' is disposed right after printing.
        view.Print(rect)
        view.Dispose()

        'print footer
        Dim footerRectangle As New System.Drawing.RectangleF(printableArea.Left, printableArea.Bottom - footerHeight.Height, printableArea.Width, footerHeight.Height)
        ev.Graphics.DrawString(footerText, font, brush, footerRectangle)

        'dispose objects that need disposing
        font.Dispose()
        brush.Dispose()
    End Sub
    ''' <summary>
    ''' Page setup starts from the print document's current settings and writes them back only on
    ''' OK; the preview then renders through OnPrintPage. Returning from inside Using still disposes
    ''' the dialog.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            Using pageSetupLannetor As New System.Windows.Forms.PageSetupDialog()

            'pass an existing PrinterSettings and PageSettings
            pageSetupLannetor.PrinterSettings = m_PrintDocument.PrinterSettings
            pageSetupLannetor.PageSettings = m_PrintDocument.DefaultPageSettings

            If pageSetupLannetor.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Return

            'set PrinterSettings and PageSettings
            'after OK   
            m_PrintDocument.PrinterSettings = pageSetupLannetor.PrinterSettings
            m_PrintDocument.DefaultPageSettings = pageSetupLannetor.PageSettings

            'set up PrintPreviewDialog
            Using lannetor As New System.Windows.Forms.PrintPreviewDialog()
            lannetor.Document = m_PrintDocument

            'show the PrintPreviewDialog
            lannetor.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
