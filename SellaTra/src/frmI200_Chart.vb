' Plots three instrument readings (EAI1, Totalizacao and TAMB) from a history database as three
' line series against a shared date-time X axis, each series on its own coloured Y axis. In
' monitoring mode, FunblnUpdateChartI200 appends one reading to I200_grafico and then reloads the
' current sequence through SubUpdateI200Chart. In history mode, SubHistoricoI200Chart loads the
' chosen sequence and pages across it with the X-axis scroll bar. The visible time window is an
' X-axis paging view that is kept in step with the date and time pickers, the minute/hour/day
' up-downs and the scroll bar. While code writes the pickers, fblnControlChart or
' fblnCameFromScroll is set, so the pickers' ValueChanged handlers do not rebuild the view in
' turn.
Imports Nevron
Imports Nevron.Dom
Imports Nevron.Chart
Imports Nevron.Chart.View
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Design
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.WinForm
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports DAO

Public Class frmI200_Chart

#Region "Variables"

  Private m_Chart As NChart
  ''' <summary>
  ''' Red scale is the primary Y axis and carries Entrada. Magenta (secondary Y) carries
  ''' Totalizacao, and blue (a custom axis) carries Temperatura.
  ''' </summary>
  Private m_RedAxis As NAxis
  Private m_MagentaAxis As NAxis
  Private m_BlueAxis As NAxis
  Private m_DateTimeScale As NDateTimeScaleConfigurator
  Private dataBindingManager As NDataBindingManager
  ''' <summary>
  ''' The three series are created once in Initialize. Later loads only clear and refill their
  ''' values.
  ''' </summary>
  Private NlineEntrada As NLineSeries
  Private NlineTot As NLineSeries
  Private NlineTemperatura As NLineSeries

  ''' <summary>
  ''' Last values read from the four pickers. Each picker's ValueChanged handler stores its value
  ''' here after it has rebuilt the view.
  ''' </summary>
  Private dtDataInicial As DateTime
  Private dtTimeInicial As DateTime
  Private dtDataFinal As DateTime
  Private dtTimeFinal As DateTime

  Private horzAxisCursor As New NAxisCursor()
  Private vertAxisCursor As New NAxisCursor()

#End Region

