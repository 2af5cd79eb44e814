' Plots one equipment's trend history as five line series over time and, while a trend runs,
' appends one sampled row per call to that equipment's chart table. FunblnUpdateChartXM101 writes
' the row. It then either reloads the chart through SubUpdateXM101Chart, whose UpdateAxis opens a
' paging window ending at the newest sample, or, with scrolling on, only repaints. Moving the X
' scroll bar reads the page bounds back into the pickers and labels and shows the newest row
' inside the page in the value boxes. Initialize must run before any of these, because they all
' use the chart, axes and series it creates.
Imports System.Globalization
Imports System.Data.OleDb
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom

''' <summary>
''' Running state is shared with the rest of the program through the gcstOLTrendState bit of
''' gintOnLineStatus, which cmdIniciar sets and cmdParar and the close handler clear. The history
''' file path in gstructDadosTrend is the other shared state, and every database method reads it.
''' </summary>
Public Class frmXM101_Chart

#Region "Variáveis Gerais"

    ''' <summary>
    ''' Default chart of ChartControl, taken in Initialize. CreateLineSeries adds series to it, so
    ''' it must be set before any series is created.
    ''' </summary>
    Private m_Chart As NChart
    ''' <summary>
    ''' Red and green are the chart's built-in primary and secondary Y axes. Blue, cyan and
    ''' turquoise are custom vertical axes added in Initialize, one per series, all in the
    ''' front-left dock zone.
    ''' </summary>
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_BlackAxis As NAxis
    Private m_MagentaAxis As NAxis
    Private m_GrayAxis As NAxis
    Private m_CyanAxis As NAxis
    Private m_TurquoiseAxis As NAxis
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Friend m_ChartControl As NChartControl = Nothing
    Private dataBindingManager As NDataBindingManager

    ''' <summary>
    ''' One series per measured column: EAI1 on the red axis, EAI2 on green, EAI3 on blue, EAI7 on
    ''' cyan and TAMB on turquoise. Their names and colours are repeated in ShowSeriesChart, so a
    ''' change here must be mirrored there.
    ''' </summary>
    Private NlineEAI1 As NLineSeries
    Private NlineEAI2 As NLineSeries
    Private NlineEAI3 As NLineSeries
    Private NlineEAI7 As NLineSeries
    Private NlineTAMB As NLineSeries

    ''' <summary>
    ''' Mirrors of the four date/time pickers, kept in step by their ValueChanged handlers.
    ''' </summary>
    Private dtDataInicial As DateTime
    Private dtTimeInicial As DateTime
    Private dtDataFinal As DateTime
    Private dtTimeFinal As DateTime

    ''' <summary>
    ''' UpdateAxis stores the first and last Date_Time of the loaded table in these two fields.
    ''' SubAjusteScrollXM101Chart rebuilds its paging view from them, so UpdateAxis must have run
    ''' with data first.
    ''' </summary>
    Private fdtFinalScroll As DateTime      'Armazena o final do Scroll
    Private fdtInicialScroll As DateTime    'Armazena o inicial do Scroll

#End Region

#Region "Form_Load"
    ''' <summary>
    ''' Starts all four pickers at the current time. Setting a picker raises its ValueChanged
    ''' handler when the value actually changes, and that handler writes the same fields that are
    ''' assigned just below.
    ''' </summary>
    Private Sub frmXM101_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeFinal.Value

        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeInicial.Value

    End Sub

#End Region

#Region "New_Form"

    ''' <summary>
    ''' InitializeComponent has to come first because Initialize touches ChartControl and
    ''' chkShowScale. The form is placed inside frmMain as an MDI child, and both time labels start
    ''' at the current clock time.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
        Initialize()

        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")
    End Sub

#End Region

