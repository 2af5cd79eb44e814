' Records KM710 trend samples and plots them as two date-time line series on a Nevron chart inside
' the main MDI window. FunblnUpdateChartKM710 appends one row (input value, output value and
' timestamp) to the KM710_grafico table of the history file named in gstructDadosTrend.
' SubUpdateKM710Chart then reads the whole table back over OLE DB, refills both series, rebuilds
' the axis scales and calls UpdateAxis to set a paging window on the time axis. Scrolling that
' axis reloads the data with fblnScrollUpdate raised, so the paging view stays where the user put
' it. The start and stop buttons set and clear the trend bit in the shared gintOnLineStatus word.
' The history path must be set before starting, and closing the form clears it.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports System.Data.OleDb
Imports Nevron.Chart.WinForm

Partial Public Class frmKM710Chart_teste
    ' The chart object

    Private m_Chart As NChart

    ' Chart axes

    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis

    Private m_BlueAxis As NAxis

    ''' <summary>
    ''' UpdateDateTimeScale works on this configurator and does nothing while it is Nothing. The
    ''' configurator actually placed on the X axis is a new one built in each SubUpdateKM710Chart
    ''' call.
    ''' </summary>
    Private m_DateTimeScale As NDateTimeScaleConfigurator

    Friend m_ChartControl As NChartControl = Nothing

    ' The data binding manager

    Private dataBindingManager As NDataBindingManager

    ' Indicates whether the form is in a state of initialization
    ' This flag is used as a means to disable possible cyclic events

    Private fblnInitialize As Boolean = False

    ''' <summary>
    ''' Input series, filled from the Entrada column and plotted against the red primary Y axis.
    ''' </summary>
    Private NlineEntrada As NLineSeries
    ''' <summary>
    ''' Output series, filled from the Saida column and plotted against the green secondary Y axis.
    ''' Both series are created in Initialize and refilled by SubUpdateKM710Chart.
    ''' </summary>
    Private NlineSaida As NLineSeries

    ''' <summary>
    ''' Moment the trend was started with cmdIniciar.
    ''' </summary>
    Private fInitDateTime As Date

    ' Set while the scroll bar reloads the chart, so UpdateAxis keeps the page the user scrolled to.
    Private fblnScrollUpdate As Boolean = False

    ''' <summary>
    ''' Appends one sample row to KM710_grafico, redraws the chart from the whole table, then passes
    ''' at most one pending form-open request to frmMain's timer. Returns True on success. On any
    ''' error the L0 handler closes what is still open and the function keeps its default False.
    ''' When pblnErrorLeitura is True, zeros are stored for Entrada and Saida instead of reading
    ''' current values.
    ''' </summary>
    Public Function FunblnUpdateChartKM710(ByVal pblnErrorLeitura As Boolean) As Boolean
        ' Funcao que atualiza o grafico com a ultima varredura
        Dim Sequencia As Integer
        Dim lngTotalReg As Integer

        Dim Entrada As Integer
        Dim Saida As Integer
        Dim strEntrada As String

        Dim Db As DAO.Database
        Dim Rs As DAO.Recordset

        Dim structInfo As typeInfoAlarmeTrendKM710

        Dim strPathFileName As String
        Dim varFunRet As Integer
        Dim strTipoEquip As String

        strEntrada = ""
        strPathFileName = ""
        varFunRet = 0

        On Error GoTo L0

        lngTotalReg = 0
        Saida = 0

        ' The path must already be set; cmdIniciar refuses to start without it. A path that cannot
        ' be opened raises an error here and jumps to L0.
        Db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        strEntrada = "SELECT * FROM KM710_grafico ORDER BY IndexTotal ASC;"
        Rs = Db.OpenRecordset(strEntrada, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' The new IndexTotal is one past the last one in IndexTotal order, so a last row of 41
        ' gives 42. An empty table starts at 1. Index receives the same number.
        If (Not Rs.EOF) Then
            Rs.MoveLast()
            lngTotalReg = Rs.Fields("IndexTotal").Value
            lngTotalReg = lngTotalReg + 1
        Else                                 'Primeiro
            lngTotalReg = 1
        End If

        'Grava as informacoes no DAO
        Rs.AddNew()
        ' Sequencia, Varredura and Tipo_Grafico are fixed at 1 for every row written here.
        Rs.Fields("Sequencia").Value = 1
        Rs.Fields("Index").Value = lngTotalReg
        Rs.Fields("Varredura").Value = 1
        Rs.Fields("Tipo_Grafico").Value = 1 'TREND
        Rs.Fields("IndexTotal").Value = lngTotalReg
        If pblnErrorLeitura = True Then
            Rs.Fields("Entrada").Value = 0
            Rs.Fields("Saida").Value = 0
        Else
            ' Current values are read by mnemonic from the KM710_Modbus table of Trab.mdb: EAI for
            ' the input and OUT for the output. Each result passes through an Integer variable
            ' before it is stored.
            strEntrada = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'EAI' ;"
            Entrada = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strEntrada, "Mnemonico")
            Rs.Fields("Entrada").Value = Entrada

            strEntrada = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'OUT' ;"
            Saida = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strEntrada, "Mnemonico")
            Rs.Fields("Saida").Value = Saida
        End If

        ' SubUpdateKM710Chart uses this column for the X values, and UpdateAxis uses it to size
        ' the paging window.
        Rs.Fields("Date_Time").Value = DateTime.Now()

        ' Fills varFunRet, which is stored as Tipo_Equip.
        Sub_GetIDandNomeEqui(varFunRet, strTipoEquip)   'Tipo defined by user into "Geral"
        Rs.Fields("Tipo_Equip").Value = varFunRet

        ' Any error before this point jumps to L0, which closes the file and returns False, and
        ' skips the chart refresh and the form hand-off below.
        Rs.Update()

        ' Recordset and database are closed and set to Nothing before the chart reload. If
        ' SubUpdateKM710Chart then fails, the L0 handler finds them Nothing and does not close
        ' them a second time.
        Rs.Close()
        Rs = Nothing
        Db.Close()
        Db = Nothing

        ' Reloads the whole table, including the row just written. An error raised inside it also
        ' lands in L0, so the function returns False and skips the hand-off below.
        Call SubUpdateKM710Chart()

        ' Pending requests are checked in this fixed order. Only the first raised flag is cleared
        ' and served per call; any other raised flags stay set for later calls. Each form gets its
        ' own Interval value, and enabling the timer makes it fire after that many milliseconds.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1 ' indica form historico(Grafico-frmHist)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2 ' indica form monitoramento(FormHeader)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3 ' indica form configuracao DM310 (frmConfigDM310)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4 ' indica form Teste de Comunicacao (frmTestComm)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5 ' indica form (frmMonitoraAlarme)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmPSM750 = True Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6 ' indica form (frmPSM750)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM210 = True Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7 ' indica form (frmConfigXM210)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmXM210_Dwl_Up = True Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8 ' indica form (frmXM210_Dwl_Up)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeKM710 = True Then
            gblnShowfrmMonitoraAlarmeKM710 = False
            frmMain.tmrFormShow.Interval = 10 ' indica form (frmMonitoraAlarmeKM710)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigKM710 = True Then
            gblnShowfrmConfigKM710 = False
            frmMain.tmrFormShow.Interval = 11 ' indica form (frmConfigKM710)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12 ' indica form (frmConfigXM101)
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17 ' indica form (frmConfigI200)
            frmMain.tmrFormShow.Enabled = True
        End If

        FunblnUpdateChartKM710 = True
        Exit Function