#Region "Code"

  ''' <summary>
  ''' Attaches the form to frmMain as an MDI child and shows the main form before the chart is
  ''' built. The data cursor and data zoom tools are only created here. They take effect later, when
  ''' InteractivityToolComboBox selects index 2 or 1.
  ''' </summary>
  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    Me.MdiParent = frmMain
    frmMain.Show()
    ' Add any initialization after the InitializeComponent() call.
    Initialize()
    ' Until a view is set, both time labels show the moment the form was created.
    lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
    lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")
    m_DataCursorTool = New NDataCursorTool()
    m_DataZoomTool = New NDataZoomTool()
  End Sub

  ''' <summary>
  ''' Builds the chart once: it sets the header and layout, takes three Y axes, creates the three
  ''' series, styles each axis in its own colour, hooks the X-axis scroll bar events and prepares
  ''' the print document. The series start unattached to the primary Y axis; the load methods later
  ''' route each one to its own axis.
  ''' </summary>
  Public Sub Initialize()

    ' provide better performance for the appearance of the chart in the Form.
    chartControl.Settings.RenderDevice = RenderDevice.GDI

    chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

    With chartControl.Labels.AddHeader("Trend")
      .TextStyle.TextFormat = TextFormat.XML
      .TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
      .TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
      .TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
      .TextStyle.ShadowStyle.Type = ShadowType.Solid
      .TextStyle.ShadowStyle.Color = Color.White
      .ContentAlignment = ContentAlignment.BottomRight
      .Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), _
                              New NLength(2, NRelativeUnit.ParentPercentage))
    End With

    ' Must come before the CreateLineSeries calls below, which use m_Chart.
    m_Chart = chartControl.Charts(0)
    m_Chart.BoundsMode = BoundsMode.Stretch
    m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), _
                                   New NLength(15, NRelativeUnit.ParentPercentage))

    m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
    m_MagentaAxis = m_Chart.Axis(StandardAxis.SecondaryY)
    ' The magenta and blue axes stay hidden until ShowScale is called with True.
    m_MagentaAxis.Visible = False

    m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
    m_BlueAxis.Visible = False

    NlineEntrada = CreateLineSeries(Color.Red, Color.Red)
    ' Every series is removed from the primary Y axis at first. SubUpdateI200Chart and
    ' SubHistoricoI200Chart later attach Entrada to PrimaryY, Totalizacao to SecondaryY and
    ' Temperatura to the custom blue axis.
    NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
    NlineEntrada.Name = "Entrada"

    NlineTot = CreateLineSeries(Color.Magenta, Color.Magenta)
    NlineTot.DisplayOnAxis(StandardAxis.PrimaryY, False)
    NlineTot.DisplayOnAxis(StandardAxis.SecondaryY, False)
    NlineTot.Name = "Totalizacao"

    NlineTemperatura = CreateLineSeries(Color.Blue, Color.Blue)
    NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
    NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
    ' The custom axis is referenced by its AxisId, because it has no StandardAxis value.
    NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
    NlineTemperatura.Name = "Temperatura"

    ' Red axis
    Dim configurator As New NLinearScaleConfigurator()
    ' The configurator is assigned before it is styled. The axis keeps the same object, so the
    ' style lines that follow still apply to it.
    m_RedAxis.ScaleConfigurator = configurator
    configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
    configurator.RulerStyle.BorderStyle.Color = Color.Red
    configurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
    configurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
    ' Only the red scale draws grid lines, on the back and left walls, so the other two scales do
    ' not add grids of their own.
    configurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
    configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)

    ' Magenta axis
    configurator = New NLinearScaleConfigurator()
    m_MagentaAxis.ScaleConfigurator = configurator
    configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
    configurator.RulerStyle.BorderStyle.Color = Color.Magenta
    configurator.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
    configurator.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
    configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)

    ' Blue axis
    configurator = New NLinearScaleConfigurator()
    m_BlueAxis.ScaleConfigurator = configurator
    configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
    configurator.RulerStyle.BorderStyle.Color = Color.Blue
    configurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
    configurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
    configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)

    ' Docks all three Y axes in the FrontLeft zone and redraws.
    UpdateAxisAnchors()
    chartControl.Refresh()

    ' Subscribe to the ScrollBar's events
    axis = m_Chart.Axis(StandardAxis.PrimaryX)
    ' The field axis keeps PrimaryX for the scroll handlers. Dragging the scroll bar runs
    ' ScrollBar_ValueChanged, and its reset button reloads the whole history.
    AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
    AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

    ' Create instance of PrintDocument for printing the chart
    '------------------------------------------------------
    m_PrintDocument = New PrintDocument()
    ' Subscribe to print document event
    AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

  End Sub

  Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
    ' Shows a wait cursor around the reload. SubHistoricoI200Chart catches its own exceptions, so
    ' the cursor is always restored.
    System.Windows.Forms.Application.UseWaitCursor = True

    SubHistoricoI200Chart()

    System.Windows.Forms.Application.UseWaitCursor = False
  End Sub

  ''' <summary>
  ''' Runs on each scroll step. It refreshes the legend and the pickers from the new view, then
  ''' looks up the record at the view's start time to fill the value boxes.
  ''' </summary>
  Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    Dim db As Database = Nothing
    Dim rs As Recordset = Nothing
    Try

      ' While set, SubUpdateScalaTempoXFromDateTimePicker returns at once, so the picker writes in
      ' UpdatePreviewChart do not replace the view being scrolled.
      fblnCameFromScroll = True

      ShowSeriesChart()
      UpdatePreviewChart()
      ' The scroll bar value is an OLE Automation date, so FromOADate turns it back into the
      ' DateTime at the start of the view.
      Dim beg As DateTime = DateTime.FromOADate(axis.ScrollBar.Value)

      db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
      Dim strSQL
      ' The row is matched on the text column, compared with beg.ToString in the current culture.
      ' A row is found only when its stored text equals that string exactly, to the second, which
      ' is why FunblnUpdateChartI200 writes Date.Now.ToString there.
      strSQL = "PARAMETERS pSequencia Long, pDateTimeText Text; " & _
              "SELECT * FROM I200_grafico" & _
              " WHERE Sequencia = pSequencia" & _
              " AND date_Time_Text = pDateTimeText;"
      Dim qd As QueryDef = db.CreateQueryDef("", strSQL)
      qd.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
      qd.Parameters("pDateTimeText").Value = beg.ToString
      rs = qd.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)
      ' Index 3 is "Scroll Bar" in Sub_LoadControls. In any other mode, the value boxes are left
      ' as they are.
      If InteractivityToolComboBox.SelectedIndex = 3 Then
        If Not rs.EOF Then
          If chkEntrada.Checked Then
            txtEntrada.Text = rs.Fields("EAI1").Value
          Else
            txtEntrada.Text = String.Empty
          End If
          If chkTot.Checked Then
            txtTot.Text = rs.Fields("Totalizacao").Value
          Else
            txtTot.Text = String.Empty
          End If
          If chkTemp.Checked Then
            txtTemp.Text = rs.Fields("TAMB").Value
          Else
            txtTemp.Text = String.Empty
          End If
          If chkStatusGeral.Checked Then
            txtStatusGeral.Text = rs.Fields("StatusGeral").Value
          Else
            txtStatusGeral.Text = String.Empty
          End If
          txtAxisX.Text = beg.ToString()
        End If
      End If

      ' Horizontal cursor values are OLE dates, while vertical cursor values are plain numbers
      ' rounded to three decimals.
      XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
      YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
    Catch ex As Exception
    Finally
      fblnCameFromScroll = False
      Sub_FechaDAO(rs, db)
    End Try
  End Sub

  ''' <summary>
  ''' Copies the current X paging view back into the pickers, labels, duration box and unit
  ''' controls, so they describe what the scroll bar is showing.
  ''' </summary>
  Private Sub UpdatePreviewChart()
    Try
      ' IIf evaluates both branches, but the TypeOf test makes view Nothing when the paging view
      ' is not a date-time view. The first use of view then throws, and the empty Catch ends the
      ' method.
      Dim view As NDateTimeAxisPagingView = _
          CType(IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing), NDateTimeAxisPagingView)
      Dim begin As DateTime = view.Begin
      dtpDataInicial.Value = view.Begin
      dtpTimeInicial.Value = view.Begin

      'data final
      Dim tempoFinal As New TimeSpan(view.Length.Ticks)
      ' The end time is the view's begin plus its length. For example, begin 08:00 with a 2-hour
      ' length gives 10:00 in both end pickers.
      dtpDataFinal.Value = view.Begin + tempoFinal

      dtpTimeFinal.Value = view.Begin + tempoFinal

      ' Whole days of the difference are counted into the hours. Example: 1 day 2 h shows as
      ' 26:00.
      MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

      'time Inicial
      lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")

      'time Final
      lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

      ' The whole span is used, so a view of one day or more selects Dias. Changing the option or
      ' an up-down raises their handlers, which call SubUpdateScalaTempoX.
      Dim duracao As TimeSpan = tempoFinal
      If Math.Abs(duracao.Days) > 0 Then
        nUDDias.Value = duracao.Days
        optDias.Checked = True
      ElseIf Math.Abs(duracao.Hours) > 0 Then
        optHoras.Checked = True
        nUDHoras.Value = duracao.Hours
      ElseIf Math.Abs(duracao.Minutes) > 0 Then
        optMinutos.Checked = True
        nUDMinutos.Value = duracao.Minutes
      End If
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Rebuilds the X paging view from the unit option and up-down, counting back from the end date
  ''' and time in the pickers. The result is then written back into the start pickers, labels and
  ''' duration box.
  ''' </summary>
  Private Sub SubUpdateScalaTempoX()
    Try
      Dim dtFinal As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, _
                                  dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
      Dim dtInicial As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, _
                                    dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
      Dim diferenca As TimeSpan = dtFinal - dtInicial
      ' Any end at or before the start leaves the view unchanged.
      If diferenca.TotalSeconds <= 0 Then Exit Sub

      Dim m_timeSpan As TimeSpan
      Dim view As NDateTimeAxisPagingView
      If optMinutos.Checked Then
        ' The up-down's Decimal value is truncated with Fix. For example, end 10:00 with
        ' nUDMinutos 30 gives a view starting at 09:30 that is 30 minutes long.
        m_timeSpan = New TimeSpan(0, nUDMinutos.Value, 0)
        Dim startDate As DateTime = dtFinal - m_timeSpan

        Dim dtSpan As New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)

        view = New NDateTimeAxisPagingView(startDate, dtSpan)

        view.Enabled = True
      ElseIf optHoras.Checked Then
        m_timeSpan = New TimeSpan(nUDHoras.Value, 0, 0)
        Dim startDate As DateTime = dtFinal - m_timeSpan

        Dim dtSpan As New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour)

        view = New NDateTimeAxisPagingView(startDate, dtSpan)

        view.Enabled = True
      Else
        m_timeSpan = New TimeSpan(nUDDias.Value, 0, 0, 0, 0)
        Dim startDate As DateTime = dtFinal - m_timeSpan

        Dim dtSpan As New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day)

        view = New NDateTimeAxisPagingView(startDate, dtSpan)

        view.Enabled = True
      End If

      ' Replaces the X-axis paging view and shows the reset button, so the user can return to the
      ' full history.
      m_Chart.Axis(StandardAxis.PrimaryX).PagingView = view
      m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

      AddAxisScrollToolOnce(chartControl)

      Dim begin As DateTime = view.Begin
      ' Writing the pickers raises their ValueChanged handlers. Neither guard flag is set in this
      ' method, so SubUpdateScalaTempoXFromDateTimePicker runs for each picker whose value
      ' actually changes.
      dtpDataInicial.Value = view.Begin
      dtpTimeInicial.Value = view.Begin

      'data final
      Dim tempoFinal As New TimeSpan(view.Length.Ticks)
      dtpDataFinal.Value = view.Begin + tempoFinal

      dtpTimeFinal.Value = view.Begin + tempoFinal

      MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

      'time Inicial
      lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")

      'time Final
      lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

      chartControl.Refresh()
    Catch ex As Exception
      MsgBox("Internal error!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Rebuilds the X paging view from the four pickers, starting at the chosen start time. It runs
  ''' on every picker change unless a guard flag is set.
  ''' </summary>
  Private Sub SubUpdateScalaTempoXFromDateTimePicker()
    Try
      ' fblnControlChart is set while the form loads or code fills the pickers, and
      ' fblnCameFromScroll is set during scrolling. Either one stops a rebuild.
      If fblnControlChart Or fblnCameFromScroll Then Exit Sub

      Dim dataFinal As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, _
                                    dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
      Dim dataInicial As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, _
                                      dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
      Dim diferenca As TimeSpan = dataFinal - dataInicial
      ' Any negative range warns the user and changes nothing. An equal start and end exits
      ' silently, because the pickers are rebuilt to whole seconds.
      If diferenca.TotalDays < 0 Then
        MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
        Exit Sub
      ElseIf diferenca.TotalSeconds = 0 Then
        Exit Sub
      End If

      Dim view As NDateTimeAxisPagingView = Nothing
      ' Only the largest nonzero unit of the difference is kept, with the rest dropped. Example: 1
      ' day 5 h gives a 1-day view, and 2 h 30 min gives a 2-hour view. A range under one minute
      ' gives a view of those seconds.
      If diferenca.Days > 0 Then
        Dim dtSpan As New NDateTimeSpan(Fix(diferenca.Days), NDateTimeUnit.Day)
        view = New NDateTimeAxisPagingView(dataInicial, dtSpan)
        view.Enabled = True
      ElseIf diferenca.Hours > 0 Then
        Dim dtSpan As New NDateTimeSpan(Fix(diferenca.Hours), NDateTimeUnit.Hour)
        view = New NDateTimeAxisPagingView(dataInicial, dtSpan)
        view.Enabled = True
      ElseIf diferenca.Minutes > 0 Then
        Dim dtSpan As New NDateTimeSpan(Fix(diferenca.Minutes), NDateTimeUnit.Minute)
        view = New NDateTimeAxisPagingView(dataInicial, dtSpan)
        view.Enabled = True
      Else
        Dim dtSpan As New NDateTimeSpan(Fix(diferenca.Seconds), NDateTimeUnit.Second)
        view = New NDateTimeAxisPagingView(dataInicial, dtSpan)
        view.Enabled = True
      End If

      ' Charts(0) is the same chart held in m_Chart.
      chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = view
      chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

      AddAxisScrollToolOnce(chartControl)

      ' The duration box gets the full difference, not the truncated view length. So 2 h 30 min is
      ' shown in full while the view spans 2 hours.
      MaskedTextBox1.Text = FunStrDuracao(dataFinal - dataInicial)

      'time Inicial
      lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")

      'time Final
      lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

      'Atualizar o nud controls
      Dim duracao As TimeSpan = diferenca
      ' Setting the options and up-downs raises their handlers, which call SubUpdateScalaTempoX.
      ' That rebuilds the view counted back from the end time. These handlers fire only when a
      ' value actually changes.
      If Math.Abs(duracao.Days) > 0 Then
        nUDDias.Value = duracao.Days
        optDias.Checked = True
      ElseIf Math.Abs(duracao.Hours) > 0 Then
        optHoras.Checked = True
        nUDHoras.Value = duracao.Hours
      ElseIf Math.Abs(duracao.Minutes) > 0 Then
        optMinutos.Checked = True
        nUDMinutos.Value = duracao.Minutes
      End If


      chartControl.Refresh()
    Catch ex As Exception
      MsgBox("Internal error!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Docks all three Y scales in the FrontLeft zone. Any error only shows a message.
  ''' </summary>
  Private Sub UpdateAxisAnchors()
    Try
      ' Red axis on the front left
      m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

      ' Magenta axis on the front left
      m_MagentaAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

      ' Blue axis on the front left
      m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

      chartControl.Refresh()
    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Filled at the end of SubHistoricoI200Chart. XS, Tot and TAMB hold each series' own extremes,
  ''' and ValorMax and ValorMin hold the extremes over all three. ResetAxesButton_Click uses them to
  ''' fix the primary Y range.
  ''' </summary>
  Public fdbdMaxValueXS As Double = 0
  Public fdbdMinValueXS As Double = 0
  Public fdbdMaxValueTot As Double = 0
  Public fdbdMinValueTot As Double = 0
  Public fdbdMaxValueTAMB As Double = 0
  Public fdbdMinValueTAMB As Double = 0
  Public fdblValorMax As Double = 0
  Public fdblValorMin As Double = 0
  ' Show/Hide data legend.
  Private Sub ShowSeriesChart()
    Try
      ' Get the first legend of the chart and (Re)fill the data
      With chartControl.Legends(0)
        .Visible = True
        .Mode = LegendMode.Manual
        .Data.Items.Clear()

        ' Get the first series and assign its name to the data legend.
        If chkEntrada.Checked Then
          NlineEntrada.Visible = True
          Dim firstData As New NLegendItemCellData()
          firstData.Text = "Entrada"
          firstData.MarkShape = LegendMarkShape.Line
          With firstData
            .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            .MarkLineStyle.Color = Color.Red
          End With
          .Data.Items.Add(firstData)
        Else
          NlineEntrada.Visible = False
          txtEntrada.Text = String.Empty
        End If

        ' Get the second series and assign its name to the data legend.
        If chkTot.Checked Then
          NlineTot.Visible = True
          Dim secondData As New NLegendItemCellData()
          secondData.Text = "Totalizacao"
          secondData.MarkShape = LegendMarkShape.Line
          With secondData
            .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            .MarkLineStyle.Color = Color.Magenta
          End With
          .Data.Items.Add(secondData)
        Else
          NlineTot.Visible = False
          txtTot.Text = String.Empty
        End If

        ' Get the third series and assign its name to the data legend.
        If chkTemp.Checked Then
          NlineTemperatura.Visible = True
          Dim thirdData As New NLegendItemCellData()
          thirdData.Text = "Temperatura"
          thirdData.MarkShape = LegendMarkShape.Line
          With thirdData
            .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            .MarkLineStyle.Color = Color.Blue
          End With
          .Data.Items.Add(thirdData)
        Else
          NlineTemperatura.Visible = False
          txtTemp.Text = String.Empty
        End If

        ' refresh the data legend.
        .Refresh()

        chartControl.Refresh()
      End With
    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try

  End Sub


  ''' <summary>
  ''' Sets the X paging view so that it ends at the last record of the table. Its length comes from
  ''' the unit option and up-down. The table is read in IndexTotal order, so its last row is the
  ''' latest. An empty table makes Rows(-1) throw IndexOutOfRangeException, which is caught with
  ''' nothing changed.
  ''' </summary>
  Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
    If m_Chart Is Nothing Then Exit Sub

    Try

      'Definir o tempo inicial/final do grafico
      Dim ValorTempoFinal As DateTime = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time"))
      Dim ValorTempoInicial As DateTime = CDate(pDT_Inicial.Rows(0).Item("Date_Time"))

      Dim diferenca As TimeSpan = ValorTempoFinal - ValorTempoInicial

      Dim m_timeSpan As TimeSpan
      Dim view As NDateTimeAxisPagingView
      ' Example: last record at 14:00 with optHoras and nUDHoras 3 gives a view from 11:00 to
      ' 14:00.
      If optMinutos.Checked Then
        m_timeSpan = New TimeSpan(0, nUDMinutos.Value, 0)
        Dim startDate As DateTime = ValorTempoFinal - m_timeSpan

        Dim dtSpan As New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)
        view = New NDateTimeAxisPagingView(startDate, dtSpan)
      ElseIf optHoras.Checked Then
        m_timeSpan = New TimeSpan(nUDHoras.Value, 0, 0)
        Dim startDate As DateTime = ValorTempoFinal - m_timeSpan

        Dim dtSpan As New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour)
        view = New NDateTimeAxisPagingView(startDate, dtSpan)
      Else
        m_timeSpan = New TimeSpan(nUDDias.Value, 0, 0, 0, 0)
        Dim startDate As DateTime = ValorTempoFinal - m_timeSpan

        Dim dtSpan As New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day)
        view = New NDateTimeAxisPagingView(startDate, dtSpan)
      End If

      view.Enabled = True
      m_Chart.Axis(StandardAxis.PrimaryX).PagingView = view
      m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

      AddAxisScrollToolOnce(chartControl)

      ' Held while the pickers are written, so their handlers do not rebuild the view just set.
      fblnControlChart = True

      'Tempo inicial
      lblTimeInicial.Text = Format(ValorTempoFinal - m_timeSpan, "HH:mm:ss")
      dtpTimeInicial.Value = ValorTempoFinal - m_timeSpan
      dtpDataInicial.Value = ValorTempoFinal - m_timeSpan
      Dim dt_Inicial As DateTime = ValorTempoFinal - m_timeSpan

      lblTimeFinal.Text = Format(ValorTempoFinal, "HH:mm:ss")
      dtpTimeFinal.Value = ValorTempoFinal
      dtpDataFinal.Value = ValorTempoFinal
      MaskedTextBox1.Text = FunStrDuracao(ValorTempoFinal - dt_Inicial)

      fblnControlChart = False
      chartControl.Refresh()
    Catch ex As System.IndexOutOfRangeException
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Appends one reading to I200_grafico with the next Index and IndexTotal. It fills the value
  ''' boxes for checked series, then either leaves the scrolled view alone or reloads the current
  ''' sequence. Last, it starts frmMain's timer for the first pending window flag.
  ''' </summary>
  Public Function FunblnUpdateChartI200(ByVal pblnErrorLeitura As Boolean) As Boolean
    Dim lngIndex As Integer = 0
    Dim lngSequencia As Integer = 0
    Dim sngValor As Single = 0
    Dim strSQL As String = ""
    Dim db As Database = Nothing
    Dim rs As Recordset = Nothing

    Try
      Dim lngIndexTotal As Integer
      lngIndexTotal = 0

      db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

      strSQL = "SELECT * FROM I200_grafico ORDER BY IndexTotal ASC;"
      ' Ordered by IndexTotal, so MoveLast reaches the row with the highest running index.
      rs = db.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

      'New record
      If Not rs.EOF Then
        rs.MoveLast(0)
        lngIndexTotal = CInt(rs.Fields("IndexTotal").Value)
        lngIndex = CInt(rs.Fields("Index").Value)
        lngSequencia = CInt(rs.Fields("Sequencia").Value)
        ' Both counters continue from the last row. IndexTotal never restarts, while Index
        ' restarts within each new sequence.
        lngIndex = lngIndex + 1
        lngIndexTotal = lngIndexTotal + 1
      Else
        'Adicionando o primeiro registro
        lngIndexTotal = 1
        lngIndex = 1
        lngSequencia = 1
      End If

      'Criar uma nova sequencia de registro.
      If lngIndex = 32768 Then
        lngSequencia = lngSequencia + 1
        lngIndex = 1
      End If

      rs.AddNew()
      rs.Fields("Sequencia").Value = lngSequencia
      rs.Fields("Index").Value = lngIndex
      rs.Fields("Varredura").Value = 1
      rs.Fields("Tipo_Grafico").Value = 1
      rs.Fields("IndexTotal").Value = lngIndexTotal

      ' When the read failed, all four readings are stored as zero, and the text boxes keep their
      ' previous contents.
      If pblnErrorLeitura Then
        rs.Fields("EAI1").Value = 0
        rs.Fields("Totalizacao").Value = 0
        rs.Fields("TAMB").Value = 0
        rs.Fields("StatusGeral").Value = 0
      Else
        'EAI1
        strSQL = "SELECT * FROM [I200_Modbus] WHERE Mnemonico = 'EAI1' ;"
        ' Each reading is looked up by its mnemonic in the I200_Modbus table of Trab.mdb.
        sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        rs.Fields("EAI1").Value = sngValor
        If chkEntrada.Checked Then
          txtEntrada.Text = CStr(sngValor)
        Else
          txtEntrada.Text = String.Empty
        End If


        'TOT_OUT1, TOT_OUT2
        Dim sngValor_MagnTotaliz1, sngValor_MagnTotaliz2 As Integer
        Dim byteValor_BytesTot() As Byte
        strSQL = "SELECT * FROM [I200_Modbus] WHERE Mnemonico = 'TOT_OUT1' ;"
        sngValor_MagnTotaliz1 = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
        strSQL = "SELECT * FROM [I200_Modbus] WHERE Mnemonico = 'TOT_OUT2' ;"
        sngValor_MagnTotaliz2 = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
        Try
          ' The two registers are split into low and high bytes, TOT_OUT2 first. For example,
          ' TOT_OUT2 = 258 gives bytes 2 and 1. A register below 0 or above 65535 makes CByte
          ' throw, and the total is then stored as 0.
          byteValor_BytesTot = New Byte() {CByte(sngValor_MagnTotaliz2 Mod 256), CByte(sngValor_MagnTotaliz2 \ 256), _
                                           CByte(sngValor_MagnTotaliz1 Mod 256), CByte(sngValor_MagnTotaliz1 \ 256)}
          Call FunBln_Convert_4BytesToFloat(byteValor_BytesTot, sngValor)
        Catch ex As Exception
          sngValor = 0
        End Try
        ' CInt rounds the total to the nearest whole number, with halves going to the even number,
        ' before it is stored.
        rs.Fields("Totalizacao").Value = CInt(sngValor)
        If chkTot.Checked Then
          txtTot.Text = CStr(sngValor)
        Else
          txtTot.Text = String.Empty
        End If

        'TAMB
        strSQL = "SELECT * FROM [I200_Modbus] WHERE Mnemonico = 'TAMB' ;"
        sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        rs.Fields("TAMB").Value = sngValor
        If chkTemp.Checked Then
          txtTemp.Text = CStr(sngValor)
        Else
          txtTemp.Text = String.Empty
        End If

        'STDIV
        strSQL = "SELECT * FROM [I200_Modbus] WHERE Mnemonico = 'STDIV' ;"
        sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        rs.Fields("StatusGeral").Value = sngValor
        If chkStatusGeral.Checked Then
          txtStatusGeral.Text = CStr(sngValor)
        Else
          txtStatusGeral.Text = String.Empty
        End If

      End If

      ' Both timestamp columns are written. The text column is the one ScrollBar_ValueChanged
      ' searches.
      rs.Fields("Date_Time").Value = Date.Now()
      rs.Fields("date_Time_Text").Value = Date.Now.ToString
      Dim intIDEqui As Integer = 0
      Dim strNomeEqui As String = ""
      Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
      rs.Fields("Tipo_Equip").Value = intIDEqui

      rs.Update()
      rs.Close()
      db.Close()
      db = Nothing

      'Atualizar grafico
      If InteractivityToolComboBox.SelectedIndex = 3 Then
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
        chartControl.Refresh()
      Else
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
        Call SubUpdateI200Chart(lngSequencia)
      End If


      ' se as telas config estavam visiveis, fecha janela configuração e
      ' abre nela então visualização de janela de monitoração
      If gblnShowFormGrafico Then
        gblnShowFormGrafico = False
        frmMain.tmrFormShow.Interval = 1 ' janela de grafico
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowFormMonitoracao Then
        gblnShowFormMonitoracao = False
        frmMain.tmrFormShow.Interval = 2 ' janela de monitoração
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmConfigDM310 Then
        gblnShowfrmConfigDM310 = False
        frmMain.tmrFormShow.Interval = 3 ' janela de config DM310
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmTestComm Then
        gblnShowfrmTestComm = False
        frmMain.tmrFormShow.Interval = 4 ' janela de test comm
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmMonitoraAlarme Then
        gblnShowfrmMonitoraAlarme = False
        frmMain.tmrFormShow.Interval = 5 ' janela de monitor alarme
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmPSM750 Then
        gblnShowfrmPSM750 = False
        frmMain.tmrFormShow.Interval = 6 ' janela de psm750
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmConfigXM210 Then
        gblnShowfrmConfigXM210 = False
        frmMain.tmrFormShow.Interval = 7 ' janela de config XM210
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmXM210_Dwl_Up Then
        gblnShowfrmXM210_Dwl_Up = False
        frmMain.tmrFormShow.Interval = 8 ' janela de down/up XM210
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmMonitoraAlarmeI200 Then
        gblnShowfrmMonitoraAlarmeI200 = False
        frmMain.tmrFormShow.Interval = 10 ' janela de monitor alarme I200
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmConfigI200 Then
        gblnShowfrmConfigI200 = False
        frmMain.tmrFormShow.Interval = 11 ' janela de config I200
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmConfigXM101 Then
        gblnShowfrmConfigXM101 = False
        frmMain.tmrFormShow.Interval = 12 ' janela de config XM101
        frmMain.tmrFormShow.Enabled = True
      ElseIf gblnShowfrmConfigI200 Then
        gblnShowfrmConfigI200 = False
        frmMain.tmrFormShow.Interval = 17 ' janela de config I200
        frmMain.tmrFormShow.Enabled = True
      End If

    Catch ex As Exception
      ' On error the DAO objects are closed, and the chart update and window scheduling are
      ' skipped.
      Sub_FechaDAO(rs, db)
    End Try

  End Function

  ''' <summary>
  ''' Restores the graph menu and toolbar state and clears the history path, so cmdIniciar refuses
  ''' to start until a file is chosen again. It also closes frmHistorico if it is open.
  ''' </summary>
  Private Sub frmI200_Chart_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    'change state from grafico in toolbar and menu bar!
    frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
    gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
    If MGE_CheckIsFormOpened("frmHistorico") Then
      frmHistorico.Close()
    End If
  End Sub

  ''' <summary>
  ''' Loads every row of one sequence and fills the three series with values against Date_Time. It
  ''' then restyles the axes, routes each series to its own Y axis and sets the X view to end at the
  ''' newest record.
  ''' </summary>
  Public Sub SubUpdateI200Chart(pintSequence As Integer)
    Try

      Dim cn As New OleDbConnection()
      Dim cm As New OleDbCommand()
      Dim da As New OleDbDataAdapter()

      ' Uses the Jet OLE DB provider on the history file chosen in frmHistorico.
      cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
          "Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
      cm.Connection = cn
      cm.CommandText = "Select * From I200_Grafico WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
      ' OleDb parameters are positional, so the value added here fills the single "?" whatever its
      ' name.
      cm.Parameters.AddWithValue("@Sequencia", pintSequence)

      da.SelectCommand = cm
      Dim dt As New DataTable()
      ' Fill opens and closes the connection itself.
      da.Fill(dt)

      ' Binds the data to the line series.
      NlineEntrada.Values.Clear()
      NlineEntrada.Values.FillFromDataTable(dt, "EAI1")
      NlineEntrada.XValues.Clear()
      ' These X values are used because CreateLineSeries sets UseXValues.
      NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")
      ' Created binding for the second series.
      NlineTot.Values.Clear()
      NlineTot.Values.FillFromDataTable(dt, "Totalizacao")
      NlineTot.XValues.Clear()
      NlineTot.XValues.FillFromDataTable(dt, "Date_Time")
      ' Created binding for the third.
      NlineTemperatura.Values.Clear()
      NlineTemperatura.Values.FillFromDataTable(dt, "TAMB")
      NlineTemperatura.XValues.Clear()
      NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")

      ' Replaces the three Y configurators, adding the "#0.##" label format.
      Call AjusteScalaEixos()

      Dim configurator As New NDateTimeScaleConfigurator()
      configurator.EnableUnitSensitiveFormatting = False

      configurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

      configurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
      configurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)

      ' Without rounding to ticks, the X scale starts and ends at the data rather than at the
      ' nearest tick.
      configurator.RoundToTickMax = False
      configurator.RoundToTickMin = False


      m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = configurator

      ' Markers and data labels are turned off for every series on reload.
      MostrarMarcador_Valor(NlineEntrada, False, False)
      NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

      MostrarMarcador_Valor(NlineTot, False, False)
      NlineTot.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineTot.DisplayOnAxis(StandardAxis.SecondaryY, True)

      MostrarMarcador_Valor(NlineTemperatura, False, False)
      NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
      NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

      ' Sets the X view from the loaded table. An empty table leaves the previous view.
      Call UpdateAxis(dt)

      ShowSeriesChart()
      ' Runs after the axis routing above, because ShowScale may attach Totalizacao and
      ' Temperatura to the primary Y axis again.
      ShowScale(chkShowScale.Checked)

      chartControl.Refresh()

      cn.Dispose()
      cm.Dispose()
      da.Dispose()
      dt.Dispose()

    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Shows or hides the magenta and blue scales. When they are hidden, Totalizacao and Temperatura
  ''' are also drawn against the always-visible red scale, so all three series share one range.
  ''' </summary>
  Public Sub ShowScale(pblnShow As Boolean)
    Try
      m_RedAxis.Visible = True
      m_MagentaAxis.Visible = pblnShow
      m_BlueAxis.Visible = pblnShow
      If pblnShow Then
        NlineTot.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
      Else
        NlineTot.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
      End If
    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Loads the sequence chosen in gstructDadosTrend and builds a paging view that starts at the
  ''' first record and spans the whole history in its largest whole unit. It then fills the pickers
  ''' and computes the min and max values used by ResetAxesButton_Click.
  ''' </summary>
  Public Sub SubHistoricoI200Chart()
    Try
      ' Held for the whole load, so picker writes do not rebuild the view. Each Catch resets it.
      fblnControlChart = True

      Dim cn As New OleDbConnection()
      Dim cm As New OleDbCommand()
      Dim da As New OleDbDataAdapter()


      cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
          "Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
      cm.Connection = cn
      cm.CommandText = "Select * From I200_Grafico  Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
      cm.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)

      da.SelectCommand = cm

      Dim dt As New DataTable()
      da.Fill(dt)
      NlineEntrada.Values.Clear()
      NlineEntrada.Values.FillFromDataTable(dt, "EAI1")
      NlineEntrada.XValues.Clear()
      NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

      ' Created binding for the second series.
      NlineTot.Values.Clear()
      NlineTot.Values.FillFromDataTable(dt, "Totalizacao")
      NlineTot.XValues.Clear()
      NlineTot.XValues.FillFromDataTable(dt, "Date_Time")

      ' Created binding for the third.
      NlineTemperatura.Values.Clear()
      NlineTemperatura.Values.FillFromDataTable(dt, "TAMB")
      NlineTemperatura.XValues.Clear()
      NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")

      Call AjusteScalaEixos()

      Dim configurator As New NDateTimeScaleConfigurator()
      configurator.EnableUnitSensitiveFormatting = False

      configurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

      configurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
      configurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)

      m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = configurator

      MostrarMarcador_Valor(NlineEntrada, False, False)
      NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

      MostrarMarcador_Valor(NlineTot, False, False)
      NlineTot.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineTot.DisplayOnAxis(StandardAxis.SecondaryY, True)

      MostrarMarcador_Valor(NlineTemperatura, False, False)
      NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
      NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
      NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)


      If m_Chart Is Nothing Then Exit Sub

      'Definir o tempo inicial/final do grafico
      Dim ValorTempoFinal As DateTime = CDate(dt.Rows(dt.Rows.Count - 1).Item("Date_Time"))
      Dim ValorTempoInicial As DateTime = CDate(dt.Rows(0).Item("Date_Time"))
      Dim diferenca As TimeSpan = ValorTempoFinal - ValorTempoInicial

      Dim m_timeSpan As TimeSpan
      Dim view As NDateTimeAxisPagingView = Nothing

      'Dias
      If diferenca.Days > 0 Then
        m_timeSpan = New TimeSpan(0, diferenca.Days, 0)
        Dim startDate As DateTime = ValorTempoInicial
        Dim dtSpan As New NDateTimeSpan(Fix(diferenca.Days), NDateTimeUnit.Day)

        view = New NDateTimeAxisPagingView(startDate, dtSpan)
        ' The small step is one twentieth of the span, truncated. 3 days gives 72 / 20 = 3.6, so 3
        ' hours. 5 hours gives 300 / 20 = 15 minutes, and 10 minutes gives 30 seconds.
        view.SmallChange = New NDateTimeSpan(Fix(((diferenca.Days * 24) / 20)), NDateTimeUnit.Hour)
        view.Enabled = True
        view.AutoSmallChange = True

        'Horas
      ElseIf diferenca.Hours > 0 Then
        m_timeSpan = New TimeSpan(0, diferenca.Hours, 0)
        Dim startDate As DateTime = ValorTempoInicial
        Dim dtSpan As New NDateTimeSpan(Fix(diferenca.Hours), NDateTimeUnit.Hour)

        view = New NDateTimeAxisPagingView(startDate, dtSpan)
        view.SmallChange = New NDateTimeSpan(Fix(((diferenca.Hours * 60) / 20)), NDateTimeUnit.Minute)
        view.Enabled = True
        view.AutoSmallChange = True

        'Minutos
      ElseIf diferenca.Minutes > 0 Then
        m_timeSpan = New TimeSpan(0, diferenca.Minutes, 0)
        Dim startDate As DateTime = ValorTempoInicial
        Dim dtSpan As New NDateTimeSpan(Fix(diferenca.Minutes), NDateTimeUnit.Minute)

        view = New NDateTimeAxisPagingView(startDate, dtSpan)
        view.SmallChange = New NDateTimeSpan(Fix(((diferenca.Minutes * 60) / 20)), NDateTimeUnit.Second)
        view.Enabled = True
        view.AutoSmallChange = True

      End If

      ' Set initial Axis PagingView
      m_Chart.Axis(StandardAxis.PrimaryX).PagingView = view
      m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
      m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

      AddAxisScrollToolOnce(chartControl)

      'Tempo inicial
      lblTimeInicial.Text = Format(ValorTempoInicial, "HH:mm:ss")
      dtpTimeInicial.Value = ValorTempoInicial
      dtpDataInicial.Value = ValorTempoInicial
      ' This equals ValorTempoInicial, so the box shows the length of the whole history, its
      ' whole days counted into the hours.
      Dim dt_Inicial As DateTime = ValorTempoFinal - diferenca

      lblTimeFinal.Text = Format(ValorTempoFinal, "HH:mm:ss")
      dtpTimeFinal.Value = ValorTempoFinal
      dtpDataFinal.Value = ValorTempoFinal
      MaskedTextBox1.Text = FunStrDuracao(ValorTempoFinal - dt_Inicial)

      ShowSeriesChart()
      ShowScale(chkShowScale.Checked)
      chartControl.Refresh()

      cn.Dispose()
      cm.Dispose()
      da.Dispose()
      dt.Dispose()
      fblnControlChart = False

      ' Adds and backfills the Date_Time_Text column when the file lacks it, so later scroll
      ' lookups can match rows.
      Call Sub_CheckFieldDate_Time_Text()

      'Valor max/min para Eixo primary
      fdbdMaxValueXS = (NlineEntrada.Values(NlineEntrada.Values.FindMaxValue))
      fdbdMinValueXS = (NlineEntrada.Values(NlineEntrada.Values.FindMinValue))
      fdbdMaxValueTot = (NlineTot.Values(NlineTot.Values.FindMaxValue))
      fdbdMinValueTot = (NlineTot.Values(NlineTot.Values.FindMinValue))
      fdbdMaxValueTAMB = (NlineTemperatura.Values(NlineTemperatura.Values.FindMaxValue))
      fdbdMinValueTAMB = (NlineTemperatura.Values(NlineTemperatura.Values.FindMinValue))
      Dim myArray As Array
      ' The six extremes are rounded with CInt, then sorted ascending, so index 0 is the overall
      ' minimum and index 5 the maximum. For example, {12, 300, 25, 3, 0, 18} sorts to {0, 3, 12,
      ' 18, 25, 300}, giving a range of 0 to 300.
      myArray = {CInt(fdbdMaxValueXS), CInt(fdbdMaxValueTot), CInt(fdbdMaxValueTAMB), CInt(fdbdMinValueXS), CInt(fdbdMinValueTot), CInt(fdbdMinValueTAMB)}
      ordenacaoPorInsercao(myArray)
      fdblValorMax = myArray(5)
      fdblValorMin = myArray(0)

    Catch ex As System.IndexOutOfRangeException
      fblnControlChart = False
    Catch ex As Exception
      fblnControlChart = False
    End Try
  End Sub

  ''' <summary>
  ''' Insertion sort into ascending order. Each element is shifted right past larger values until
  ''' its slot is found, so equal values keep their order.
  ''' </summary>
  Private Sub ordenacaoPorInsercao(ByRef arr As Array)
    Dim chave As Integer = 0
    Dim j As Integer = 0
    Dim i As Integer = 0
    For i = 1 To arr.Length - 1
      chave = CInt(arr.GetValue(i))
      j = i - 1
      While (j >= 0 AndAlso CInt(arr.GetValue(j)) > chave)
        arr.SetValue(arr.GetValue(j), j + 1)
        j = j - 1
      End While
      arr.SetValue(chave, j + 1)
    Next i
  End Sub

  ''' <summary>
  ''' Gives each Y axis a new configurator in its colour. Only the red one draws grid lines. All
  ''' three format labels with "#0.##", so 3.14159 shows as 3.14 and 5 shows as 5.
  ''' </summary>
  Private Sub AjusteScalaEixos()
    Dim configurator As NLinearScaleConfigurator

    configurator = New NLinearScaleConfigurator()

    m_RedAxis.ScaleConfigurator = configurator
    configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
    configurator.RulerStyle.BorderStyle.Color = Color.Red

    configurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
    configurator.OuterMajorTickStyle.LineStyle.Color = Color.Red

    configurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
    configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)
    'Set the number format for the scale labels
    configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


    '--------------------
    configurator = New NLinearScaleConfigurator()

    m_MagentaAxis.ScaleConfigurator = configurator
    configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
    configurator.RulerStyle.BorderStyle.Color = Color.Magenta

    configurator.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
    configurator.OuterMajorTickStyle.LineStyle.Color = Color.Magenta

    configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
    'Set the number format for the scale labels
    configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    '---------------------
    configurator = New NLinearScaleConfigurator()

    m_BlueAxis.ScaleConfigurator = configurator
    configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
    configurator.RulerStyle.BorderStyle.Color = Color.Blue

    configurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
    configurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue

    configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
    'Set the number format for the scale labels
    configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
  End Sub

  ''' <summary>
  ''' Returns when m_DateTimeScale is Nothing. With list empty, values(list.Count - 1) is
  ''' values(-1), a zero-length array, so the loop body does not run.
  ''' </summary>
  Private Sub UpdateDateTimeScale()
    If m_DateTimeScale Is Nothing Then
      Exit Sub
    End If
    Dim list As New ArrayList()

    Dim values(list.Count - 1) As NDateTimeUnit
    Dim i As Integer
    For i = 0 To values.Length - 1
      Try
        values(i) = CType(list(i), NDateTimeUnit)
      Catch ex As Exception
      End Try
    Next i
    ' Set the auto date time units for the scale
    m_DateTimeScale.EnableUnitSensitiveFormatting = True
    m_DateTimeScale.AutoDateTimeUnits = values

    m_Chart.Refresh()
  End Sub

  ''' <summary>
  ''' Adds a line series to m_Chart that uses X values, with cylinder markers and "&lt;value&gt;
  ''' &lt;label&gt;" data labels in darkColor. The load methods later hide the markers and labels.
  ''' </summary>
  Private Function CreateLineSeries(lightColor As Color, darkColor As Color) As NLineSeries
    Dim lineSeries As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
    lineSeries.UseXValues = True
    lineSeries.BorderStyle.Color = darkColor
    ' Set data label format to <value> <label> and make sure it's visible
    lineSeries.DataLabelStyle.Format = "<value> <label>"
    lineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
    lineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
    lineSeries.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)
    lineSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
    lineSeries.DataLabelStyle.Visible = True
    lineSeries.InflateMargins = True
    ' Create a marker for it and make it visible
    lineSeries.MarkerStyle.Visible = True
    lineSeries.MarkerStyle.BorderStyle.Color = darkColor
    lineSeries.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
    lineSeries.MarkerStyle.PointShape = PointShape.Cylinder
    lineSeries.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
    lineSeries.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)


    Return lineSeries
  End Function

  ''' <summary>
  ''' Sets marker and data label visibility for one series from the two flags.
  ''' </summary>
  Private Function MostrarMarcador_Valor(line As NLineSeries, pblnMarcador As Boolean, pblnValor As Boolean)
    line.MarkerStyle.Visible = pblnMarcador
    line.DataLabelStyle.Visible = pblnValor
  End Function