#Region "Initialize"
    ''' <summary>
    ''' Builds the whole chart once: header, five series each bound to its own Y axis, coloured
    ''' linear scales, axis docking, legend and the X scroll-bar handlers. At the end, ShowScale
    ''' decides whether the extra axes are shown or whether four of the series also fall back onto
    ''' the red axis.
    ''' </summary>
    Public Sub Initialize()
        ChartControl.Settings.RenderDevice = RenderDevice.GDI

        ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle( _
                GradientStyle.Horizontal, _
                GradientVariant.Variant2, _
                Color.White, _
                Color.FromArgb(234, 234, 244) _
                )

        ' Add a header
        Dim header As NLabel

        ' The header is anchored 2 percent in from the top-left of the control, aligned
        ' bottom-right to that point, and its text is parsed as XML-formatted text.
        header = ChartControl.Labels.AddHeader("Trend")

        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18.0F, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle( _
                (Color.SlateGray), _
                (Color.DarkSlateBlue))
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        header.Location = New NPointL( _
            New NLength(2, NRelativeUnit.ParentPercentage), _
            New NLength(2, NRelativeUnit.ParentPercentage))

        ' Get a reference to the default chart
        m_Chart = ChartControl.Charts(0)
        ' The plot is stretched and offset 5 percent from the left and 15 percent from the top,
        ' which leaves the band above it for the header.
        m_Chart.BoundsMode = BoundsMode.Stretch

        m_Chart.Location = New NPointL( _
        New NLength(5, NRelativeUnit.ParentPercentage), _
        New NLength(15, NRelativeUnit.ParentPercentage))

        'Get the predefined axes
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' Made visible here, although ShowScale at the end of this method sets its visibility
        ' again from chkShowScale.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = True

        'Add few custom axes of the left dock zone      
        'This is done to make all axes of labeled series visible
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = True

        m_CyanAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_CyanAxis.Visible = True

        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = True

        ' Add the line series, the first on the primary Y axis
        NlineEAI1 = CreateLineSeries(Color.Red, Color.DarkRed)
        ' Each series is switched on for exactly one Y axis and off for the standard ones it does
        ' not use, so each line is scaled against its own ruler.
        NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineEAI1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineEAI1.Name = "Universal"
        NlineEAI1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        ' ... the second on the secondary Y axis
        NlineEAI2 = CreateLineSeries(Color.Green, Color.DarkGreen)
        NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEAI2.DisplayOnAxis(StandardAxis.SecondaryY, True)
        NlineEAI2.Name = "AC-Vca"

        ' ... the third on the blue custom axis
        NlineEAI3 = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEAI3.DisplayOnAxis(StandardAxis.SecondaryY, False)

        ' Custom axes are addressed by their AxisId, while the standard ones are addressed by
        ' StandardAxis values.
        NlineEAI3.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineEAI3.Name = "AC-Ica"

        ' ... the fourth on the cyan custom axis
        NlineEAI7 = CreateLineSeries(Color.Cyan, Color.DarkCyan)
        NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEAI7.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineEAI7.DisplayOnAxis(m_CyanAxis.AxisId, True)
        NlineEAI7.Name = "Freqüência"

        ' ... the fifth on the turquoise custom axis
        NlineTAMB = CreateLineSeries(Color.Turquoise, Color.DarkTurquoise)
        NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTAMB.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
        NlineTAMB.Name = "Temp Amb"

        ' Configure the axes
        Dim linearConfig As NLinearScaleConfigurator = New NLinearScaleConfigurator
        ' Each axis gets its own configurator coloured like its series: dark fill for the ruler
        ' and labels, and the light colour for the border and ticks. Labels are formatted to at
        ' most two decimals, so 3.14159 shows as 3.14 and 5 shows as 5.
        m_RedAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Red
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfig = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Green
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfig = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Blue
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfig = New NLinearScaleConfigurator
        m_CyanAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Cyan
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Cyan
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Cyan
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfig = New NLinearScaleConfigurator
        m_TurquoiseAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Turquoise
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        UpdateAxisAnchors()

        ' Get a reference to the single legend that comes with the ChartControl
        Dim legend As NLegend = ChartControl.Legends(0)
        legend.Visible = False
        legend.UseAutomaticSize = True

        ShowScale(chkShowScale.Checked)

        ' This replaces the five configurators just created with new ones. Only the red
        ' configurator gets wall grid lines there, so the green and blue grid settings above do
        ' not survive.
        AjusteScalaEixos()

        ' Ajuste do PagingView do Scroll
        Dim axis2 As NAxis
        axis2 = m_Chart.Axis(StandardAxis.PrimaryX)

        ' Only the primary X axis scroll bar is wired. ScrollBar_ValueChanged reacts to paging,
        ' and the Reset event goes to an empty handler.
        AddHandler axis2.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis2.ScrollBar.Reset, AddressOf ScrollBar_Reset

    End Sub

#End Region

#Region "CreateLineSeries"
    ''' <summary>
    ''' Adds a new line series to m_Chart and styles it. UseXValues makes each point's X position
    ''' come from XValues, which the load methods fill from Date_Time, instead of from the point
    ''' index. Markers and value labels start visible, but every reload passes the series through
    ''' MostrarMarcador_Valor and hides both.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        ' Create a regular ('2D') line series
        Dim line As NLineSeries
        line = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)

        line.UseXValues = True

        line.BorderStyle.Color = darkColor
        ' Each data label shows the point's value followed by its label text.
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(3.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F)
        line.DataLabelStyle.Visible = True

        ' Make the series margins include the whole marker image, not just the
        ' marker point.
        line.InflateMargins = True

        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker width and height are 2 percent of the parent, so markers scale with the chart.
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line

    End Function
#End Region

#Region "ShowScale"
    ''' <summary>
    ''' With pblnShow true, the green, blue, cyan and turquoise axes are visible and their four
    ''' series are drawn only on them. With false, those axes are hidden and the same series are
    ''' also put on the primary Y axis, so all five lines share the red scale. The red axis is never
    ''' hidden here, and the series' own-axis bindings are left as they are.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        m_GreenAxis.Visible = pblnShow
        m_BlueAxis.Visible = pblnShow
        m_CyanAxis.Visible = pblnShow
        m_TurquoiseAxis.Visible = pblnShow

        If pblnShow Then
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Else
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, True)
        End If

    End Sub
#End Region

