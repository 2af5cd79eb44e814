' Drives the chart form that plots channel readings from the connected equipment. Initialization
' sizes 1-based control arrays and per-series tooltip lists from the equipment ID. The language
' routine must run after it, because it labels those arrays. Readings land in fVecValorLeitura,
' either from a device request/response exchange (FunBool_GetData) or from the equipment's Modbus
' table in the work database. Marker hover shows one reused annotation and starts Timer1, and the
' tick removes it and records which point was shown, so hover and tick share the cur/prev hover
' fields.
Option Strict Off
Option Explicit On

Imports System
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.Charting.Shapes
Imports GraphicsServer.GSNet.Charting.LabelsFormatting
Imports System.Collections
Imports DAO

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clamps the caller's visible range into the series extents held in seriesMinX/MaxX/MinY/MaxY.
    ''' Minimums are only raised and maximums only lowered, so a range already inside is unchanged.
    ''' Example: minX -5 with seriesMinX 0 becomes 0, while maxX 40 with seriesMaxX 100 stays 40.
    ''' </summary>
    Private Sub CheckDataValue(ByRef minX As Decimal, ByRef minY As Decimal, ByRef maxX As Decimal, ByRef maxY As Decimal)

        If minX < seriesMinX Then
            minX = seriesMinX
        End If

        If minY < seriesMinY Then
            minY = seriesMinY
        End If

        If maxX > seriesMaxX Then
            maxX = seriesMaxX
        End If

        If maxY > seriesMaxY Then
            maxY = seriesMaxY
        End If

    End Sub

    ''' <summary>
    ''' Draws a dashed reversible frame between two chart points. Drawing the same rectangle again
    ''' restores the screen, so a drag rectangle can be erased and redrawn without repainting the
    ''' chart.
    ''' </summary>
    Private Sub DrawReversibleRectangle(ByVal p1 As Point, ByVal p2 As Point)
        ' ControlPaint.DrawReversibleFrame works in screen coordinates, so both points are
        ' converted from VbChartWin1's client space before the rectangle is built.
        Dim rc As Rectangle

        ' Convert the points to screen coordinates.
        p1 = VbChartWin1.PointToScreen(p1)
        p2 = VbChartWin1.PointToScreen(p2)

        ' Normalize the rectangle.
        If p1.X < p2.X Then
            rc.X = p1.X
            rc.Width = p2.X - p1.X
        Else
            ' This branch handles a leftward drag. For example, p1.X 200 and p2.X 120 give X 120
            ' and Width 80, and the Y branch below works the same way, so width and height are
            ' never negative.
            rc.X = p2.X
            rc.Width = p1.X - p2.X
        End If
        If p1.Y < p2.Y Then
            rc.Y = p1.Y
            rc.Height = p2.Y - p1.Y
        Else
            rc.Y = p2.Y
            rc.Height = p1.Y - p2.Y
        End If

        ' Draw the reversible frame.
        ControlPaint.DrawReversibleFrame(rc, Color.Black, FrameStyle.Dashed)
    End Sub

    ''' <summary>
    ''' Handler for marker hover. The loop confirms by reference that the hovered series drawing
    ''' belongs to this chart before a tooltip is considered.
    ''' </summary>
    Private Sub Chart_MouseHoverMarkerEvent(ByVal sender As Object, ByVal e As MarkerMouseEventArgs)
        Dim lchart As Chart = VbChartWin1.Chart
        Dim sd As SeriesDrawing = Nothing

        For found_i As Integer = 0 To lchart.SeriesDrawingList.Count - 1 Step 1
            If (lchart.GetSeriesDrawing(found_i) Is e.SeriesDrawing) Then
                sd = e.SeriesDrawing
                Exit For
            End If
        Next

        ' Hover is ignored while Timer1 runs, so a shown tooltip stays for the full 2000 ms
        ' interval even if the pointer moves to other markers. The tick then clears it.
        If Not sd Is Nothing AndAlso Timer1.Enabled = False Then
            'Make the timer tick within a defined time in order to set the curHoverDataPoint and curHoverSeries
            'variables to they correct values. Not instant because the MouseHover event is going to call everytime
            'it hover over a point, and when the timer finaly ticks, the ids selected are not the ones that the user
            Timer1.Interval = 2000
            SetChartToolTip(e)
            Timer1.Start()
        End If

        ' The wait cursor is cleared on every hover event, whether or not a tooltip was shown.
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Shows the toolTips text for the hovered point as a chart annotation. The series index is
    ''' found by matching each drawing's SeriesName against the event's, and that index is the key
    ''' into toolTips.
    ''' </summary>
    Private Sub SetChartToolTip(ByVal e As MarkerMouseEventArgs)
        Dim lchart As Chart = Me.VbChartWin1.Chart

        Dim i As Integer

        Dim sd As SeriesDrawing = Nothing
        Dim sdI As Integer = -1

        For i = 0 To lchart.SeriesDrawingList.Count - 1 Step 1
            If (lchart.GetSeriesDrawing(i).SeriesName Is e.SeriesDrawing.SeriesName) Then
                sd = lchart.GetSeriesDrawing(i)
                sdI = i
                Exit For
            End If
        Next

        If Not sd Is Nothing Then
            curHoverDataPoint = e.DataPoint
            curHoverSeries = sdI

            ' The three OR'd clauses together mean the point and series are not both equal to the
            ' last shown pair, so the marker timer1_Tick just cleared is not shown again on the
            ' next hover. The second part requires an entry at e.DataPoint; with 5 tooltips, data
            ' point 5 is skipped. toolTips has 17 lists (0-16), so the series index must stay
            ' within that.
            If (((curHoverDataPoint = prevHoverDataPoint) And (curHoverSeries <> prevHoverSeries)) Or _
                ((curHoverSeries = prevHoverSeries) And (curHoverDataPoint <> prevHoverDataPoint)) Or _
                ((curHoverDataPoint <> prevHoverDataPoint) And (curHoverSeries <> prevHoverSeries))) AndAlso _
                ((Not toolTips(curHoverSeries).Count = 0) And (toolTips(curHoverSeries).Count > e.DataPoint)) Then

                Dim tooltip As String = toolTips(curHoverSeries).Item(e.DataPoint)

                ' The annotation is created once with its Arial 10 font and then reused; later
                ' hovers only change its text, size and location.
                If hoverAnnotation Is Nothing Then
                    hoverAnnotation = New Annotation
                    hoverAnnotation.TextFormat.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
                End If

                hoverAnnotation.Text = tooltip
                hoverAnnotation.TextFormat.TextRenderingMode = Drawing.Text.TextRenderingHint.SystemDefault
                ' A temporary Graphics measures the text so the box fits it. For example, a
                ' measured 83.6 x 15.2 becomes 84 x 15 after CInt rounding.
                Dim g As Graphics = Me.CreateGraphics

                Dim sizeText As SizeF = g.MeasureString(tooltip, hoverAnnotation.TextFormat.Font)
                g.Dispose()

                hoverAnnotation.Size = New Drawing.Size(CInt(sizeText.Width), CInt(sizeText.Height))
                ' The annotation is anchored at the hovered marker's chart point.
                hoverAnnotation.Location = New Drawing.Point(e.ChartPoint.X, e.ChartPoint.Y)
                hoverAnnotation.Background.BackgroundType = BackgroundType.Solid
                hoverAnnotation.Background.Color = Color.LightGoldenrodYellow
                hoverAnnotation.Border.BorderType = BorderType.SimpleLine
                hoverAnnotation.Border.SimpleColor = Color.Black
                hoverAnnotation.Border.SimpleWidth = 1
                ' This name is how both the duplicate check below and timer1_Tick find the
                ' annotation, so all three strings must stay identical.
                hoverAnnotation.Name = "HoverAnnotation"
                Dim annotationAlreadyExcist As Boolean = False
                Dim a As Annotation

                For Each a In lchart.AnnotationList
                    If a.Name = "HoverAnnotation" Then
                        annotationAlreadyExcist = True
                        Exit For
                    End If
                Next
                ' Added only once; later hovers change the same object already held in
                ' AnnotationList.
                If annotationAlreadyExcist = False Then
                    lchart.AnnotationList.Add(hoverAnnotation)
                End If

                ' RecalcLayout makes the new text and position appear on the chart.
                lchart.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub PopulateToolTip()


    End Sub

    ''' <summary>
    ''' The timer is one-shot: stopping it first means each hover that started it clears the tooltip
    ''' exactly once.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()

        Dim lchart As Chart = Me.VbChartWin1.Chart

        Dim existsHoverAnnotationIndex As Integer = -1
        Dim hoverExists As Boolean = False
        Dim a As Annotation
        Dim i As Integer
        ' Searches by name, then removes by the index found; if nothing matches, the list is left
        ' unchanged.
        For i = 0 To lchart.AnnotationList.Count - 1 Step 1
            a = lchart.AnnotationList(i)
            If (a.Name = "HoverAnnotation") Then
                hoverExists = True
                existsHoverAnnotationIndex = i
                Exit For
            End If
        Next

        If hoverExists Then
            lchart.AnnotationList.RemoveAnnotation(existsHoverAnnotationIndex)
        End If

        ' Remembering the shown pair lets SetChartToolTip skip that same marker next time, and
        ' resetting cur to -1 marks that nothing is shown.
        prevHoverSeries = curHoverSeries
        prevHoverDataPoint = curHoverDataPoint

        curHoverSeries = -1
        curHoverDataPoint = -1

        lchart.RecalcLayout()

    End Sub

    Private Sub frmVBChart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Closing stops comm polling, restores the main menu and toolbar, clears the trend history
        ' path so it is not reused, and closes frmHistorico if it is open.
        gblnIsCommPolling.IsCommPoll = False

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, _
                                                       frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") Then
            Call frmHistorico.Close()
        End If

    End Sub

    Private Sub frmVBChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is refused while the online status has the trend bit set, and the message text
        ' comes from the string table for the current language.
        If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
            MsgBox(GetStrings(275 + gintLanguage))
            e.Cancel = True
        End If

    End Sub

    Private Sub frmVBChart_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Order matters: Sub_InitializefrmVBChart allocates fArrayOfCheckBox, which sub_UpdateLanguage
    ''' writes to. Reversing the calls would index an unallocated array.
    ''' </summary>
    Private Sub frmVBChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Sub_InitializefrmVBChart()
        Call sub_UpdateLanguage_frmVBChart()

    End Sub

    ''' <summary>
    ''' Each caption is GetStrings(base + gintLanguage), so switching language only changes the
    ''' offset added to fixed string indexes.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmVBChart()
        Dim lintCount As Integer
        Dim lintStartChk, lintEndChk As Integer
        Dim lintEquiID As Integer
        Dim lstrEquiName As String

        Me.Text = GetStrings(120 + gintLanguage)  'Grafico
        gbSelectChannel.Text = GetStrings(121 + gintLanguage)  'Selecione Canais 

        lintStartChk = 0
        lintEndChk = 0
        lintEquiID = 0
        lstrEquiName = ""
        Call Sub_GetIDandNomeEqui(lintEquiID, lstrEquiName)

        ' Channel count comes from the equipment ID: 1 or 6 gives 10 and 2 or 5 gives 16. Other
        ' IDs leave 0, so the labeling loop is skipped. The ambient-temperature box at index 17 is
        ' not relabeled.
        Select Case lintEquiID
            Case 1, 6
                lintStartChk = 10
            Case 2, 5
                lintStartChk = 16
        End Select


        ' For example, channel 3 gets string 93's text followed by " 3".
        For lintCount = 1 To lintStartChk Step +1
            fArrayOfCheckBox(lintCount).Text = GetStrings(93 + gintLanguage) & " " & lintCount ' Canal X
        Next

        cmdStart.Text = GetStrings(126 + gintLanguage)  'Iniciar

        cmdEscUser.Text = "Prm"

        cmdHistorico.Text = GetStrings(128 + gintLanguage)
        cmdStop.Text = GetStrings(127 + gintLanguage)  'Parar

        cmdZoomOut.Text = GetStrings(357 + gintLanguage)  'Zoom -
        cmdClose.Text = GetStrings(9 + gintLanguage)  'fechar

    End Sub

    Public Sub Sub_InitializefrmVBChart()
        Dim lintCount As Integer
        Dim lintNumOfVar As Integer
        Dim rs As DAO.Recordset
        Dim lrsm As DAO.Recordset
        Dim lstrTable1 As String

        Dim lintEquiID As Integer
        Dim lstrEquiName As String

        Dim lintPowerNuma, lintPowerNumb As Integer

        Dim lchart As Chart = VbChartWin1.Chart

        ' Removing all series makes each initialization start from an empty chart. The local is
        ' then released, and later lines use VbChartWin1.Chart directly.
        lchart.RemoveAllSeries()
        lchart.RecalcLayout()
        lchart = Nothing

        'Initialize
        gstrucChart.Varredura = 1000
        ' Defaults are written both to gstrucChart and to the form's own fields, so the two agree
        ' at start.
        fintVarredura = 1000
        gstrucChart.PontosJanela = 60
        fintQtdPontos = 60

        fintTypeOfChart = 2
        gstrucChart.TipoEscala = 0

        cmdStop.Enabled = False
        Me.Text = GetStrings(120 + gintLanguage)  'Grafico

        lintEquiID = 0
        lstrEquiName = ""
        Call Sub_GetIDandNomeEqui(lintEquiID, lstrEquiName)

        ' The arrays are 1-based to match channel numbers, and element 0 stays unused. For IDs 1
        ' and 6, controls 11-16 are hidden. For 2 and 5, the checkbox and textbox arrays hold
        ' ambient temperature at 17, while the unit-label array stops at 16. Any other ID leaves
        ' the arrays untouched.
        Select Case lintEquiID

            Case 1, 6

                ReDim fArrayOfCheckBox(10)
                ReDim fArrayOfTextBox(10)
                ReDim fArrayOfUnitLabel(10)

                fArrayOfCheckBox(1) = chkCanal_1
                fArrayOfCheckBox(2) = chkCanal_2
                fArrayOfCheckBox(3) = chkCanal_3
                fArrayOfCheckBox(4) = chkCanal_4
                fArrayOfCheckBox(5) = chkCanal_5
                fArrayOfCheckBox(6) = chkCanal_6
                fArrayOfCheckBox(7) = chkCanal_7
                fArrayOfCheckBox(8) = chkCanal_8
                fArrayOfCheckBox(9) = chkCanal_9
                fArrayOfCheckBox(10) = chkCanal_10

                chkCanal_11.Visible = False
                chkCanal_12.Visible = False
                chkCanal_13.Visible = False
                chkCanal_14.Visible = False
                chkCanal_15.Visible = False
                chkCanal_16.Visible = False

                fArrayOfTextBox(1) = txtCanal_1
                fArrayOfTextBox(2) = txtCanal_2
                fArrayOfTextBox(3) = txtCanal_3
                fArrayOfTextBox(4) = txtCanal_4
                fArrayOfTextBox(5) = txtCanal_5
                fArrayOfTextBox(6) = txtCanal_6
                fArrayOfTextBox(7) = txtCanal_7
                fArrayOfTextBox(8) = txtCanal_8
                fArrayOfTextBox(9) = txtCanal_9
                fArrayOfTextBox(10) = txtCanal_10

                txtCanal_11.Visible = False
                txtCanal_12.Visible = False
                txtCanal_13.Visible = False
                txtCanal_14.Visible = False
                txtCanal_15.Visible = False
                txtCanal_16.Visible = False

                fArrayOfUnitLabel(1) = lblUnit_1
                fArrayOfUnitLabel(2) = lblUnit_2
                fArrayOfUnitLabel(3) = lblUnit_3
                fArrayOfUnitLabel(4) = lblUnit_4
                fArrayOfUnitLabel(5) = lblUnit_5
                fArrayOfUnitLabel(6) = lblUnit_6
                fArrayOfUnitLabel(7) = lblUnit_7
                fArrayOfUnitLabel(8) = lblUnit_8
                fArrayOfUnitLabel(9) = lblUnit_9
                fArrayOfUnitLabel(10) = lblUnit_10

                lblUnit_11.Visible = False
                lblUnit_12.Visible = False
                lblUnit_13.Visible = False
                lblUnit_14.Visible = False
                lblUnit_15.Visible = False
                lblUnit_16.Visible = False

            Case 2, 5
                ReDim fArrayOfCheckBox(17)

                ReDim fArrayOfTextBox(17)

                ReDim fArrayOfUnitLabel(16)

                fArrayOfCheckBox(1) = chkCanal_1
                fArrayOfCheckBox(2) = chkCanal_2
                fArrayOfCheckBox(3) = chkCanal_3
                fArrayOfCheckBox(4) = chkCanal_4
                fArrayOfCheckBox(5) = chkCanal_5
                fArrayOfCheckBox(6) = chkCanal_6
                fArrayOfCheckBox(7) = chkCanal_7
                fArrayOfCheckBox(8) = chkCanal_8
                fArrayOfCheckBox(9) = chkCanal_9
                fArrayOfCheckBox(10) = chkCanal_10
                fArrayOfCheckBox(11) = chkCanal_11
                fArrayOfCheckBox(12) = chkCanal_12
                fArrayOfCheckBox(13) = chkCanal_13
                fArrayOfCheckBox(14) = chkCanal_14
                fArrayOfCheckBox(15) = chkCanal_15
                fArrayOfCheckBox(16) = chkCanal_16

                fArrayOfCheckBox(17) = chkTempAmb

                fArrayOfTextBox(1) = txtCanal_1
                fArrayOfTextBox(2) = txtCanal_2
                fArrayOfTextBox(3) = txtCanal_3
                fArrayOfTextBox(4) = txtCanal_4
                fArrayOfTextBox(5) = txtCanal_5
                fArrayOfTextBox(6) = txtCanal_6
                fArrayOfTextBox(7) = txtCanal_7
                fArrayOfTextBox(8) = txtCanal_8
                fArrayOfTextBox(9) = txtCanal_9
                fArrayOfTextBox(10) = txtCanal_10
                fArrayOfTextBox(11) = txtCanal_11
                fArrayOfTextBox(12) = txtCanal_12
                fArrayOfTextBox(13) = txtCanal_13
                fArrayOfTextBox(14) = txtCanal_14
                fArrayOfTextBox(15) = txtCanal_15
                fArrayOfTextBox(16) = txtCanal_16

                fArrayOfTextBox(17) = txtTempAmb

                fArrayOfUnitLabel(1) = lblUnit_1
                fArrayOfUnitLabel(2) = lblUnit_2
                fArrayOfUnitLabel(3) = lblUnit_3
                fArrayOfUnitLabel(4) = lblUnit_4
                fArrayOfUnitLabel(5) = lblUnit_5
                fArrayOfUnitLabel(6) = lblUnit_6
                fArrayOfUnitLabel(7) = lblUnit_7
                fArrayOfUnitLabel(8) = lblUnit_8
                fArrayOfUnitLabel(9) = lblUnit_9
                fArrayOfUnitLabel(10) = lblUnit_10
                fArrayOfUnitLabel(11) = lblUnit_11
                fArrayOfUnitLabel(12) = lblUnit_12
                fArrayOfUnitLabel(13) = lblUnit_13
                fArrayOfUnitLabel(14) = lblUnit_14
                fArrayOfUnitLabel(15) = lblUnit_15
                fArrayOfUnitLabel(16) = lblUnit_16


        End Select

        lstrTable1 = ""
        lintPowerNuma = 0
        lintPowerNumb = 0

        ' One StringCollection is made per series index 0-16, and SetChartToolTip looks tooltips
        ' up by the hovered series' position.
        ReDim toolTips(16)

        For lintCount = 0 To 16

            toolTips(lintCount) = New Specialized.StringCollection

        Next

        lstrTable1 = "SELECT * " & _
                     "FROM Equipamento ; "

        ' The first Equipamento row in the work database replaces lintEquiID and sets gstrEquip.
        ' If that table is empty, the ID from Sub_GetIDandNomeEqui is kept.
        lrsm = gdbTrab.OpenRecordset(lstrTable1, RecordsetTypeEnum.dbOpenDynaset)

        If lrsm.EOF = False Then
            lintEquiID = lrsm("EqId").Value
            gstrEquip = lrsm("Nome").Value
        End If

        lrsm.Close()

        lstrTable1 = "SELECT * " & _
                     "FROM Equipamento " & _
                     "WHERE Id = " & lintEquiID & ";"

        ' The number of analog inputs comes from the constants database. If no row matches,
        ' lintNumOfVar stays 0 and no unit labels are set.
        rs = gdbConst.OpenRecordset(lstrTable1, RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then
            lintNumOfVar = rs("QtdeAnaEntradas").Value
        End If
        rs.Close()


        ' For each analog channel, the unit comes from Equip_Detail by equipment ID and the
        ' channel's sensor type. When several rows match, the last one wins, and a null unit gives
        ' an empty label. lintNumOfVar must not exceed the unit-label array's upper bound (10 or
        ' 16).
        For lintCount = 1 To lintNumOfVar Step + 1
            lstrTable1 = "SELECT * " & _
                            "FROM [Equip_Detail] " & _
                            "WHERE [Index] = " & lintEquiID & " AND TipoSensor = " & FunStrGetTypeSensor(lintCount) & " ; "

            rs = gdbConst.OpenRecordset(lstrTable1, RecordsetTypeEnum.dbOpenDynaset)

            If rs.EOF = False Then
                While rs.EOF = False
                    If IsDBNull(rs.Fields("Unidade").Value) = False Then
                        fArrayOfUnitLabel(lintCount).Text = rs.Fields("Unidade").Value
                    Else
                        fArrayOfUnitLabel(lintCount).Text = ""
                    End If
                    rs.MoveNext()
                End While

            End If
            rs.Close()
        Next

        gstrucChart.TipoChart = "Line2D"

        ' Start is enabled only when the online bit is set in gintOnLineStatus.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            cmdStart.Enabled = False
        Else
            cmdStart.Enabled = True
        End If

        'Capture Data List
        gstrucChart.EsUsVMaxY = VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue
        gstrucChart.EsUsVMinY = VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue
        gstrucChart.EsUsDivY = VbChartWin1.Chart.Grid.AxisY.MajorTickCount

        ' Grid and background settings are captured next to the Y-axis range and tick count above,
        ' so gstrucChart reflects the chart as the form opened.
        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        gstrucChart.CorFundo = VbChartWin1.Chart.Grid.AxisBackground.Color

        ' The ambient-temperature group is shown for IDs 2 and 26. It uses the ID read from the
        ' work database above, not the one from Sub_GetIDandNomeEqui.
        If lintEquiID = 2 Or lintEquiID = 26 Then
            gbTemAmb.Visible = True
        Else
            gbTemAmb.Visible = False
        End If

        fintIndexTotal = 0

        fblnIsParar = False

        ' MouseHoverReFire plus the marker-hover event flag make the chart raise
        ' MouseHoverMarkerEvent repeatedly while the pointer rests, and the handler below receives
        ' those events.
        VbChartWin1.MouseHoverReFire = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableMarkerMouseHoverEvent = True
        AddHandler VbChartWin1.MouseHoverMarkerEvent, New VBChartWin.ChartMarkerEventHandler(AddressOf Chart_MouseHoverMarkerEvent)

        VbChartWin1.Chart.RecalcLayout()

    End Sub

    ''' <summary>
    ''' Polls the device for all channel readings in one request and decodes them into
    ''' fVecValorLeitura(1..n). It returns True only when a reply passes the CRC comparison and the
    ''' header checks.
    ''' </summary>
    Public Function FunBool_GetData() As Boolean

        Dim lblnRetorno As Boolean
        Dim lintAux As Integer
        Dim lintIndex, lintContador, lintQtdCanais As Integer
        Dim lintQtdBytesRecData As Integer
        Dim lstrOutputData, lstrDataBuffer, lstrDataBufferAux As String
        Dim lintTmp As Integer
        Dim lstrEquipName As String

        lblnRetorno = False
        lintContador = 0
        lintIndex = 0

        lstrOutputData = String.Empty
        lstrDataBuffer = String.Empty
        lstrDataBufferAux = String.Empty

        lstrDataBuffer = Nothing

        lintAux = 0
        lstrEquipName = ""

        'utilizanos essa identificação para saber se é algum anagrama novo que está sendo adicionado, generalizando
        Call Sub_GetIDandNomeEqui(lintAux, lstrEquipName)

        lintQtdCanais = 0

        Select Case lintAux

            Case 1, 6
                lintQtdCanais = 10
            Case 2, 5
                lintQtdCanais = 16

        End Select

        ' The request starts with the device ID and function code 3, and its last byte carries the
        ' channel count.
        lstrDataBuffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(lintQtdCanais)

        ' The expected reply length is five fixed bytes plus two per channel: 16 channels give 37,
        ' and 10 give 25.
        lintQtdBytesRecData = 5 + (lintQtdCanais * 2)


        ' A single attempt, whose number is passed to MCO_FunboolEnvRecDado. Any path that does
        ' not reach Exit For ends at the lintTentativa > 0 test or a GoTo and returns False.
        For lintTentativa As Integer = 1 To 1 Step +1

            lstrOutputData = Nothing

            If MCO_FunboolEnvRecDado(CByte(lintTentativa), lstrDataBuffer, lstrOutputData, CShort(lintQtdBytesRecData), False, 0) = True Then

                MCO_Sub_GeraCRC_TCP_Com(lstrOutputData)

                If Len(lstrOutputData) > 2 Then

                    If MCO_funbool_ComparaCRC(lstrOutputData) = True Then

                        ' The reply is accepted only when byte 2 is 3 and byte 3 equals twice the
                        ' channel count, which is the number of data bytes that follow.
                        If (Asc(Mid(lstrOutputData, 2, 1)) = 3 And Asc(Mid(lstrOutputData, 3, 1)) = lintQtdCanais * 2) Then

                            'no protocolo o byte 2 é o Cod de função, quando tem esse anagrama faz sentido pegar a terceira posição e verificar qual é o seu conteúdo

                            If Asc(Mid(lstrOutputData, 2, 1)) <> &H83 Then

                                'aqui começa a resposta do protocolo e ele vai para onde foi solicitado para buscar a leitura
                                lintAux = Asc(Mid(lstrOutputData, 3, 1))

                                lintIndex = 4

                                ' Reads lintAux/2 values, two bytes each starting at position 4,
                                ' high byte first. For example, 0x04 0xD2 gives 4*256+210 = 1234.
                                For lintContador = 1 To CInt(lintAux / 2) Step +1

                                    fVecValorLeitura(lintContador).valor = (Asc(Mid(lstrOutputData, lintIndex, 1)) * 256) + Asc(Mid(lstrOutputData, lintIndex + 1, 1))

                                    fVecValorLeitura(lintContador).datatime = Date.Now

                                    ' When bit 15 is set, the value is read as 16-bit two's
                                    ' complement by subtracting 65536. For example, 0xFF 0xFE is
                                    ' 65534 and becomes -2.
                                    If (fVecValorLeitura(lintContador).valor And &H8000) = &H8000 Then
                                        fVecValorLeitura(lintContador).valor = (CSng(-1) * ((UInt16.MaxValue + 1) - CSng(fVecValorLeitura(lintContador).valor)))
                                    Else
                                        fVecValorLeitura(lintContador).valor = fVecValorLeitura(lintContador).valor
                                    End If

                                    lintIndex = lintIndex + 2

                                    ' Mod_FunIntCanalDecimalCasas gives the channel's decimal
                                    ' places: 1, 2 or 3 divide by 10, 100 or 1000, and any other
                                    ' result leaves the value as read. For example, 1234 with 1
                                    ' becomes 123.4.
                                    lintTmp = Mod_FunIntCanalDecimalCasas(lintContador)
                                    Select Case lintTmp
                                        Case 0
                                        Case 1
                                            fVecValorLeitura(lintContador).valor = (fVecValorLeitura(lintContador).valor / CSng(10))
                                        Case 2
                                            fVecValorLeitura(lintContador).valor = (fVecValorLeitura(lintContador).valor / CSng(100))
                                        Case 3
                                            fVecValorLeitura(lintContador).valor = (fVecValorLeitura(lintContador).valor / CSng(1000))
                                    End Select

                                Next lintContador

                                lblnRetorno = True

                                Exit For

                            ElseIf Asc(Mid(lstrOutputData, 2, 1)) = &H83 Then

                                Application.UseWaitCursor = False
                                GoTo ExecCancel_GetData

                            End If

                        Else

                            Application.UseWaitCursor = False
                            GoTo ExecCancel_GetData

                        End If

                    End If

                End If

            Else

                GoTo ExecCancel_GetData

            End If

            If lintTentativa > 0 Then

                Application.UseWaitCursor = False
                GoTo ExecCancel_GetData

            End If

        Next

        Application.UseWaitCursor = False