#Region "Context menu"

#Region "Running Tab"

  ''' <summary>
  ''' Starts trend logging by setting the gcstOLTrendState bit. It refuses when the online bit is
  ''' clear or no history file path is set; a Nothing path and an empty path get the same message.
  ''' </summary>
  Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
    If (gintOnLineStatus And gcstOnlineState) = 0 Then
      MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
      Exit Sub
    End If
    If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
      MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & _
             "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
      Exit Sub
    ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
      MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & _
             "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
      Exit Sub
    End If

    ' While logging, Start and Historico are disabled, and Stop is the only way back.
    cmdIniciar.Enabled = False
    cmdHistorico.Enabled = False
    cmdParar.Enabled = True
    gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState
  End Sub

  Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
    ' Does nothing unless logging is running, which is when Start is disabled.
    If cmdIniciar.Enabled = True Then Exit Sub

    cmdIniciar.Enabled = True
    cmdHistorico.Enabled = True
    cmdParar.Enabled = False
    ' Clears only the trend bit and keeps the other status bits.
    gintOnLineStatus = gintOnLineStatus And Not gcstOLTrendState
  End Sub

  ''' <summary>
  ''' Opens frmHistorico, which FormClosed also closes.
  ''' </summary>
  Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
    Dim intIDEqui As Integer = 0
    Dim strNomeEqui As String = ""
    Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
    Call frmHistorico.Show()
  End Sub

#End Region


#End Region

  ''' <summary>
  ''' Each picker handler rebuilds the view first and then records the picker's value.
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

  Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
    SubUpdateScalaTempoXFromDateTimePicker()
    dtTimeFinal = dtpTimeFinal.Value
  End Sub

  Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

  End Sub

  Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

  End Sub

  Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
    SubUpdateScalaTempoXFromDateTimePicker()
    dtDataFinal = dtpDataFinal.Value
  End Sub

  Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
    SubUpdateScalaTempoXFromDateTimePicker()
    dtTimeInicial = dtpTimeInicial.Value
  End Sub
  ''' <summary>
  ''' Shared by both axis cursors. For example, a vertical cursor value of 12.34567 shows as 12.346.
  ''' </summary>
  Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
    YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
  End Sub