#Region "MostrarMarcador_Valor"

    ''' <summary>
    ''' Sets the marker and value-label visibility of one series. Callers ignore the returned value.
    ''' </summary>
    Private Function MostrarMarcador_Valor( _
            ByVal line As NLineSeries, _
            ByVal pblnMarcador As Boolean, _
            ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function
#End Region

#Region "ScrollBar_ValueChanged"

    ''' <summary>
    ''' Runs when the X scroll bar moves. With chkScroll checked, it takes the current page and
    ''' shows its start, end and length in labels, pickers and the duration box. It then fills the
    ''' value boxes from the newest record of the equipment's chart table that falls inside the
    ''' page. ShowSeriesChart runs afterwards in every case, even when scrolling is off or the
    ''' database read failed.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Declared before Try so that the Catch can hand whatever was opened to Sub_FechaDAO.
        Dim db1 As DAO.Database = Nothing
        Dim rs1 As DAO.Recordset = Nothing

        Try

            Dim PagView As NDateTimeAxisPagingView

            If chkScroll.Checked Then

                Dim Index As Integer

                Dim HI As New TimeSpan
                Dim HF As DateTime
                Dim DI As DateTime

                Dim ValorRef As Integer = CInt(m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Value)

                Dim sngValueRefBegin As Single
                Dim sngValueRefEnd As Single

                sngValueRefBegin = CSng(m_Chart.Axis(StandardAxis.PrimaryX).SeriesRange.GetBeginValue)
                sngValueRefEnd = CSng(m_Chart.Axis(StandardAxis.PrimaryX).ViewRange.GetValueInRange(CType(ValorRef, Double)))

                ' The page is read from the paging view: Begin is its left edge and Length is its
                ' span.
                PagView = CType(m_Chart.Axis(StandardAxis.PrimaryX).PagingView, NDateTimeAxisPagingView)

                lblTimeInicial.Text = Format(PagView.Begin, "HH:mm:ss")
                dtpTimeInicial.Value = PagView.Begin

                ' Example: a page starting at 14:00:00 with a 15-minute length gives HF of
                ' 14:15:00, which is shown in lblTimeFinal and dtpTimeFinal.
                DI = PagView.Begin
                HI = New TimeSpan(PagView.Length.Ticks)
                HF = DI.Add(HI)

                dtpTimeFinal.Value = HF

                lblTimeFinal.Text = Format(HF, "HH:mm:ss")

                ' Whole days are counted into the hours, so a page of a day or more keeps the day
                ' part: 1 day 2 hours shows as 26:00:00.
                MaskedTextBox1.Text = FunStrDuracao(HF - DI)

                Dim IntTag As Integer = 0
                Dim StrNameEquipAux As String = ""

                ' StrNameEquipAux, as it stands after this call, is the prefix of the table
                ' queried below.
                Call Sub_GetIDandNomeEqui(IntTag, StrNameEquipAux)

                ' Jet SQL reads #...# date literals month first, so both bounds are written with
                ' invariant culture as MM/dd/yyyy, whatever the machine's regional settings are.
                ' Day 5 of month 3 therefore goes out as 03/05, not 05/03.
                Dim DI_Aux As String = DI.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture)
                Dim HF_Aux As String = HF.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture)

                '15/01/08 12:29
                DI = Format(DI, "dd/MM/yy HH:mm:ss")
                HF = Format(HF, "dd/MM/yy HH:mm:ss")

                db1 = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

                Dim strSQL As String
                ' BETWEEN includes both ends. DESC puts the newest sample of the page first, and
                ' only that one record is read below.
                strSQL = "SELECT * " & _
                                "FROM [" & StrNameEquipAux & "_Grafico] WHERE (Date_Time BETWEEN #" & DI_Aux & "# and #" & HF_Aux & "#) " & _
                                "ORDER BY Date_Time DESC ;"

                rs1 = db1.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                Dim dtTempo As Date
                Index = 0
                Dim vEai1 As Single = 0
                Dim vEai2 As Single = 0
                Dim vEai3 As Single = 0
                Dim vEai4 As Single = 0
                Dim vEai5 As Single = 0
                Dim vEai6 As Single = 0
                Dim vEai7 As Single = 0
                Dim vEai8 As Single = 0

                ' An empty page leaves every value box as it was.
                If Not rs1.EOF Then
                    rs1.MoveFirst()
                    dtTempo = rs1.Fields("Date_Time").Value
                    Index = rs1.Fields("Index").Value

                    ' A DBNull column leaves its variable at 0, so the matching box shows 0.
                    If Not IsDBNull(rs1.Fields("EAI1").Value) Then
                        vEai1 = rs1.Fields("EAI1").Value
                    End If

                    If Not IsDBNull(rs1.Fields("EAI2").Value) Then
                        vEai2 = rs1.Fields("EAI2").Value
                    End If

                    If Not IsDBNull(rs1.Fields("EAI3").Value) Then
                        vEai3 = rs1.Fields("EAI3").Value
                    End If

                    If Not IsDBNull(rs1.Fields("EAI7").Value) Then
                        vEai7 = rs1.Fields("EAI7").Value
                    End If

                    If Not IsDBNull(rs1.Fields("TAMB").Value) Then
                        ' TAMB is read into vEai8, which feeds txtTAMB.
                        vEai8 = rs1.Fields("TAMB").Value
                    End If

                    txtUniversal.Text = CStr(vEai1)
                    txtVac.Text = CStr(vEai2)
                    txtIac.Text = CStr(vEai3)

                    txtPotAtiva.Text = CStr(vEai4)
                    txtPotReativa.Text = CStr(vEai5)
                    txtPotAparente.Text = CStr(vEai6)

                    txtFrequencia.Text = CStr(vEai7)
                    txtTAMB.Text = CStr(vEai8)

                End If

                ' On success both DAO objects are closed here. On an exception they go to
                ' Sub_FechaDAO and a critical message box is shown instead.
                rs1.Close()
                db1.Close()

            End If

        Catch ex As Exception

            Sub_FechaDAO(rs1, db1)
            MsgBox("Erro ao acessar base de dados.", MsgBoxStyle.Critical)

        End Try

        ShowSeriesChart()

    End Sub
#End Region

#Region "ScrollBar_Reset"
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
#End Region

#Region "UpdateAxisAnchors"
    ''' <summary>
    ''' Docks all five Y axes in the front-left zone and repaints. Initialize calls this once, after
    ''' the configurators are set.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_CyanAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        ChartControl.Refresh()
    End Sub
#End Region

