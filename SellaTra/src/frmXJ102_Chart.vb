' Shows a three-pen trend chart for one equipment type (PesoBruto in red, PesoLiquido in green,
' Temperatura in blue) and keeps it in step with a Jet history file. FunblnUpdateChartXJ102
' appends one sample per call to the "_grafico" table and, unless Scroll Bar mode is chosen,
' reloads the live sequence through SubUpdateXJ102Chart. SubHistoricoXJ102Chart instead loads the
' stored history sequence and records the overall Y extremes that ResetAxesButton uses. The
' visible X range is a date-time paging view set from three places: the duration option and number
' boxes, the date and time pickers, and the axis scroll bar. Each of these writes its result back
' to the others. The flags fblnControlChart and fblnCameFromScroll mark picker writes made by
' code, so the picker handlers do not rebuild the window in reply.
Imports Nevron
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports VB = Microsoft.VisualBasic
Imports DAO


''' <summary>
''' MDI child of frmMain. The constructor builds the chart through Initialize, and Load then fills
''' the interaction controls, whose handlers depend on the axes and series built first.
''' </summary>
Public Class frmXJ102_Chart
    ''' <summary>
    ''' First chart of chartControl. It is assigned in Initialize before any series is added to it,
    ''' and assigned again in Sub_LoadControls.
    ''' </summary>
    Dim m_Chart As NChart
    ''' <summary>
    ''' m_RedAxis is the primary Y axis (PesoBruto), m_GreenAxis the secondary Y axis (PesoLiquido)
    ''' and m_BlueAxis a custom vertical axis (Temperatura). m_BrownAxis is read only by the fourth
    ''' cursor-pen case and is never assigned here.
    ''' </summary>
    Dim m_RedAxis As NAxis
    Dim m_GreenAxis As NAxis
    Dim m_BlueAxis As NAxis
    Dim m_BrownAxis As NAxis
    ''' <summary>
    ''' UpdateDateTimeScale returns at once while this is Nothing.
    ''' </summary>
    Dim m_DateTimeScale As NDateTimeScaleConfigurator
    Dim dataBindingManager As NDataBindingManager
    ''' <summary>
    ''' One series per pen, created in Initialize through CreateLineSeries and refilled from a
    ''' DataTable on every load. Each series is matched to a check box, a text box and an axis of
    ''' its own colour.
    ''' </summary>
    Dim NlineEntrada As NLineSeries
    Dim NlineSaida1 As NLineSeries
    Dim NlineTemperatura As NLineSeries
    Dim NlineSaida2 As NLineSeries
    ''' <summary>
    ''' Copies of the four picker values. Each picker handler stores its value only after
    ''' SubUpdateScalaTempoXFromDateTimePicker has run.
    ''' </summary>
    Dim dtDataInicial As Date
    Dim dtTimeInicial As Date
    Dim dtDataFinal As Date
    Dim dtTimeFinal As Date
    ' Declar dos eixos e cursores
    Dim horzAxisCursor As New NAxisCursor()
    Dim vertAxisCursor As New NAxisCursor()
    ''' <summary>
    ''' Created in Sub_LoadControls, and both raise OnValueChanged. ScrollBar_ValueChanged also
    ''' reads their values, so they must exist before the scroll bar moves.
    ''' </summary>
    Private m_HorizontalAxisCursor As NAxisCursor
    Private m_VerticalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Both tools are created once in the constructor and reused each time Data Cursor or Data Zoom
    ''' is picked, so their settings survive a switch of mode.
    ''' </summary>
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    ''' <summary>
    ''' primaryXAxis and primaryYAxis hold the axes the cursors were last attached to. They stay
    ''' Nothing until a pen is selected, yet the interaction-tool handler and ResetAxesButton
    ''' dereference them. axis is the primary X axis whose scroll bar events are handled here.
    ''' </summary>
    Dim primaryXAxis As NAxis, primaryYAxis As NAxis, axis As NAxis, axisY As NAxis
    ''' <summary>
    ''' True while code itself writes the date and time pickers. Their ValueChanged handlers then
    ''' skip SubUpdateScalaTempoXFromDateTimePicker, so a window just built is not rebuilt from
    ''' half-updated pickers.
    ''' </summary>
    Private fblnControlChart As Boolean
    ''' <summary>
    ''' True only while ScrollBar_ValueChanged runs. That handler rewrites the pickers through
    ''' UpdatePreviewChart, and the window being scrolled must not be replaced from them.
    ''' </summary>
    Private fblnCameFromScroll As Boolean

    ''' <summary>
    ''' Created in Initialize with OnPrintPage wired to PrintPage. NButton1 updates its printer and
    ''' page settings.
    ''' </summary>
    Private m_PrintDocument As Printing.PrintDocument
    ''' <summary>
    ''' Highest and lowest value of each pen in the loaded history, written at the end of
    ''' SubHistoricoXJ102Chart.
    ''' </summary>
    Public fdbdMaxValueEntrada As Double = 0
    Public fdbdMinValueEntrada As Double = 0
    Public fdbdMaxValueSaida1 As Double = 0
    Public fdbdMinValueSaida1 As Double = 0
    Public fdbdMaxValueTAMB As Double = 0
    Public fdbdMinValueTAMB As Double = 0
    Public fdbdMaxValueSaida2 As Double = 0
    Public fdbdMinValueSaida2 As Double = 0
    ''' <summary>
    ''' Overall maximum and minimum of the six pen extremes, rounded to Integer. ResetAxesButton
    ''' uses them as the red axis range.
    ''' </summary>
    Public fdblValorMax As Double = 0
    Public fdblValorMin As Double = 0


#Region "Form's Initialization"

    ''' <summary>
    ''' frmMain is set as MDI parent and shown before Initialize. Initialize then configures
    ''' chartControl, which InitializeComponent has already created.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.MdiParent = frmMain
        frmMain.Show()
        Initialize()

        ' "HH" is the 24-hour clock. The same pattern is used in every Format call and in the
        ' X-axis labels.
        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")
        ' These tools go onto the chart controller only when the matching interaction mode is
        ' selected.
        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()
    End Sub

    ''' <summary>
    ''' Builds the chart once: header, layout, three Y axes, three line series, scroll bar handlers
    ''' and print hook. m_Chart must be assigned before CreateLineSeries, which adds each series to
    ''' it.
    ''' </summary>
    Public Sub Initialize()

        Dim lintSequencia As Integer, lstrTipo_Grafico As String

        ' The ByRef outputs return the equipment sequence number and the chart type name. Most
        ' methods here begin with this same call.
        Call Sub_GetIDandNomeEqui(lintSequencia, lstrTipo_Grafico)
        ' set the render device
        chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI

        ' set background
        chartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, _
        Color.White, Color.FromArgb(234, 234, 244))

        ' add a header text area
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")

        ' configure the header appearance
        header.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        ' The header sits 2% in from the control's edges, with bottom-right content alignment,
        ' above a plot area that starts at 5% and 15%.
        header.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 18.0F, FontStyle.Italic)
        header.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        header.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
        New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' The plot is placed 5% from the left and 15% from the top so it stays clear of the
        ' header.
        m_Chart = chartControl.Charts(0)

        ' configure the chart layout
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
         New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' get the red axis
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)

        ' get the green axis and make it invisible
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        ' Hidden until ShowScale(True). PesoLiquido is attached to it by the load methods whether
        ' it is visible or not.
        m_GreenAxis.Visible = False

        'add custom blue axis
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        ' Docked beside the red and green axes by UpdateAxisAnchors, and hidden until
        ' ShowScale(True).
        m_BlueAxis.Visible = False
        ' add line series
        NlineEntrada = CreateLineSeries(Color.Red, Color.Red)
        ' Each series starts detached from its axes. SubUpdateXJ102Chart and
        ' SubHistoricoXJ102Chart attach each pen to its own-coloured axis after data is loaded.
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "PesoBruto"

        NlineSaida1 = CreateLineSeries(Color.Green, Color.Green)
        NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida1.Name = "PesoLiquido"

        NlineTemperatura = CreateLineSeries(Color.Blue, Color.Blue)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' Temperatura is detached from all three vertical axes until data is loaded.
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineTemperatura.Name = "Temperatura"

        ' configure Red Axis
        Dim scaleConfiguratorRed As New NLinearScaleConfigurator()
        ' AjusteScalaEixos replaces these three configurators on every data load with copies that
        ' also format labels as #0.##.
        m_RedAxis.ScaleConfigurator = scaleConfiguratorRed
        scaleConfiguratorRed.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        scaleConfiguratorRed.RulerStyle.BorderStyle.Color = Color.Red
        scaleConfiguratorRed.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfiguratorRed.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red scale sets grid walls here, so the grid follows the PesoBruto scale.
        scaleConfiguratorRed.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, _
             ChartWallType.Left}
        scaleConfiguratorRed.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)

        ' configure Green Axis
        Dim scaleConfiguratorGreen As New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConfiguratorGreen
        scaleConfiguratorGreen.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        scaleConfiguratorGreen.RulerStyle.BorderStyle.Color = Color.Green
        scaleConfiguratorGreen.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfiguratorGreen.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfiguratorGreen.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)

        ' configure Blue Axis
        Dim scaleConfiguratorBlue As New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConfiguratorBlue
        scaleConfiguratorBlue.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        scaleConfiguratorBlue.RulerStyle.BorderStyle.Color = Color.Blue
        scaleConfiguratorBlue.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfiguratorBlue.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfiguratorBlue.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)

        ' All three vertical axes are docked before the first refresh.
        UpdateAxisAnchors()
        chartControl.Refresh()

        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        ' Moving the X scroll bar shows the window in the pickers and the stored values. The reset
        ' button reloads the full history.
        AddHandler axis.ScrollBar.ValueChanged, AddressOf Me.ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf Me.ScrollBar_Reset

        ' initialize print document
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()
        ' PrintPage renders through OnPrintPage whenever the preview in NButton1_Click asks for a
        ' page.
        AddHandler m_PrintDocument.PrintPage, AddressOf Me.OnPrintPage

    End Sub

    ''' <summary>
    ''' The reset button of the scroll bar reloads the whole history sequence. That also rebuilds a
    ''' paging window that spans the recorded range, and the wait cursor shows during the reload.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
        Application.UseWaitCursor = True
        SubHistoricoXJ102Chart()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Runs on each scroll. It refreshes the legend, copies the new window into the pickers and
    ''' duration boxes, and in Scroll Bar mode shows the stored pen values recorded at the scroll
    ''' position. It ends by updating the cursor text boxes.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim conn As Database = Nothing
        Try
            ' Set before UpdatePreviewChart writes the pickers, so
            ' SubUpdateScalaTempoXFromDateTimePicker returns without replacing the window being
            ' scrolled.
            fblnCameFromScroll = True

            Dim mlngSequencia As Integer, mstrTipo_Grafico As String
            Dim mdtmDate_Time As Date

            Call Sub_GetIDandNomeEqui(mlngSequencia, mstrTipo_Grafico)

            Call ShowSeriesChart()
            Call UpdatePreviewChart()

            ' The scroll value is an OLE Automation date number whose fraction is the time of day,
            ' so a fraction of .25 is 06:00.
            mdtmDate_Time = Date.FromOADate(axis.ScrollBar.Value)

            conn = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            Dim StrSql
            ' The match is on stored text. A row is found only when the scroll position formats,
            ' through Date.ToString, to the exact text written when the sample was stored: the
            ' same second under the same culture pattern.
            StrSql = "PARAMETERS pSequencia Long, pDateTimeText Text; SELECT * FROM [" & mstrTipo_Grafico & "_grafico] WHERE Sequencia = pSequencia" _
                  & " AND date_Time_Text = pDateTimeText;"

            Dim qdfValuesEquip As DAO.QueryDef
            qdfValuesEquip = conn.CreateQueryDef("", StrSql)
            ' The history sequence chosen for viewing is used, not the sequence returned by
            ' Sub_GetIDandNomeEqui.
            qdfValuesEquip.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            qdfValuesEquip.Parameters("pDateTimeText").Value = mdtmDate_Time.ToString

            Dim rstValuesEquip As DAO.Recordset
            rstValuesEquip = qdfValuesEquip.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)

            ' Index 3 is the Scroll Bar entry added in Sub_LoadControls. In any other mode, or
            ' when no row matches, the text boxes keep their previous text.
            If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
                If Not rstValuesEquip.EOF Then
                    If Me.chkPesoBruto.Checked Then
                        ' A checked pen shows its stored value, and an unchecked pen's box is
                        ' cleared.
                        Me.txtEntrada.Text = rstValuesEquip.Fields("PesoBruto").Value
                    Else
                        Me.txtEntrada.Text = String.Empty
                    End If
                    If Me.chkPesoLiquido.Checked Then
                        Me.txtSaida1.Text = rstValuesEquip.Fields("PesoLiquido").Value
                    Else
                        Me.txtSaida1.Text = String.Empty
                    End If
                    If Me.chkTemp.Checked Then
                        Me.txtTemp.Text = rstValuesEquip.Fields("Temperatura").Value
                    Else
                        Me.txtTemp.Text = String.Empty
                    End If

                    Me.txtAxisX.Text = mdtmDate_Time.ToString
                End If
            End If
            ' Both the recordset and the database are closed before the cursor boxes are updated,
            ' so the file is not held open between scroll steps.
            rstValuesEquip.Close()
            conn.Close()
            conn = Nothing
            ' The horizontal cursor value is also an OLE Automation date. The vertical value is
            ' rounded to three decimals, so 12.34567 shows as 12.346.
            XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

            ' Cleared only after the pickers are written, so the picker handlers stay blocked for
            ' the whole update.
            fblnCameFromScroll = False

        Catch ex As Exception
            ' Any failure, such as a missing table or field, still clears the flag and closes the
            ' database, so later picker changes work again.
            fblnCameFromScroll = False
            If conn IsNot Nothing Then conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current X paging window into the four pickers, the duration box, the time labels
    ''' and the duration option and number boxes.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        Try

            Dim pagingView As NDateTimeAxisPagingView
            ' IIf evaluates both arms. When the view is not a date-time paging view, pagingView is
            ' Nothing, the next line throws, and the empty Catch leaves every control as it was.
            pagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)


            Dim dateStart As Date = pagingView.Begin
            Me.dtpDataInicial.Value = pagingView.Begin
            Me.dtpTimeInicial.Value = pagingView.Begin


            ' The length is carried over as ticks, so the end is Begin plus the window length. For
            ' example, Begin 08:00 with a 2-hour length gives 10:00.
            Dim lSpanLength As New TimeSpan(pagingView.Length.Ticks)
            Me.dtpDataFinal.Value = pagingView.Begin + lSpanLength
            Me.dtpTimeFinal.Value = pagingView.Begin + lSpanLength

            ' The difference is shown in hours, minutes and seconds, whole days counted into the
            ' hours. For example, 1 day 2 h 5 min shows as 26:05:00.
            Me.MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

            ' Same 24-hour pattern as in the constructor, so 14:05:09 shows as 14:05:09 and not as
            ' 02:05:09.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim lTimeSpan As System.TimeSpan
            lTimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value
            ' Picks the largest nonzero unit: 1 day 3 hours selects optDias with 1, and 45 minutes
            ' selects optMinutos with 45. Under one minute nothing changes. Each control set here
            ' raises its own handler, which runs SubUpdateScalaTempoX.
            If System.Math.Abs(lTimeSpan.Days) > 0 Then
                Me.nUDDias.Value = lTimeSpan.Days
                Me.optDias.Checked = True
            ElseIf System.Math.Abs(lTimeSpan.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = lTimeSpan.Hours
            ElseIf System.Math.Abs(lTimeSpan.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = lTimeSpan.Minutes
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X window from the checked duration option and its number box so that it ends at
    ''' the final date and time. The resulting start and end are then written back to the pickers
    ''' and labels.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        ' The flag is saved on entry and restored afterwards, because callers such as the Load
        ' path may already hold it True.
        Dim lblnControlChart As Boolean = fblnControlChart
        Try
            Dim pagingView As NDateTimeAxisPagingView, pspan As TimeSpan
            Dim llngDataFinal As DateTime
            Dim llngDataInicial As DateTime
            Dim lts As TimeSpan


            ' The date comes from the date picker and the time from the time picker. Seconds are
            ' kept and milliseconds dropped, so the two values compare cleanly.
            llngDataFinal = New Date(Me.dtpDataFinal.Value.Year, _
                         Me.dtpDataFinal.Value.Month, _
                         Me.dtpDataFinal.Value.Day, _
                         Me.dtpTimeFinal.Value.Hour, _
                         Me.dtpTimeFinal.Value.Minute, _
                         Me.dtpTimeFinal.Value.Second)
            llngDataInicial = New Date(Me.dtpDataInicial.Value.Year, _
                         Me.dtpDataInicial.Value.Month, _
                         Me.dtpDataInicial.Value.Day, _
                         Me.dtpTimeInicial.Value.Hour, _
                         Me.dtpTimeInicial.Value.Minute, _
                         Me.dtpTimeInicial.Value.Second)

            lts = llngDataFinal - llngDataInicial
            ' When the pickers' end is at or before their start, the current window is left
            ' unchanged.
            If lts.TotalSeconds <= 0 Then
                Exit Sub
            End If


            ' Example: a final time of 10:00 with optHoras and 2 gives a window starting at 08:00
            ' and two hours long. Minutes and days work the same way.
            If Me.optMinutos.Checked Then
                pspan = New TimeSpan(0, System.Convert.ToInt32(Me.nUDMinutos.Value), 0)
                pagingView = New NDateTimeAxisPagingView(llngDataFinal - pspan, New NDateTimeSpan(CLng(System.Convert.ToInt32(Fix(nUDMinutos.Value))), NDateTimeUnit.Minute))
                pagingView.Enabled = True

            ElseIf Me.optHoras.Checked Then
                pspan = New TimeSpan(System.Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                pagingView = New NDateTimeAxisPagingView(llngDataFinal - pspan, New NDateTimeSpan(CLng(System.Convert.ToInt32(Fix(nUDHoras.Value))), NDateTimeUnit.Hour))

                pagingView.Enabled = True
            Else
                pspan = New TimeSpan(System.Convert.ToInt32(Me.nUDDias.Value), 0 _
                                     , 0, 0, 0)
                pagingView = New NDateTimeAxisPagingView(llngDataFinal - pspan, New NDateTimeSpan(CLng(System.Convert.ToInt32(Fix(nUDDias.Value))), NDateTimeUnit.Day))

                pagingView.Enabled = True
            End If

            ' set axis paging view
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            ' show the reset button of the scroll bar
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' add the axis scroll tool
            AddAxisScrollToolOnce(chartControl)


            ' Held True while the pickers are rewritten to the new window, so their ValueChanged
            ' handlers return early. Afterwards it goes back to its value on entry.
            fblnControlChart = True
            Dim dateStart As Date = pagingView.Begin
            Me.dtpDataInicial.Value = pagingView.Begin
            Me.dtpTimeInicial.Value = pagingView.Begin
            Dim lSpanLength As New TimeSpan(pagingView.Length.Ticks)
            Me.dtpDataFinal.Value = pagingView.Begin + lSpanLength
            Me.dtpTimeFinal.Value = pagingView.Begin + lSpanLength

            ' FunStrDuracao receives the new window length, computed from the rewritten time
            ' pickers.
            Me.MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            fblnControlChart = lblnControlChart

            ' Refreshed only after the picker writes, so the chart draws the final window once.
            chartControl.Refresh()

        Catch
            ' On failure the message is shown and the flag restored, so picker edits are not left
            ' blocked.
            Call MsgBox("Internal error!", MsgBoxStyle.Critical)
            fblnControlChart = lblnControlChart
        End Try

    End Sub

    ''' <summary>
    ''' Runs from each picker's ValueChanged. It builds a window that starts at the initial date and
    ''' time, with a length of the largest whole unit of the picker difference, then shows that unit
    ''' in the option and number boxes.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            Dim pagingView As NDateTimeAxisPagingView, lts As TimeSpan
            Dim llngDataFinal As DateTime
            Dim llngDataInicial As DateTime

            ' Code-driven picker writes from SubUpdateScalaTempoX, UpdateAxis, Load and the scroll
            ' path end here.
            If fblnControlChart Or fblnCameFromScroll Then
                Exit Sub
            End If

            ' Date part from the date picker and time part from the time picker, as in
            ' SubUpdateScalaTempoX.
            llngDataFinal = New Date(Me.dtpDataFinal.Value.Year, _
                   Me.dtpDataFinal.Value.Month, _
                   Me.dtpDataFinal.Value.Day, _
                   Me.dtpTimeFinal.Value.Hour, _
                   Me.dtpTimeFinal.Value.Minute, _
                   Me.dtpTimeFinal.Value.Second)
            llngDataInicial = New Date(Me.dtpDataInicial.Value.Year, _
                          Me.dtpDataInicial.Value.Month, _
                          Me.dtpDataInicial.Value.Day, _
                          Me.dtpTimeInicial.Value.Hour, _
                          Me.dtpTimeInicial.Value.Minute, _
                          Me.dtpTimeInicial.Value.Second)

            lts = llngDataFinal - llngDataInicial
            ' A reversed range gives a warning, and equal ends do nothing. Both leave the window
            ' unchanged.
            If lts.TotalDays < 0 Then
                Call MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)

                Exit Sub
            ElseIf lts.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' Only the largest whole component counts: a 2 day 5 hour difference gives a 2-day
            ' window, and 3 h 40 min gives 3 hours. A positive difference under one minute matches
            ' no branch, and pagingView is still Nothing when it is assigned.
            If lts.Days > 0 Then
                pagingView = New NDateTimeAxisPagingView(llngDataInicial, New NDateTimeSpan(CLng(Fix(lts.Days)), NDateTimeUnit.Day))
                pagingView.Enabled = True
            ElseIf lts.Hours > 0 Then
                pagingView = New NDateTimeAxisPagingView(llngDataInicial, New NDateTimeSpan(CLng(Fix(lts.Hours)), NDateTimeUnit.Hour))
                pagingView.Enabled = True
            ElseIf lts.Minutes > 0 Then
                pagingView = New NDateTimeAxisPagingView(llngDataInicial, New NDateTimeSpan(CLng(Fix(lts.Minutes)), NDateTimeUnit.Minute))
                pagingView.Enabled = True
            End If


            ' set axis paging view
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView

            ' show the reset button of the scroll bar
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' add the axis scroll tool
            AddAxisScrollToolOnce(chartControl)

            ' Shows the full picker difference rather than the truncated window, again with
            ' whole days counted into the hours.
            MaskedTextBox1.Text = FunStrDuracao(llngDataFinal - llngDataInicial)

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim lTimeSpan As System.TimeSpan
            ' Built from the hours, minutes and seconds parts of the time-picker difference, so
            ' Days is zero here. For example, a 1 day 2 hour gap selects optHoras with 2, and that
            ' change again runs SubUpdateScalaTempoX.
            lTimeSpan = New System.TimeSpan((dtpTimeFinal.Value - dtpTimeInicial.Value).Hours, (dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, (dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds)
            If System.Math.Abs(lTimeSpan.Days) > 0 Then
                Me.optDias.Checked = True
                Me.nUDDias.Value = lTimeSpan.Days
            ElseIf System.Math.Abs(lTimeSpan.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = lTimeSpan.Hours
            ElseIf System.Math.Abs(lTimeSpan.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = lTimeSpan.Minutes
            End If
            ' Refreshed after the option boxes have been updated.
            chartControl.Refresh()

        Catch
            Call MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Docks the red, green and blue axes in the same front-left zone, so whichever of them are
    ''' visible stand side by side to the left of the plot.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            Dim lintSequencia As Integer, lstrTipo_Grafico As String
            Call Sub_GetIDandNomeEqui(lintSequencia, lstrTipo_Grafico)

            ' Each axis gets its own new anchor object.
            Dim primaryXAxisAnchor As New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_RedAxis.Anchor = primaryXAxisAnchor


            Dim secondaryXAxisAnchor As New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = secondaryXAxisAnchor

            secondaryXAxisAnchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = secondaryXAxisAnchor

            chartControl.Refresh()
        Catch ex As Exception
            Call MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds the manual legend from the three pen check boxes. Only checked pens appear and are
    ''' drawn. Each hidden pen also has its value text box cleared, so no stale reading is shown for
    ''' it.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Try
            Dim lintSequencia As Integer, lstrTipo_Grafico As String
            Call Sub_GetIDandNomeEqui(lintSequencia, lstrTipo_Grafico)

            Dim legend As NLegend = chartControl.Legends(0)
            legend.Visible = True
            ' In manual mode the legend lists only the items added here. Clearing it first keeps
            ' repeated calls from duplicating entries.
            legend.Mode = LegendMode.Manual

            legend.Data.Items.Clear()

            If Me.chkPesoBruto.Checked Then
                NlineEntrada.Visible = True
                Dim cellEntry1 As New NLegendItemCellData()
                cellEntry1.Text = "PesoBruto"
                cellEntry1.MarkShape = LegendMarkShape.Rectangle
                With cellEntry1
                    ' Each legend mark is a 3-pixel line in the pen's own colour, matching the
                    ' series border from CreateLineSeries.
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Red
                End With
                legend.Data.Items.Add(cellEntry1)
            Else
                NlineEntrada.Visible = False
                Me.txtEntrada.Text = String.Empty
            End If

            If Me.chkPesoLiquido.Checked Then
                Dim cellEntry2 As New NLegendItemCellData()
                cellEntry2.Text = "PesoLiquido"
                cellEntry2.MarkShape = LegendMarkShape.Rectangle
                With cellEntry2
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Green
                End With
                legend.Data.Items.Add(cellEntry2)
                NlineSaida1.Visible = True
            Else
                NlineSaida1.Visible = False
                Me.txtSaida1.Text = String.Empty
            End If

            If Me.chkTemp.Checked Then
                Dim cellEntry3 As New NLegendItemCellData()
                cellEntry3.Text = "Temperatura"
                cellEntry3.MarkShape = LegendMarkShape.Rectangle
                With cellEntry3
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Blue
                End With
                legend.Data.Items.Add(cellEntry3)
                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                Me.txtTemp.Text = String.Empty
            End If

            chartControl.Refresh()
        Catch
            Call MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the X window to end at the last sample of pDT_Inicial, with the length taken from the
    ''' duration option boxes, and writes the start and end to the labels and pickers.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        If m_Chart Is Nothing Then
            Exit Sub
        End If

        Try
            Dim pagingView As NDateTimeAxisPagingView, pspan As TimeSpan
            Dim llngDataFinal As Date
            Dim llngDataInicial As Date
            Dim lts As TimeSpan


            ' Callers order rows by IndexTotal, so the last row is the newest. An empty table
            ' throws IndexOutOfRangeException and a Nothing table throws NullReferenceException.
            ' Both are ignored, and the window stays as it was.
            llngDataFinal = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time"))
            llngDataInicial = CDate(pDT_Inicial.Rows(0)("Date_Time"))
            lts = llngDataFinal - llngDataInicial


            ' Example: last sample at 14:30 with optMinutos and 15 gives a window from 14:15 to
            ' 14:30.
            If Me.optMinutos.Checked Then
                pspan = New TimeSpan(0, System.Convert.ToInt32(Me.nUDMinutos.Value), 0)
                pagingView = New NDateTimeAxisPagingView(llngDataFinal - pspan, New NDateTimeSpan(CLng(System.Convert.ToInt32(Fix(nUDMinutos.Value))), NDateTimeUnit.Minute))

            ElseIf Me.optHoras.Checked Then
                pspan = New TimeSpan(System.Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                pagingView = New NDateTimeAxisPagingView(llngDataFinal - pspan, New NDateTimeSpan(CLng(System.Convert.ToInt32(Fix(nUDHoras.Value))), NDateTimeUnit.Hour))
            Else
                pspan = New TimeSpan(System.Convert.ToInt32(Me.nUDDias.Value), 0 _
                                     , 0, 0, 0)
                pagingView = New NDateTimeAxisPagingView(llngDataFinal - pspan, New NDateTimeSpan(CLng(System.Convert.ToInt32(Fix(nUDDias.Value))), NDateTimeUnit.Day))
            End If

            pagingView.Enabled = True


            ' set axis paging view
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            ' show the reset button of the scroll bar
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' add the axis scroll tool
            AddAxisScrollToolOnce(chartControl)

            ' Held True during the picker writes below, so their handlers do not rebuild the
            ' window. It is set back to False afterwards.
            fblnControlChart = True

            lblTimeInicial.Text = Format(llngDataFinal - pspan, "HH:mm:ss")
            dtpTimeInicial.Value = llngDataFinal - pspan
            dtpDataInicial.Value = llngDataFinal - pspan
            llngDataInicial = llngDataFinal - pspan

            lblTimeFinal.Text = Format(llngDataFinal, "HH:mm:ss")
            dtpTimeFinal.Value = llngDataFinal
            dtpDataFinal.Value = llngDataFinal
            ' The duration box shows the window length, because the start value was just moved to
            ' the window start.
            MaskedTextBox1.Text = FunStrDuracao(llngDataFinal - llngDataInicial)

            fblnControlChart = False

            chartControl.Refresh()

        Catch ex As IndexOutOfRangeException
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Appends one sample row to the history table, then refreshes the live chart and starts
    ''' frmMain's form-show timer for the first pending request flag. When pblnErrorLeitura is True,
    ''' all three pen values are stored as zero instead of being read.
    ''' </summary>
    Function FunblnUpdateChartXJ102(ByVal pblnErrorLeitura As Boolean) As Boolean

        ' Any runtime error jumps to L0, which closes the history file and leaves the function
        ' without a message.
        On Error GoTo L0

        Dim lintSequencia As Integer, lintNewSeq As Integer, lintIndex As Integer, lintIndexTotal As Integer
        Dim mstrTipoGrafico As String
        Dim conn As Database

        lintNewSeq = 0
        lintIndex = 0

        Dim rstValuesEquip As Recordset
        Dim StrSql As String = ""
        Dim lsngValor As Single

        lsngValor = 0

        Call Sub_GetIDandNomeEqui(lintSequencia, mstrTipoGrafico)
        lintIndexTotal = 0
        ' The history file path must already be set. cmdIniciar refuses to start logging without
        ' one.
        conn = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' The whole table is read only to reach its last row. Ordering by IndexTotal makes
        ' MoveLast land on the highest counter.
        StrSql = "SELECT * FROM [" & mstrTipoGrafico _
              & "_grafico] ORDER BY IndexTotal ASC;"

        rstValuesEquip = conn.OpenRecordset(StrSql, RecordsetTypeEnum.dbOpenDynaset)

        ' The new row continues from the last one: Index and IndexTotal each plus one, with the
        ' same Sequencia. An empty table starts all three at 1.
        If Not rstValuesEquip.EOF Then
            rstValuesEquip.MoveLast()
            lintIndexTotal = rstValuesEquip.Fields("IndexTotal").Value
            lintIndex = rstValuesEquip.Fields("Index").Value
            lintNewSeq = rstValuesEquip.Fields("Sequencia").Value
            lintIndex += 1
            lintIndexTotal += 1
        Else
            lintIndexTotal = 1
            lintIndex = 1
            lintNewSeq = 1
        End If

        'Expandimos o bloco para um novo sequencial
        If lintIndex = 32768 Then 'Limite máximo do tipo Integer
            ' If the last Index was 32767, lintIndex reaches 32768, so the row is written with
            ' Sequencia plus one and Index 1. IndexTotal keeps counting without a reset.
            lintNewSeq += 1
            lintIndex = 1 'A contagem voltou a zero
        End If
        rstValuesEquip.AddNew()
        rstValuesEquip.Fields("Sequencia").Value = lintNewSeq
        rstValuesEquip.Fields("Index").Value = lintIndex
        ' Varredura and Tipo_Grafico are written as 1 on every row, and Tipo_Equip gets the
        ' sequence number from Sub_GetIDandNomeEqui.
        rstValuesEquip.Fields("Varredura").Value = 1
        rstValuesEquip.Fields("Tipo_Grafico").Value = 1
        rstValuesEquip.Fields("IndexTotal").Value = lintIndexTotal
        If pblnErrorLeitura Then
            rstValuesEquip.Fields("PesoBruto").Value = 0
            rstValuesEquip.Fields("PesoLiquido").Value = 0
            rstValuesEquip.Fields("Temperatura").Value = 0
        Else

            ' Each pen value is read by its mnemonic from the working Trab.mdb table for this
            ' chart type. The on-screen box mirrors the value only when that pen is checked.
            StrSql = "SELECT * FROM [" & mstrTipoGrafico & "_Modbus] WHERE Mnemonico = 'PBRU' ;"
            lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", StrSql, "Mnemonico")
            ' The two comparisons together hold for every value, zero included, so each reading is
            ' stored.
            If lsngValor <> 0 Or lsngValor = 0 Then
                rstValuesEquip.Fields("PesoBruto").Value = lsngValor
                If Me.chkPesoBruto.Checked Then
                    Me.txtEntrada.Text = CStr(lsngValor)
                Else
                    Me.txtEntrada.Text = String.Empty
                End If
            Else
                Exit Function
            End If

            StrSql = "SELECT * FROM [" & mstrTipoGrafico & "_Modbus] WHERE Mnemonico = 'PLIQU' ;"
            lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", StrSql, "Mnemonico")
            If lsngValor <> 0 Or lsngValor = 0 Then
                rstValuesEquip.Fields("PesoLiquido").Value = lsngValor
                If Me.chkPesoLiquido.Checked Then
                    Me.txtSaida1.Text = CStr(lsngValor)
                Else
                    Me.txtSaida1.Text = String.Empty
                End If

            Else
                Exit Function
            End If

            StrSql = "SELECT * FROM [" & mstrTipoGrafico & "_Modbus] WHERE Mnemonico = 'TAMB' ;"
            lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", StrSql, "Mnemonico")
            If lsngValor <> 0 Or lsngValor = 0 Then
                rstValuesEquip.Fields("Temperatura").Value = lsngValor
                If Me.chkTemp.Checked Then
                    Me.txtTemp.Text = CStr(lsngValor)
                Else
                    Me.txtTemp.Text = String.Empty
                End If
            Else
                Exit Function
            End If
        End If
        ' Date_Time and its text copy are both taken from the clock here. ScrollBar_ValueChanged
        ' later finds the row by this text.
        rstValuesEquip.Fields("Date_Time").Value = Date.Now
        rstValuesEquip.Fields("date_Time_Text").Value = Date.Now.ToString
        rstValuesEquip.Fields("Tipo_Equip").Value = lintSequencia

        ' The row is written before the chart reloads, so SubUpdateXJ102Chart already includes the
        ' new sample.
        rstValuesEquip.Update(UpdateTypeEnum.dbUpdateRegular, False)
        rstValuesEquip.Close()
        conn.Close()

        ' In Scroll Bar mode the chart is not reloaded, so browsing is undisturbed while logging
        ' continues. Otherwise the sequence just written is reloaded and shown.
        If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            Call SubUpdateXJ102Chart(lintNewSeq)
        End If

        ' Only the first pending flag, in this order, is handled per call. The others wait for
        ' later calls. Each clears its flag and sets the timer Interval to its own value before
        ' enabling it.
        If gblnShowFormGrafico Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowFormMonitoracao Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigDM310 Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmTestComm Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmMonitoraAlarme Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmPSM750 Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigXM210 Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmXM210_Dwl_Up Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmMonitoraAlarmeIM111 Then
            gblnShowfrmMonitoraAlarmeIM111 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigIM111 Then
            gblnShowfrmConfigIM111 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigXM101 Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigI200 Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

