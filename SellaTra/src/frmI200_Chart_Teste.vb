' Shows channel readings as a line chart on a GraphicsServer chart control, reading equipment
' setup from DAO databases and keeping chart settings in the shared gstrucChart structure.
' Sub_InitializefrmVBChart clears the chart, sets a 1000 ms scan and a 60-point window, loads the
' first equipment row, builds one tooltip list per series and hooks the marker hover event.
' Hovering a marker shows an annotation through SetChartToolTip, and Timer1 removes it two seconds
' later while recording which marker was shown. The zoom helpers turn a rectangle in data units
' into a new window size and start point in gstrucChart plus new Y axis limits, and the scroll
' helpers keep HScrollBar1 matched to the visible X range. cmdIniciar_Click checks the online
' state and the history file path before setting the trend bit in gintOnLineStatus.
Imports DAO
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData
Imports SellaTra.Mod_General

Public Class frmI200_Chart_Teste

    Private sArray(,) As String
    Public fintStart As Int16
    Public fintNumOfChan As Integer
    Private fintNumOfChanBefore As Integer
    Private sVecCanalSelected() As Integer

    Private fintVarreduraBefore As Integer
    Private fintQtdPontosBefore As Integer

    Public fArrayOfCheckBox() As CheckBox
    Public fArrayOfTextBox() As TextBox
    Public fArrayOfUnitLabel() As Label

    Private fVecValorLeitura() As strPrmLeitura
    Private fVecValorRegTempAmb As strPrmLeitura

    ''' <summary>
    ''' Scan period in milliseconds; initialisation sets it to 1000, the same value it writes to
    ''' gstrucChart.Varredura.
    ''' </summary>
    Private fintVarredura As Integer
    ''' <summary>
    ''' Number of points in the X window. Initialisation sets it to 60, and ZoomGraph overwrites it
    ''' with the zoomed point count, never below 2.
    ''' </summary>
    Public fintQtdPontos As Integer
    Private fintTypeOfChart As Integer
    Private fintSequencia As Integer
    Private fintIndex As Integer
    Private fintIndexTotal As Integer
    Private fintNumberOfSequency As Integer
    Private fblnFlagHistorico As Boolean
    Private fblnIsParar As Boolean
    Private fblnScrollProcessing As Boolean

    ' Declare all of the series
    Dim Channel_1_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_2_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_3_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_4_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_5_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_6_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_7_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_8_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_9_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_10_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_11_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_12_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_13_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_14_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_15_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Channel_16_H As GraphicsServer.GSNet.SeriesData.Series
    Dim Temp_Amb_H As GraphicsServer.GSNet.SeriesData.Series
    Dim dp As GraphicsServer.GSNet.SeriesData.OleDBDataProvider
    Dim labels_H As GraphicsServer.GSNet.SeriesData.Series

    ' Declare reference index values to count the amount of values that are assigned. 
    Dim Channel_1_Index_H, Channel_2_Index_H, Channel_3_Index_H, Channel_4_Index_H, Channel_5_Index_H, Channel_6_Index_H, Channel_7_Index_H, Channel_8_Index_H As Integer
    Dim Channel_9_Index_H, Channel_10_Index_H, Channel_11_Index_H, Channel_12_Index_H, Channel_13_Index_H, Channel_14_Index_H, Channel_15_Index_H, Channel_16_Index_H As Integer
    Dim TempAmb_Index_H As Integer

    ' Mouse and zoom state
    Private MouseStartPos As Point
    Private CurrMousePos As Point
    Private ZoomStartClick As Boolean
    ''' <summary>
    ''' Corners of the zoom rectangle in data units, read by ZoomGraph. Either corner may be the
    ''' larger one, because ZoomGraph takes the min and max of each axis.
    ''' </summary>
    Private DataRangeStart As PointF
    Private CurrDataPos As PointF
    Private DataRangeEnd As PointF
    ''' <summary>
    ''' Filled by FindMinMaxSeriesValues. SetUpScroller uses them as the scroll bar range and
    ''' CheckDataValue uses them as clamp limits, so they must be computed before either one runs.
    ''' </summary>
    Private seriesMinX As Double
    Private seriesMinY As Double
    Private seriesMaxX As Double
    Private seriesMaxY As Double
    Private sObjBussinesI200 As cls_Business_I200

    ''' <summary>
    ''' Needs at least two series drawings, at positions 0 and 1, and looks only at points 0 to 99
    ''' of each. The two ranges are merged per axis. For example, if series 0 has Y from 10 to 40
    ''' and series 1 has Y from -5 to 30, the result is seriesMinY = -5 and seriesMaxY = 40.
    ''' </summary>
    Private Sub FindMinMaxSeriesValues()
        ' Find the axes range values, X and Y, of our series.
        Dim s, s2 As GraphicsServer.GSNet.SeriesData.Series
        Dim dblMinX1, dblMinY1 As Double
        Dim dblMaxX1, dblMaxY1 As Double

        s = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries()
        s2 = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries()

        s.FindMinMaxValues(SeriesComponent.ComponentX, 0, 99, dblMinX1, dblMaxX1)
        s.FindMinMaxValues(SeriesComponent.ComponentY, 0, 99, dblMinY1, dblMaxY1)

        ' Limit the range to the first 100 values of our series
        Dim Min_X2, Max_X2, Min_Y2, Max_Y2 As Double

        s2.FindMinMaxValues(SeriesComponent.ComponentX, 0, 99, Min_X2, Max_X2)
        s2.FindMinMaxValues(SeriesComponent.ComponentY, 0, 99, Min_Y2, Max_Y2)

        ' Store the min and max values of the series in a member variable
        ' so we can access them during mouse processing.
        seriesMinX = Math.Min(dblMinX1, Min_X2)
        seriesMaxX = Math.Max(dblMaxX1, Max_X2)
        seriesMinY = Math.Min(dblMinY1, Min_Y2)
        seriesMaxY = Math.Max(dblMaxY1, Max_Y2)

    End Sub

    ''' <summary>
    ''' Turns on the chart's mouse click and mouse move events so the chart raises them to the form.
    ''' </summary>
    Private Sub FormatChart()
        ' Modify the chart properties to make this program easier and let us do a little custom formatting.
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseMoveEvent = True

    End Sub

    ''' <summary>
    ''' Reads seriesMinX and seriesMaxX, so FindMinMaxSeriesValues must run first. It then calls
    ''' recalcScrollBar to size the thumb and place it at the current axis start.
    ''' </summary>
    Private Sub SetUpScroller()
        ' The bar spans seriesMinX..seriesMaxX. CType to Integer rounds to the nearest integer, not down.
        HScrollBar1.Minimum = CType(seriesMinX, Integer)
        HScrollBar1.Maximum = CType(seriesMaxX, Integer)

        HScrollBar1.SmallChange = 1
        HScrollBar1.SmallChange = 1

        Me.recalcScrollBar()
    End Sub

    ''' <summary>
    ''' Syncs the scroll bar with the user-set X axis limits. CInt rounds each limit to an integer,
    ''' and the Y limits are read but not used here.
    ''' </summary>
    Private Sub recalcScrollBar()
        Dim physicalMinXCurrent As Integer
        Dim physicalMaxXCurrent As Integer

        Dim physicalMinYCurrent As Integer
        Dim physicalMaxYCurrent As Integer

        ' Get the current range values to recalculate our scroll bar
        physicalMinXCurrent = CInt(CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser)
        physicalMaxXCurrent = CInt(CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser)

        physicalMinYCurrent = CInt(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser)
        physicalMaxYCurrent = CInt(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser)

        ' Calculate new ScrollBar.LargeChange value (new width of the scrollbar)
        HScrollBar1.LargeChange = Math.Abs(physicalMaxXCurrent - physicalMinXCurrent)

        ' Set up scroll button values on our scroll bar.
        If physicalMinXCurrent < HScrollBar1.Minimum Then
            HScrollBar1.Value = HScrollBar1.Minimum
        Else
            HScrollBar1.Value = physicalMinXCurrent
        End If

    End Sub

    ''' <summary>
    ''' Maps the rectangle's X span onto point indexes of the plotted window by scaling with the old
    ''' window size divided by the X axis active maximum. For example, with PontosJanela 60, an
    ''' active max of 60, X from 15 to 45 and PlotPontoInicial 100: the new window is 60*30/60 = 30
    ''' points, start = 100+15 = 115, end = 100+45 = 145, and sintSizeSequencia = 31. CInt on
    ''' Decimal rounds half to even.
    ''' </summary>
    Private Sub ZoomGraph()
        ' This procedure takes in the rectangle range that is stored inside the parameter, so we can build our new zoomed graph.
        ' Once we collect this value, we just have to manually set the MinAxisValueUser and MaxAxisValueUser 
        ' corresponding to the numbers contained inside our rectangle.

        ' Store the mininum and maximum coordinates we will use for our axes.
        Dim DataMinX As Decimal
        Dim DataMaxX As Decimal
        Dim DataMinY As Decimal
        Dim DataMaxY As Decimal

        ' Grab the starting position of our dragging rectangle.
        DataMinX = CType(Math.Min(DataRangeStart.X, DataRangeEnd.X), Decimal)
        DataMaxX = CType(Math.Max(DataRangeStart.X, DataRangeEnd.X), Decimal)
        DataMinY = CType(Math.Min(DataRangeStart.Y, DataRangeEnd.Y), Decimal)
        DataMaxY = CType(Math.Max(DataRangeStart.Y, DataRangeEnd.Y), Decimal)

        'criar variaveis nao foi possivel acessar gstrucChart dentro do loop
        Dim sngPosicao As Decimal
        Dim intPosicao As Integer
        Dim intPlotPontoInicial As Integer
        Dim intAux As Integer
        Dim intDif As Integer
        Dim intPontosJanela As Integer

        sngPosicao = 0
        intPosicao = 0
        intAux = 0
        intDif = 0
        intPontosJanela = 0
        intPlotPontoInicial = 0

        'se criar gstrucChart dentro do loop vai perde os valores
        'nao decrementar o gstrucChart.PlotPontoInicial ao longo das operacoes do loop
        intPlotPontoInicial = gstrucChart.PlotPontoInicial
        intPontosJanela = gstrucChart.PontosJanela

        'Formula para calcular o zoom
        intPosicao = CInt(gstrucChart.PontosJanela * (DataMaxX - DataMinX) / CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMaxValue)

        ' Zooms only when the rectangle has both width and height. A click with no drag leaves
        ' every setting unchanged.
        If DataMinX <> DataMaxX And DataMinY <> DataMaxY Then
            ' Sets a floor of two points per window. For example, a computed size of 1 or 0
            ' becomes 2.
            If intPosicao > 2 Then
                fintQtdPontos = intPosicao
                gstrucChart.PontosJanela = intPosicao
            Else
                gstrucChart.PontosJanela = 2
                fintQtdPontos = 2
                intPosicao = 2
            End If

            intAux = CInt(intPontosJanela * DataMinX / CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMaxValue)
            intDif = CInt(intPontosJanela * DataMaxX / CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMaxValue)

            gstrucChart.PlotPontoInicial = intAux + intPlotPontoInicial
            gstrucChart.PlotPontoFinal = intDif + intPlotPontoInicial
            ' The sequence size counts both ends, hence the +1.
            gstructDadosTrend.sintSizeSequencia = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial + 1

            ' Tipo de escala do gráfico. 1=Física
            gstrucChart.TipoEscala = 1

            ' The Y limits come straight from the rectangle. They are then read back as Decimal
            ' into gstrucChart so the stored physical scale (TipoEscala 1) matches what the chart
            ' shows.
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser = CType(DataMinY, Double)
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser = CType(DataMaxY, Double)
            '1. SET VALORES ESCALONAR
            gstrucChart.EsUsVMaxY = CDec(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser)
            gstrucChart.EsUsVMinY = CDec(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser)

            ' RecalcLayout applies the new axis limits before Refresh repaints the form.
            VbChartWin1.Chart.RecalcLayout()
            Me.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Clamps the rectangle edges in place (ByRef) to the limits found by FindMinMaxSeriesValues.
    ''' It only pulls edges inward and does not swap a min that is larger than its max.
    ''' </summary>
    Private Sub CheckDataValue(ByRef minX As Decimal, ByRef minY As Decimal, ByRef maxX As Decimal, ByRef maxY As Decimal)
        ' If the user makes the rectangle range beyond the series range, clamp it to avoid an exception.
        If minX < seriesMinX Then
            minX = CType(seriesMinX, Decimal)
        End If
        If minY < seriesMinY Then
            minY = CType(seriesMinY, Decimal)
        End If
        If maxX > seriesMaxX Then
            maxX = CType(seriesMaxX, Decimal)
        End If
        If maxY > seriesMaxY Then
            maxY = CType(seriesMaxY, Decimal)
        End If

    End Sub

    ''' <summary>
    ''' Draws an XOR-style dashed frame in screen coordinates. Drawing the same rectangle a second
    ''' time erases it, so a caller shows the frame with one call and removes it by repeating the
    ''' call with the same two points.
    ''' </summary>
    Private Sub DrawReversibleRectangle(ByVal p1 As Point, ByVal p2 As Point)
        Dim screenP1 As Point
        Dim screenP2 As Point
        Dim rect As Rectangle
        ' Convert the chartwindow coordinates to screen coordinates

        screenP1 = VbChartWin1.PointToScreen(p1)
        screenP2 = VbChartWin1.PointToScreen(p2)

        ' Orders the corners so the width and height stay non-negative whatever direction the
        ' mouse was dragged.
        If screenP1.X < screenP2.X Then
            rect.X = screenP1.X
            rect.Width = (screenP2.X - screenP1.X)
        Else
            rect.X = screenP2.X
            rect.Width = (screenP1.X - screenP2.X)
        End If

        If (screenP1.Y < screenP2.Y) Then
            rect.Y = screenP1.Y
            rect.Height = screenP2.Y - screenP1.Y
        Else
            rect.Y = screenP2.Y
            rect.Height = screenP1.Y - screenP2.Y
        End If

        ControlPaint.DrawReversibleFrame(rect, Color.Black, System.Windows.Forms.FrameStyle.Dashed)

    End Sub

    ' Declare an Annotation we can use for the tooltip text.
    Private hoverAnnotation As GraphicsServer.GSNet.Charting.Annotation
    ''' <summary>
    ''' The prev values hold the marker last shown, copied in by the timer tick. The cur values hold
    ''' the marker being shown and are reset to -1 when it expires.
    ''' </summary>
    Private prevHoverSeries As Integer
    Private prevHoverDataPoint As Integer
    Private curHoverSeries As Integer
    Private curHoverDataPoint As Integer
    ''' <summary>
    ''' One StringCollection per series drawing position, indexed by data point number.
    ''' Initialisation creates entries 0 through 16.
    ''' </summary>
    Private toolTips As System.Collections.Specialized.StringCollection()

    ''' <summary>
    ''' Accepts the event only if its drawing is one of this chart's drawings, compared by
    ''' reference. A new tooltip starts only while Timer1 is stopped, so repeated hover events do
    ''' not rebuild a tooltip that is already showing. The 2000 ms interval is how long it stays
    ''' visible.
    ''' </summary>
    Private Sub Chart_MouseHoverMarkerEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.MarkerMouseEventArgs)
        Dim objChart As GraphicsServer.GSNet.Charting.Chart
        Dim sd As GraphicsServer.GSNet.Charting.SeriesDrawing
        Dim j As Integer

        objChart = VbChartWin1.Chart
        sd = Nothing

        For j = 0 To objChart.SeriesDrawingList.Count - 1
            If objChart.GetSeriesDrawing(j) Is e.SeriesDrawing Then
                sd = e.SeriesDrawing
                Exit For
            End If
        Next j

        If sd IsNot Nothing AndAlso Timer1.Enabled = False Then
            Timer1.Interval = 2000
            SetChartToolTip(e)
            Timer1.Start()
        End If

    End Sub

    ''' <summary>
    ''' Finds the drawing position whose SeriesName is the same string object as the event's (Is
    ''' compares references), then uses that position to pick the tooltip list.
    ''' </summary>
    Private Sub SetChartToolTip(ByVal e As GraphicsServer.GSNet.Charting.MarkerMouseEventArgs)
        Dim objChart As GraphicsServer.GSNet.Charting.Chart
        Dim sd As GraphicsServer.GSNet.Charting.SeriesDrawing
        Dim sdIndex As Integer
        Dim j As Integer

        objChart = VbChartWin1.Chart
        sd = Nothing
        sdIndex = -1

        For j = 0 To objChart.SeriesDrawingList.Count - 1
            If objChart.GetSeriesDrawing(j).SeriesName Is e.SeriesDrawing.SeriesName Then
                sd = objChart.GetSeriesDrawing(j)
                sdIndex = j
                Exit For
            End If
        Next j

        If sd IsNot Nothing Then
            Dim ann As GraphicsServer.GSNet.Charting.Annotation
            Dim canvas As System.Drawing.Graphics
            Dim txt As String
            Dim annFound As Boolean
            Dim sz As System.Drawing.SizeF

            curHoverDataPoint = e.DataPoint
            curHoverSeries = sdIndex

            ' True whenever the series or the point differs from the last marker shown. Because
            ' the timer tick copies the shown marker into prev, hovering that same marker again
            ' shows nothing until a different one is hovered. For example, with prev (2,5),
            ' hovering (2,5) is skipped and hovering (2,6) shows a tooltip.
            If (curHoverDataPoint = prevHoverDataPoint And curHoverSeries <> prevHoverSeries) Or (curHoverSeries = prevHoverSeries And curHoverDataPoint <> prevHoverDataPoint) Or (curHoverDataPoint <> prevHoverDataPoint And curHoverSeries <> prevHoverSeries) Then
                ' Requires a text entry for this point. An empty list, or a point index at or
                ' beyond Count, shows nothing.
                If Not (toolTips(curHoverSeries).Count = 0) And toolTips(curHoverSeries).Count > e.DataPoint Then

                    txt = toolTips(curHoverSeries)(e.DataPoint)
                    If hoverAnnotation Is Nothing Then
                        hoverAnnotation = New GraphicsServer.GSNet.Charting.Annotation
                    End If

                    hoverAnnotation.Text = txt
                    hoverAnnotation.TextFormat.Font = New Font("Arial", CSng(10), FontStyle.Regular)
                    hoverAnnotation.TextFormat.TextRenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault

                    ' Measures the text with a temporary form Graphics to size the annotation box,
                    ' then disposes that Graphics at once.
                    canvas = Me.CreateGraphics()
                    sz = canvas.MeasureString(txt, CType(hoverAnnotation.TextFormat.Font, System.Drawing.Font))
                    canvas.Dispose()

                    hoverAnnotation.Size = New System.Drawing.Size(CInt(sz.Width), CInt(sz.Height))
                    ' Places the box at the hovered marker's chart coordinates.
                    hoverAnnotation.Location = New System.Drawing.Point(e.ChartPoint.X, e.ChartPoint.Y)

                    hoverAnnotation.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.None
                    hoverAnnotation.Background.Color = Color.LightGoldenrodYellow
                    hoverAnnotation.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.Simple
                    hoverAnnotation.Border.SimpleColor = Color.Black
                    hoverAnnotation.Border.SimpleWidth = 1
                    hoverAnnotation.Name = "HoverAnnotation"
                    ' The annotation is added to the chart only once. Because the same object is
                    ' reused, the property changes above already update an annotation that is on
                    ' the chart.
                    annFound = False
                    For Each ann In objChart.AnnotationList
                        If ann.Name = "HoverAnnotation" Then
                            annFound = True
                            Exit For
                        End If
                    Next

                    If Not (annFound) Then
                        objChart.AnnotationList.Add(hoverAnnotation)
                    End If

                    objChart.RecalcLayout()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works as a one-shot: it stops itself, removes the annotation by name if present, records the
    ''' shown marker as previous and clears the current marker to -1.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim objChart As GraphicsServer.GSNet.Charting.Chart
        Dim ann As GraphicsServer.GSNet.Charting.Annotation
        Dim annIndex As Integer
        Dim annFound As Boolean
        Dim j As Integer

        Timer1.Stop()

        objChart = VbChartWin1.Chart
        annFound = False
        annIndex = -1

        For j = 0 To objChart.AnnotationList.Count - 1
            ann = CType(objChart.AnnotationList.Item(j), Annotation)

            If ann.Name = "HoverAnnotation" Then
                annFound = True
                annIndex = j
                Exit For
            End If
        Next j

        If annFound Then
            ' Removes by the index found above. When no annotation is found, nothing is removed.
            objChart.AnnotationList.RemoveAnnotation(annIndex)
        End If
        prevHoverSeries = curHoverSeries
        prevHoverDataPoint = curHoverDataPoint
        curHoverSeries = -1
        curHoverDataPoint = -1

        objChart.RecalcLayout()

    End Sub

    ''' <summary>
    ''' Runs the full initialisation when the form loads.
    ''' </summary>
    Private Sub frmI200_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        Call Sub_InitializefrmVBChart()

    End Sub

    ''' <summary>
    ''' Resets the chart and the shared gstrucChart defaults, reads the first equipment from the
    ''' Trab database and its record from the Const database, and wires the hover tooltip. It calls
    ''' no other method on this form.
    ''' </summary>
    Public Sub Sub_InitializefrmVBChart()
        Dim intID_Equipamento As Integer
        Dim intQtdeAnaEntradas As Integer
        Dim intQtdeDigEntradas As Integer
        Dim strConnection As String
        Dim StrParam As String
        Dim i As Integer
        Dim rsEquip As DAO.Recordset
        Dim rsConst As DAO.Recordset
        'Inicializar o banco de dados para configuração - tabela "Equipamento"

        With VbChartWin1.Chart
            ' Removes every series so a second initialisation starts from an empty chart.
            .RemoveAllSeries()
            .RecalcLayout()
        End With
        ' Varredura de 1 em 1 seg.
        gstrucChart.Varredura = 1000
        fintVarredura = 1000
        'Quantidade de pontos no eixo X do gráfico
        gstrucChart.PontosJanela = 60
        fintQtdPontos = 60
        'Tipo de Gráfico de linha
        fintTypeOfChart = 2
        'Tipo de escala do gráfico
        gstrucChart.TipoEscala = 0
        'Inicialmente o botao de parar nao deve permitir ser clicado
        'enquanto nao clicar no botao de iniciar
        cmdParar.Enabled = False

        ' The form title is text 120 offset by the language index.
        Me.Text = GetStrings(120 + gintLanguage)

        'Obtendo o nome do primeiro equipamento
        intID_Equipamento = 0
        StrParam = ""
        Call Sub_GetIDandNomeEqui(intID_Equipamento, StrParam)

        strConnection = ""
        intQtdeAnaEntradas = 0
        i = 0

        'Uma lista de tooltips por serie
        toolTips = New System.Collections.Specialized.StringCollection(16) {}
        For i = 0 To 16
            toolTips(i) = New System.Collections.Specialized.StringCollection
        Next

        'Obter o nome da tabela do equipamento no BD Trab
        strConnection = "SELECT * FROM Equipamento ; "
        rsEquip = gdbTrab.OpenRecordset(strConnection, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Obter ID do primeiro equipamento selecionado
        If Not rsEquip.EOF Then
            intID_Equipamento = rsEquip.Fields("EqId").Value
            'Pegar o Nome do primeiro equipamento
            gstrEquip = rsEquip.Fields("Nome").Value
        End If
        rsEquip.Close()

        'Obter as variaveis do equipamento pelo ID selecionado Bd Const
        strConnection = "SELECT * FROM Equipamento WHERE Id = " & intID_Equipamento & ";"
        rsConst = gdbConst.OpenRecordset(strConnection, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Obtendo a quantidade de entradas analogicas
        If Not rsConst.EOF Then
            intQtdeAnaEntradas = rsConst.Fields("QtdeAnaEntradas").Value
        End If
        rsConst.Close()

        gstrucChart.TipoChart = "Line2D"

        ' The start button is enabled only when the online bit is set in gintOnLineStatus.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            cmdIniciar.Enabled = False
        Else
            cmdIniciar.Enabled = True
        End If

        ' Valores da escala y
        gstrucChart.EsUsVMaxY = CDec(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMaxValue)
        gstrucChart.EsUsVMinY = CDec(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMinValue)

        gstrucChart.EsUsDivY = CDec(CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount)
        gstrucChart.VerGridX = CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisBase).GridLinesOn
        gstrucChart.VerGridY = CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisBase).GridLinesOn

        gstrucChart.CorFundo = VbChartWin1.Chart.Grid.AxisBackground.Color

        fintIndexTotal = 0
        fblnIsParar = False

        ' Enables marker hover events, which are delivered to Chart_MouseHoverMarkerEvent through
        ' the handler added below.
        VbChartWin1.MouseHoverReFire = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableMarkerMouseHoverEvent = True

        AddHandler VbChartWin1.MouseHoverMarkerEvent, AddressOf Chart_MouseHoverMarkerEvent

        VbChartWin1.Chart.RecalcLayout()
    End Sub

    Function FunblnUpdateI200Chart(ByVal pblnErrorLeitura As Boolean) As Boolean
        'Subrotina que realiza a varredura do dado de configuração no BD e atualiza o display
        Dim intID_Equipamento As Integer
        Dim strEquip As String

    End Function

    ''' <summary>
    ''' Looks up the unit in two steps: the channel's TipoSensor from the equipment's
    ''' "&lt;name&gt;_Config" table in Trab, then Unidade from Equip_Detail by that sensor type and
    ''' equipment ID. A null TipoSensor or any error returns "". If no row is found, the return
    ''' value is never assigned, so the function returns Nothing.
    ''' </summary>
    Function FunStrGetUnidade(ByVal pintCanal As Integer) As String
        Dim strComando As String
        Dim rsTrab As Recordset
        Dim rsConst As Recordset
        Dim sintTipoSensor As Integer
        Dim intID_Equipamento As Integer
        Dim strConnection As String
        Dim StrParam As String

        strComando = ""
        'Procurando o canal dentro do banco de dados
        intID_Equipamento = 0
        StrParam = ""
        ' From here on, any failure in the lookups or queries jumps to TrataErro, which returns an
        ' empty string.
        On Error GoTo TrataErro
        Call Sub_GetIDandNomeEqui(intID_Equipamento, StrParam)
        ' The table name is the equipment name with "_Config" appended, wrapped in brackets so a
        ' name containing spaces still forms a valid identifier.
        strComando = "SELECT * FROM [" & StrParam & "_Config] Where IndexCanal = " & pintCanal & " ;"
        rsTrab = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsTrab.EOF Then
            If IsDBNull(rsTrab.Fields("TipoSensor").Value) Then
                rsTrab.Close()
                Return ""
            Else
                sintTipoSensor = rsTrab.Fields("TipoSensor").Value
                'Obtendo a unidade direto do BD Const
                strComando = "SELECT * FROM Equip_Detail Where TipoSensor = " & sintTipoSensor & " AND Index = " & intID_Equipamento & ";"
                rsConst = gdbConst.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rsConst.EOF Then
                    FunStrGetUnidade = rsConst.Fields("Unidade").Value
                End If
                rsConst.Close()
            End If
        End If
        rsTrab.Close()

        Exit Function
TrataErro:
        'Se houver erro, retorna vazio
        Return ""

    End Function

    ''' <summary>
    ''' Returns the channel's TipoSensor from the equipment's config table, or 0 when there is no
    ''' row or the value is null. It has no error handler, so a database error reaches the caller.
    ''' </summary>
    Function FunStrGetTypeSensor(ByVal pintCanal As Integer) As Integer
        Dim sintTipoSensor As Integer
        Dim strComando As String
        Dim rsTrab As Recordset
        Dim intID_Equipamento As Integer
        Dim strConnection As String
        Dim StrParam As String

        strComando = ""
        intID_Equipamento = 0
        StrParam = ""
        Call Sub_GetIDandNomeEqui(intID_Equipamento, StrParam)
        strComando = "SELECT * FROM [" & StrParam & "_Config] Where IndexCanal = " & pintCanal & " ;"
        rsTrab = gdbTrab.OpenRecordset(strComando, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsTrab.EOF Then
            If (IsDBNull(rsTrab.Fields("TipoSensor").Value)) Then
                sintTipoSensor = 0
            Else
                sintTipoSensor = rsTrab.Fields("TipoSensor").Value
            End If
        Else
            sintTipoSensor = 0
        End If

        rsTrab.Close()

        Return sintTipoSensor

    End Function

    ''' <summary>
    ''' Starts trending only when the system is online and a history file path is set. A path that
    ''' is Nothing and a path of length zero get the same message.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' While trending runs, only the stop button can be clicked; the start and history buttons
        ' are disabled.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        'Buscar o status na variável de configuração sistema do banco de dados gintOnLineStatus.
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState

    End Sub

End Class