#Region "UpdateAxis"

    ''' <summary>
    ''' Opens a paging window on the X axis that ends at the last row's Date_Time and reaches back
    ''' by the span chosen with the option buttons and numeric boxes. It then shows the window
    ''' bounds in labels and pickers. The first and last rows are taken as the earliest and latest
    ''' samples, which holds because the loaders order by IndexTotal and FunblnUpdateChartXM101
    ''' gives each new row the next IndexTotal.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        ' There is nothing to page before Initialize has set the chart.
        If m_Chart Is Nothing Then
            Return
        End If

        Try

            Dim PagView As NDateTimeAxisPagingView
            Dim HI As TimeSpan
            Dim HF As DateTime
            Dim DI As DateTime

            ' With an empty table, Rows.Count - 1 is -1 and the lookup throws. With no table
            ' passed, the reference itself fails. Either handler below then ends the method,
            ' leaving the axis and labels unchanged.
            HF = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            DI = pDT_Inicial.Rows(0).Item("Date_Time")

            'Intervalo entre datas pega na tabela pDT
            Dim TS As TimeSpan = HF - DI

            ' Saved for SubAjusteScrollXM101Chart, which pages over this full range.
            fdtFinalScroll = HF
            fdtInicialScroll = DI

            ' Example: with optMinutos checked, nUDMinutos at 15 and a last sample at 14:00:00, HI
            ' is 15 minutes and the page runs from 13:45:00 for 15 minutes. The final Else covers
            ' optDias and also the state where none of the other three options is checked.
            If optSegundos.Checked Then
                HI = New TimeSpan(0, 0, Convert.ToInt32(nUDSegundos.Value))
                PagView = New NDateTimeAxisPagingView(HF - HI, New NDateTimeSpan(Convert.ToInt32(Fix(nUDSegundos.Value)), NDateTimeUnit.Second))
            ElseIf optMinutos.Checked Then
                HI = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                PagView = New NDateTimeAxisPagingView(HF - HI, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then
                HI = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                PagView = New NDateTimeAxisPagingView(HF - HI, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else '.optDias
                HI = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                PagView = New NDateTimeAxisPagingView(HF - HI, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If

            PagView.Enabled = True

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = PagView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)

            ' The page start HF - HI goes to the start label and both start pickers, and the end
            ' pickers get HF, so the duration box shows exactly HI.
            lblTimeInicial.Text = Format(HF - HI, "HH:mm:ss")
            dtpTimeInicial.Value = HF - HI
            dtpDataInicial.Value = HF - HI
            Dim DataHoraI As DateTime = HF - HI

            lblTimeFinal.Text = Format(HF, "HH:mm:ss")
            dtpTimeFinal.Value = HF
            dtpDataFinal.Value = HF

            MaskedTextBox1.Text = FunStrDuracao(HF - DataHoraI)

            ChartControl.Refresh()

        Catch exOutOfRange As IndexOutOfRangeException

            Exit Sub

        Catch ex As Exception

            Exit Sub

        End Try

    End Sub

#End Region

#Region "FunblnUpdateChartXM101"

    ''' <summary>
    ''' Appends one row to the equipment's chart table. The row holds zeros when pblnErrorLeitura is
    ''' set, and otherwise the current EAI1 to EAI7 and TAMB values looked up in the equipment's
    ''' Modbus table. The function then updates the chart and hands at most one pending form request
    ''' to frmMain's timer. The result is set to True at the start and no path changes it, including
    ''' the error path.
    ''' </summary>
    Public Function FunblnUpdateChartXM101(ByVal pblnErrorLeitura As Boolean) As Boolean

        FunblnUpdateChartXM101 = True

        Dim db1 As DAO.Database
        Dim rs1 As DAO.Recordset

        Dim strSQL As String
        Dim strTipo_Equip As String
        Dim strSQL_Aux As String = ""
        Dim StrNameEquipAux As String = ""
        Dim Index As Integer

        Dim vEai1 As Single = 0
        Dim Teste As Integer

        ' Any runtime error from here on jumps to L0, which closes the history file and leaves
        ' silently. Nothing after the failing line runs, including the chart refresh and the
        ' form-show checks.
        On Error GoTo L0

        Index = 0
        strTipo_Equip = ""
        StrNameEquipAux = ""

        ' Index, as it stands after this call, is written to Tipo_Equip below. The record's own
        ' Index column gets Teste instead.
        Call Sub_GetIDandNomeEqui(Index, StrNameEquipAux)

        Teste = 0

        db1 = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Sorted ascending so that MoveLast lands on the highest IndexTotal.
        strSQL_Aux = "SELECT * FROM [" & StrNameEquipAux & "_grafico] ORDER BY IndexTotal ASC;"
        rs1 = db1.OpenRecordset(strSQL_Aux, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs1.EOF Then

            ' Example: if the highest IndexTotal is 41, the new row gets 42 in both Index and
            ' IndexTotal. An empty table starts at 1.
            rs1.MoveLast()
            Teste = rs1.Fields("IndexTotal").Value
            Teste = Teste + 1

        Else

            Teste = 1

        End If

        ' Sequencia, Varredura and Tipo_Grafico are always 1 for rows written here.
        rs1.AddNew()
        rs1.Fields("Sequencia").Value = 1
        rs1.Fields("Index").Value = Teste
        rs1.Fields("Varredura").Value = 1
        rs1.Fields("Tipo_Grafico").Value = 1
        rs1.Fields("IndexTotal").Value = Teste

        If pblnErrorLeitura Then
            rs1.Fields("EAI1").Value = 0
            rs1.Fields("EAI2").Value = 0
            rs1.Fields("EAI3").Value = 0
            rs1.Fields("EAI4").Value = 0
            rs1.Fields("EAI5").Value = 0
            rs1.Fields("EAI6").Value = 0
            rs1.Fields("EAI7").Value = 0
            rs1.Fields("TAMB").Value = 0
        Else

            'Pra ficar dinamico compara tipo de equipamento e seleciona registro
            Dim J As Byte
            ' J runs from 1 to 7, so each query asks for mnemonic EAI1 to EAI7 and the value goes
            ' into the field of the same name. The Select Case then routes the value to the
            ' matching text box. Each lookup reads from Trab.mdb under gstrAppPathDB through
            ' MDBFunSng_GetValueFromConfig.
            For J = 1 To 7 Step 1
                strSQL = "SELECT * FROM [" & StrNameEquipAux & "_Modbus] WHERE Mnemonico = 'EAI" & J & "' ;"
                vEai1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                rs1.Fields("EAI" & "" & J & "").Value = vEai1
                Select Case J
                    Case 1
                        txtUniversal.Text = Val(vEai1)
                    Case 2
                        txtVac.Text = Val(vEai1)
                    Case 3
                        txtIac.Text = Val(vEai1)
                    Case 4
                        txtPotAtiva.Text = Val(vEai1)
                    Case 5
                        txtPotReativa.Text = Val(vEai1)
                    Case 6
                        txtPotAparente.Text = Val(vEai1)
                    Case 7
                        txtFrequencia.Text = Val(vEai1)
                End Select

            Next

            ' TAMB is looked up outside the loop because its mnemonic does not follow the EAIn
            ' pattern.
            strSQL = "SELECT * FROM [" & StrNameEquipAux & "_Modbus] WHERE Mnemonico = 'TAMB' ;"
            vEai1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            rs1.Fields("TAMB").Value = vEai1
            txtTAMB.Text = Val(vEai1)

        End If

        ' The timestamp is the current time, written as day-first text in dd/MM/yy HH:mm:ss form.
        rs1.Fields("Date_Time").Value = Format(Date.Now, "dd/MM/yy HH:mm:ss")
        rs1.Fields("Tipo_Equip").Value = Index

        ' Update commits the new row before the chart is touched, so a reload below already
        ' includes it.
        rs1.Update()
        rs1.Close()

        db1.Close()

        ' With scrolling on, the chart is only repainted and the new row is not loaded into the
        ' series, so the page being viewed stays put. With scrolling off, the scroll bar is hidden
        ' and SubUpdateXM101Chart reloads the whole table and moves the page to end at the new
        ' sample.
        If chkScroll.Checked Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            ChartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            SubUpdateXM101Chart()
        End If

        ' Pending form requests are served one per call, in this fixed order. The first flag found
        ' set is cleared, tmrFormShow gets an Interval value that belongs to that flag and is
        ' started, and the function returns. Any other flags that are set wait for later calls.
        ' The Interval values used are 1 to 8 and 10 to 12.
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

        If gblnShowfrmMonitoraAlarmeKM710 Then
            gblnShowfrmMonitoraAlarmeKM710 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigKM710 Then
            gblnShowfrmConfigKM710 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigXM101 Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        End If

        Exit Function

' Resume clears the pending error and jumps to LiberaRecursos. There, On Error Resume Next lets
' both Close calls fail quietly, for example when the error happened before rs1 or db1 was opened
' and they are still Nothing.
L0:
        Resume LiberaRecursos
LiberaRecursos:
        On Error Resume Next
        rs1.Close()
        db1.Close()

    End Function

#End Region

#Region "FormClose"

    ''' <summary>
    ''' Restores frmMain's chart menu item and toolbar button and empties the history path, so
    ''' cmdIniciar will again demand a file. It also closes frmHistorico if that form is open and
    ''' clears the trend bit in gintOnLineStatus.
    ''' </summary>
    Private Sub frmChart_XM101_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") Then frmHistorico.Close()

        gintOnLineStatus = gintOnLineStatus And (Not gcstOLTrendState)

    End Sub

#End Region

#Region "SubUpdateXM101Chart"
    ''' <summary>
    ''' Reloads the whole chart table of the current equipment and redraws it. Every series is
    ''' cleared and refilled, with Y values from its column and X values from Date_Time, and the X
    ''' axis becomes a date-time scale. Each series is rebound to its axis with markers and value
    ''' labels hidden, and UpdateAxis then pages to the newest span. Any exception ends the method
    ''' silently and skips the Dispose calls at the end.
    ''' </summary>
    Sub SubUpdateXM101Chart()

        Try

            Dim IdEquipamento As Integer
            Dim NomeEquipamento As String
            Dim connection As OleDbConnection
            Dim command1 As OleDbCommand
            Dim adapter1 As OleDbDataAdapter
            Dim dt_Inicial As DataTable
            Dim objScaleConfig As NDateTimeScaleConfigurator

            IdEquipamento = 0
            NomeEquipamento = ""
            Call Sub_GetIDandNomeEqui(IdEquipamento, NomeEquipamento)

            ChartControl.Legends(0).Visible = True
            ChartControl.Legends(0).ScaleLegendGridLines = True

            ' Uses the Jet 4.0 OLE DB provider on the file in gstructDadosTrend. The connection is
            ' never opened here, so Fill opens and closes it on its own.
            connection = New OleDbConnection()
            command1 = New OleDbCommand()
            adapter1 = New OleDbDataAdapter()
            connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            command1.Connection = connection
            command1.CommandText = "Select * From [" & NomeEquipamento & "_Grafico] ORDER BY IndexTotal ASC ;"

            adapter1.SelectCommand = command1

            dt_Inicial = New DataTable()
            adapter1.Fill(dt_Inicial)

            ' Values and XValues are cleared before filling, so each reload replaces the points
            ' instead of adding to them. Both come from the same rows, which keeps each point's
            ' value and time aligned.
            NlineEAI1.Values.Clear()
            NlineEAI1.Values.FillFromDataTable(dt_Inicial, "EAI1")
            NlineEAI1.XValues.Clear()
            NlineEAI1.XValues.FillFromDataTable(dt_Inicial, "Date_Time")

            NlineEAI2.Values.Clear()
            NlineEAI2.Values.FillFromDataTable(dt_Inicial, "EAI2")
            NlineEAI2.XValues.Clear()
            NlineEAI2.XValues.FillFromDataTable(dt_Inicial, "Date_Time")

            NlineEAI3.Values.Clear()
            NlineEAI3.Values.FillFromDataTable(dt_Inicial, "EAI3")
            NlineEAI3.XValues.Clear()
            NlineEAI3.XValues.FillFromDataTable(dt_Inicial, "Date_Time")

            NlineEAI7.Values.Clear()
            NlineEAI7.Values.FillFromDataTable(dt_Inicial, "EAI7")
            NlineEAI7.XValues.Clear()
            NlineEAI7.XValues.FillFromDataTable(dt_Inicial, "Date_Time")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(dt_Inicial, "TAMB")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(dt_Inicial, "Date_Time")

            ' Unit-sensitive formatting is off, so every X label uses the one fixed day-first
            ' format. Labels are turned 270 degrees so the long text runs vertically.
            objScaleConfig = New NDateTimeScaleConfigurator
            objScaleConfig.EnableUnitSensitiveFormatting = False
            objScaleConfig.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            objScaleConfig.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = objScaleConfig

            ' These bindings repeat those in Initialize and must come before ShowScale, which then
            ' adds or removes the primary Y axis for the four non-red series according to
            ' chkShowScale.
            MostrarMarcador_Valor(NlineEAI1, False, False)
            NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI1.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineEAI1.Name = "Universal"
            NlineEAI1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineEAI2, False, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.SecondaryY, True)
            NlineEAI2.Name = "AC-Vca"
            NlineEAI2.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineEAI3, False, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineEAI3.DisplayOnAxis(m_BlueAxis.AxisId, True)
            NlineEAI3.Name = "AC-Ica"
            NlineEAI3.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineEAI7, False, False)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI7.DisplayOnAxis(m_CyanAxis.AxisId, True)
            NlineEAI7.Name = "Freqüência"
            NlineEAI7.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"
            NlineTAMB.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            ' Gives the Y axes fresh linear configurators after the series are refilled.
            AjusteScalaEixos()

            ' UpdateAxis needs the filled table, because it takes the first and last Date_Time as
            ' the range ends.
            UpdateAxis(dt_Inicial)

            ShowSeriesChart()

            ShowScale(chkShowScale.Checked)

            ChartControl.Refresh()

            connection.Dispose()
            command1.Dispose()
            adapter1.Dispose()
            dt_Inicial.Dispose()

        Catch ex As Exception

            Exit Sub

        End Try
    End Sub
#End Region

#Region "SubHistoricoXM101Chart"
    ''' <summary>
    ''' Loads the chart table into the series much like SubUpdateXM101Chart does, but pages from the
    ''' first sample instead of the last. The page length is the largest whole unit found in the
    ''' interval from the first to the last Date_Time: whole days if there are any, otherwise whole
    ''' hours, otherwise whole minutes.
    ''' </summary>
    Sub SubHistoricoXM101Chart()

        Try

            Dim IdEquipamento As Integer
            Dim NomeEquipamento As String
            Dim connection As OleDbConnection
            Dim command1 As OleDbCommand
            Dim adapter1 As OleDbDataAdapter
            Dim pds As DataTable
            Dim pagView As NDateTimeAxisPagingView = Nothing
            Dim ValueInter As TimeSpan
            Dim ValueEnd As DateTime
            Dim ValueBegin As DateTime
            Dim HI As TimeSpan
            Dim HF As DateTime
            Dim objScaleConfig As NDateTimeScaleConfigurator

            IdEquipamento = 0
            NomeEquipamento = ""
            Call Sub_GetIDandNomeEqui(IdEquipamento, NomeEquipamento)

            connection = New OleDbConnection()
            command1 = New OleDbCommand()
            adapter1 = New OleDbDataAdapter()
            connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            command1.Connection = connection
            command1.CommandText = "Select * From [" & NomeEquipamento & "_Grafico] ORDER BY IndexTotal ASC ;"

            adapter1.SelectCommand = command1

            pds = New DataTable()
            adapter1.Fill(pds)

            NlineEAI1.Values.Clear()
            NlineEAI1.Values.FillFromDataTable(pds, "EAI1")
            NlineEAI1.XValues.Clear()
            NlineEAI1.XValues.FillFromDataTable(pds, "Date_Time")

            NlineEAI2.Values.Clear()
            NlineEAI2.Values.FillFromDataTable(pds, "EAI2")
            NlineEAI2.XValues.Clear()
            NlineEAI2.XValues.FillFromDataTable(pds, "Date_Time")

            NlineEAI3.Values.Clear()
            NlineEAI3.Values.FillFromDataTable(pds, "EAI3")
            NlineEAI3.XValues.Clear()
            NlineEAI3.XValues.FillFromDataTable(pds, "Date_Time")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(pds, "TAMB")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(pds, "Date_Time")

            AjusteScalaEixos()

            objScaleConfig = New NDateTimeScaleConfigurator
            objScaleConfig.EnableUnitSensitiveFormatting = False
            objScaleConfig.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            objScaleConfig.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = objScaleConfig

            MostrarMarcador_Valor(NlineEAI1, False, False)
            NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineEAI2, False, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.SecondaryY, False)

            MostrarMarcador_Valor(NlineEAI3, False, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(m_BlueAxis.AxisId, True)

            MostrarMarcador_Valor(NlineEAI7, False, False)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI7.DisplayOnAxis(m_CyanAxis.AxisId, True)
            NlineEAI7.Name = "Freqüência"

            MostrarMarcador_Valor(NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"


            If m_Chart Is Nothing Then
                Return
            End If

            ValueEnd = pds.Rows(pds.Rows.Count - 1).Item("Date_Time")
            ValueBegin = pds.Rows(0).Item("Date_Time")

            'Intervalo entre datas pega na tabela pDT
            ValueInter = ValueEnd - ValueBegin

            ' Example: first 10:00:00 and last 12:30:00 give 2 h 30 min, so the page starts at
            ' 10:00:00, spans 2 hours and steps by Fix(2 * 60 / 20) = 6 minutes. For 3 days the
            ' step is Fix(72 / 20) = 3 hours, and for 7 minutes it is 21 seconds. Days and Hours
            ' are TimeSpan components, so an interval of 1 day 5 hours pages by 1 day.
            If ValueInter.Days > 0 Then
                HI = New TimeSpan(0, ValueInter.Days, 0)
                pagView = New NDateTimeAxisPagingView(ValueBegin, New NDateTimeSpan(Fix(ValueInter.Days), NDateTimeUnit.Day))
                pagView.SmallChange = New NDateTimeSpan(Fix(ValueInter.Days * 24 / 20), NDateTimeUnit.Hour)
            ElseIf ValueInter.Hours > 0 Then
                HI = New TimeSpan(0, ValueInter.Hours, 0)
                pagView = New NDateTimeAxisPagingView(ValueBegin, New NDateTimeSpan(Fix(ValueInter.Hours), NDateTimeUnit.Hour))
                pagView.SmallChange = New NDateTimeSpan(Fix(ValueInter.Hours * 60 / 20), NDateTimeUnit.Minute)
            ElseIf ValueInter.Minutes > 0 Then
                HI = New TimeSpan(0, ValueInter.Minutes, 0)
                pagView = New NDateTimeAxisPagingView(ValueBegin, New NDateTimeSpan(Fix(ValueInter.Minutes), NDateTimeUnit.Minute))
                pagView.SmallChange = New NDateTimeSpan(Fix(ValueInter.Minutes * 60 / 20), NDateTimeUnit.Second)
            End If

            ' An interval under one minute matches no branch above, so pagView stays Nothing and
            ' this line throws into the general handler, leaving the axis and labels as before.
            pagView.Enabled = True
            pagView.AutoSmallChange = True

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce(chartControl)

            lblTimeInicial.Text = Format(ValueBegin, "HH:mm:ss")
            dtpTimeInicial.Value = ValueBegin
            dtpDataInicial.Value = ValueBegin

            ' HF equals ValueBegin here, so the duration box shows the full interval from the
            ' first to the last sample.
            HF = ValueEnd - ValueInter
            lblTimeFinal.Text = Format(ValueEnd, "HH:mm:ss")
            dtpTimeFinal.Value = ValueEnd
            dtpDataFinal.Value = ValueEnd
            MaskedTextBox1.Text = FunStrDuracao(ValueEnd - HF)

            ShowSeriesChart()

            ChartControl.Refresh()

            connection.Dispose()
            command1.Dispose()
            adapter1.Dispose()
            pds.Dispose()

        Catch exOutOfRange As IndexOutOfRangeException

            Exit Sub

        Catch ex As Exception

            Exit Sub

        End Try

    End Sub
#End Region

#Region "SubAjusteScrollXM101Chart"
    ''' <summary>
    ''' Rebuilds the X date-time scale and a paging view over the range that UpdateAxis last stored
    ''' in fdtInicialScroll and fdtFinalScroll. It chooses the page length and small step the same
    ''' way SubHistoricoXM101Chart does, then shows the bounds in labels and pickers. No data is
    ''' read, so the series keep their points. Before UpdateAxis has stored a range, both fields
    ''' hold the default DateTime and the interval is zero, so no paging view is built. The method
    ''' then ends in its handler after the X scale has already been replaced.
    ''' </summary>
    Public Sub SubAjusteScrollXM101Chart()

        Try

            Dim pbagView As NDateTimeAxisPagingView = Nothing
            Dim heightInter As TimeSpan
            Dim ValueEnd As DateTime
            Dim ValueBegin As DateTime
            Dim HI As TimeSpan
            Dim HF As DateTime
            Dim objScaleConfig As NDateTimeScaleConfigurator

            objScaleConfig = New NDateTimeScaleConfigurator
            objScaleConfig.EnableUnitSensitiveFormatting = False
            objScaleConfig.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            objScaleConfig.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = objScaleConfig

            ValueEnd = fdtFinalScroll
            ValueBegin = fdtInicialScroll

            'Intervalo entre datas pega na tabela pDT
            heightInter = ValueEnd - ValueBegin

            If heightInter.Days > 0 Then
                HI = New TimeSpan(0, heightInter.Days, 0)
                pbagView = New NDateTimeAxisPagingView(ValueBegin, New NDateTimeSpan(Fix(heightInter.Days), NDateTimeUnit.Day))
                pbagView.SmallChange = New NDateTimeSpan(Fix(heightInter.Days * 24 / 20), NDateTimeUnit.Hour)
            ElseIf heightInter.Hours > 0 Then
                HI = New TimeSpan(0, heightInter.Hours, 0)
                pbagView = New NDateTimeAxisPagingView(ValueBegin, New NDateTimeSpan(Fix(heightInter.Hours), NDateTimeUnit.Hour))
                pbagView.SmallChange = New NDateTimeSpan(Fix(heightInter.Hours * 60 / 20), NDateTimeUnit.Minute)
            ElseIf heightInter.Minutes > 0 Then
                HI = New TimeSpan(0, heightInter.Minutes, 0)
                pbagView = New NDateTimeAxisPagingView(ValueBegin, New NDateTimeSpan(Fix(heightInter.Minutes), NDateTimeUnit.Minute))
                pbagView.SmallChange = New NDateTimeSpan(Fix(heightInter.Minutes * 60 / 20), NDateTimeUnit.Second)
            End If

            pbagView.Enabled = True
            pbagView.AutoSmallChange = True

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pbagView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            lblTimeInicial.Text = Format(ValueBegin, "HH:mm:ss")
            dtpTimeInicial.Value = ValueBegin
            dtpDataInicial.Value = ValueBegin

            HF = ValueEnd - heightInter
            lblTimeFinal.Text = Format(ValueEnd, "HH:mm:ss")
            dtpTimeFinal.Value = ValueEnd
            dtpDataFinal.Value = ValueEnd
            MaskedTextBox1.Text = FunStrDuracao(ValueEnd - HF)

            ChartControl.Refresh()

        Catch exOutOfRange As IndexOutOfRangeException

            Exit Sub

        Catch ex As Exception

            Exit Sub

        End Try
    End Sub
#End Region

#Region "AjusteScalaEixos"
    ''' <summary>
    ''' Gives each of the five Y axes a new linear configurator with its series' colours and
    ''' two-decimal labels, discarding the configurator it had. Only the red one gets grid lines on
    ''' the left and back walls.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        ' Configure the axes
        Dim linearConfig As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Red
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfig = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Green
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfig = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Blue
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfig = New NLinearScaleConfigurator
        m_CyanAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Cyan
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Cyan
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Cyan
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearConfig = New NLinearScaleConfigurator
        m_TurquoiseAxis.ScaleConfigurator = linearConfig
        linearConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        linearConfig.RulerStyle.BorderStyle.Color = Color.Turquoise
        linearConfig.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        linearConfig.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        linearConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        linearConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub
#End Region

#Region "UpdateDateTimeScale"

    ''' <summary>
    ''' Returns at once while m_DateTimeScale is Nothing. Otherwise it copies listAux into an
    ''' NDateTimeUnit array. listAux is created empty, so ReDim units(-1) yields a zero-length array
    ''' and the loop body never runs.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Return
        End If

        ' Convert the units to NDateTimeUnit array
        Dim units As NDateTimeUnit()
        Dim listAux As New ArrayList
        ReDim units(listAux.Count - 1)
        Dim I As Integer
        For I = 0 To units.Length - 1
            Try
                units(I) = CType(listAux(I), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next I

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units
        m_Chart.Refresh()
    End Sub

#End Region

#Region "cmdIniciar_Click"
    ''' <summary>
    ''' Starts a trend only when the online bit is set and a history file has been chosen. It then
    ''' locks the start and history buttons, enables stop and sets the trend bit in
    ''' gintOnLineStatus.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        '#################################################
        'Botão Trend Iniciar
        '#################################################
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        ElseIf IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." _
                & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." _
                & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState

    End Sub
#End Region

#Region "cmdParar_Click"

    ''' <summary>
    ''' Reverses cmdIniciar: it unlocks start and history, disables stop and clears the trend bit.
    ''' An enabled start button means no trend is running, so the early exit skips all of this.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click

        '#################################################
        'Botão Trend Parar
        '#################################################

        If cmdIniciar.Enabled Then Exit Sub

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLTrendState)

    End Sub

#End Region

#Region "optMinutos_CheckedChanged"

    ''' <summary>
    ''' Enables only the numeric box that matches the checked period option, which is the box
    ''' UpdateAxis will read. optSegundos, optHoras and optDias run the same body, so a change here
    ''' must be copied to all four. Switching radio buttons raises CheckedChanged on both the old
    ''' and the new button, so this may run twice per click with the same result.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If optSegundos.Checked Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optMinutos.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If
    End Sub

#End Region

#Region "Button1_Click"
    ''' <summary>
    ''' Opens the history form, where the trend file is selected. cmdIniciar refuses to start until
    ''' that path is set.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        Dim IdEquipamento As Integer = 0
        Dim NomeEquipamento As String = ""
        Call Sub_GetIDandNomeEqui(IdEquipamento, NomeEquipamento)
        frmHistorico.Show()

    End Sub
#End Region

#Region "validador de date/time"

    ''' <summary>
    ''' Each picker handler copies its value into the matching dt field whenever the picker changes,
    ''' whether the change comes from the user or from code.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        dtDataFinal = dtpDataFinal.Value
    End Sub
#End Region

    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged

    End Sub

    ''' <summary>
    ''' Same body as optMinutos_CheckedChanged.
    ''' </summary>
    Private Sub optSegundos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSegundos.CheckedChanged

        If optSegundos.Checked Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optMinutos.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same body as optMinutos_CheckedChanged.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged

        If optSegundos.Checked Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optMinutos.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same body as optMinutos_CheckedChanged.
    ''' </summary>
    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged

        If optSegundos.Checked Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optMinutos.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' While no trend is running (cmdIniciar enabled), the scroll bar is shown or hidden right
    ''' away. Unless every bit of gcstOLTrendState is set, the chart is also reloaded through
    ''' SubUpdateXM101Chart, which pages to the newest span. While a trend runs,
    ''' FunblnUpdateChartXM101 applies the checkbox on its next call instead.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScroll.CheckedChanged

        If cmdIniciar.Enabled Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = chkScroll.Checked
            ChartControl.Refresh()
        End If
        If (gintOnLineStatus And gcstOLTrendState) <> gcstOLTrendState Then
            SubUpdateXM101Chart()
        End If

    End Sub

#Region "Series_ShowSeriesChart"

    ''' <summary>
    ''' Rebuilds the legend by hand from the five checkboxes and shows or hides each series to
    ''' match. The legend colours mirror the series colours from Initialize. Items are cleared
    ''' first, because otherwise each call would add duplicates. An unchecked series also has its
    ''' value box emptied.
    ''' </summary>
    Private Sub ShowSeriesChart()

        Dim legend As NLegend = ChartControl.Legends(0)
        legend.Visible = True

        ' clear the default legend data
        legend.Data.Items.Clear()

        ' fill the legend items manually
        legend.Mode = LegendMode.Manual

        ' Each checked series adds a 3-pixel line entry in its series colour.
        If chkUniversal.Checked Then

            Dim cellData As New NLegendItemCellData

            cellData.Text = "Universal"
            cellData.MarkShape = LegendMarkShape.Line
            cellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            cellData.MarkLineStyle.Color = Color.Red

            legend.Data.Items.Add(cellData)
            NlineEAI1.Visible = True

        Else

            NlineEAI1.Visible = False
            Me.txtUniversal.Text = ""

        End If

        If chkVac.Checked Then
            Dim cellData As New NLegendItemCellData

            cellData.Text = "AC-Vca"
            cellData.MarkShape = LegendMarkShape.Line
            cellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            cellData.MarkLineStyle.Color = Color.Green

            legend.Data.Items.Add(cellData)
            NlineEAI2.Visible = True
        Else
            NlineEAI2.Visible = False
            Me.txtVac.Text = ""
        End If


        If chkIac.Checked Then
            Dim cellData As New NLegendItemCellData

            cellData.Text = "AC-Ica"
            cellData.MarkShape = LegendMarkShape.Line
            cellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            cellData.MarkLineStyle.Color = Color.Blue

            legend.Data.Items.Add(cellData)
            NlineEAI3.Visible = True
        Else
            NlineEAI3.Visible = False
            Me.txtIac.Text = ""
        End If

        If chkFrequencia.Checked Then
            Dim cellData As New NLegendItemCellData

            cellData.Text = "Freqüência"
            cellData.MarkShape = LegendMarkShape.Line
            cellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            cellData.MarkLineStyle.Color = Color.Cyan

            legend.Data.Items.Add(cellData)
            NlineEAI7.Visible = True
        Else
            NlineEAI7.Visible = False
            Me.txtFrequencia.Text = ""
        End If

        If chkTAMB.Checked Then
            Dim cellData As New NLegendItemCellData

            cellData.Text = "Temp Amb"
            cellData.MarkShape = LegendMarkShape.Line
            cellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            cellData.MarkLineStyle.Color = Color.Turquoise

            legend.Data.Items.Add(cellData)
            NlineTAMB.Visible = True
        Else
            NlineTAMB.Visible = False
            Me.txtTAMB.Text = ""
        End If

        ChartControl.Refresh()

    End Sub

#End Region 'Series

    Private Sub ChartControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartControl.Click

    End Sub

    ''' <summary>
    ''' Applied at once only while no trend is running. During a trend with scrolling off, each
    ''' reload through SubUpdateXM101Chart calls ShowScale with this checkbox anyway.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If (cmdIniciar.Enabled) Then
            ShowScale(chkShowScale.Checked)
            ChartControl.Refresh()
        End If
    End Sub

End Class