' Reached both by falling through on success and by every failure jump, so this is the single
' place the result flag is returned.
ExecCancel_GetData:

        FunBool_GetData = lblnRetorno

    End Function
    ''' <summary>
    ''' Reads channel values from the equipment's Modbus table in the work database. The table name
    ''' is the name returned by Sub_GetIDandNomeEqui plus "_Modbus".
    ''' </summary>
    Public Function FunBln_GetDataFromModbusTable() As Boolean
        Dim lblnRetorno As Boolean

        Dim lintIndex As Integer
        Dim lintNumCanais As Integer
        Dim lintCampo As Integer
        Dim lintEqui As Integer
        Dim lintQtdCanais As Integer

        Dim lrsEqui As DAO.Recordset

        Dim lstrSql As String
        Dim lstrTabela As String


        lblnRetorno = False
        lintIndex = 0
        lintNumCanais = 0
        lintEqui = 0
        lstrTabela = ""

        Call Sub_GetIDandNomeEqui(lintEqui, lstrTabela)

        lintQtdCanais = 0
        Select Case lintEqui

            Case 1, 6
                lintQtdCanais = 10
            Case 2, 5
                lintQtdCanais = 16

        End Select

        lintCampo = 0

        lstrSql = "SELECT * " & _
                  "FROM [" & lstrTabela & "_Modbus] " & _
                  "WHERE Mnemonico = 'EAI1' ;"

        ' The offset of register EAI1 is the base for channel 1. If that row is missing, lintCampo
        ' stays 0 and the window starts at offset 0.
        lrsEqui = gdbTrab.OpenRecordset(lstrSql, RecordsetTypeEnum.dbOpenDynaset)

        If lrsEqui.EOF = False Then

            lrsEqui.MoveFirst()

            lintCampo = lrsEqui("Offset").Value

        End If

        lrsEqui.Close()

        ' Selects a contiguous offset window: EAI1 at offset 100 with 16 channels gives 100..115.
        ' Ascending order makes row order match channel order, and with a count of 0 the window is
        ' empty, so the function returns False.
        lstrSql = "SELECT * " & _
                   "FROM [" & lstrTabela & "_Modbus] " & _
                   "WHERE Offset >= " & lintCampo & " AND Offset <= " & lintCampo + lintQtdCanais - 1 & " " & _
                   "ORDER BY Offset ASC ;"

        lrsEqui = gdbTrab.OpenRecordset(lstrSql, RecordsetTypeEnum.dbOpenDynaset)

        If lrsEqui.EOF = False Then

            While lrsEqui.EOF = False

                ' Rows fill fVecValorLeitura from index 1 upward, each stamped with the current
                ' time.
                lintIndex = lintIndex + 1

                fVecValorLeitura(lintIndex).valor = lrsEqui("Valor").Value

                fVecValorLeitura(lintIndex).datatime = Date.Now

                lrsEqui.MoveNext()

            End While

            ' True when at least one row was found. If fewer rows than channels exist, the
            ' remaining entries keep their previous values.
            lblnRetorno = True
        Else
            lblnRetorno = False
        End If

        lrsEqui.Close()

        Return lblnRetorno

    End Function

    ''' <summary>
    ''' Reads one register by mnemonic into the last element of fVecValorLeitura, after the channel
    ''' slots. It returns True only when the mnemonic is found.
    ''' </summary>
    Public Function FunBln_GetEachDataFromModbusTable(ByVal pstrReg As String) As Boolean
        Dim lblnRetorno As Boolean

        Dim lintEqui As Integer

        Dim lrsEqui As DAO.Recordset

        Dim lstrSql As String
        Dim lstrTabela As String

        lblnRetorno = False

        lintEqui = 0
        lstrTabela = ""

        Call Sub_GetIDandNomeEqui(lintEqui, lstrTabela)

        Dim lintIdxDataBase As Integer = 0


        ' The mnemonic is passed as a query parameter, so its text is matched as a value and never
        ' becomes part of the SQL. Nothing is mapped to an empty string.
        lstrSql = "PARAMETERS pReg Text ( 255 ); " & _
                   "SELECT * " & _
                   "FROM [" & lstrTabela & "_Modbus] " & _
                   "WHERE Mnemonico = pReg ;"

        Dim lqdfEqui As DAO.QueryDef = gdbTrab.CreateQueryDef("", lstrSql)
        lqdfEqui.Parameters("pReg").Value = If(pstrReg, "")

        lrsEqui = lqdfEqui.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)

        If lrsEqui.EOF = False Then

            fVecValorLeitura(fVecValorLeitura.Length - 1).valor = lrsEqui("Valor").Value

            fVecValorLeitura(fVecValorLeitura.Length - 1).datatime = Date.Now

        Else

            ' When no row matches, the recordset is closed here and the jump to Ret returns False,
            ' skipping the success return.
            lblnRetorno = False

            lrsEqui.Close()

            GoTo Ret

        End If


        lrsEqui.Close()

        Return True

Ret:


        Return lblnRetorno


    End Function

    Private Sub tmrTrendDM310_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrendDM310.Tick

    End Sub

End Class