' Normal exit, so the block below runs only after an error.
Exit Function
L0:
        ' Resume ends the error handler, so the On Error Resume Next that follows takes effect. A
        ' Close that fails, such as on a recordset that was never opened, is then skipped.
        Resume LiberaRecursos
LiberaRecursos:
        On Error Resume Next
        rstValuesEquip.Close()
        conn.Close()
    End Function

    ''' <summary>
    ''' Restores frmMain's trend menu and toolbar state and clears the history file path, so Start
    ''' asks for a file again. frmHistorico is closed if it is open.
    ''' </summary>
    Private Sub frmXJ102_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reloads all rows of sequence pintSequence through OleDb and refills the three series with
    ''' Date_Time as X. It then rebuilds the scales and attaches each pen to its axis, and sets a
    ''' window ending at the newest sample.
    ''' </summary>
    Public Sub SubUpdateXJ102Chart(ByVal pintSequence As Integer)

        Try

            Dim lintSequencia As Integer, mstrTipoGrafico As String
            Call Sub_GetIDandNomeEqui(lintSequencia, mstrTipoGrafico)

            Dim dbconnection As New System.Data.OleDb.OleDbConnection()
            Dim command As New System.Data.OleDb.OleDbCommand()
            Dim dataAdapter As New System.Data.OleDb.OleDbDataAdapter()
            dbconnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            command.Connection = dbconnection
            ' The table name is joined into the text, and the sequence is passed as a parameter.
            command.CommandText = "Select * From [" & mstrTipoGrafico & "_Grafico] WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
            ' OleDb binds ? placeholders by position, so the name given here is only a label.
            command.Parameters.AddWithValue("@Sequencia", pintSequence)
            dataAdapter.SelectCommand = command

            Dim dt As New DataTable()

            ' Fill opens the closed connection itself and closes it again when done.
            dataAdapter.Fill(dt)

            ' Y and X values come from the same table rows, so each value keeps its timestamp.
            ' Clearing first stops old points from piling up across reloads.
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(dt, "PesoBruto")

            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(dt, "PesoLiquido")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dt, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")

            ' Fresh Y scales are built before the series are attached to their axes.
            AjusteScalaEixos()

            ' configure the date-time scale of the X axis
            Dim dateTimeScale As New NDateTimeScaleConfigurator()
            ' Unit-sensitive formatting is off, so every label uses this one day/month/year and
            ' 24-hour pattern at any zoom. Labels are turned 45 degrees to fit.
            dateTimeScale.EnableUnitSensitiveFormatting = False
            dateTimeScale.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            dateTimeScale.LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)
            ' No rounding to ticks, so the axis ends exactly at the first and last samples.
            dateTimeScale.RoundToTickMax = False
            dateTimeScale.RoundToTickMin = False
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScale

            ' CreateLineSeries turned markers and value labels on. They are turned off for all
            ' three pens here.
            MostrarMarcador_Valor(NlineEntrada, False, False)
            ' PesoBruto goes on the red axis, PesoLiquido on the green axis and Temperatura on the
            ' blue axis.
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)
            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            ' Axis attachment must come before ShowScale, which then decides whether PesoLiquido
            ' and Temperatura are also shown on the red axis.
            UpdateAxis(dt)
            ShowSeriesChart()
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

            ' Disposed only on the success path.
            dbconnection.Dispose()
            command.Dispose()
            dataAdapter.Dispose()
            dt.Dispose()

        Catch ex As Exception
            Call MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' True shows the green and blue axes and leaves each pen on its own axis only. False hides
    ''' them and adds PesoLiquido and Temperatura to the red axis, so every visible pen shares one
    ''' scale.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Try
            Dim lintSequencia As Integer, lstrTipo_Grafico As String
            Call Sub_GetIDandNomeEqui(lintSequencia, lstrTipo_Grafico)

            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow

            If pblnShow Then
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Else
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
            End If
        Catch ex As Exception
            Call MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the history sequence chosen in gstructDadosTrend into the three series and sets a
    ''' paging window over the recorded range. It also makes sure the text timestamp column exists,
    ''' then works out the overall Y extremes that ResetAxesButton applies.
    ''' </summary>
    Public Sub SubHistoricoXJ102Chart()

        Try

            Dim lintSequencia As Integer, mstrTipoGrafico As String
            Call Sub_GetIDandNomeEqui(lintSequencia, mstrTipoGrafico)

            ' Stays True while the pickers are written below, so their handlers don't rebuild the
            ' window. An error path clears it in the Catch.
            fblnControlChart = True

            Dim dbconnection As New System.Data.OleDb.OleDbConnection()
            Dim command As New System.Data.OleDb.OleDbCommand()
            Dim dataAdapter As New System.Data.OleDb.OleDbDataAdapter()
            dbconnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            command.Connection = dbconnection
            command.CommandText = "Select * From [" & mstrTipoGrafico & "_Grafico]  Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            ' The sequence comes from gstructDadosTrend.sintHistoricoSequencia, the one
            ' ScrollBar_ValueChanged also queries.
            command.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            dataAdapter.SelectCommand = command

            Dim dt As New DataTable()

            dataAdapter.Fill(dt)

            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(dt, "PesoBruto")

            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(dt, "PesoLiquido")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dt, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")

            AjusteScalaEixos()

            ' configure the date-time scale of the X axis
            Dim dateTimeScale As New NDateTimeScaleConfigurator()
            dateTimeScale.EnableUnitSensitiveFormatting = False
            dateTimeScale.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            dateTimeScale.LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScale

            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)
            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            If m_Chart Is Nothing Then
                Exit Sub
            End If

            ' enable the DateTime paging view for the axis
            Dim pagingView As NDateTimeAxisPagingView, pspan As TimeSpan
            Dim llngDataFinal As Date
            Dim llngDataInicial As Date
            Dim llngDataInicioJanela As Date
            Dim lts As TimeSpan


            ' With rows ordered by IndexTotal, the first row is the oldest sample and the last row
            ' the newest. An empty table throws here and ends in the Catch.
            llngDataFinal = CDate(dt.Rows(dt.Rows.Count - 1)("Date_Time"))
            llngDataInicial = CDate(dt.Rows(0)("Date_Time"))
            lts = llngDataFinal - llngDataInicial

            ' The window length is the largest whole unit of the range: 1 day 20 hours gives a
            ' 1-day window from the first sample, and 4 h 50 min gives 4 hours. The small change
            ' is about a twentieth of it: 3 days gives Fix(72/20) = 3 hours, 5 hours gives 15
            ' minutes, and 10 minutes gives 30 seconds.
            If lts.Days > 0 Then
                pspan = New TimeSpan(0, lts.Days, 0)
                pagingView = New NDateTimeAxisPagingView(llngDataInicial, New NDateTimeSpan(CLng(Fix(lts.Days)), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(lts.Days * 24 / 20)), NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf lts.Hours > 0 Then
                pspan = New TimeSpan(0, lts.Hours, 0)
                pagingView = New NDateTimeAxisPagingView(llngDataInicial, New NDateTimeSpan(CLng(Fix(lts.Hours)), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(lts.Hours * 60 / 20)), NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf lts.Minutes > 0 Then
                pspan = New TimeSpan(0, lts.Minutes, 0)
                pagingView = New NDateTimeAxisPagingView(llngDataInicial, New NDateTimeSpan(CLng(Fix(lts.Minutes)), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(lts.Minutes * 60 / 20)), NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If


            ' set axis paging view
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            ' The scroll bar is shown here whatever interaction mode is selected.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True

            ' show the reset button of the scroll bar
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' add the axis scroll tool
            AddAxisScrollToolOnce(chartControl)
            ' The pickers take the first and last sample times while the flag is still True.
            lblTimeInicial.Text = Format(llngDataInicial, "HH:mm:ss")
            dtpTimeInicial.Value = llngDataInicial
            dtpDataInicial.Value = llngDataInicial
            ' This equals llngDataInicial, so the duration box shows the whole recorded range,
            ' whole days counted into the hours.
            llngDataInicioJanela = llngDataFinal - lts
            ' The duration box gets the full recorded range, counted as hours, minutes and
            ' seconds.
            lblTimeFinal.Text = Format(llngDataFinal, "HH:mm:ss")
            dtpTimeFinal.Value = llngDataFinal
            dtpDataFinal.Value = llngDataFinal
            MaskedTextBox1.Text = FunStrDuracao(llngDataFinal - llngDataInicioJanela)

            ShowSeriesChart()
            chartControl.Refresh()

            dbconnection.Dispose()
            command.Dispose()
            dataAdapter.Dispose()
            dt.Dispose()
            fblnControlChart = False

            ' Runs after the OleDb objects are disposed. It opens the file again with DAO and
            ' back-fills Date_Time_Text if that column is missing.
            Call Sub_CheckFieldDate_Time_Text()

            ' FindMaxValue and FindMinValue return a position, which is then used as an index into
            ' Values to read the value itself.
            fdbdMaxValueEntrada = NlineEntrada.Values(NlineEntrada.Values.FindMaxValue())
            fdbdMinValueEntrada = NlineEntrada.Values(NlineEntrada.Values.FindMinValue())

            fdbdMaxValueSaida1 = NlineSaida1.Values(NlineSaida1.Values.FindMaxValue())
            fdbdMinValueSaida1 = NlineSaida1.Values(NlineSaida1.Values.FindMinValue())

            fdbdMaxValueTAMB = NlineTemperatura.Values(NlineTemperatura.Values.FindMaxValue())
            fdbdMinValueTAMB = NlineTemperatura.Values(NlineTemperatura.Values.FindMinValue())


            ' New Integer(5) has an upper bound of 5, so there are six slots: three maxima and
            ' three minima. CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
            Dim esize As Integer = 0
            Dim a_Valores As Array
            esize = 5

            a_Valores = New Integer(esize) {}
            a_Valores.SetValue(CInt(fdbdMaxValueEntrada), 0)
            a_Valores.SetValue(CInt(fdbdMaxValueSaida1), 1)
            a_Valores.SetValue(CInt(fdbdMaxValueTAMB), 2)
            a_Valores.SetValue(CInt(fdbdMinValueTAMB), 3)
            a_Valores.SetValue(CInt(fdbdMinValueEntrada), 4)
            a_Valores.SetValue(CInt(fdbdMinValueSaida1), 5)

            ' Example: 120, 80, 26, 18, 0, 3 sorts to 0, 3, 18, 26, 80, 120, giving fdblValorMax
            ' 120 and fdblValorMin 0.
            ordenacaoPorInsercao(a_Valores)

            fdblValorMax = a_Valores(esize)
            fdblValorMin = a_Valores(0)

        Catch ex As IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
        End Try
    End Sub

    ''' <summary>
    ''' Ascending insertion sort, done in place through GetValue and SetValue, with each element
    ''' read as Integer. For 5, 2, 4: the 2 moves ahead of 5, giving 2, 5, 4, then the 4 shifts the
    ''' 5 right, giving 2, 4, 5. With zero or one element the loop body does not run.
    ''' </summary>
    Private Sub ordenacaoPorInsercao(ByRef arr As Array)
        'Declaracao de variaveis 
        Dim x As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0

        'Ordenacao 

        For i = 1 To arr.Length - 1
            x = CInt(arr.GetValue(i))
            j = i - 1

            ' AndAlso stops the test before GetValue(-1) is reached once j drops below zero.
            Do While ((j >= 0) AndAlso (CInt(arr.GetValue(j)) > x))
                arr.SetValue(arr.GetValue(j), j + 1)
                j = j - 1
            Loop

            ' The held value lands just after the last element that is not greater than it.
            arr.SetValue(x, j + 1)
        Next

    End Sub

    ''' <summary>
    ''' Replaces the three Y scale configurators with fresh ones in each axis colour, with labels
    ''' formatted #0.##, so 3.14159 shows as 3.14 and 5 shows as 5. Both load methods call it before
    ''' attaching the series.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim lintSequencia As Integer, lstrTipo_Grafico As String
        Call Sub_GetIDandNomeEqui(lintSequencia, lstrTipo_Grafico)

        ' configure Red Axis
        Dim scaleConfiguratorRed As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = scaleConfiguratorRed
        scaleConfiguratorRed.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        scaleConfiguratorRed.RulerStyle.BorderStyle.Color = Color.Red
        scaleConfiguratorRed.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfiguratorRed.OuterMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfiguratorRed.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, _
             ChartWallType.Left}
        scaleConfiguratorRed.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)

        scaleConfiguratorRed.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' configure Green Axis
        Dim scaleConfiguratorGreen As New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConfiguratorGreen
        scaleConfiguratorGreen.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        scaleConfiguratorGreen.RulerStyle.BorderStyle.Color = Color.Green
        scaleConfiguratorGreen.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfiguratorGreen.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfiguratorGreen.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)

        scaleConfiguratorGreen.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' configure Blue Axis
        Dim scaleConfiguratorBlue As New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConfiguratorBlue
        scaleConfiguratorBlue.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        scaleConfiguratorBlue.RulerStyle.BorderStyle.Color = Color.Blue
        scaleConfiguratorBlue.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfiguratorBlue.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfiguratorBlue.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        scaleConfiguratorBlue.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

    End Sub

    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If

        Dim units() As NDateTimeUnit
        Dim unitSelector As New ArrayList

        ' unitSelector is new and empty, so units is a zero-length array (upper bound -1) and the
        ' loop body does not run.
        units = New NDateTimeUnit(unitSelector.Count - 1) {}
        Dim i As Integer
        For i = 0 To units.Length - 1
            Try
                units(i) = CType(unitSelector(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next i

        ' set DateTimeScale's DateTimeUnits collection
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units
        Me.m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a line series to m_Chart that plots against X values (the timestamps). Value labels in
    ''' the form "&lt;value&gt; &lt;label&gt;" and cylinder markers of 2% size are turned on; the
    ''' load methods turn both off again through MostrarMarcador_Valor. Only darkColor is applied,
    ''' to the border, marker border and marker fill.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim line As NLineSeries = m_Chart.Series.Add(SeriesType.Line)

        line.UseXValues = True
        line.BorderStyle.Color = darkColor

        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New Nevron.GraphicsCore.NLength(0, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New Nevron.GraphicsCore.NLength(2.5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True
        ' InflateMargins is on, so markers at the plot edges are not clipped.
        line.InflateMargins = True

        ' set-up marker style
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.Width = New Nevron.GraphicsCore.NLength(2.0, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New Nevron.GraphicsCore.NLength(2.0, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)

        Return line
    End Function

    ''' <summary>
    ''' Sets marker and value-label visibility together for one series. Nothing is returned.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function

#End Region

    ''' <summary>
    ''' Starts trend logging by setting the trend bit in gintOnLineStatus. This happens only when
    ''' communication is online and a history file path is set. Start and History are disabled while
    ''' logging, and Stop is enabled.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
        ElseIf (IsNothing(gstructDadosTrend.strPathFileHistoricoTrend)) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & _
                   "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & _
                   "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
        Else
            Me.cmdIniciar.Enabled = False
            Me.cmdHistorico.Enabled = False
            Me.cmdParar.Enabled = True
            gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState 'bit 2
        End If

    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        ' Acts only while logging, when Start is disabled. It clears just the trend bit, so the
        ' online bit remains.
        If Not Me.cmdIniciar.Enabled Then
            Me.cmdIniciar.Enabled = True
            Me.cmdHistorico.Enabled = True
            Me.cmdParar.Enabled = False
            gintOnLineStatus = gintOnLineStatus And Not gcstOLTrendState  'Zera o bit 2
        End If
    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim lintSequencia As Integer, mstrTipoGrafico As String
        ' The chart type name is fetched, and the history window is then shown.
        Call Sub_GetIDandNomeEqui(lintSequencia, mstrTipoGrafico)
        Call frmHistorico.Show()

    End Sub

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        ' The window is re-paged from all four pickers first, and the picker value is stored
        ' after.
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        ' Same order as the other picker handlers: re-page first, store the value after.
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

    ' Event handler is shared between both axis cursor ValueChanged events
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' update the X axis marker label from the horizontal axis cursor's value
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)

        ' update the Y axis marker label from the vertical axis cursor's value
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
    End Sub

    ''' <summary>
    ''' Sets all four pickers to now while fblnControlChart is True, so their handlers don't page
    ''' the axis. The form is titled with the chart type name, and the interaction controls are then
    ''' filled.
    ''' </summary>
    Private Sub frmXJ102_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fblnControlChart = True

        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeFinal.Value
        dtDataFinal = dtpDataFinal.Value
        ' Each picker holds Now, so the four stored copies start out the same instant, give or
        ' take the time between calls.
        dtTimeFinal = dtpTimeInicial.Value

        Dim lintSequencia As Integer, lstrTipo_Grafico As String
        Call Sub_GetIDandNomeEqui(lintSequencia, lstrTipo_Grafico)

        ' The form title is the chart type name followed by " Trend".
        Me.Text = lstrTipo_Grafico & " Trend"

        Sub_LoadControls()
        ' Cleared last, so picker edits by the user re-page the axis from here on.
        fblnControlChart = False

    End Sub

    ''' <summary>
    ''' Adds a 255-character Date_Time_Text field to the chart table when it is missing. Every
    ''' existing row is then filled from its Date_Time, so older files can be searched by
    ''' ScrollBar_ValueChanged.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim conn As Database = Nothing

        Try

            Application.UseWaitCursor = True
            Dim lintSequencia As Integer, mstrTipoGrafico As String
            Call Sub_GetIDandNomeEqui(lintSequencia, mstrTipoGrafico)
            conn = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If Not MOD_FunBool_CampoExistente(conn, "[" & mstrTipoGrafico & "_Grafico]", "Date_Time_Text") Then
                ' Only files without the column are rewritten. Files that already have it skip
                ' straight to closing.
                Call Mod_SubAdicionaCampo(conn, "[" & mstrTipoGrafico & "_Grafico]", "Date_Time_Text", DataTypeEnum.dbText, 255, False, False, False)

                Dim StrSql = "SELECT * FROM [" & mstrTipoGrafico & "_Grafico] ORDER BY IndexTotal ASC;"

                Dim rst As DAO.Recordset

                rst = conn.OpenRecordset(StrSql, RecordsetTypeEnum.dbOpenDynaset)
                If Not rst.EOF Then

                    While Not rst.EOF
                        rst.Edit()
                        ' DAO converts the Date_Time value into text for this field as each row is
                        ' edited.
                        rst.Fields("Date_Time_Text").Value = rst.Fields("Date_Time").Value
                        rst.Update(UpdateTypeEnum.dbUpdateRegular, False)
                        rst.MoveNext()
                    End While

                    rst.MoveLast()
                End If
                rst.Close()
            End If
            conn.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            ' On failure the wait cursor is restored and the database closed, and the caller goes
            ' on.
            Application.UseWaitCursor = False
            If conn IsNot Nothing Then conn.Close()
        End Try


    End Sub

#Region "Interaction Tab"

    ' initialize chart control
    Private Sub Sub_LoadControls()
        Dim lintSequencia As Integer, lstrTipo_Grafico As String
        Call Sub_GetIDandNomeEqui(lintSequencia, lstrTipo_Grafico)
        ' initialize UI controls
        Me.CursorPen.Items.Add("PesoBruto")
        Me.CursorPen.Items.Add("Saída 1")
        Me.CursorPen.Items.Add("Temperatura")
        Me.InteractivityToolComboBox.Items.Add("None")
        Me.InteractivityToolComboBox.Items.Add("Data Zoom")
        Me.InteractivityToolComboBox.Items.Add("Data Cursor")
        Me.InteractivityToolComboBox.Items.Add("Scroll Bar")
        Me.InteractivityToolComboBox.Items.Add("Zoom")
        Me.InteractivityToolComboBox.Items.Add("Offset")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("None")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")
        Me.VerticalAxisSnapModeComboBox.Items.Add("None")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")
        m_Chart = chartControl.Charts(0)
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = Fix(0)
        ' Both cursors share OnValueChanged, which refreshes the X and Y text boxes.
        AddHandler m_HorizontalAxisCursor.ValueChanged, New EventHandler(AddressOf Me.OnValueChanged)
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = Fix(2)
        AddHandler m_VerticalAxisCursor.ValueChanged, New EventHandler(AddressOf Me.OnValueChanged)
        ' Each of these assignments raises its change handler. CursorPen is set before
        ' InteractivityToolComboBox because the pen handler assigns primaryXAxis and primaryYAxis,
        ' which the tool handler dereferences.
        MouseMoveCheckBox.Checked = True
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0
        ' Select the chart
        Dim chart As NChart = (CType(chartControl.Charts(0), NChart))
        ' The chart is made the controller's only selection, so the interaction tools act on it.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub

    ' update cursor position from the user interface controls
#Region "Cursor Position"
    ''' <summary>
    ''' Attaches the two cursors to the X axis and to the Y axis of the chosen pen. It then applies
    ''' snap modes and mouse synchronisation from the controls, and replaces the chart's single
    ''' range selection.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            Dim lintSequencia As Integer, lstrTipo_Grafico As String
            Call Sub_GetIDandNomeEqui(lintSequencia, lstrTipo_Grafico)

            ' The combo index is cast straight to the enum, so the item order in Sub_LoadControls
            ' must match the enum order.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType((HorizontalAxisSnapModeComboBox.SelectedIndex), AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType((VerticalAxisSnapModeComboBox.SelectedIndex), AxisValueSnapMode)

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' get the active axes
            If lintSequencia = 24 Then
                ' For pens 0 to 2 both branches choose the same axes: red primary Y, green
                ' secondary Y and the blue custom axis. While CursorPen has no selection (-1), no
                ' case matches and nothing is attached.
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
            Else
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
                    Case 3
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)
                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                End Select
            End If


            ' Reset to no action, then each checked box adds its action by Or. With Down and Move
            ' checked, the result is Down Or Move.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                  Or Nevron.GraphicsCore.MouseAction.Down

                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction _
                  Or Nevron.GraphicsCore.MouseAction.Down

            End If

            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                  Or Nevron.GraphicsCore.MouseAction.Up

                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction _
                  Or Nevron.GraphicsCore.MouseAction.Up
            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                  Or Nevron.GraphicsCore.MouseAction.Move

                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction _
                  Or Nevron.GraphicsCore.MouseAction.Move
            End If


            ' update range selection fields
            Dim chart As NCartesianChart
            chart = CType(chartControl.Charts(0), NCartesianChart)

            ' Cleared first, so exactly one range selection exists after each call.
            chart.RangeSelections.Clear()

            Dim rangeSelection As New NRangeSelection()

            rangeSelection.HorizontalAxisId = Fix(2)
            rangeSelection.VerticalAxisId = Fix(0)
            ' The range selection uses the same snap modes as the two cursors.
            rangeSelection.HorizontalAxisValueSnapMode = CType((HorizontalAxisSnapModeComboBox.SelectedIndex), AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType((VerticalAxisSnapModeComboBox.SelectedIndex), AxisValueSnapMode)
            chart.RangeSelections.Add(rangeSelection)
        Catch
        ' A failure, such as a missing axis, shows a message and leaves the earlier attachments as
        ' they were.
        Call MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Shared by the three duration options. It enables only the number box of the checked option,
    ''' then re-pages. CheckedChanged is raised for both the option cleared and the one set, so a
    ''' single switch can run SubUpdateScalaTempoX twice.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If Me.optMinutos.Checked = True Then
            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False
        ElseIf Me.optHoras.Checked = True Then
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False
        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True

        End If
        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        ' Each duration number box re-pages at once, with the window ending at the final pickers.
        Call SubUpdateScalaTempoX()

    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        Call SubUpdateScalaTempoX()

    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        ' The scale toggle acts only while not logging, when Start is enabled.
        If Me.cmdIniciar.Enabled Then
            Call ShowScale(Me.chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub

    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.cmdIniciar.Enabled Then
            ' Paging is turned on for the X and primary Y axes only when not logging.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

            chartControl.Refresh()
        End If
    End Sub

    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        ' Both field cursors snap to minor ticks from the first mouse press.
        vertAxisCursor.AxisValueSnapMode = CType((AxisValueSnapMode.MinorTicks), AxisValueSnapMode)
        horzAxisCursor.AxisValueSnapMode = CType((AxisValueSnapMode.MinorTicks), AxisValueSnapMode)
    End Sub

    ''' <summary>
    ''' Puts exactly one tool on the controller for the chosen mode. In every mode except Data
    ''' Cursor, both axis cursors are detached. The scroll bar is shown only in Scroll Bar mode, and
    ''' only when not logging.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            Dim tool As NTool = Nothing
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    tool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()


                Case 1
                    Dim scrollTool As New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(scrollTool)
                    Dim chart As NChart = (CType(chartControl.Charts(0), NChart))
                    tool = Me.m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 2
                    tool = m_DataCursorTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 3
                    ' When the trend bit is set, logging goes on while FunblnUpdateChartXJ102
                    ' stops reloading the chart in this mode.
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If
                    tool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' Not logging: paging and the scroll bar with its reset button are turned on.
                    If Me.cmdIniciar.Enabled Then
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
            If Not Me.InteractivityToolComboBox.SelectedIndex = 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If
            ' Clearing first leaves only the chosen tool active.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()
        Catch
        ' Reached, for example, when no pen has been selected yet and primaryXAxis is still
        ' Nothing.
        Call MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub


    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        ' Pen, snap-mode and mouse check box changes all lead to UpdateCursorFromControls.
        UpdateCursorFromControls()

    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()

    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()

    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()

    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()

    End Sub

#End Region


    ''' <summary>
    ''' Reloads the full history, detaches both cursors and turns off Y paging. It then sets the red
    ''' axis range from the overall extremes and leaves chkShowScale unchecked.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        Application.UseWaitCursor = True

        SubHistoricoXJ102Chart()

        Dim yAxis As NAxis
        yAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)
        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

        If chkShowScale.Checked = True Then
            chkShowScale.Checked = False
        End If

        If chkShowScale.Checked = True Then
            If fdbdMinValueEntrada = fdbdMaxValueEntrada Then
                fdbdMaxValueEntrada = fdbdMinValueEntrada + 10
            End If

            yAxis.View = New NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdbdMinValueEntrada, fdbdMaxValueEntrada), True, True)
        Else
            ' Equal extremes are widened by 10, so 5 and 5 give a range of 5 to 15 and the axis
            ' never has zero height.
            If fdblValorMax = fdblValorMin Then
                fdblValorMax = fdblValorMin + 10
            End If

            yAxis.View = New NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdblValorMin, fdblValorMax), True, True)
        End If

        ' Setting True and then False raises CheckedChanged twice, so ShowScale runs last with
        ' False when not logging. That hides the green and blue axes and puts every pen on the red
        ' axis.
        If chkShowScale.Checked = True Then
            chkShowScale.Checked = False
        Else
            chkShowScale.Checked = True
            chkShowScale.Checked = False
        End If

        chartControl.Refresh()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Saves the chart as a 500 by 400 JPEG at screen resolution to the chosen file and copies a
    ''' JPEG to the clipboard. Cancel does nothing, and a failure shows a message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using lSaveLannetor As New SaveFileDialog
            Try
                ' The dialog opens in the application's Working folder and offers only .jpg files.
                lSaveLannetor.InitialDirectory = gstrAppPath & "Working"
                lSaveLannetor.Filter = "(*.jpg)|*.jpg"
                lSaveLannetor.Title = "Salvar gráfico."
                Dim result As DialogResult = lSaveLannetor.ShowDialog(Me)

                If result = DialogResult.OK Then
                    ' get selected path
                    Dim path As String = lSaveLannetor.FileName

                    ' save the chart image
                    chartControl.ImageExporter.SaveToFile(path, _
                    New Nevron.GraphicsCore.NSize(500, 400), _
                        Nevron.GraphicsCore.NResolution.ScreenResolution, _
                        New Nevron.GraphicsCore.NJpegImageFormat())

                    ' copy image
                    chartControl.ImageExporter.CopyToClipboard( _
                    New Nevron.GraphicsCore.NJpegImageFormat())
                End If
            Catch ex As Exception
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
        End Try
    End Using
    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        ' The days box re-pages just like the minutes and hours boxes.
        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        ' Both remaining options share the minutes handler, which reads all three options.
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    ' print charts on the page
    Private Sub OnPrintPage(ByVal sender As Object, _
        ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Draws a fixed header at the top of the margin box, the chart in the space left over, and
        ' a footer at the bottom. Example: a margin height of 900 with header and footer each 23
        ' high leaves 854 for the chart, starting 23 below the top.
        Dim bounds As System.Drawing.Rectangle = ev.MarginBounds
        Dim _headerBounds As RectangleF = New RectangleF(bounds.Left, _
            ev.MarginBounds.Top, _
            ev.MarginBounds.Width, _
            ev.MarginBounds.Height)
        Dim headerText As String = "Custom Header"
        Dim footerText As String = "Custom Footer"

        ' Set Header and Footer text
        Dim font As Font = New System.Drawing.Font("Arial", 15)
        Dim brush As Brush = New System.Drawing.SolidBrush( _
            System.Drawing.Color.Black)

        Dim headerSize As SizeF = ev.Graphics.MeasureString(headerText, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footerText, font)
        Dim headerBounds As RectangleF = New RectangleF(_headerBounds.Left, _
            _headerBounds.Top, _
            _headerBounds.Width, _
           headerSize.Height)

        ev.Graphics.DrawString(headerText, font, brush, headerBounds)

        Dim chartBounds As New Nevron.GraphicsCore.NRectangleF(_headerBounds.Left, _
           headerBounds.Bottom, _
           _headerBounds.Width, _
            _headerBounds.Height - headerSize.Height - footerSize.Height)
        ' Prints the chart document straight onto the page graphics, and the print view is
        ' disposed right after.
        Dim chartPrintView As New Nevron.Chart.View.NChartPrintView(chartControl.Document, _
            ev.Graphics)
        chartPrintView.Print(chartBounds)
        chartPrintView.Dispose()

        Dim footerBounds As RectangleF = New RectangleF(_headerBounds.Left, _
            _headerBounds.Bottom - footerSize.Height, _
            _headerBounds.Width, _
            footerSize.Height)
        ev.Graphics.DrawString(footerText, font, brush, footerBounds)

        ' The font and brush made for this page are released once both strings are drawn.
        font.Dispose()
        brush.Dispose()

    End Sub

    ''' <summary>
    ''' Shows page setup first, and Cancel returns before any preview. The settings chosen are kept
    ''' on m_PrintDocument for later runs, and the preview renders pages through OnPrintPage.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            Using pageSetupDialog As New PageSetupDialog()
            pageSetupDialog.PrinterSettings = m_PrintDocument.PrinterSettings
            pageSetupDialog.PageSettings = m_PrintDocument.DefaultPageSettings

            ' show page setup dialog
            If pageSetupDialog.ShowDialog() = DialogResult.Cancel Then
                Return
            End If

            ' set new settings
            m_PrintDocument.PrinterSettings = pageSetupDialog.PrinterSettings
            m_PrintDocument.DefaultPageSettings = pageSetupDialog.PageSettings

            ' show print preview
            Using dialog As New PrintPreviewDialog()
            dialog.Document = m_PrintDocument
            dialog.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            ' Any print or preview error is shown as its message text.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
