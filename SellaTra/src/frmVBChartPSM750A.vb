' Shows a live and a stored trend chart of two device channels, PV and set point, drawn with the
' GraphicsServer chart and kept in an Access file through DAO and OLE DB. Start sizes a string
' window, sArray. Each call of FunblnUpdateChartPSM750A shifts that window by one row, takes the
' newest values from the equipment's Modbus table, redraws both series and appends one row to the
' PSM750A_grafico table. Stored runs are replayed by Sub_PlotSequencia and
' Sub_UpdateScrollBarGrafico, which bind the series to an Index range of one Sequencia. The scroll
' bar, the mouse zoom and the hover tooltips steer those views. The methods share their settings
' through gstrucChart (window size, scan, scale, grid) and gstructDadosTrend (file path, current
' Sequencia, stored size), which other forms also read and write.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData
Imports DAO
Public Class frmVBChartPSM750A

    'Seção do Painel (VBChart)
    Public fArrayOfCheckBoxPSM750() As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Uses the same numbering as the check boxes: slot 1 is txtPV, slot 2 is txtSP, and slot 0 is
    ''' unused.
    ''' </summary>
    Public fArrayOfTextBoxPSM750() As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Scan period copied from gstrucChart.Varredura. It defaults to 1000, and
    ''' Funbln_RefreshQtdChannelEnabled falls back to 1000 when the shared value is not positive.
    ''' </summary>
    Dim fintVarredura As Integer
    ''' <summary>
    ''' Highest row index of sArray. The window holds fintQtdPontos + 1 rows and the newest sample
    ''' goes into row fintQtdPontos, so with 60 the rows run 0..60.
    ''' </summary>
    Dim fintQtdPontos As Integer
    Dim fintTypeOfChart As Integer
    ''' <summary>
    ''' sArray(row, column): column 0 holds the time text, and columns 1..fintNumOfChan hold channel
    ''' values as strings. Rows act as a first-in first-out window where row 0 is the oldest.
    ''' </summary>
    Dim sArray(,) As String
    Public fintStart As Short
    Dim fintNumOfChan As Integer
    ''' <summary>
    ''' Channel count, scan and window size seen on the previous refresh.
    ''' Funbln_RefreshQtdChannelEnabled compares them with the new values to decide whether sArray
    ''' is cleared, reloaded from the file or kept.
    ''' </summary>
    Dim fintNumOfChanBefore As Integer
    Dim fintVarreduraBefore As Integer
    Dim fintQtdPontosBefore As Integer
    ''' <summary>
    ''' Maps each sArray column to a channel: 1 means PV, 2 means set point, 0 means not yet
    ''' assigned. funblnChecaSPOuPV reads it so that one channel never fills two columns.
    ''' </summary>
    Dim sVecCanalSelected() As Integer
    ''' <summary>
    ''' Slots 1 and 2 hold the latest PV and set-point readings with their timestamps, and slot 0 is
    ''' unused. Funbln_GetQtdChannelEnabled dimensions it, so that must run before any reading is
    ''' stored here.
    ''' </summary>
    Dim fVecValorLeitura() As strPrmLeitura
    ''' <summary>
    ''' Number of the current recording run. It is one more than the last Sequencia found in the
    ''' file, and each row written during this run carries it.
    ''' </summary>
    Dim fintSequencia As Integer
    ''' <summary>
    ''' Position of the next row inside the current run. It starts at 0 and is incremented after
    ''' each stored row.
    ''' </summary>
    Dim fintIndex As Integer
    ''' <summary>
    ''' Running counter across all runs. It continues from the last stored IndexTotal and is written
    ''' after being incremented.
    ''' </summary>
    Dim fintIndexTotal As Integer
    Dim fintNumberOfSequency As Integer
    Dim fblnFlagHistorico As Boolean
    Dim fblnIsParar As Boolean

    ' other objects and variables initialization
    Dim MouseStartPos As New Point
    ''' <summary>
    ''' Pixel corner of the rubber band drawn last. The value -1 means nothing is on screen yet, so
    ''' there is nothing to erase.
    ''' </summary>
    Dim CurrMousePos As New Point
    ''' <summary>
    ''' True only between a mouse-down on the grid and the matching mouse-up, so ZoomGraph runs only
    ''' for a drag that began on the grid.
    ''' </summary>
    Dim ZoomStartClick As Boolean

    ' store the values of the plotting points
    Dim DataRangeStart As New PointF
    Dim CurrDataPos As New PointF
    Dim DataRangeEnd As New PointF

    ' store the seriesMin and Max values
    Dim seriesMinX As Double
    Dim seriesMinY As Double
    Dim seriesMaxX As Double
    Dim seriesMaxY As Double

    ''' <summary>
    ''' One annotation object reused for every tooltip. It is created on first use and found again
    ''' in the chart by its name "HoverAnnotation".
    ''' </summary>
    Private hoverAnnotation As Annotation
    ''' <summary>
    ''' Series and point of the tooltip that was shown last. The timer tick copies the current pair
    ''' here so that the same point is not shown again until another point has been hovered.
    ''' </summary>
    Private prevHoverSeries, prevHoverDataPoint As Integer
    Private curHoverSeries, curHoverDataPoint As Integer

    ''' <summary>
    ''' toolTips(0) holds PV texts and toolTips(1) holds set-point texts, one per plotted point,
    ''' indexed by the chart's data point number. These indices match the order in which the series
    ''' are added.
    ''' </summary>
    Private toolTips() As System.Collections.Specialized.StringCollection

    ''' <summary>
    ''' Reads the first two series drawings, which are PV and set point in the order they are added.
    ''' It scans points 0 through 99 of each series and keeps the lowest minimum and the highest
    ''' maximum of X and Y. The chart must hold at least two series when this runs.
    ''' </summary>
    Private Sub FindMinMaxSeriesValues()

        Dim PV As Series = Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries()
        Dim SetPoint As Series = Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries()

        Dim xMaxPV As Double, xMinPV As Double, yMaxPV As Double, yMinPV As Double
        Dim xMaxSP As Double, xMinSP As Double, yMaxSP As Double, yMinSP As Double

        ' The point range 0..99 is fixed, so points beyond index 99 do not affect the extent.
        PV.FindMinMaxValues(SeriesComponent.X, 0, 99, xMinPV, xMaxPV)
        PV.FindMinMaxValues(SeriesComponent.Y, 0, 99, yMinPV, yMaxPV)

        SetPoint.FindMinMaxValues(SeriesComponent.X, 0, 99, xMinSP, xMaxSP)
        SetPoint.FindMinMaxValues(SeriesComponent.Y, 0, 99, yMinSP, yMaxSP)

        Me.seriesMinX = Math.Min(xMinPV, xMinSP)
        Me.seriesMaxX = Math.Max(xMaxPV, xMaxSP)
        Me.seriesMinY = Math.Min(yMinPV, yMinSP)
        Me.seriesMaxY = Math.Max(yMaxPV, yMaxSP)
    End Sub

    ''' <summary>
    ''' The zoom handlers VbChartWin1_MouseClickChartEvent and VbChartWin1_MouseMoveChartEvent
    ''' receive events only after these two flags are enabled.
    ''' </summary>
    Private Sub FormatChart()
        Me.VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        Me.VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseMoveEvent = True
    End Sub

    ''' <summary>
    ''' Sets the scroll range from the series extent and then places the thumb.
    ''' FindMinMaxSeriesValues must have run first, or the range comes from zeroed fields. CInt
    ''' rounds to the nearest integer, with halves going to the even number.
    ''' </summary>
    Private Sub SetUpScroller()

        Me.HScrollBar1.Minimum = CInt(Me.seriesMinX)
        Me.HScrollBar1.Maximum = CInt(Me.seriesMaxX)

        Me.HScrollBar1.SmallChange = 1
        Me.HScrollBar1.SmallChange = 1

        ' Must follow the range assignment so that the Value it sets is checked against the new
        ' Minimum.
        recalcScrollBar()

    End Sub

    ''' <summary>
    ''' Sizes the thumb to the visible X span of the user axis and moves it to the left edge of that
    ''' span. For example, a user axis from 10 to 40 gives LargeChange 30 and Value 10, provided 10
    ''' is not below Minimum.
    ''' </summary>
    Private Sub recalcScrollBar()
        Dim MinX, MaxX, MinY, MaxY As Integer
        MinX = CInt(Me.VbChartWin1.Chart.Grid.AxisX.MinAxisValueUser)
        MaxX = CInt(Me.VbChartWin1.Chart.Grid.AxisX.MaxAxisValueUser)

        MinY = CInt(Me.VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser)
        MaxY = CInt(Me.VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser)

        Me.HScrollBar1.LargeChange = Math.Abs(CInt((MaxX - MinX)))
        ' Assigning a Value below Minimum makes the WinForms scroll bar throw an exception, so the
        ' left edge is clamped to Minimum.
        If MinX < Me.HScrollBar1.Minimum Then
            Me.HScrollBar1.Value = Me.HScrollBar1.Minimum
        Else
            Me.HScrollBar1.Value = MinX
        End If

    End Sub

    ''' <summary>
    ''' Turns the dragged rectangle into a new window size and user Y scale. Example: PontosJanela
    ''' 60, active X maximum 120 and a drag from 30 to 60 give ChangeCalculo = 60 × 30 / 120 = 15,
    ''' so the window becomes 15 points. Any result of 2 or less is raised to 2.
    ''' </summary>
    Private Sub ZoomGraph()

        Dim MinX As Decimal, MaxX As Decimal, MinY As Decimal, MaxY As Decimal

        MinX = CDec(Math.Min(DataRangeStart.X, DataRangeEnd.X))
        MaxX = CDec(Math.Max(DataRangeStart.X, DataRangeEnd.X))

        MinY = CDec(Math.Min(DataRangeStart.Y, DataRangeEnd.Y))
        MaxY = CDec(Math.Max(DataRangeStart.Y, DataRangeEnd.Y))

        Dim ChangeCalculo As Integer = 0
        Dim PontoInicialCalculo As Integer = 0
        Dim PontoFinalCalculo As Integer = 0
        Dim QtdPontosCalculo As Integer = 0
        Dim PontoInicial As Integer = 0

        PontoInicial = gstrucChart.PlotPontoInicial
        QtdPontosCalculo = gstrucChart.PontosJanela

        ' A click without horizontal movement returns here before any shared setting changes.
        If MinX = MaxX Then Exit Sub

        ' Scales the window by the dragged fraction of the active X range. The Decimal product
        ' becomes a Double before the division and is rounded by CInt.
        ChangeCalculo = CInt(CDbl(New Decimal(gstrucChart.PontosJanela) * (MaxX - MinX)) / Me.VbChartWin1.Chart.Grid.AxisX.GetActiveMaxValue)

        If (ChangeCalculo > 2) Then
            gstrucChart.PontosJanela = ChangeCalculo
        Else
            gstrucChart.PontosJanela = 2
            ChangeCalculo = 2
        End If

        ' Runs only while cmdHistorico shows string 149 for the current language. It shifts the
        ' plotted range by the drag offsets. Example: window 60, drag 30..60, axis maximum 120 and
        ' PlotPontoInicial 100 give start 115, end 130 and sintSizeSequencia 15.
        If StrComp(Me.cmdHistorico.Text, GetStrings(149 + gintLanguage), CompareMethod.Text) = 0 Then
            PontoInicialCalculo = CInt((CDec(QtdPontosCalculo) * MinX) / Me.VbChartWin1.Chart.Grid.AxisX.GetActiveMaxValue)
            PontoFinalCalculo = CInt((CDec(QtdPontosCalculo) * MaxX) / Me.VbChartWin1.Chart.Grid.AxisX.GetActiveMaxValue)
            gstrucChart.PlotPontoInicial = CInt(PontoInicialCalculo + PontoInicial)
            gstrucChart.PlotPontoFinal = CInt(PontoFinalCalculo + PontoInicial)
            gstructDadosTrend.sintSizeSequencia = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial
        End If

        ' Y is changed only for a rectangle with height. Setting TipoEscala to 1 makes the next
        ' redraw in FunblnUpdateChartPSM750A or Sub_UpdateScrollBarGrafico reapply EsUsVMinY and
        ' EsUsVMaxY instead of an automatic scale.
        If (MinX <> MaxX) And (MinY <> MaxY) Then
            Me.VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser = CDbl(MinY)
            Me.VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser = CDbl(MaxY)

            gstrucChart.EsUsVMaxY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser)
            gstrucChart.EsUsVMinY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser)
            gstrucChart.TipoEscala = 1

            Me.VbChartWin1.Chart.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Clamps a requested range to the stored series extent, in place, through the ByRef arguments.
    ''' Each bound is checked on its own, so a minimum above the maximum is left as given.
    ''' </summary>
    Private Sub CheckDataValue(ByRef minX As Decimal, ByRef minY As Decimal, ByRef maxX As Decimal, ByRef maxY As Decimal)
        If CDbl(minX) < seriesMinX Then
            minX = CDec(seriesMinX)
        End If

        If CDbl(minY) < seriesMinY Then
            minY = CDec(seriesMinY)
        End If

        If CDbl(maxX) > seriesMaxX Then
            maxX = CDec(seriesMaxX)
        End If

        If CDbl(maxY) > seriesMaxY Then
            maxY = CDec(seriesMaxY)
        End If

    End Sub

    ''' <summary>
    ''' ControlPaint.DrawReversibleFrame works in screen coordinates and inverts the pixels it
    ''' covers. Drawing the same rectangle twice therefore erases it, and the mouse handlers rely on
    ''' this to move the rubber band. Corners are converted first and then ordered: p1 (50,80) and
    ''' p2 (20,30) give X 20, Width 30, Y 30, Height 50.
    ''' </summary>
    Private Sub DrawReversibleRectangle(ByVal p1 As Point, ByVal p2 As Point)
        p1 = Me.VbChartWin1.PointToScreen(p1)
        p2 = Me.VbChartWin1.PointToScreen(p2)

        Dim tempRect As New Rectangle

        If p1.X < p2.X Then
            tempRect.X = p1.X
            tempRect.Width = p2.X - p1.X
        Else
            tempRect.X = p2.X
            tempRect.Width = p1.X - p2.X
        End If

        If p1.Y < p2.Y Then
            tempRect.Y = p1.Y
            tempRect.Height = p2.Y - p1.Y
        Else
            tempRect.Y = p2.Y
            tempRect.Height = p1.Y - p2.Y
        End If

        ControlPaint.DrawReversibleFrame(tempRect, Color.Black, FrameStyle.Dashed)

    End Sub
    ''' <summary>
    ''' Accepts the event only if its drawing is one of the chart's current drawings, compared by
    ''' reference. A new tooltip starts only while Timer1 is idle, so at most one tooltip is started
    ''' per two-second period.
    ''' </summary>
    Private Sub Chart_MouseHoverMarkerEvent(ByVal sender As Object, ByVal e As MarkerMouseEventArgs)
        Dim objChart As Chart = Me.VbChartWin1.Chart
        Dim SeriesHover As SeriesDrawing = Nothing
        For i As Integer = 0 To objChart.SeriesDrawingList.Count - 1
            If (objChart.GetSeriesDrawing(i) Is e.SeriesDrawing) Then
                SeriesHover = e.SeriesDrawing
                Exit For
            End If
        Next
        If (Not SeriesHover Is Nothing) Then
            If (Me.Timer1.Enabled = False) Then
                ' Lifetime of the tooltip. timer1_Tick removes it when this interval ends.
                Me.Timer1.Interval = 2000
                Me.SetChartToolTip(e)
                Me.Timer1.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the hovered series' position in the drawing list and uses it to pick the toolTips
    ''' list. Together the three branches of the condition are true whenever the (series, point)
    ''' pair differs from the pair stored by the last timer tick.
    ''' </summary>
    Private Sub SetChartToolTip(ByVal e As MarkerMouseEventArgs)
        Dim objChart As Chart = Me.VbChartWin1.Chart
        Dim index As Integer = -1
        Dim drawing As SeriesDrawing = Nothing
        For i As Integer = 0 To objChart.SeriesDrawingList.Count - 1
            ' Matches when both SeriesName values are the same string object.
            If (objChart.GetSeriesDrawing(i).SeriesName Is e.SeriesDrawing.SeriesName) Then
                drawing = objChart.GetSeriesDrawing(i)
                index = i
                Exit For
            End If
        Next
        If (Not drawing Is Nothing) Then
            Me.curHoverDataPoint = e.DataPoint
            Me.curHoverSeries = index
            ' If the pair equals the previous one in both series and point, no tooltip is built.
            If (Me.curHoverDataPoint = Me.prevHoverDataPoint And Me.curHoverSeries <> Me.prevHoverSeries) Or (Me.curHoverSeries = Me.prevHoverSeries And Me.curHoverDataPoint <> Me.prevHoverDataPoint) Or (Me.curHoverDataPoint <> Me.prevHoverDataPoint And Me.curHoverSeries <> Me.prevHoverSeries) Then
                Dim tooltipText As String
                ' The point index must lie inside the list built for that series. An empty list,
                ' or a point beyond the stored texts, shows nothing.
                If (Me.toolTips(Me.curHoverSeries).Count <> 0) And (Me.toolTips(Me.curHoverSeries).Count > e.DataPoint) Then
                    tooltipText = Me.toolTips(Me.curHoverSeries)(e.DataPoint)
                    ' The annotation and its font are created once. Later hovers only change its
                    ' text, size and position.
                    If (Me.hoverAnnotation Is Nothing) Then
                        Me.hoverAnnotation = New Annotation()
                        Me.hoverAnnotation.TextFormat.Font = New Font("Arial", 10, FontStyle.Regular)
                    End If
                    Me.hoverAnnotation.Text = tooltipText
                    Me.hoverAnnotation.TextFormat.TextRenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault

                    ' Measures the text with a temporary Graphics of the form so that the
                    ' annotation box fits the text. The Graphics is disposed right after
                    ' measuring.
                    Dim myGraphics As Graphics = Me.CreateGraphics()
                    Dim textSize As SizeF = myGraphics.MeasureString(tooltipText, Me.hoverAnnotation.TextFormat.Font)
                    myGraphics.Dispose()

                    Me.hoverAnnotation.Size = New Size(CInt(textSize.Width), CInt(textSize.Height))
                    ' Places the box at the pixel where the marker was hovered.
                    Me.hoverAnnotation.Location = New Point(e.ChartPoint.X, e.ChartPoint.Y)
                    Me.hoverAnnotation.Background.BackgroundType = BackgroundType.Solid
                    Me.hoverAnnotation.Background.Color = Color.LightGoldenrodYellow
                    Me.hoverAnnotation.Border.BorderType = BorderType.Solid
                    Me.hoverAnnotation.Border.SimpleColor = Color.Black
                    Me.hoverAnnotation.Border.SimpleWidth = 1
                    Me.hoverAnnotation.Name = "HoverAnnotation"
                    ' The flag becomes True when an annotation named HoverAnnotation is already in
                    ' the list. The shared object is added only when the flag is False, so it is
                    ' never listed twice.
                    Dim notfound As Boolean = False
                    For Each objAnnotation As Annotation In objChart.AnnotationList
                        If objAnnotation.Name = "HoverAnnotation" Then
                            notfound = True
                            Exit For
                        End If
                    Next

                    If notfound = False Then
                        objChart.AnnotationList.Add(Me.hoverAnnotation)
                    End If
                    objChart.RecalcLayout()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Acts as a one-shot timer: it stops itself, removes the first annotation named
    ''' HoverAnnotation, and stores the current hover pair as the previous one. As a result,
    ''' hovering the same point again shows nothing until a different point has been hovered.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Dim objChart As Chart = Me.VbChartWin1.Chart
        Dim AnnotationIndexToRemove As Integer
        Dim AnnotationFound As Boolean = False
        AnnotationIndexToRemove = -1

        For i As Integer = 0 To objChart.AnnotationList.Count - 1
            Dim objAnnotation As Annotation = CType(objChart.AnnotationList(i), Annotation)
            If objAnnotation.Name = "HoverAnnotation" Then
                AnnotationFound = True
                AnnotationIndexToRemove = i
                Exit For
            End If
        Next

        If (AnnotationFound) Then
            objChart.AnnotationList.RemoveAnnotation(AnnotationIndexToRemove)
        End If
        Me.prevHoverSeries = Me.curHoverSeries
        Me.prevHoverDataPoint = Me.curHoverDataPoint

        ' -1 marks that no tooltip is active at present.
        Me.curHoverSeries = -1
        Me.curHoverDataPoint = -1
        objChart.RecalcLayout()
    End Sub
    ''' <summary>
    ''' Restores the main menu and toolbar entries for the chart and clears the history file path,
    ''' so the next Start asks for a file again. It also closes frmHistorico if that form is open.
    ''' </summary>
    Private Sub frmVBChartPSM750A_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If

    End Sub
    ''' <summary>
    ''' Closing is refused while the trend bit is set in gintOnLineStatus. cmdStop_Click clears that
    ''' bit.
    ''' </summary>
    Private Sub frmVBChartPSM750A_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
            MsgBox(GetStrings(275 + gintLanguage))
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Takes captions from the string table at base index plus gintLanguage. The PV label and the
    ''' Prm button keep fixed texts.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmVBChartPSM750A()

        Me.Text = GetStrings(120 + gintLanguage)

        Me.gbPontos.Text = GetStrings(363 + gintLanguage)
        Me.chkPV.Text = "PV (rpm)"
        Me.chkSetPoint.Text = GetStrings(364 + gintLanguage)

        Me.cmdStart.Text = GetStrings(126 + gintLanguage)
        Me.cmdEscUser.Text = "Prm"
        Me.cmdStop.Text = GetStrings(127 + gintLanguage)
        Me.cmdZoomOut.Text = GetStrings(365 + gintLanguage)
        Me.cmdHistorico.Text = GetStrings(128 + gintLanguage)
        Me.cmdClose.Text = GetStrings(9 + gintLanguage)

    End Sub
    ''' <summary>
    ''' Clears the chart and sets the defaults: 1000 scan, 60 points and a Line2D chart type. It
    ''' wires the control arrays, reads the equipment name, enables Start only when online, copies
    ''' the chart's current axis settings into gstrucChart and enables marker hover events.
    ''' </summary>
    Private Sub Sub_InitializefrmVBChartPSM750A()

        Dim pintIndex As Integer
        Dim GeneralRecordset As DAO.Recordset
        Dim strSQL As String
        Dim intUnitId, intEquipId As Integer

        Me.VbChartWin1.Chart.RemoveAllSeries()
        Me.VbChartWin1.Chart.RecalcLayout()

        gstrucChart.Varredura = 1000
        fintVarredura = 1000
        gstrucChart.PontosJanela = 60
        fintQtdPontos = 60
        fintTypeOfChart = 2

        Me.cmdStop.Enabled = False
        gstrucChart.TipoChart = "Line2D"
        Me.cmdStop.Enabled = False

        ' ReDim (2) gives slots 0 to 2. Only slots 1 and 2 are filled.
        ReDim fArrayOfCheckBoxPSM750(2)
        ReDim fArrayOfTextBoxPSM750(2)

        Me.fArrayOfCheckBoxPSM750(1) = Me.chkPV
        Me.fArrayOfCheckBoxPSM750(2) = Me.chkSetPoint

        Me.fArrayOfTextBoxPSM750(1) = Me.txtPV
        Me.fArrayOfTextBoxPSM750(2) = Me.txtSP

        strSQL = ""
        intUnitId = 0
        pintIndex = 0
        intEquipId = 0

        strSQL = "SELECT * FROM Equipamento ; "
        ' Only the first Equipamento record is used. If the table is empty, intUnitId stays 0 and
        ' gstrEquip keeps its earlier value.
        GeneralRecordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not GeneralRecordset.EOF Then
            intUnitId = GeneralRecordset.Fields("EqId").Value
            gstrEquip = GeneralRecordset.Fields("Nome").Value
        End If
        GeneralRecordset.Close()

        ' Bit test on the shared status mask. Start stays disabled while the online bit is clear,
        ' and cmdStart_Click checks the same bit again.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            Me.cmdStart.Enabled = False
        Else
            Me.cmdStart.Enabled = True
        End If

        ' Copies the automatic Y range and tick count so that the user-scale settings start from
        ' what is shown.
        gstrucChart.EsUsVMaxY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue)
        gstrucChart.EsUsVMinY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue)
        gstrucChart.EsUsDivY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.MajorTickCount)

        gstrucChart.VerGridX = Me.VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        gstrucChart.CorFundo = Me.VbChartWin1.Chart.Grid.AxisBackground.Color

        Me.fintIndexTotal = 0
        Me.fblnIsParar = False

        Me.VbChartWin1.MouseHoverReFire = True
        Me.VbChartWin1.Chart.ChartEventsToEnable.EnableMarkerMouseHoverEvent = True
        ' The handler is added each time this initialization runs. Nothing in this form removes
        ' it.
        AddHandler Me.VbChartWin1.MouseHoverMarkerEvent, AddressOf Chart_MouseHoverMarkerEvent

        Me.VbChartWin1.Chart.RecalcLayout()

    End Sub
    Private Sub frmVBChartPSM750A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sub_InitializefrmVBChartPSM750A()
    End Sub
    Private Sub optEscAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub optEscUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Counts the checked channels and returns False when none are checked. Otherwise it dimensions
    ''' sArray as (fintQtdPontos + 1) rows by (channels + 1) columns and fills it with "0". Example:
    ''' 60 points and both boxes checked give sArray(0..60, 0..2). It finishes by starting a new
    ''' Sequencia in the trend file.
    ''' </summary>
    Private Function Funbln_GetQtdChannelEnabled() As Boolean
        '*-----------------------------------------------------------
        '* Get active channels,Qtd. of pointers, speed and scan from form
        '* Dim the Series Array.
        '*------------------------------------------------------------
        Dim i, j As Short
        i = 0
        j = 0

        fintNumOfChan = 0

        ' Sizes the reading slots before FunBln_GetDataFromModbusTable_PSM750A or
        ' FunBool_GetDataPSM750 write to slots 1 and 2.
        ReDim fVecValorLeitura(2)

        '*-------------------------------------------------------
        '* Get Nr of active channels
        '*-------------------------------------------------------
        For i = 1 To Me.fArrayOfCheckBoxPSM750.Length - 1
            If Me.fArrayOfCheckBoxPSM750(i).Checked = True Then
                fintNumOfChan = fintNumOfChan + 1
            End If
        Next i

        If fintNumOfChan = 0 Then
            Funbln_GetQtdChannelEnabled = False
            Exit Function
        End If

        '*-------------------------------------------------------
        '* Dim sArray
        '*-------------------------------------------------------
        ReDim sArray(fintQtdPontos, fintNumOfChan)

        '*-------------------------------------------------------
        '* Initialize sArray to 0
        '*-------------------------------------------------------
        For j = 0 To UBound(sArray, 1)
            For i = 0 To UBound(sArray, 2)
                sArray(j, i) = CStr(0)
            Next i
        Next j

        fintVarredura = gstrucChart.Varredura

        ' Opens the trend file named in gstructDadosTrend, so the path must already be set.
        ' cmdStart_Click checks this before calling.
        Call Sub_GetSequenciaIndex(fintSequencia, fintIndex)

        Funbln_GetQtdChannelEnabled = True

    End Function
    ''' <summary>
    ''' Called on every update to recount the channels. It replaces a non-positive scan with 1000
    ''' and a non-positive window with 60, then decides what happens to sArray: a new channel count
    ''' clears it and starts a new Sequencia; a changed scan or window reloads it from the file;
    ''' otherwise the data is kept. Returns False with no channels checked.
    ''' </summary>
    Private Function Funbln_RefreshQtdChannelEnabled() As Boolean
        '*-----------------------------------------------------------
        '* Get active channels and speed and scan from form
        '* Dim the Series Array.
        '*------------------------------------------------------------
        fintNumOfChan = 0
        '*-------------------------------------------------------
        '* Get Nr of active channels
        '*-------------------------------------------------------
        For i As Short = 1 To CShort(Me.fArrayOfCheckBoxPSM750.Length - 1)
            If Me.fArrayOfCheckBoxPSM750(i).Checked = True Then
                fintNumOfChan = fintNumOfChan + 1
            End If
        Next i

        If fintNumOfChan = 0 Then
            Funbln_RefreshQtdChannelEnabled = False
            Exit Function
        End If

        If gstrucChart.Varredura > 0 And gstrucChart.Varredura > 0 Then
            fintVarredura = gstrucChart.Varredura
        Else
            gstrucChart.Varredura = 1000
            fintVarredura = gstrucChart.Varredura
        End If

        If gstrucChart.PontosJanela > 0 And gstrucChart.PontosJanela > 0 Then
            fintQtdPontos = gstrucChart.PontosJanela
        Else
            gstrucChart.PontosJanela = 60
            fintQtdPontos = gstrucChart.PontosJanela
        End If

        ' ReDim without Preserve gives a blank array, so earlier samples are dropped.
        ' Sub_GetSequenciaIndex also resets fintIndex to 0, so later rows form a new run.
        If fintNumOfChanBefore <> fintNumOfChan Then
            fintQtdPontos = gstrucChart.PontosJanela
            Me.tmrTrendPSM750A.Interval = gstrucChart.Varredura
            ReDim sArray(fintQtdPontos, fintNumOfChan)
            Sub_GetSequenciaIndex(fintSequencia, fintIndex)
        Else
            ' Example: changing the window from 60 to 30 reloads the last stored rows of the run
            ' into a 31-row array through Sub_FillArraySequenciaIndex.
            If (fintVarreduraBefore <> fintVarredura) Or (fintQtdPontosBefore <> fintQtdPontos) Then
                Call Sub_FillArraySequenciaIndex()
            Else
                ' Both bounds are the same as before in this branch, so the samples are kept as
                ' they are.
                ReDim Preserve sArray(fintQtdPontos, fintNumOfChan)
            End If
        End If

        ' Stores this refresh's values so the next call can detect changes.
        fintNumOfChanBefore = fintNumOfChan
        fintVarreduraBefore = fintVarredura
        fintQtdPontosBefore = fintQtdPontos

        Funbln_RefreshQtdChannelEnabled = True

    End Function
    ''' <summary>
    ''' This rebuilds sArray from the stored rows of the current Sequencia, starting at the last
    ''' record in IndexTotal order. Row fintQtdPontos gets the newest stored sample and earlier rows
    ''' get older ones. When fewer rows are stored than fintQtdPontos, the point count shrinks to that number.
    ''' </summary>
    Public Sub Sub_FillArraySequenciaIndex()
        '----------------------------------------------------------------------------------
        'I load the Form before, so I have to configure again the initial variables.
        '----------------------------------------------------------------------------------
        Dim k As Integer
        Dim j As Integer
        Dim wrkDatabase As DAO.Database
        Dim Size As Integer
        Dim GeneralRecordset As DAO.Recordset
        Dim strSQL, TableName As String
        Dim pintSelectedId As Integer
        Dim pstrSelectedEquip As String

        strSQL = String.Empty
        pintSelectedId = 0
        pstrSelectedEquip = ""

        ' Opens the trend file itself, separate from gdbTrab, and closes it again at the end of
        ' the method.
        wrkDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        Call Sub_GetIDandNomeEqui(pintSelectedId, pstrSelectedEquip)

        ' Sized with the window value in effect before the shrink below, so the array can end up
        ' larger than the row count that is used.
        ReDim sArray(fintQtdPontos, fintNumOfChan)

        j = 0
        k = 0

        For k = 0 To UBound(sArray, 1)
            For j = 0 To UBound(sArray, 2)
                sArray(k, j) = CStr(0)
            Next j
        Next k

        ' The table name is built from the equipment name returned by Sub_GetIDandNomeEqui,
        ' followed by "_Grafico".
        strSQL = "SELECT * FROM [" & pstrSelectedEquip & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC ;"

        GeneralRecordset = wrkDatabase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Size = 0

        If Not GeneralRecordset.EOF Then
            ' MoveLast is needed for RecordCount to count every row of a DAO dynaset, and it also
            ' leaves the cursor on the newest row, where the fill starts.
            GeneralRecordset.MoveLast()
            Size = GeneralRecordset.RecordCount
        End If

        TableName = String.Empty

        ' Example: 10 stored rows with a 60-point window set fintQtdPontos to 10. Rows 10..1
        ' receive records 10..1, MovePrevious then reaches BOF, and row 0 keeps "0". With no rows,
        ' fintQtdPontos becomes 0 and nothing is filled.
        If Size <= fintQtdPontos Then
            fintQtdPontos = Size
        End If

        For k = fintQtdPontos To 0 Step -1
            If GeneralRecordset.BOF Or GeneralRecordset.EOF Then Exit For
            ' Cleared for each record so columns are assigned again. With both boxes checked,
            ' column 1 takes PV because it is still free, and column 2 takes set point because PV
            ' is already placed.
            ReDim sVecCanalSelected(fintNumOfChan)
            For j = 0 To fintNumOfChan
                If j = 0 Then
                    sArray(k, 0) = GeneralRecordset.Fields("Date_Time").Value
                ElseIf Me.chkPV.Checked And Not Me.funblnChecaSPOuPV(1) Then
                    TableName = "PV"
                    sArray(k, j) = GeneralRecordset.Fields(TableName).Value
                    sVecCanalSelected(j) = 1
                ElseIf Me.chkSetPoint.Checked And Not Me.funblnChecaSPOuPV(2) Then
                    TableName = "Set_Point"
                    sArray(k, j) = GeneralRecordset.Fields(TableName).Value
                    sVecCanalSelected(j) = 2
                End If
            Next j
            GeneralRecordset.MovePrevious()
        Next k
        GeneralRecordset.Close()

        wrkDatabase.Close()

    End Sub
    ''' <summary>
    ''' Reads the last row returned from PSM750A_Grafico. The next Sequencia is that row's value
    ''' plus 1, fintIndexTotal continues from its IndexTotal, and fintIndex restarts at 0. Example:
    ''' last row Sequencia 4 and IndexTotal 250 give 5, 250 and 0. An empty table or a null
    ''' Sequencia gives 1. The parameters have the same names as the fields, and callers pass those
    ''' fields.
    ''' </summary>
    Public Sub Sub_GetSequenciaIndex(ByRef fintSequencia As Integer, ByRef fintIndex As Integer)
        Dim wrkDatabase As DAO.Database
        Dim GeneralRecordset As DAO.Recordset
        Dim strSQL As String

        wrkDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        strSQL = "SELECT * FROM PSM750A_Grafico ;"
        GeneralRecordset = wrkDatabase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not GeneralRecordset.EOF Then
            GeneralRecordset.MoveLast()
            If IsDBNull(GeneralRecordset.Fields("Sequencia").Value) Then
                fintSequencia = 1
            Else
                fintSequencia = GeneralRecordset.Fields("Sequencia").Value + 1
                fintIndexTotal = GeneralRecordset.Fields("IndexTotal").Value
            End If
            fintIndex = 0
        Else
            fintSequencia = 1
            fintIndex = 0
        End If
        GeneralRecordset.Close()
        wrkDatabase.Close()

        ' Publishes the new run so the history and scroll queries read the rows being recorded
        ' now.
        gstructDadosTrend.sintHistoricoSequencia = fintSequencia

    End Sub
    ''' <summary>
    ''' Refuses to start when offline, or when no trend file is chosen; a path of Nothing and an
    ''' empty path are both rejected. It then clears the value boxes and sizes the window. On
    ''' success it sets the trend bit, which also blocks closing the form, and sets gblnIsCyclic.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        '------------------------------------------------------------------------------
        ' Control screen command start. I insert the oldest data using ( 0 ) 
        ' for each channel.
        '
        '   During running, the screen will update only by one pointer. There is a sArray
        '   representing a queue, first input - first output (FIFO).
        '
        '------------------------------------------------------------------------------
        Dim i As Integer
        i = 0

        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        For i = 1 To Me.fArrayOfTextBoxPSM750.Length - 1
            Me.fArrayOfTextBoxPSM750(i).Text = ""
        Next i
        Me.fintStart = -1
        Me.fintNumOfChan = 0
        fintQtdPontos = gstrucChart.PontosJanela

        ' With no channel checked, polling is switched off and nothing else changes.
        If Not Funbln_GetQtdChannelEnabled() Then
            MsgBox(GetStrings(360 + gintLanguage), MsgBoxStyle.Information)
            gblnIsCommPolling.IsCommPoll = False
            Exit Sub
        End If

        Me.cmdStart.Enabled = False
        Me.cmdHistorico.Enabled = False
        Me.cmdStop.Enabled = True

        ' Sets this form's bit without touching the other bits of the shared status mask.
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState
        gblnIsCyclic = True
        Me.HScrollBar1.Enabled = True
        Me.fblnIsParar = True

    End Sub
    Private Sub tmrTrendPSM750A_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTrendPSM750A.Tick

    End Sub
    ''' <summary>
    ''' On each call it shifts the window, reads the newest values, writes them into the last row,
    ''' rebuilds the tooltips and both series, reconfigures the axes and appends one row to the
    ''' trend file. After that it hands at most one pending form-show request to frmMain. Any
    ''' runtime error jumps to ErrHandler, which closes the database objects.
    ''' </summary>
    Public Function FunblnUpdateChartPSM750A(ByVal pblnErrorLeitura As Boolean) As Boolean
        'I have to run it two( 2) times: First, dimensioning the array. Second, placing all values on it. After I will copy the array to the oLineSeries.
        Dim i, j As Short
        Dim strTableNameChannel As String = String.Empty
        Dim ChartSp As New Series
        Dim ChartPv As New Series
        Dim ChartXLabel As New Series
        Dim blnDataCommCorrect As Boolean
        Dim wrkDatabase As DAO.Database
        Dim k As Integer
        Dim GeneralRecordset As DAO.Recordset
        Dim strSQL As String

        On Error GoTo ErrHandler

        ChartSp.SeriesName = "Set_Point"
        ChartPv.SeriesName = "PV"

        ChartXLabel = New Series

        ' Moves every row up by one, so row 0 is dropped and row fintQtdPontos is free for the new
        ' sample. With 60 points, row 0 takes row 1 and so on up to row 59 taking row 60.
        For j = 0 To Me.fintNumOfChan
            For i = 0 To fintQtdPontos - 1
                sArray(i, j) = sArray(i + 1, j)
            Next i
        Next j

        ' The value becomes True when the caller reports a read error or when the Modbus table has
        ' no matching rows. Then both channels store 0 and the time text gets a " **" prefix.
        blnDataCommCorrect = pblnErrorLeitura
        If FunBln_GetDataFromModbusTable_PSM750A() = False Then
            blnDataCommCorrect = True
        End If

        ' Runs after the shift and before the new row is written. If the channel count has
        ' changed, it can clear sArray, and the shifted samples are lost.
        Funbln_RefreshQtdChannelEnabled()
        ReDim sVecCanalSelected(fintNumOfChan)

        For i = 1 To Me.fArrayOfTextBoxPSM750.Length - 1
            Me.fArrayOfTextBoxPSM750(i).Text = String.Empty
        Next i

        For j = 0 To fintNumOfChan
            If j = 0 Then
                If blnDataCommCorrect Then
                    ' Format d/M/yy hh:mm:ss. The leading space or " **" is part of the stored
                    ' label text.
                    sArray(fintQtdPontos, 0) = " **" & VB6.Format(Now(), "d/M/yy hh:mm:ss")
                Else
                    sArray(fintQtdPontos, 0) = " " & VB6.Format(Now(), "d/M/yy hh:mm:ss")
                End If
            ElseIf Me.chkPV.Checked And Not Me.funblnChecaSPOuPV(1) Then
                If blnDataCommCorrect Then
                    fVecValorLeitura(1).valor = 0
                End If
                sArray(fintQtdPontos, j) = fVecValorLeitura(1).valor
                Me.fArrayOfTextBoxPSM750(1).Text = fVecValorLeitura(1).valor
                sVecCanalSelected(j) = 1
            ElseIf Me.chkSetPoint.Checked And Not Me.funblnChecaSPOuPV(2) Then
                If blnDataCommCorrect Then
                    fVecValorLeitura(2).valor = 0
                End If
                sArray(fintQtdPontos, j) = fVecValorLeitura(2).valor
                Me.fArrayOfTextBoxPSM750(2).Text = fVecValorLeitura(2).valor
                sVecCanalSelected(j) = 2
            End If
        Next j

        ReDim toolTips(1)
        For i = 0 To 1
            toolTips(i) = New System.Collections.Specialized.StringCollection()
        Next i

        For j = 0 To fintNumOfChan
            ' Only rows 0..fintQtdPontos-1 go into the series, so the row written just above first
            ' appears on the chart at the next call, after it has been shifted down.
            For i = 0 To fintQtdPontos - 1
                If j = 0 Then
                    ChartXLabel.SetValue(SeriesComponent.Label, i, sArray(i, j))
                ElseIf sVecCanalSelected(j) = 1 Then
                    ' A string compared with Nothing is also equal for an empty string, so empty
                    ' cells are plotted as 0.
                    If sArray(i, j) = Nothing Then
                        sArray(i, j) = 0
                    End If
                    ChartPv.SetValue(SeriesComponent.Y, i, sArray(i, j))
                    ' toolTips(0) belongs to PV and toolTips(1) to set point, matching the order
                    ' of AddSeries below and the drawing index used by SetChartToolTip.
                    toolTips(0).Add("PV : " & sArray(i, j))
                ElseIf sVecCanalSelected(j) = 2 Then
                    If sArray(i, j) = Nothing Then
                        sArray(i, j) = 0
                    End If
                    ChartSp.SetValue(SeriesComponent.Y, i, sArray(i, j))
                    toolTips(1).Add("SP : " & sArray(i, j))
                End If
            Next i
        Next j

        ' Applies gstrucChart.TipoChart before the series are added again.
        sub_SelectTipoGrafico()
        Me.VbChartWin1.Chart.RemoveAllSeries()

        Me.VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Dynamic
        CType(Me.VbChartWin1.Chart.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.Time
        CType(Me.VbChartWin1.Chart.Grid.AxisX, Axis2DLinear).AxisPosition = AxisPositionType.AxisMaximum
        Me.VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"
        Me.VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"

        ' TipoEscala 1, set by ZoomGraph, keeps the user Y range and tick count. Any other value
        ' uses an automatic scale with 5 ticks and stores the result back into gstrucChart for the
        ' scale dialog and later zooms.
        If gstrucChart.TipoEscala = 1 Then
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Linear
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = CDbl(gstrucChart.EsUsVMaxY)
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = CDbl(gstrucChart.EsUsVMinY)
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = CInt(gstrucChart.EsUsDivY)
            Me.VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
            Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
        Else
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Linear
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = 5
            gstrucChart.EsUsVMaxY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue)
            gstrucChart.EsUsVMinY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue)
            gstrucChart.EsUsDivY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.MajorTickCount)
            gstrucChart.VerGridX = Me.VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            gstrucChart.VerGridY = Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        End If
        CType(Me.VbChartWin1.Chart.Grid.AxisX, AxisLinear).MajorTickCount = 8
        Me.VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

        ' PV is added first and set point second. FindMinMaxSeriesValues and the tooltip lists
        ' rely on drawing indices 0 and 1 in this order.
        Dim svIntSeries1 As Integer = Me.VbChartWin1.Chart.AddSeries(ChartPv)
        Dim svIntSeries2 As Integer = Me.VbChartWin1.Chart.AddSeries(ChartSp)
        Me.VbChartWin1.Chart.Grid.MarginAxisBottom = 130
        Me.VbChartWin1.Chart.Grid.MarginAxisLeft = 50

        Me.VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270
        Me.VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
        Me.VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

        Me.VbChartWin1.Chart.Grid.AxisX.LabelSeries = ChartXLabel
        Me.VbChartWin1.Chart.Grid.AxisX.Color = System.Drawing.Color.Black
        Me.VbChartWin1.Chart.Grid.AxisY.Color = System.Drawing.Color.Black

        Me.VbChartWin1.Chart.Grid.AxisX.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        Me.VbChartWin1.Chart.Grid.AxisY.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).MarkerLine.Thickness = 1
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).MarkerLine.Thickness = 1

        If gstrucChart.VerValor Then
            Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).MarkerLabelsOn = True
            Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).MarkerLabelsOn = True
        Else
            Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).MarkerLabelsOn = False
            Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).MarkerLabelsOn = False
        End If

        If gstrucChart.VerMarcador Then
            Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).SymbolsOn = True
            Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).SymbolsOn = True
        Else
            Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).SymbolsOn = False
            Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).SymbolsOn = False
        End If

        With Me.VbChartWin1.Chart.Legend
            .Border.BorderType = BorderType.None
            .Background.Color = Color.Transparent
            .Background.Transparency = 100
        End With

        Me.VbChartWin1.Chart.RecalcLayout()

        ' Appends one row per call. Index gets fintIndex before it is incremented, while
        ' IndexTotal gets fintIndexTotal after. Example: the first call of a run with
        ' fintIndexTotal 250 stores Index 0 and IndexTotal 251, and leaves fintIndex at 1.
        wrkDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        strSQL = "SELECT * FROM PSM750A_grafico ;"
        GeneralRecordset = wrkDatabase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        GeneralRecordset.AddNew()

        GeneralRecordset.Fields("Sequencia").Value = fintSequencia
        GeneralRecordset.Fields("Index").Value = fintIndex
        GeneralRecordset.Fields("Varredura").Value = fintVarredura
        GeneralRecordset.Fields("Tipo_Grafico").Value = fintTypeOfChart
        fintIndex = fintIndex + 1
        fintIndexTotal = fintIndexTotal + 1
        GeneralRecordset.Fields("IndexTotal").Value = fintIndexTotal

        ' The scroll range covers the run so far, with the thumb on the newest sample, and the
        ' stored size follows fintIndex.
        Me.HScrollBar1.Minimum = 0
        Me.HScrollBar1.Maximum = fintIndex
        Me.HScrollBar1.Value = fintIndex
        gstructDadosTrend.sintSizeSequencia = fintIndex
        gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia

        ' With channels present, Date_Time comes from the reading timestamp, and the last channel
        ' written in the loop sets it. Without channels, the second-newest row's time text is
        ' used.
        If fintNumOfChan = 0 Then
            GeneralRecordset.Fields("Date_Time").Value = sArray(fintQtdPontos - 1, 0)
        Else
            For j = 1 To fintNumOfChan
                If sVecCanalSelected(j) = 1 Then
                    strTableNameChannel = "PV"
                Else
                    strTableNameChannel = "Set_Point"
                End If
                ' sVecCanalSelected(j) is a channel number, so it indexes fVecValorLeitura
                ' directly: 1 for PV, 2 for set point.
                GeneralRecordset.Fields(strTableNameChannel).Value = fVecValorLeitura(sVecCanalSelected(j)).valor
                GeneralRecordset.Fields("Date_Time").Value = fVecValorLeitura(sVecCanalSelected(j)).datatime
            Next j
        End If

        k = 0
        strTableNameChannel = ""
        ' k and strTableNameChannel are reused as outputs, and the equipment id goes into
        ' Tipo_Equip.
        Call Sub_GetIDandNomeEqui(k, strTableNameChannel)

        GeneralRecordset.Fields("Tipo_Equip").Value = k
        GeneralRecordset.Update()
        GeneralRecordset.Close()
        wrkDatabase.Close()


        ' The first pending gblnShow flag in this order is cleared. tmrFormShow.Interval is set to
        ' a value of its own for that flag (1 to 17, with 9 not used) and the timer is enabled.
        ' Only one request is handled per call.
        If gblnShowFormGrafico Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigDM310 Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmPSM750 Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM210 Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmXM210_Dwl_Up Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeKM710 Then
            gblnShowfrmMonitoraAlarmeKM710 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigKM710 Then
            gblnShowfrmConfigKM710 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM101 Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmXM101_Dwl_Up Then
            gblnShowfrmXM101_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 13
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeXM101 Then
            gblnShowfrmMonitoraAlarmeXM101 = False
            frmMain.tmrFormShow.Interval = 14
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeI200 Then
            gblnShowfrmMonitoraAlarmeI200 = False
            frmMain.tmrFormShow.Interval = 15
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmI200_Dwl_Up Then
            gblnShowfrmI200_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 16
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If

        Exit Function
' Resume jumps to FechaBanco and clears the error state. The recordset and database are then
' closed with errors ignored, so a failure partway through does not leave the file open.
ErrHandler:
        strSQL = ""
        Resume FechaBanco
FechaBanco:
        On Error Resume Next
        If Not GeneralRecordset Is Nothing Then GeneralRecordset.Close()
        If Not wrkDatabase Is Nothing Then wrkDatabase.Close()

    End Function
    ''' <summary>
    ''' Maps the text in gstrucChart.TipoChart to the chart type. Text that matches no case leaves
    ''' the current type unchanged.
    ''' </summary>
    Private Sub sub_SelectTipoGrafico()

        Select Case gstrucChart.TipoChart
            Case "Line2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Line2D
            Case "BarStacked2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStacked2D
            Case "BarStacked2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStacked2D
            Case "BarStacked2DHorizontal"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStacked2DHorizontal
            Case "BarStacked3D"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStacked3D
            Case "BarStacked3DHorizontal"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStacked3DHorizontal
            Case "BarStackedFloating2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating2D
            Case "BarStackedFloating2DHorizontal"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating2DHorizontal
            Case "BarStackedFloating3D"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating3D
            Case "BarStackedFloating3DHorizontal"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating3DHorizontal
            Case "BarStackedPercent2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent2D
            Case "BarStackedPercent2DHorizontal"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent2DHorizontal
            Case "BarStackedPercent3D"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent3D
            Case "BarStackedPercent3DHorizontal"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent3DHorizontal
            Case "BarZCluster3D"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarZCluster3D
            Case "BarZCluster3DHorizontal"
                Me.VbChartWin1.Chart.ChartType = ChartType.BarZCluster3DHorizontal
            Case "Bubble2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Bubble2D
            Case "CandleStick2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.CandleStick2D
            Case "Funnel"
                Me.VbChartWin1.Chart.ChartType = ChartType.Funnel
            Case "Gantt2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Gantt2D
            Case "HighLow2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.HighLow2D
            Case "Line3D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Line3D
            Case "Pie2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Pie2D
            Case "Pie3D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Pie3D
            Case "Polar2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Polar2D
            Case "Radar2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Radar2D
            Case "Range2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Range2D
            Case "Scatter2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Scatter2D
            Case "Scatter3D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Scatter3D
            Case "Surface3D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Surface3D
            Case "Volume2D"
                Me.VbChartWin1.Chart.ChartType = ChartType.Volume2D
        End Select

    End Sub
    ''' <summary>
    ''' Returns True when any column 0..fintNumOfChan already holds the given channel number, and
    ''' the default False otherwise. sVecCanalSelected must be dimensioned to at least fintNumOfChan
    ''' first.
    ''' </summary>
    Public Function funblnChecaSPOuPV(ByVal pintIndex As Integer) As Boolean
        Dim j As Integer

        For j = 0 To Me.fintNumOfChan
            If Me.sVecCanalSelected(j) = pintIndex Then
                funblnChecaSPOuPV = True
                Exit Function
            End If
        Next j

    End Function
    ''' <summary>
    ''' Sends a six-byte request for station gbytID and waits for an 11-byte reply with timeout
    ''' value 500. After the CRC check it decodes two signed 16-bit big-endian values into slots 1
    ''' and 2. It returns True only when the values were stored.
    ''' </summary>
    Public Function FunBool_GetDataPSM750() As Boolean
        '-------------------------------------------------------------------------
        'Frame:                          BYTES
        '1-Endereco da estacao           1
        '2-Codigo de funcao              1
        '3-Qtd.Registro LSB ou MSB       4 (int)
        'Total                           6   (valor Xm210=3)-----> Passou para (11)
        '-------------------------------------------------------------------------

        Dim strReceiveData As String = Nothing
        Dim strResposta As String
        Dim i, k As Integer
        Dim j As Integer
        Dim bytQtd As Integer

        On Error GoTo ErrHandler

        strReceiveData = Chr(gbytID) + Chr(&H3) + Chr(&H0) + Chr(&H0) + Chr(&H0) + Chr(&H3)
        For i = 1 To 1
            strResposta = Nothing

            If Not MCO_FunboolEnvRecDado(CByte(i), strReceiveData, strResposta, 11, False, 500) = True Then
                Exit Function
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(strResposta)

            If Len(strResposta) > 2 Then
                If MCO_funbool_ComparaCRC(strResposta) Then
                    ' The reply's second byte must match the function byte of the request. If it
                    ' is &H83, the function returns with no values stored.
                    If Asc(Mid$(strResposta, 2, 1)) <> &H83 And Asc(Mid$(strResposta, 2, 1)) = &H3 Then
                        bytQtd = Asc(Mid$(strResposta, 3, 1))
                        j = 4
                        ' The loop stops after the second value whatever the byte count is. After
                        ' the first value, j skips four bytes, so the values are read from bytes
                        ' 4-5 and 8-9 of the reply.
                        For k = 1 To bytQtd / 2
                            fVecValorLeitura(k).valor = Asc(Mid$(strResposta, j, 1)) * 256 + Asc(Mid$(strResposta, j + 1, 1))
                            fVecValorLeitura(k).datatime = Date.Now
                            ' Two's-complement sign. Example: bytes &HFF and &HFE give 65534; bit
                            ' 15 is set, so the value becomes -(65536 - 65534) = -2.
                            If fVecValorLeitura(k).valor And &H8000 Then
                                fVecValorLeitura(k).valor = -1 * (&H10000 - fVecValorLeitura(k).valor)
                            Else
                                fVecValorLeitura(k).valor = fVecValorLeitura(k).valor
                            End If
                            If k = 1 Then
                                j = j + 4
                            Else
                                Exit For
                            End If
                        Next
                        FunBool_GetDataPSM750 = True
                        Exit For

                    ElseIf Asc(Mid$(strResposta, 2, 1)) = &H83 Then
                        Application.UseWaitCursor = False
                        Exit Function
                    End If
                Else
                    Application.UseWaitCursor = False
                    Exit Function
                End If
            End If

            ' The outer loop runs once, so this exit ends the function after the single attempt.
            If i > 0 Then
                Application.UseWaitCursor = False
                Exit Function
            End If

        Next

        Application.UseWaitCursor = False
        Exit Function

ErrHandler:

        Application.UseWaitCursor = False
        Exit Function

    End Function
    ''' <summary>
    ''' Reads the equipment's Modbus table rows with Offset 0 to 2. Rows with offset 0 and then
    ''' offset 2 fill slots 1 and 2 of fVecValorLeitura in the order the rows are returned, stamped
    ''' with the current time. Offset 1 is skipped. It returns True when any row in that range
    ''' exists, so fVecValorLeitura must already be dimensioned.
    ''' </summary>
    Public Function FunBln_GetDataFromModbusTable_PSM750A() As Boolean
        Dim Retorno As Boolean = False
        Dim i As Integer = 0
        Dim intId As Integer = 0
        Dim GeneralRecordset As DAO.Recordset
        Dim strEquipamento As String = ""
        Dim strSQLPsm750 As String

        Call Sub_GetIDandNomeEqui(intId, strEquipamento)

        strSQLPsm750 = "SELECT * FROM [" & strEquipamento & _
                                    "_Modbus] WHERE Offset >= 0 AND Offset <= 2  ;"

        GeneralRecordset = gdbTrab.OpenRecordset(strSQLPsm750, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not GeneralRecordset.EOF Then
            While Not GeneralRecordset.EOF
                If (GeneralRecordset.Fields("offset").Value = 0) Or _
                   (GeneralRecordset.Fields("offset").Value = 2) Then
                    i = i + 1
                    fVecValorLeitura(i).valor = GeneralRecordset.Fields("Valor").Value
                    fVecValorLeitura(i).datatime = Date.Now
                End If
                GeneralRecordset.MoveNext()
            End While
            Retorno = True
        Else
            Retorno = False
        End If
        GeneralRecordset.Close()

        Return Retorno

    End Function

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        frmHistorico.Show()
    End Sub
    ''' <summary>
    ''' Each scroll reloads a window of stored rows centred on the new position.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll

        Call Sub_UpdateScrollBarGrafico(e.NewValue)

    End Sub
    ''' <summary>
    ''' Plots the stored rows of the current Sequencia from PlotPontoInicial to PlotPontoFinal,
    ''' capped at sintSizeSequencia. Both series are bound to an OLE DB query, and the tooltips are
    ''' filled by a DAO query over the same range. Example: size 120, start 50 and end 200 plot
    ''' Index 50 to 120. It exits at once when the stored size is 0.
    ''' </summary>
    Public Sub Sub_PlotSequencia()
        Dim sampleData As OleDBDataProvider
        Dim i As Integer
        Dim xSeries, ySeries, xLabel As Series
        Dim PontoFinal, PontoInicial, Size As Integer
        Dim SizeSequenciaDB As Integer
        Dim strTableName As String = ""
        Dim IdEquipamento As Integer = 0

        Application.UseWaitCursor = True

        On Error GoTo ErrorHandler

        Sub_GetIDandNomeEqui(IdEquipamento, strTableName)

        SizeSequenciaDB = gstructDadosTrend.sintSizeSequencia

        If SizeSequenciaDB = 0 Then
            Application.UseWaitCursor = False
            Exit Sub
        End If

        PontoInicial = 0
        PontoInicial = gstrucChart.PlotPontoInicial

        PontoFinal = 0
        PontoFinal = gstrucChart.PlotPontoFinal

        Size = SizeSequenciaDB

        If PontoFinal > Size Then
            PontoFinal = Size
            ' Keeps the shared size equal to the capped end. The text is converted back to an
            ' integer on assignment.
            gstructDadosTrend.sintSizeSequencia = PontoFinal.ToString
        End If

        sampleData = New OleDBDataProvider()
        sampleData.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

        sampleData.SelectString = "Select * From [" & strTableName & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & PontoInicial & " AND [Index] <= " & PontoFinal & " ORDER BY Index ASC ;"

        sampleData.OpenConnection()

        ySeries = New Series()
        xSeries = New Series()
        xLabel = New Series()
        ySeries.SeriesName = "PV"
        ' Both series take their labels from Date_time, and the axis label source set last below
        ' is the set-point series.
        ySeries.BindComponent(SeriesComponent.Y, sampleData, "PV")
        ySeries.BindComponent(SeriesComponent.Label, sampleData, "Date_time")

        xSeries.SeriesName = "Set_Point"
        xSeries.BindComponent(SeriesComponent.Y, sampleData, "Set_Point")
        xSeries.BindComponent(SeriesComponent.Label, sampleData, "Date_time")

        Me.VbChartWin1.Chart.RemoveAllSeries()
        Me.VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Dynamic
        CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Linear
        CType(Me.VbChartWin1.Chart.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.Linear
        CType(Me.VbChartWin1.Chart.Grid.AxisX, AxisLinear).MajorTickCount = 8

        ' X grid lines stay off and Y grid lines are turned on again further down. Both states are
        ' then copied into gstrucChart.
        Me.VbChartWin1.Chart.Grid.AxisX.GridLinesOn = False
        Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn = False

        Dim svIntSeries1 As Integer = Me.VbChartWin1.Chart.AddSeries(ySeries)
        Me.VbChartWin1.Chart.Grid.AxisX.LabelSeries = ySeries
        Dim svIntSeries2 As Integer = Me.VbChartWin1.Chart.AddSeries(xSeries)
        Me.VbChartWin1.Chart.Grid.AxisX.LabelSeries = xSeries

        Me.VbChartWin1.Chart.Grid.MarginAxisBottom = 130
        Me.VbChartWin1.Chart.Grid.MarginAxisLeft = 50

        Me.VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270

        Me.VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
        Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
        Me.VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

        Me.VbChartWin1.Chart.Grid.AxisX.Color = System.Drawing.Color.Black
        Me.VbChartWin1.Chart.Grid.AxisY.Color = System.Drawing.Color.Black

        Me.VbChartWin1.Chart.Grid.AxisX.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        Me.VbChartWin1.Chart.Grid.AxisY.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).MarkerLine.Thickness = 0.5
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).MarkerLine.Thickness = 0.5

        Dim IsVisible As Boolean = False
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).MarkerLabelsOn = IsVisible
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).MarkerLabelsOn = IsVisible

        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).SymbolsOn = IsVisible
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).SymbolsOn = IsVisible

        With Me.VbChartWin1.Chart.Legend
            .Border.BorderType = BorderType.None
            .Background.Color = Color.Transparent
            .Background.Transparency = 100
        End With
        Me.VbChartWin1.Chart.RecalcLayout()

        Dim strSQL As String = String.Empty
        ReDim toolTips(1)
        For i = 0 To 1
            toolTips(i) = New System.Collections.Specialized.StringCollection()
        Next

        ' Same range as the bound query, so tooltip entries line up with the plotted points. Null
        ' values are skipped, which can shift that alignment for the rows after a null.
        strSQL = "Select * From [" & strTableName & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & PontoInicial & " AND [Index] <= " & PontoFinal & " ORDER BY Index ASC ;"
        Dim wrkDatabase As Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        Dim GeneralRecordset As Recordset = wrkDatabase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not GeneralRecordset.EOF Then
            While Not GeneralRecordset.EOF
                If Not IsDBNull(GeneralRecordset.Fields("PV").Value) Then
                    toolTips(0).Add("PV: " & GeneralRecordset.Fields("PV").Value.ToString)
                End If
                If Not IsDBNull(GeneralRecordset.Fields("Set_Point").Value) Then
                    toolTips(1).Add("SP: " & GeneralRecordset.Fields("Set_Point").Value.ToString)
                End If
                GeneralRecordset.MoveNext()
            End While
        End If
        GeneralRecordset.Close()
        wrkDatabase.Close()

        ' Copies the automatic scale now in use back into the shared settings.
        gstrucChart.EsUsVMaxY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue)
        gstrucChart.EsUsVMinY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue)
        gstrucChart.EsUsDivY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.MajorTickCount)

        gstrucChart.VerGridX = Me.VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        Me.Refresh()
        sampleData.CloseConnection()
        My.Application.DoEvents()
        Application.UseWaitCursor = False
        Exit Sub

' Closes the OLE DB connection and restores the cursor. The DAO objects of this method are not
' touched here.
ErrorHandler:
        sampleData.CloseConnection()
        Application.UseWaitCursor = False
        Exit Sub

    End Sub
    ''' <summary>
    ''' Binds the chart to a window of fintQtdPontos stored rows centred on pintNewValue. Example:
    ''' 60 points, Index 0..300 and value 100 give Maximum 301, half 30, end 130 and start 70. A
    ''' value of 290 is capped at end 301 with start 241. A value of 10 gives end 40 and start 0, so
    ''' the window is shorter.
    ''' </summary>
    Public Sub Sub_UpdateScrollBarGrafico(ByVal pintNewValue As Integer)
        Dim sampleData As OleDBDataProvider
        Dim yMoreRecentSeries As Series
        Dim wrkDatabase As DAO.Database
        Dim xLaterSeries, xSeriesLabel As Series
        Dim PontoFinal, PontoInicial As Integer
        Dim GeneralRecordset As DAO.Recordset
        Dim strTableName As String = ""
        Dim strSQL As String = ""
        Dim sintIndex As Integer

        Dim k As Integer
        Dim PontoInicialSequencia, SizeSequenciaDB As Integer

        PontoInicialSequencia = 0

        On Error GoTo ErrorHandler

        ' Nothing and an empty path both mean there is no trend file, and the method returns.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            Exit Sub
        Else
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                Exit Sub
            End If
        End If

        If gstrucChart.PontosJanela > 0 Then
            fintQtdPontos = gstrucChart.PontosJanela
        Else
            Exit Sub
        End If

        k = 0
        strTableName = ""
        Call Sub_GetIDandNomeEqui(k, strTableName)

        sintIndex = 0

        If gstructDadosTrend.sintSizeSequencia = 0 Then
            Exit Sub
        Else
            wrkDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        End If

        ' First and last Index of the run set the scroll range. Maximum is one past the last
        ' Index.
        strSQL = "SELECT * FROM [" & strTableName & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal, Index ASC ;"
        GeneralRecordset = wrkDatabase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not GeneralRecordset.EOF Then
            GeneralRecordset.MoveFirst()
            PontoInicialSequencia = GeneralRecordset.Fields("Index").Value
            GeneralRecordset.MoveLast()
            SizeSequenciaDB = GeneralRecordset.Fields("Index").Value
            Me.HScrollBar1.Minimum = PontoInicialSequencia
            Me.HScrollBar1.Maximum = SizeSequenciaDB + 1
            gstructDadosTrend.sintSizeSequencia = SizeSequenciaDB
        Else
            GeneralRecordset.Close()
            wrkDatabase.Close()
            Exit Sub
        End If

        GeneralRecordset.Close()

        yMoreRecentSeries = New Series()
        xLaterSeries = New Series()
        xSeriesLabel = New Series()

        ' With fewer stored rows than the window size, the window shrinks and the smaller size is
        ' kept in gstrucChart.PontosJanela.
        If SizeSequenciaDB < fintQtdPontos Then
            fintQtdPontos = SizeSequenciaDB
            gstrucChart.PontosJanela = CInt(fintQtdPontos.ToString)
        End If

        sintIndex = CInt(fintQtdPontos / 2)

        PontoInicial = pintNewValue - sintIndex - 1
        If PontoInicial < 0 Then PontoInicial = 0

        PontoFinal = pintNewValue + sintIndex

        If PontoFinal > Me.HScrollBar1.Maximum Then
            PontoFinal = Me.HScrollBar1.Maximum
        End If

        ' The start is recomputed from the capped end so that the window keeps its full length
        ' whenever enough rows exist before the end.
        PontoInicial = PontoFinal - fintQtdPontos

        If PontoInicial < 0 Then PontoInicial = 0

        sampleData = New OleDBDataProvider()
        sampleData.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        sampleData.SelectString = "Select * From [" & strTableName & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & PontoInicial & " AND [Index] <= " & PontoFinal & " ORDER BY Index ASC ;"
        sampleData.OpenConnection()

        yMoreRecentSeries.SeriesName = "PV"
        yMoreRecentSeries.BindComponent(SeriesComponent.Y, sampleData, "PV")
        yMoreRecentSeries.BindComponent(SeriesComponent.Label, sampleData, "Date_time")

        xLaterSeries.SeriesName = "Set_Point"
        xLaterSeries.BindComponent(SeriesComponent.Y, sampleData, "Set_Point")
        xLaterSeries.BindComponent(SeriesComponent.Label, sampleData, "Date_time")

        Call sub_SelectTipoGrafico()
        Me.VbChartWin1.Chart.RemoveAllSeries()

        Me.VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Dynamic
        CType(Me.VbChartWin1.Chart.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.Time
        CType(Me.VbChartWin1.Chart.Grid.AxisX, Axis2DLinear).AxisPosition = AxisPositionType.AxisMaximum
        Me.VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"
        Me.VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"

        ' Same scale rule as FunblnUpdateChartPSM750A: a user range when TipoEscala is 1,
        ' otherwise an automatic scale with 5 ticks that is stored back.
        If gstrucChart.TipoEscala = 1 Then
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Linear
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = CDbl(gstrucChart.EsUsVMaxY)
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = CDbl(gstrucChart.EsUsVMinY)
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = CInt(gstrucChart.EsUsDivY)
            Me.VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
            Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
        Else
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Linear
            CType(Me.VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = 5
            gstrucChart.EsUsVMaxY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue)
            gstrucChart.EsUsVMinY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue)
            gstrucChart.EsUsDivY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.MajorTickCount)
            gstrucChart.VerGridX = Me.VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            gstrucChart.VerGridY = Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        End If
        CType(Me.VbChartWin1.Chart.Grid.AxisX, AxisLinear).MajorTickCount = 8

        Dim svIntSeries1 As Integer = Me.VbChartWin1.Chart.AddSeries(yMoreRecentSeries)
        Me.VbChartWin1.Chart.Grid.AxisX.LabelSeries = yMoreRecentSeries

        Dim svIntSeries2 As Integer = Me.VbChartWin1.Chart.AddSeries(xLaterSeries)
        Me.VbChartWin1.Chart.Grid.AxisX.LabelSeries = xLaterSeries

        Me.VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

        Me.VbChartWin1.Chart.Grid.MarginAxisBottom = 130
        Me.VbChartWin1.Chart.Grid.MarginAxisLeft = 50

        Me.VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270

        Me.VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
        ' Y grid lines are forced on only for the automatic scale. The user scale keeps the stored
        ' choice.
        If gstrucChart.TipoEscala <> 1 Then
            Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
        End If
        Me.VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

        Me.VbChartWin1.Chart.Grid.AxisX.Color = System.Drawing.Color.Black
        Me.VbChartWin1.Chart.Grid.AxisY.Color = System.Drawing.Color.Black

        Me.VbChartWin1.Chart.Grid.AxisX.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        Me.VbChartWin1.Chart.Grid.AxisY.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).MarkerLine.Thickness = 1
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).MarkerLine.Thickness = 1

        Dim IsVisible As Boolean = False
        If gstrucChart.VerValor = True Then IsVisible = True Else IsVisible = False
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).MarkerLabelsOn = IsVisible
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).MarkerLabelsOn = IsVisible

        If gstrucChart.VerMarcador = True Then IsVisible = True Else IsVisible = False
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries2).SymbolsOn = IsVisible
        Me.VbChartWin1.Chart.GetSeriesDrawing(svIntSeries1).SymbolsOn = IsVisible

        With Me.VbChartWin1.Chart.Legend
            .Border.BorderType = BorderType.None
            .Background.Color = Color.Transparent
            .Background.Transparency = 100
        End With

        Me.VbChartWin1.Chart.RecalcLayout()

        Dim Indice As Integer = 0
        ' The value boxes show the single row whose Index equals the scroll position. Null fields
        ' leave the old text.
        strSQL = "SELECT * FROM [" & strTableName & "_Grafico] WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Index = " & pintNewValue & " ;"
        GeneralRecordset = wrkDatabase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not GeneralRecordset.EOF Then
            If Not IsDBNull(GeneralRecordset.Fields("PV").Value) Then
                Me.fArrayOfTextBoxPSM750(1).Text = GeneralRecordset.Fields("PV").Value
            End If
            If Not IsDBNull(GeneralRecordset.Fields("Set_Point").Value) Then
                Me.fArrayOfTextBoxPSM750(2).Text = GeneralRecordset.Fields("Set_Point").Value
            End If
        End If
        GeneralRecordset.Close()

        ReDim toolTips(1)
        Indice = 0
        For Indice = 0 To 1
            toolTips(Indice) = New System.Collections.Specialized.StringCollection()
        Next

        strSQL = "Select * From [" & strTableName & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & PontoInicial & " AND [Index] <= " & PontoFinal & " ORDER BY Index ASC ;"
        GeneralRecordset = wrkDatabase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not GeneralRecordset.EOF Then
            While Not GeneralRecordset.EOF
                If Not IsDBNull(GeneralRecordset.Fields("PV").Value) Then
                    toolTips(0).Add("PV: " & GeneralRecordset.Fields("PV").Value.ToString)
                End If
                If Not IsDBNull(GeneralRecordset.Fields("Set_Point").Value) Then
                    toolTips(1).Add("SP: " & GeneralRecordset.Fields("Set_Point").Value.ToString)
                End If
                GeneralRecordset.MoveNext()
            End While
        End If
        GeneralRecordset.Close()
        wrkDatabase.Close()

        gstrucChart.EsUsVMaxY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue)
        gstrucChart.EsUsVMinY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue)
        gstrucChart.EsUsDivY = CDec(Me.VbChartWin1.Chart.Grid.AxisY.MajorTickCount)

        gstrucChart.VerGridX = Me.VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = Me.VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        Me.Refresh()
        sampleData.CloseConnection()
        Exit Sub

' Shows the error text, then releases the recordset, the database and the OLE DB connection,
' ignoring further errors.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Resume LiberaRecursos
LiberaRecursos:
        On Error Resume Next
        If Not GeneralRecordset Is Nothing Then GeneralRecordset.Close()
        If Not wrkDatabase Is Nothing Then wrkDatabase.Close()
        If Not sampleData Is Nothing Then sampleData.CloseConnection()

    End Sub
    ''' <summary>
    ''' Re-enables the buttons and online polling and clears the trend bit, which allows closing
    ''' again. It then sets the scroll range to the first and last Index of the current run and
    ''' records the last Index as the stored size. gblnIsCyclic is cleared at the end.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        Me.cmdStart.Enabled = True
        Me.cmdHistorico.Enabled = True
        Me.cmdClose.Enabled = True

        frmMain.tmrOnLineComm.Enabled = True

        ' Clears only this form's bit and keeps the other bits of the shared status mask.
        gintOnLineStatus = gintOnLineStatus And Not gcstOLTrendState
        Me.fblnIsParar = True
        Me.HScrollBar1.Enabled = True

        Dim wrkDatabase As Database
        Dim GeneralRecordset As DAO.Recordset
        Dim strSQL As String
        Dim PontoFinalDB, PontoInicialDB As Integer
        Dim IdEquipamento As Integer = 0
        Dim strTableName As String = ""

        strSQL = ""
        PontoInicialDB = 0
        PontoFinalDB = 0
        IdEquipamento = 0
        strTableName = ""

        Call Sub_GetIDandNomeEqui(IdEquipamento, strTableName)

        wrkDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        strSQL = "SELECT * FROM [" & strTableName & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC ;"
        GeneralRecordset = wrkDatabase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not GeneralRecordset.EOF Then
            GeneralRecordset.MoveFirst()
            PontoInicialDB = GeneralRecordset.Fields("Index").Value
            GeneralRecordset.MoveLast()
            PontoFinalDB = GeneralRecordset.Fields("Index").Value

            Me.HScrollBar1.Minimum = PontoInicialDB
            Me.HScrollBar1.Maximum = PontoFinalDB
            gstructDadosTrend.sintSizeSequencia = PontoFinalDB
        End If
        GeneralRecordset.Close()
        wrkDatabase.Close()

        gblnIsCyclic = False

    End Sub
    ''' <summary>
    ''' Stops the trend timer and polling before closing. FormClosing still cancels the close while
    ''' the trend bit is set.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.tmrTrendPSM750A.Enabled = False
        gblnIsCommPolling.IsCommPoll = False
        Me.Close()
    End Sub
    Private Sub chkPV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPV.CheckedChanged

    End Sub
    ''' <summary>
    ''' Lets through only the digits 0 to 9 and backspace. Any other key is replaced by Chr(0) and a
    ''' beep sounds.
    ''' </summary>
    Private Sub txtVarredura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '----------------------------------------------------------------------
        ' Ensure only the digit keys are entered
        '----------------------------------------------------------------------
        Dim nKeyAscii As Short
        nKeyAscii = Asc(e.KeyChar)
        If nKeyAscii = 8 Then ' check for backspace.
            Exit Sub
        End If

        ' Comparing the Boolean with 0 is true when the test is False, which means the key code is
        ' outside 48..57.
        If (nKeyAscii > 47 And nKeyAscii < 58) = 0 Then
            e.KeyChar = Chr(0)
            Beep()
        End If

    End Sub
    Private Sub txtVarredura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub txtQtdPontos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '----------------------------------------------------------------------
        ' Ensure only the digit keys are entered
        '----------------------------------------------------------------------
        Dim nKeyAscii As Short
        nKeyAscii = Asc(e.KeyChar)
        If nKeyAscii = 8 Then ' check for backspace.
            Exit Sub
        End If

        If (nKeyAscii > 47 And nKeyAscii < 58) = 0 Then
            e.KeyChar = Chr(0)
            Beep()
        End If

    End Sub
    Private Sub txtQtdPontos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Opens the user-scale dialog. The grid and scale it can change are held in gstrucChart, which
    ''' the redraw methods read.
    ''' </summary>
    Private Sub cmdEscUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscUser.Click
        frmEscalaUsuarioTrend.Show()
    End Sub

    Private Sub VbChartWin1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbChartWin1.Load

    End Sub

    ''' <summary>
    ''' Only clicks on the grid take part in zooming. Mouse-down stores the pixel and data start and
    ''' marks that nothing is drawn yet. Mouse-up erases the last rubber band by drawing it again,
    ''' stores the end and zooms if the press began on the grid. A click anywhere else cancels the
    ''' drag.
    ''' </summary>
    Private Sub VbChartWin1_MouseClickChartEvent(ByVal sender As System.Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseClickChartEvent

        If e.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid" Then
            If e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.Down Then
                MouseStartPos.X = e.ChartPoint.X
                MouseStartPos.Y = e.ChartPoint.Y
                Me.ZoomStartClick = True
                CurrMousePos.X = -1
                CurrMousePos.Y = -1
                DataRangeStart.X = CDec(e.AxisValues.XValue)
                DataRangeStart.Y = CDec(e.AxisValues.YValue)
            ElseIf e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.Up Then
                If CurrMousePos.X <> -1 Then
                    Dim tempPoint As New Point(e.ChartPoint.X, e.ChartPoint.Y)
                    DrawReversibleRectangle(Me.MouseStartPos, Me.CurrMousePos)
                End If
                Me.CurrMousePos.X = -1
                Me.CurrMousePos.Y = -1
                Me.MouseStartPos.X = -1
                Me.MouseStartPos.Y = -1
                ' The end of the range is the release point.
                Me.DataRangeEnd.X = CDec(e.AxisValues.XValue)
                Me.DataRangeEnd.Y = CDec(e.AxisValues.YValue)
                If Me.ZoomStartClick Then
                    ZoomGraph()
                End If
                Me.ZoomStartClick = False
            End If
        Else
            VbChartWin1.Chart.RecalcLayout()
            Me.ZoomStartClick = False
        End If

    End Sub

    ''' <summary>
    ''' Runs only on a Line2D chart while a drag is active. It erases the previous rubber band by
    ''' drawing it again, then draws the new one from the start corner to the cursor. The data
    ''' position under the cursor is stored either way.
    ''' </summary>
    Private Sub VbChartWin1_MouseMoveChartEvent(ByVal sender As System.Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseMoveChartEvent

        Dim currentMousePos As New Point(e.ChartPoint.X, e.ChartPoint.Y)
        currentMousePos.X = e.ChartPoint.X
        currentMousePos.Y = e.ChartPoint.Y

        If e.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid" Then

            If sender.Equals(Me.VbChartWin1) = True Then
                If (Me.VbChartWin1.Chart.ChartType.Equals(ChartType.Line2D)) Then
                    If Me.ZoomStartClick Then
                        If CurrMousePos.X <> -1 Then
                            DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                        End If
                        Me.CurrMousePos = currentMousePos
                        DrawReversibleRectangle(MouseStartPos, currentMousePos)
                    End If
                    Me.CurrDataPos.X = CDec(e.AxisValues.XValue)
                    Me.CurrDataPos.Y = CDec(e.AxisValues.YValue)
                End If
            End If

        End If


    End Sub


    ''' <summary>
    ''' Restores a 60-point window and the automatic scale. The chart changes only when the update
    ''' or scroll methods next read these settings.
    ''' </summary>
    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click

        gstrucChart.PontosJanela = 60
        gstrucChart.TipoEscala = 0


    End Sub

End Class