' Reached on any runtime error after On Error GoTo. The return value was never set, so it stays
' False.
L0:
        If Not Rs Is Nothing Then Rs.Close()
        If Not Db Is Nothing Then Db.Close()

    End Function

    Public Function FunBln_GetDataFromModbusTable_KM710() As Boolean

    End Function

    ''' <summary>
    ''' Restores the graph menu item and toolbar button in frmMain and closes frmHistorico if it is
    ''' open. It also clears the history path, so a new trend cannot start until a file is chosen
    ''' again.
    ''' </summary>
    Private Sub frmKM710Chart_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, _
                                      frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If

    End Sub

    ''' <summary>
    ''' Sets the X axis paging view from pDT_Inicial, the table just loaded by SubUpdateKM710Chart.
    ''' Returns at once while the chart is not built or while a scroll-driven reload runs. Row 1,
    ''' the second row, is taken as the start of the span. A table with fewer than two rows throws
    ''' IndexOutOfRangeException, which the Catch swallows, leaving the previous paging view in
    ''' place.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        If m_Chart Is Nothing Or fblnScrollUpdate Then
            Return
        End If
        Dim StartDateTime As DateTime
        Dim pDateTimePaging As NDateTimeAxisPagingView
        Dim a As Double
        Try
            StartDateTime = pDT_Inicial.Rows(1)("Date_Time")
            ' TimeSpan.TotalMinutes is the whole span in minutes. For example, 1 h 0 min 30 s
            ' gives 60.5 and 2 h 5 min gives 125.
            a = (CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")) - CDate(pDT_Inicial.Rows(1)("Date_Time"))).TotalMinutes
            ' Short runs get a page measured in seconds, all others a page in minutes; the count
            ' comes from BottomAxisPageSizeNumericUpDown. For example, 10 rows spanning 45 s give
            ' a = 0.75 and a 2-second page. 100 rows over the same 45 s, or 10 rows over 3
            ' minutes, give a 2-minute page.
            If (a < 1) And pDT_Inicial.Rows.Count < 60 Then
                ' The page is anchored at the middle row. (Count - 1) / 2 is a Double that the
                ' implicit conversion rounds to even: 10 rows give 4.5 and pick row 4, while 12
                ' rows give 5.5 and pick row 6.
                Dim Inicial As DateTime = pDT_Inicial.Rows((pDT_Inicial.Rows.Count - 1) / 2)("Date_Time")
                Dim pagingSize As New NDateTimeSpan(Convert.ToInt32(Fix(BottomAxisPageSizeNumericUpDown.Value)), NDateTimeUnit.Second)
                pDateTimePaging = New NDateTimeAxisPagingView(Inicial, pagingSize)
            Else
                Dim Inicial As DateTime = pDT_Inicial.Rows((pDT_Inicial.Rows.Count - 1) / 2)("Date_Time")
                Dim pagingSize As New NDateTimeSpan(Convert.ToInt32(Fix(BottomAxisPageSizeNumericUpDown.Value)), NDateTimeUnit.Minute)
                pDateTimePaging = New NDateTimeAxisPagingView(Inicial, pagingSize)
            End If
            pDateTimePaging.Enabled = True
            pDateTimePaging.AutoSmallChange = AutoSmallChangeCheckBox.Checked
            With pDateTimePaging
                ' The small change is always in seconds, and Fix drops any fraction of the control
                ' value.
                .SmallChange = New NDateTimeSpan(Convert.ToInt64(Fix(SmallChangeNumericUpDown.Value)), NDateTimeUnit.Second)
            End With
            ' Replaces any earlier paging view on the X axis with this one.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pDateTimePaging

            ' Set scrollbar visibility
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = ShowScrollbarCheckBox.Checked
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            ' Update
            chartControl.Refresh()

        Catch ex As IndexOutOfRangeException

        End Try
    End Sub

    Private Sub frmKM710Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#Region "Code for the Line Chart Features Demo"

    ''' <summary>
    ''' Makes the form an MDI child of frmMain and shows frmMain. Initialize must run after
    ''' InitializeComponent because it uses chartControl and the input controls the designer
    ''' creates.
    ''' </summary>
    Public Sub New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support

        InitializeComponent()

        Me.MdiParent = frmMain
        frmMain.Show()

        Initialize()
    End Sub

    ''' <summary>
    ''' Builds the chart once: header label, two Y axes, input and output series with their scale
    ''' styles, axis anchors, the scroll handler and the default paging settings. Both series start
    ''' detached from the Y axes, and SubUpdateKM710Chart attaches them after loading data.
    ''' </summary>
    Public Sub Initialize()

        ' Set a render device as the graphics renderer because sometimes this 
        ' demo is driven to extremes. For example if you use the printer-renderer
        ' and try to zoom into this demo you will run out of memory because 
        ' printers create documents that allocate a lot of memory.

        chartControl.Settings.RenderDevice = RenderDevice.Graphics

        ' Add gradient background to the control

        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Add our own header label

        Dim headerLabel As NLabel = chartControl.Labels.AddHeader("Trend")

        ' Customize its look

        With headerLabel

            .TextStyle.TextFormat = TextFormat.XML

            ' Set font style

            .TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)

            ' Set text color to be a shiny gradient

            .TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)

            ' Set some things so that we can have large text that looks good

            .TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
            .TextStyle.ShadowStyle.Type = ShadowType.Solid
            .TextStyle.ShadowStyle.Color = Color.White
            .ContentAlignment = ContentAlignment.BottomRight

            'Set position for Restricao
            .Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        End With

        ' Get a reference to the chart and initialize its view
        m_Chart = chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch

        ' Set a bit bigger margins for the axes
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' Configure the axes ( they were created by default with the chart )

        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)

        ' The secondary Y axis is switched on so the output series gets its own visible scale.
        m_GreenAxis.Visible = True

        ' Add some predefined series to the chart
        Dim lineEnt As NLineSeries = CreateLineSeries(Color.Red, Color.DarkRed)
        NlineEntrada = lineEnt
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"

        Dim lineSai As NLineSeries = CreateLineSeries(Color.Green, Color.DarkGreen)
        NlineSaida = lineSai
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida.Name = "Saida"

        ' Add two default axis scale configurators
        Dim redConfig As New NLinearScaleConfigurator()

        m_RedAxis.ScaleConfigurator = redConfig


        redConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)


        redConfig.RulerStyle.BorderStyle.Color = Color.Red

        redConfig.InnerMajorTickStyle.LineStyle.Color = Color.Red

        redConfig.OuterMajorTickStyle.LineStyle.Color = Color.Red

        ' Grid lines for the red axis are drawn on the back and left walls.
        redConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        redConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        Dim greenConfig As New NLinearScaleConfigurator()

        m_GreenAxis.ScaleConfigurator = greenConfig


        greenConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)


        greenConfig.RulerStyle.BorderStyle.Color = Color.Green

        greenConfig.InnerMajorTickStyle.LineStyle.Color = Color.Green

        greenConfig.OuterMajorTickStyle.LineStyle.Color = Color.Green

        greenConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)


        ' Update the chart axes anchors
        UpdateAxisAnchors()

        ' Follow the scrollbar of the horizontal axis
        Dim PrimaryX As NAxis = m_Chart.Axis(StandardAxis.PrimaryX)
        ' Scrolling the time axis reloads the data through ScrollBar_ValueChanged.
        AddHandler PrimaryX.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged

        ' Set default settings

        Try
            ' Any exception from setting the picker is ignored, so the defaults below are still
            ' applied.
            StartDateTimePicker.Value = Date.Now
        Catch ex As Exception

        End Try

        ' A page size of 2 means two seconds or two minutes, depending on the span UpdateAxis
        ' finds.
        BottomAxisPageSizeNumericUpDown.Value = 2
        ShowScrollbarCheckBox.Checked = True
        AutoSmallChangeCheckBox.Checked = True

    End Sub
#End Region

    ''' <summary>
    ''' Reloads the chart with fblnScrollUpdate raised, so UpdateAxis leaves the scrolled paging
    ''' view alone. Finally lowers the flag even if the reload throws; otherwise every later
    ''' UpdateAxis call would return at once.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        fblnScrollUpdate = True
        Try
            Call SubUpdateKM710Chart()
        Finally
            fblnScrollUpdate = False
        End Try
        AjusteScalaEixos()
        MostrarMarcador_Valor(NlineEntrada, chkMarcador.Checked, chkValor.Checked)
        ' The scroll bar value is read as an OLE Automation date, so the picker shows the scroll
        ' position as a date and time.
        StartDateTimePicker.Value = DateTime.FromOADate(m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Value)
    End Sub
    ''' <summary>
    ''' Does the same picker update as the end of ScrollBar_ValueChanged, without reloading data.
    ''' </summary>
    Private Sub ScrollbarValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Update
        StartDateTimePicker.Value = DateTime.FromOADate(m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Value)
    End Sub

    Private Sub ShowScrollbarCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAxis()
    End Sub

    ''' <summary>
    ''' The manual small-change input is usable only while automatic small change is off.
    ''' </summary>
    Private Sub AutoSmallChangeCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Update axis
        UpdateAxis()

        ' Enable / disable small change
        SmallChangeNumericUpDown.Enabled = Not AutoSmallChangeCheckBox.Checked
    End Sub

    Private Sub SmallChangeNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Update axis
        UpdateAxis()
    End Sub

    Private Sub BottomAxisPageSizeNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Update axis
        UpdateAxis()
    End Sub

    Private Sub StartDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Update axis
        UpdateAxis()
    End Sub
    ''' <summary>
    ''' Reads every row of KM710_grafico from the history file through the Jet OLE DB provider and
    ''' rebuilds both series. Each call therefore redraws the full history rather than appending to
    ''' it. Fill opens and closes the connection itself. The same table is passed to UpdateAxis, so
    ''' that call must stay ahead of the Dispose calls.
    ''' </summary>
    Public Sub SubUpdateKM710Chart()
        Dim myConnection As OleDbConnection = New OleDbConnection
        Dim myCommand As OleDbCommand = New OleDbCommand
        Dim myAdapter As OleDbDataAdapter = New OleDbDataAdapter()

        Dim myData As DataTable


        ' Definindo a connectionString do myConnection

        myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " _
                & "Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

        ' Comando de Select.
        myCommand.Connection = myConnection
        ' IndexTotal grows with each row written, so the first and last rows are the earliest and
        ' latest samples, which UpdateAxis measures between.
        myCommand.CommandText = "Select * From KM710_Grafico ORDER BY IndexTotal ASC ;"

        ' Definindo myAdapter com a consulta via myCommand

        myAdapter.SelectCommand = myCommand

        myData = New DataTable()
        ' Definindo myData com o Adapter: myAdapter.
        myAdapter.Fill(myData)

        ' Values and XValues are cleared before each fill so no points from the previous load
        ' remain. Both series take their X values from the Date_Time column.
        NlineEntrada.Values.Clear()
        NlineEntrada.Values.FillFromDataTable(myData, "Entrada")
        NlineEntrada.XValues.Clear()
        NlineEntrada.XValues.FillFromDataTable(myData, "Date_Time")
        NlineSaida.Values.Clear()
        NlineSaida.Values.FillFromDataTable(myData, "Saida")
        NlineSaida.XValues.Clear()
        NlineSaida.XValues.FillFromDataTable(myData, "Date_Time")

        ' Update the chart data

        AjusteScalaEixos()

        ' Customize the DateTime scale configurator
        Dim DateTimeScale As New NDateTimeScaleConfigurator()
        ' A new configurator is built on every load with a fixed day/month/year hour:minute:second
        ' label format, so unit-sensitive formatting is off. Labels are turned 270 degrees.
        DateTimeScale.EnableUnitSensitiveFormatting = False
        DateTimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        DateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        ' Assign the configurator to the primary horizontal axis
        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = DateTimeScale

        ' Marker and value-label visibility follow chkMarcador and chkValor on every load. Entrada
        ' is then attached to the primary Y axis, and Saida to the secondary Y axis only.
        MostrarMarcador_Valor(NlineEntrada, chkMarcador.Checked, chkValor.Checked)
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

        MostrarMarcador_Valor(NlineSaida, chkMarcador.Checked, chkValor.Checked)
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

        ' Must run after both series are filled and before myData is disposed. During
        ' scroll-driven reloads it returns early.
        UpdateAxis(myData)
        chartControl.Refresh()

        ' Close the database connection
        myConnection.Dispose()
        myCommand.Dispose()
        myAdapter.Dispose()
        myData.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces both Y axis scale configurators with fresh red and green ones. The #0.## label
    ''' format prints at most two decimals and no trailing zeros: 3 shows as 3, 12.5 as 12.5 and
    ''' 0.456 as 0.46.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        ' Add two default axis scale configurators
        Dim redConfig As New NLinearScaleConfigurator()

        m_RedAxis.ScaleConfigurator = redConfig


        redConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)


        redConfig.RulerStyle.BorderStyle.Color = Color.Red

        redConfig.InnerMajorTickStyle.LineStyle.Color = Color.Red

        redConfig.OuterMajorTickStyle.LineStyle.Color = Color.Red

        redConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        redConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        redConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim greenConfig As New NLinearScaleConfigurator()

        m_GreenAxis.ScaleConfigurator = greenConfig


        greenConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)


        greenConfig.RulerStyle.BorderStyle.Color = Color.Green

        greenConfig.InnerMajorTickStyle.LineStyle.Color = Color.Green

        greenConfig.OuterMajorTickStyle.LineStyle.Color = Color.Green

        greenConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        greenConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    End Sub

    ''' <summary>
    ''' Sets which units the date-time scale may choose from, taken from the four checkboxes in the
    ''' order second, minute, hour, day. For example, Minute and Hour checked gives {Minute, Hour}.
    ''' With none checked, units.Count is 0, the array gets upper bound -1 and is empty, and the
    ''' loop does not run.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If
        Dim units As New ArrayList
        If SecondCheckBox.Checked Then
            units.Add(NDateTimeUnit.Second)
        End If
        If MinuteCheckBox.Checked Then
            units.Add(NDateTimeUnit.Minute)
        End If
        If HourCheckBox.Checked Then
            units.Add(NDateTimeUnit.Hour)
        End If
        If DayCheckBox.Checked Then
            units.Add(NDateTimeUnit.Day)
        End If

        Dim NDateTimeUnits(units.Count - 1) As NDateTimeUnit
        For f As Integer = 0 To NDateTimeUnits.Length - 1
            Try
                NDateTimeUnits(f) = units(f)
            Catch ex As Exception

            End Try
        Next

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = NDateTimeUnits

        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a line series to m_Chart, so m_Chart must be set first, and returns it for the caller
    ''' to keep. UseXValues lets each point take its position on the time axis from Date_Time.
    ''' Markers are small cylinders in the dark colour.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        ' Add a line series to the chart
        Dim lineSeries As NLineSeries = m_Chart.Series.Add(SeriesType.Line)
        lineSeries.UseXValues = True

        ' Set border style from the series
        lineSeries.BorderStyle.Color = darkColor

        ' Set data label style
        lineSeries.DataLabelStyle.Format = "<value> <label>"
        lineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        lineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        lineSeries.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        lineSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        lineSeries.DataLabelStyle.Visible = True
        ' Enable margin inflate
        lineSeries.InflateMargins = True

        ' Set marker style
        lineSeries.MarkerStyle.Visible = True
        lineSeries.MarkerStyle.BorderStyle.Color = darkColor
        lineSeries.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        lineSeries.MarkerStyle.PointShape = PointShape.Cylinder
        lineSeries.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        lineSeries.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return lineSeries
    End Function

    ''' <summary>
    ''' Shows or hides the markers and the value labels of one series independently of each other.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function


    ''' <summary>
    ''' Docks both Y axes in the same front-left zone. It reads no combo box, so each of the three
    ''' zone handlers below gives the same result.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        ' Update axis anchors
        m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        ' Update the chart

        chartControl.Refresh()
    End Sub

    Private Sub RedAxisZoneCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAxisAnchors()
    End Sub

    Private Sub GreenAxisZoneCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAxisAnchors()
    End Sub

    Private Sub BlueAxisZoneCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAxisAnchors()
    End Sub

    Private Sub label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        ' Starting requires the gcstOnlineState bit in gintOnLineStatus. Without it, a message
        ' chosen by gintLanguage is shown and nothing changes.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Nothing and empty are checked separately because reading Length on Nothing would throw.
        ' Both cases ask the user to pick a file with the Histórico button.
        If (IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) = True) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & _
                  "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If (gstructDadosTrend.strPathFileHistoricoTrend.Length = 0) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & _
                  "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' While the trend runs, only Stop stays enabled.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        ' Or sets the trend bit in the shared status word and leaves the other bits as they are;
        ' Stop clears it again.
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState 'Scan Semaphore ON
        fblnInitialize = True
        fInitDateTime = Date.Now()
    End Sub

    ''' <summary>
    ''' Stop handler: re-enables Start and Histórico. And Not clears only the trend bit and keeps
    ''' every other status bit.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        gintOnLineStatus = gintOnLineStatus And Not gcstOLTrendState 'Scan Semaphore OFF
    End Sub

    Private Sub chartControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chartControl.Click

    End Sub

    ''' <summary>
    ''' Opens frmHistorico, which FormClosed also closes if it is still open.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim varFunRet As Integer
        Dim strTipoEquip As String
        varFunRet = 0
        strTipoEquip = ""

        Sub_GetIDandNomeEqui(varFunRet, strTipoEquip)   'Tipo defined by user into "Geral"

        frmHistorico.Show()
    End Sub

    ''' <summary>
    ''' Each unit checkbox rebuilds the unit list from all four boxes, not only from the one that
    ''' changed.
    ''' </summary>
    Private Sub MinuteCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateDateTimeScale()
    End Sub

    Private Sub SecondCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateDateTimeScale()
    End Sub

    Private Sub DayCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateDateTimeScale()
    End Sub

    Private Sub HourCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateDateTimeScale()
    End Sub


End Class