#Region "Variables"

  ''' <summary>
  ''' The axes currently carrying the cursors. They stay Nothing until UpdateCursorFromControls runs
  ''' with a pen selected.
  ''' </summary>
  Private primaryXAxis As NAxis
  Private primaryYAxis As NAxis
  Private axis As NAxis
  Private axisY As NAxis
  ''' <summary>
  ''' Created in Sub_LoadControls. The horizontal cursor lives on the X axis and the vertical cursor
  ''' on the chosen Y axis.
  ''' </summary>
  Private m_HorizontalAxisCursor As NAxisCursor
  Private m_VerticalAxisCursor As NAxisCursor

  Private m_DataCursorTool As NDataCursorTool
  Private m_DataZoomTool As NDataZoomTool

  ''' <summary>
  ''' Guard flags that make SubUpdateScalaTempoXFromDateTimePicker return, so code that fills the
  ''' pickers does not rebuild the view.
  ''' </summary>
  Private fblnControlChart As Boolean
  Private fblnCameFromScroll As Boolean
  Private m_PrintDocument As PrintDocument

#End Region
  ''' <summary>
  ''' Sets every picker to now with fblnControlChart held, so no view is built. It then fills the
  ''' combo boxes and sets up the cursors.
  ''' </summary>
  Private Sub frmI200_Chart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    fblnControlChart = True 'Realiza monitoração independente de valor atualizado.
    dtpDataInicial.Value = Now()
    dtpTimeFinal.Value = Now()

    dtpDataFinal.Value = Now()
    dtpTimeInicial.Value = Now()

    dtDataInicial = dtpDataInicial.Value
    dtTimeInicial = dtpTimeFinal.Value

    dtDataFinal = dtpDataFinal.Value
    dtTimeFinal = dtpTimeInicial.Value

    '--------------------------
    Call Sub_LoadControls()
    fblnControlChart = False


  End Sub

  ''' <summary>
  ''' Adds a 255-character text column Date_Time_Text when the file lacks it, then copies Date_Time
  ''' into it for every row. Files that already have the column are left unchanged. The database is
  ''' closed in Finally on every path.
  ''' </summary>
  Private Sub Sub_CheckFieldDate_Time_Text()
    Dim db As Database = Nothing
    Try
      Application.UseWaitCursor = True
      db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

      If Not MOD_FunBool_CampoExistente(db, "I200_Grafico", "Date_Time_Text") Then
        Call Mod_SubAdicionaCampo(db, "I200_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)
        Dim dr As Recordset
        Dim strSQL
        strSQL = "SELECT * FROM I200_grafico ORDER BY IndexTotal ASC;"
        dr = db.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        If Not dr.EOF Then
          While Not dr.EOF
            dr.Edit()
            dr.Fields("Date_Time_Text").Value = dr.Fields("Date_Time").Value
            dr.Update()
            dr.MoveNext()
          End While
          dr.MoveLast(0)
        End If
        dr.Close()
      End If
      Application.UseWaitCursor = False
    Catch ex As Exception
      Application.UseWaitCursor = False
    Finally
      If db IsNot Nothing Then db.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Fills the combo boxes in a fixed order, because code elsewhere acts on their indexes. It
  ''' creates the two axis cursors, then selects the first item of each combo, which runs
  ''' UpdateCursorFromControls and the tool handler.
  ''' </summary>
  Private Sub Sub_LoadControls()


    ' Fill the cursor pen combobox
    CursorPen.Items.Add("Entrada")
    CursorPen.Items.Add("Totalizacao")
    CursorPen.Items.Add("Temperatura")


    ' Fill the interactivity tool combobox
    InteractivityToolComboBox.Items.Add("None")
    InteractivityToolComboBox.Items.Add("Data Zoom")
    InteractivityToolComboBox.Items.Add("Data Cursor")
    ' Index 3 is the value tested for scroll mode in ScrollBar_ValueChanged, FunblnUpdateChartI200
    ' and the tool handler.
    InteractivityToolComboBox.Items.Add("Scroll Bar")
    InteractivityToolComboBox.Items.Add("Zoom")
    InteractivityToolComboBox.Items.Add("Offset")

    ' Fill the horizontal/vertical axis snap mode comboboxes

    HorizontalAxisSnapModeComboBox.Items.Add("None")
    ' The item order must follow AxisValueSnapMode, because the selected index is cast straight to
    ' that enum.
    HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
    HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
    HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
    HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

    VerticalAxisSnapModeComboBox.Items.Add("None")
    VerticalAxisSnapModeComboBox.Items.Add("Ruler")
    VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
    VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
    VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

    ' Create the horizontal and vertical axis cursors and try to synchronize them 
    ' with mouse touch, up and move events
    m_Chart = chartControl.Charts(0)
    m_HorizontalAxisCursor = New NAxisCursor()
    ' Each cursor is drawn across the range of the other axis.
    m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryY)
    AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

    m_VerticalAxisCursor = New NAxisCursor()
    m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)

    AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

    ' Initialize the controls through the options of the chart
    MouseMoveCheckBox.Checked = True
    ' CursorPen is set before InteractivityToolComboBox, so primaryXAxis and primaryYAxis exist
    ' when the tool handler clears their cursors.
    CursorPen.SelectedIndex = 0
    InteractivityToolComboBox.SelectedIndex = 0
    HorizontalAxisSnapModeComboBox.SelectedIndex = 0
    VerticalAxisSnapModeComboBox.SelectedIndex = 0

    ' Set the selection to the UI
    Dim chart As NChart = chartControl.Charts(0)
    chartControl.Controller.Selection.Clear()

    chartControl.Controller.Selection.Add(chart)

  End Sub

  ''' <summary>
  ''' Puts the two cursors on PrimaryX and on the Y axis of the chosen pen, applies the snap modes
  ''' and mouse sync flags, and recreates one range selection.
  ''' </summary>
  Private Sub UpdateCursorFromControls()
    Try
      m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
      m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

      ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
      ' axis only.
      If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

      ' Pen 0 uses the red primary Y axis, pen 1 the magenta secondary Y axis and pen 2 the blue
      ' custom axis.
      Select Case CursorPen.SelectedIndex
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

      ' Init the mouse action to none for the horizontal and vertical axis cursors,
      ' then check the mouse action check box check state.
      ' Set the synchronize mode for both axis cursors
      '---------------------------------------------------------------------

      m_HorizontalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
      m_VerticalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
      ' The checked boxes are combined with Or. For example, Down and Move both checked gives Down
      ' Or Move.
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

      ' Create a range selection
      Dim cartChart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)
      ' The range selection is always on PrimaryX and PrimaryY, whichever pen is chosen.
      cartChart.RangeSelections.Clear()

      Dim rangeSelection As New NRangeSelection()
      rangeSelection.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
      rangeSelection.VerticalAxisId = Fix(StandardAxis.PrimaryY)
      rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
      rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
      cartChart.RangeSelections.Add(rangeSelection)
    Catch ex As Exception
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Shared by all three unit options. Switching options fires this for both the unchecked and the
  ''' checked option, so SubUpdateScalaTempoX can run twice per switch.
  ''' </summary>
  Private Sub optMinutos_CheckedChanged(sender As Object, e As EventArgs) Handles optMinutos.CheckedChanged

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
  ''' Each up-down change rebuilds the view counted back from the end time.
  ''' </summary>
  Private Sub nUDMinutos_ValueChanged(sender As Object, e As EventArgs) Handles nUDMinutos.ValueChanged
    SubUpdateScalaTempoX()
  End Sub

  Private Sub nUDHoras_ValueChanged(sender As Object, e As EventArgs) Handles nUDHoras.ValueChanged
    SubUpdateScalaTempoX()
  End Sub

  ''' <summary>
  ''' Ignored while logging, which is when Start is disabled.
  ''' </summary>
  Private Sub chkShowScale_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowScale.CheckedChanged
    'except for modo monitoração
    If Not cmdIniciar.Enabled Then Exit Sub
    ShowScale(chkShowScale.Checked)
    chartControl.Refresh()
  End Sub

  Private Sub chkScroll_CheckedChanged(sender As Object, e As EventArgs)


    'except for modo monitoração
    If Not cmdIniciar.Enabled Then Exit Sub
    m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
    m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

    chartControl.Refresh()


  End Sub

  Private Sub chartControl_MouseDown(sender As Object, e As MouseEventArgs) Handles chartControl.MouseDown
    vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
  End Sub

  ''' <summary>
  ''' Installs the tool for the chosen index and adjusts the cursors and scroll bar. Indexes follow
  ''' the item order in Sub_LoadControls.
  ''' </summary>
  Private Sub InteractivityToolComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
    Try
      Dim tool As NTool = Nothing

      Select Case InteractivityToolComboBox.SelectedIndex
        Case 0
          tool = New NAxisScrollTool()
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
        Case 1
          Dim dataZoomTool1 As NAxisScrollTool = New NAxisScrollTool()
          chartControl.Controller.Tools.Add(dataZoomTool1)

          With chartControl.Charts(0)
            tool = m_DataZoomTool
          End With

          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
        Case 2
          tool = m_DataCursorTool
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
          primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
          primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
        Case 3
          ' Warns when the trend bit is set, because scroll mode stops chart updates while logging
          ' continues.
          If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
            MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
          End If
          tool = New NAxisScrollTool()
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()

          ' The scroll bar and paging are enabled only when not logging. During logging, the
          ' scroll bar stays hidden.
          If cmdIniciar.Enabled Then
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
          tool = New NZoomTool
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
        Case 5
          tool = New NOffsetTool()
          primaryXAxis.Cursors.Clear()
          primaryYAxis.Cursors.Clear()
      End Select

      ' Every mode other than Scroll Bar hides the X scroll bar and its reset button.
      If Not InteractivityToolComboBox.SelectedIndex = 3 Then
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
      End If
      ' Clearing first leaves the chosen tool as the only one, removing any tool added above.
      chartControl.Controller.Tools.Clear()
      chartControl.Controller.Tools.Add(tool)
      chartControl.Refresh()
    Catch ex As Exception
      MsgBox("Error Internal!", MsgBoxStyle.Critical)
    End Try
  End Sub

  Private Sub CursorAxesComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CursorPen.SelectedIndexChanged
    UpdateCursorFromControls()
  End Sub

  Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
    UpdateCursorFromControls()
  End Sub

  Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
    UpdateCursorFromControls()
  End Sub

  Private Sub MouseDownCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles MouseDownCheckBox.CheckedChanged
    UpdateCursorFromControls()
  End Sub

  Private Sub MouseUpCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles MouseUpCheckBox.CheckedChanged
    UpdateCursorFromControls()
  End Sub

  Private Sub MouseMoveCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles MouseMoveCheckBox.CheckedChanged
    UpdateCursorFromControls()
  End Sub

  ''' <summary>
  ''' Reloads the whole history, removes the cursors and fixes the primary Y range from the min and
  ''' max values computed by that reload.
  ''' </summary>
  Private Sub ResetAxesButton_Click(sender As Object, e As EventArgs) Handles ResetAxesButton.Click
    Application.UseWaitCursor = True
    Call SubHistoricoI200Chart()

    Dim grafAxisX = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)
    primaryXAxis.Cursors.Clear()
    primaryYAxis.Cursors.Clear()
    chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

    If chkShowScale.Checked Then
      ' Red-scale range of Entrada alone, used when each series has its own scale. Equal bounds
      ' are widened by 10, so min = max = 5 becomes 5 to 15.
      If fdbdMinValueXS = fdbdMaxValueXS Then
        fdbdMaxValueXS = fdbdMinValueXS + 10
      End If
      grafAxisX.View = New Nevron.Chart.NRangeAxisView(New NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)
    Else
      ' With the scales hidden, all three series share the primary Y axis, so the range covers the
      ' extremes of all of them.
      If fdblValorMax = fdblValorMin Then
        fdblValorMax = fdblValorMin + 10
      End If
      grafAxisX.View = New Nevron.Chart.NRangeAxisView(New NRange1DD(fdblValorMin, fdblValorMax), True, True)
    End If

    chartControl.Refresh()
    Application.UseWaitCursor = False
  End Sub

  Private Sub chartControl_PaddingChanged(sender As Object, e As EventArgs) Handles chartControl.PaddingChanged

  End Sub

  ''' <summary>
  ''' Saves the chart as a JPEG to the chosen file and also copies it to the clipboard. Cancelling
  ''' the dialog does nothing, and an export error only shows a message.
  ''' </summary>
  Private Sub cmdSaveChart_Click(sender As Object, e As EventArgs) Handles cmdSaveChart.Click
    Using fileDialog As New SaveFileDialog()
      Try
        fileDialog.InitialDirectory = gstrAppPath & "Working"
        fileDialog.Filter = "(*.jpg)|*.jpg"
        fileDialog.Title = "Salvar gráfico."

        If fileDialog.ShowDialog(Me) = DialogResult.OK Then
          Dim fileName As String = fileDialog.FileName

          ' The image is always 500 by 400 at screen resolution, whatever the control's size.
          chartControl.ImageExporter.SaveToFile(fileName, New NSize(500, 400), _
                                                Nevron.GraphicsCore.NResolution.ScreenResolution, New NJpegImageFormat())
          chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())

        End If
      Catch ex As Exception
        MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
      End Try
    End Using
  End Sub

  Private Sub nUDDias_ValueChanged(sender As Object, e As EventArgs) Handles nUDDias.ValueChanged
    SubUpdateScalaTempoX()
  End Sub

  Private Sub optHoras_CheckedChanged(sender As Object, e As EventArgs) Handles optHoras.CheckedChanged
    optMinutos_CheckedChanged(sender, e)
  End Sub

  Private Sub optDias_CheckedChanged(sender As Object, e As EventArgs) Handles optDias.CheckedChanged
    optMinutos_CheckedChanged(sender, e)
  End Sub

  Private Sub dtpDataFinal_CausesValidationChanged(sender As Object, e As EventArgs) Handles dtpDataFinal.CausesValidationChanged

  End Sub

  ''' <summary>
  ''' Lays out one page: the header at the top margin, the footer at the bottom margin and the chart
  ''' in between. For example, a margin height of 900 with 24-pixel header and footer text leaves
  ''' the chart 852 tall, starting 24 below the top.
  ''' </summary>
  Private Sub OnPrintPage(sender As Object, ev As PrintPageEventArgs)
    ' Draw header and footer
    Dim bounds As Rectangle = ev.MarginBounds
    Dim pageBounds As New RectangleF(bounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, CSng(ev.MarginBounds.Height))
    Dim text__1 As String = "Custom Header"
    Dim text__2 As String = "Custom Footer"
    Dim printFont As New Font("Arial", 15)
    Dim foreBrush As Brush = New SolidBrush(Color.Black)
    Dim hSize As SizeF = ev.Graphics.MeasureString(text__1, printFont)
    Dim fSize As SizeF = ev.Graphics.MeasureString(text__2, printFont)
    Dim headerRect As New RectangleF(pageBounds.Left, pageBounds.Top, pageBounds.Width, hSize.Height)
    ev.Graphics.DrawString(text__1, printFont, foreBrush, headerRect)
    ' Leave the space for the header and the footer
    Dim chartBounds As New NRectangleF(pageBounds.Left, headerRect.Bottom, pageBounds.Width, pageBounds.Height - hSize.Height - fSize.Height)

    ' Draw chart
    Dim printView As New NChartPrintView(chartControl.Document, ev.Graphics)
    printView.Print(chartBounds)
    printView.Dispose()

    ' Draw footer below the chart
    Dim footerRect As New RectangleF(pageBounds.Left, pageBounds.Bottom - fSize.Height, pageBounds.Width, fSize.Height)
    ev.Graphics.DrawString(text__2, printFont, foreBrush, footerRect)
    printFont.Dispose()
    foreBrush.Dispose()
  End Sub

  ''' <summary>
  ''' Shows page setup and stops on Cancel. Otherwise it copies the chosen settings into
  ''' m_PrintDocument and opens a print preview, which renders through OnPrintPage.
  ''' </summary>
  Private Sub NButton1_Click(sender As Object, e As EventArgs) Handles NButton1.Click
    Try
      ' Show Page setup dialog. Don't execute if user presses cancel.
      Using pageSetup As New PageSetupDialog()
      pageSetup.PrinterSettings = m_PrintDocument.PrinterSettings
      pageSetup.PageSettings = m_PrintDocument.DefaultPageSettings
      If pageSetup.ShowDialog() = DialogResult.Cancel Then
        Return
      End If
      m_PrintDocument.PrinterSettings = pageSetup.PrinterSettings
      m_PrintDocument.DefaultPageSettings = pageSetup.PageSettings

      ' Show PrintPreviewDialog
      Using printPreview As New PrintPreviewDialog()
      printPreview.Document = m_PrintDocument
      printPreview.ShowDialog()
      End Using
      End Using
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

#End Region
End Class
