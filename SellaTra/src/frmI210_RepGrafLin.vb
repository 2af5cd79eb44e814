' Lets the user view and edit a slice of the LIN_IN/LIN_OUT point table held in
' frmI210_Config.dgViewLin, both as a local grid and as a draggable Nevron line chart. The
' constructor copies the rows of the chosen range into dgViewLin and builds the chart, then
' ChangeData always replots from the grid, so the grid is the single source the chart is drawn
' from. Dragging a point, editing a cell or moving either range bound first updates the grid and
' then calls ChangeData. Validating copies LIN_IN and LIN_OUT back to the config form by point
' number.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Public Class frmI210_RepGrafLin

    ''' <summary>
    ''' Kept as a field so its EndDrag event can be wired to NovoXY once the chart is built.
    ''' </summary>
    Private m_DataPointDragTool As NDataPointDragTool
    ''' <summary>
    ''' Upper and lower bounds of the range currently loaded in the grid. The ValueChanged handlers
    ''' compare new up-down values against them to decide which rows to add or remove.
    ''' </summary>
    Private m_maxData As Decimal
    Private m_minData As Decimal
    ''' <summary>
    ''' Stays False while the constructor fills the grid, so cell and range events raised before
    ''' Load are ignored. It is set back to False on close.
    ''' </summary>
    Private m_bInitOk As Boolean = False


    Private Sub frmI210_RepGrafLin_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Cleared before disposal so that events raised while the controls are torn down do
        ' nothing.
        m_bInitOk = False
        Dispose()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Records the range the constructor already loaded, so later up-down changes are measured
        ' from it.
        m_maxData = nUDNumFinalReg.Value
        m_minData = nUDNumInicialReg.Value
        m_bInitOk = True
        If sender IsNot Nothing AndAlso e Is Nothing Then Exit Sub

    End Sub

    ''' <summary>
    ''' Runs from the constructor, before Load, so m_bInitOk is still False and the row adds below
    ''' do not reach the cell-edit handler.
    ''' </summary>
    Private Sub InitializarGraficos()

        dgViewLin.Rows.Clear()

        With frmI210_Config.dgViewLin
            ' The up-downs hold 1-based point numbers and the config rows are 0-based. For
            ' example, range 3..7 copies config rows 2..6.
            For element As Integer = nUDNumInicialReg.Value - 1 To nUDNumFinalReg.Value - 1
                If element > -1 Then ' Iniciando com o valor 1 
                    '{"Ponto", "LIN_IN", "LIN_OUT"}
                    Dim row() = New String() {.Rows(element).Cells(0).Value, .Rows(element).Cells(1).Value, .Rows(element).Cells(2).Value}
                    dgViewLin.Rows.Add(row)
                Else
                    Exit Sub
                End If
            Next
        End With

        Dim chart As NChart = m_ChartControl.Charts(0)


        'Setando para usar o GDI, 
        m_ChartControl.Settings.RenderDevice = RenderDevice.GDI

        m_ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        chart.Width = 700
        chart.Height = 400

        Dim label As NLabel = m_ChartControl.Labels.AddHeader("LIN_IN x LIN_OUT")
        label.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        label.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        label.TextStyle.ShadowStyle.Type = ShadowType.Solid
        label.TextStyle.ShadowStyle.Color = Color.White
        label.ContentAlignment = ContentAlignment.BottomRight
        label.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        Dim vettool As New NSelectorTool()
        m_ChartControl.Controller.Tools.Add(vettool)

        m_DataPointDragTool = New NDataPointDragTool()
        m_DataPointDragTool.DepthAxisValue = 0
        ' Drag moves are stepped by one unit on each axis, which fits the whole-number rounding in
        ' NovoXY.
        m_DataPointDragTool.HorizontalStep = 1F
        m_DataPointDragTool.VerticalStep = 1F
        m_DataPointDragTool.AllowHorizontalDragging = True
        m_DataPointDragTool.AllowVerticalDragging = True
        m_ChartControl.Controller.Tools.Add(m_DataPointDragTool)

        m_ChartControl.Controller.Selection.Add(chart)
        ' A linear X scale places each point at its LIN_IN value.
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' The cast assumes the default Y configurator derives from NStandardScaleConfigurator.
        Dim scale_y As NStandardScaleConfigurator = CType(chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        scale_y.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        scale_y.Title.Text = "LIN_OUT"
        Dim scale_x As NStandardScaleConfigurator = CType(chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        scale_x.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        scale_x.Title.Text = "LIN_IN"


        ' Draws the rows just loaded. The EndDrag handler is attached only afterwards.
        ChangeData()


        AddHandler m_DataPointDragTool.EndDrag, AddressOf NovoXY

    End Sub

    ''' <summary>
    ''' Rebuilds the series from scratch on each call, so the chart never keeps points for rows that
    ''' were removed from the grid.
    ''' </summary>
    Private Sub ChangeData()

        Dim chart As NChart = m_ChartControl.Charts(0)
        chart.Series.Clear()

        Dim series2 As NXYScatterSeries = Nothing

        ' The line series is handled through NXYScatterSeries so that X values can be turned on.
        series2 = CType(chart.Series.Add(SeriesType.Line), NXYScatterSeries)
        series2.Name = "LIN_OUT"
        series2.MarkerStyle.Visible = True
        series2.DataLabelStyle.Visible = True
        series2.DataLabelStyle.Format = "<label>"


        Dim row As New NDataPoint()
        ' Without this, points would sit at their index instead of at the LIN_IN value.
        series2.UseXValues = True

        With dgViewLin
            ' Every grid row is plotted; range 3..7 has rows 0..4, five points. Rows added one by
            ' one while the range changes are plotted as far as they go.
            For element As Integer = 0 To .Rows.Count - 1
                ' Column 2 (LIN_OUT) is the Y value, column 1 (LIN_IN) is X, and column 0 (point
                ' number) becomes the label shown by the "<label>" format.
                row(DataPointValue.Value) = .Rows(element).Cells(2).Value
                row(DataPointValue.XValue) = .Rows(element).Cells(1).Value
                row(DataPointValue.Label) = .Rows(element).Cells(0).Value
                series2.AddDataPoint(row)
            Next
        End With


        m_ChartControl.Refresh()

    End Sub
    Public Sub New()

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        InitializarGraficos()

    End Sub

    ''' <summary>
    ''' Runs after a drag ends. It rewrites the whole grid from the series' current values and then
    ''' replots.
    ''' </summary>
    Public Sub NovoXY()
        Dim intCursorX As Integer = Cursor.Position.X
        Dim p_Selectedpt As NDataPoint
        Dim intPtNo As Short
        If Me.m_ChartControl.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf Me.m_ChartControl.Controller.Selection.SelectedObjects.Item(0) Is NDataPoint Then
            p_Selectedpt = CType(Me.m_ChartControl.Controller.Selection.SelectedObjects.Item(0), NDataPoint)
            intPtNo = CShort(p_Selectedpt.IndexInSeries)
        End If

        ' The chart holds only the one series that ChangeData creates, so index 0 is that series.
        Dim line As NSeries = CType(Me.m_ChartControl.Charts(0).Series(0), NSeries)


        Dim row As New NDataPoint()

        For i As Short = CShort(0) To CShort(line.GetDataPointCount - 1)
            Dim v1 As Single = line.Values(i)
        Next


        Dim dataSeries As NDataSeriesCollection = New NDataSeriesCollection()

        Dim xyseries As NLineSeries = CType(line, NLineSeries)
        dataSeries.Add(xyseries.Values, DataSeriesMask.Values)
        dataSeries.Add(xyseries.XValues, DataSeriesMask.XValues)
        dataSeries.Add(xyseries.Labels, DataSeriesMask.Labels)

        ' Rows are rebuilt in series order, which is the grid order ChangeData used, so each label
        ' keeps its position.
        dgViewLin.Rows.Clear()
        For i1 As Short = 0 To xyseries.GetDataPointCount - 1
            ' Dragged positions are rounded to whole numbers. For example, a point dropped at X
            ' 101.7 is written to the grid as 102.
            Dim x As Single = Math.Round(xyseries.XValues.Item(i1), 0)
            Dim y As Single = Math.Round(xyseries.Values.Item(i1), 0)

            Dim s As String = CStr(xyseries.Labels.Item(i1))

            ' SDRowId LIN_IN LIN_OUT
            Dim row1() = New String() {s, CStr(x), CStr(y)}
            dgViewLin.Rows.Add(row1)

        Next

        ChangeData()

    End Sub

    Private Sub dgViewLin_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        ' Mono raises CellValueChanged for rows added while the form is built (.NET does not); edits count from Load on.
        If Not m_bInitOk Then Exit Sub
        Dim celValue As Single
        Dim celMaxVal As Single
        Dim celMinVal As Single

        ' Column 0 holds the point number, so only edits to LIN_IN or LIN_OUT are checked and
        ' replotted. Header events with a row index of -1 are skipped as well.
        If ((e.RowIndex > -1) And (e.ColumnIndex > 0)) Then
            dgViewLin.Refresh()

            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                MsgBox("Valor não válido.", vbCritical)
                ' Resetting to 0 raises this event again, and that nested call accepts 0 and
                ' replots. The outer call then exits without replotting.
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            celValue = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            celMinVal = 0
            celMaxVal = 0

            ' Both columns currently use the same limits of -30000 to 30000.
            If e.ColumnIndex = (1) Then
                celMinVal = -30000
                celMaxVal = 30000
            Else
                celMinVal = -30000
                celMaxVal = 30000
            End If

            If ((celValue > celMaxVal) Or celValue < celMinVal) Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", vbCritical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' Mono raises CellValueChanged for an equal value too; only a change is written, as .NET raises it.
                If Not Object.Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, celValue) Then dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = celValue
            End If
            ChangeData()
        End If

    End Sub


    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click
        ' Nothing is written, and the form stays open, unless MGE_CheckIsFormOpened reports
        ' frmI210_Config as open.
        If MGE_CheckIsFormOpened("frmI210_Config") = False Then Exit Sub

        With dgViewLin
            For i As Integer = 0 To .RowCount - 1
                ' Rows are matched by point number, not by position. A grid row with point 5 is
                ' written to config row 4.
                frmI210_Config.dgViewLin.Rows(.Rows(i).Cells(0).Value - 1).Cells(1).Value = .Rows(i).Cells(1).Value
                frmI210_Config.dgViewLin.Rows(.Rows(i).Cells(0).Value - 1).Cells(2).Value = .Rows(i).Cells(2).Value
            Next
        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles changes to the upper bound only. A value below the lower bound is undone by
    ''' restoring m_maxData, and the event raised by that restore finds no difference and does
    ''' nothing.
    ''' </summary>
    Private Sub nUDNumReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumFinalReg.ValueChanged
        Dim lValue As Decimal = nUDNumFinalReg.Value
        If lValue >= nUDNumInicialReg.Value Then
            If m_bInitOk Then
                If lValue < m_maxData Then
                    ' Drops the last grid row; its index is the old range width. Example: range
                    ' 1..10 lowered to 9 removes row 9. Rows are removed until lValue is last.
                    For element As Integer = CInt(m_maxData) To CInt(lValue) + 1 Step -1
                        dgViewLin.Rows.RemoveAt(element - m_minData)
                    Next
                    m_maxData = lValue
                    ChangeData()
                ElseIf lValue > m_maxData Then
                    With frmI210_Config.dgViewLin
                        ' New rows are appended at the end from the config table. For example,
                        ' range 3..7 raised to 9 copies config rows 7 and 8 (points 8 and 9).
                        For element As Integer = CInt(m_maxData) + 1 To CInt(lValue)
                            Dim row() = New String() {.Rows(element - 1).Cells(0).Value, .Rows(element - 1).Cells(1).Value, .Rows(element - 1).Cells(2).Value}
                            dgViewLin.Rows.Add(row)
                        Next
                        m_maxData = lValue
                        ChangeData()
                    End With
                End If
            End If
        Else
            nUDNumFinalReg.Value = m_maxData
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the upper-bound handler for the lower bound. A value above the upper bound is
    ''' reverted to m_minData.
    ''' </summary>
    Private Sub nUDNumInicialReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumInicialReg.ValueChanged
        Dim lValue As Decimal = nUDNumInicialReg.Value
        If lValue <= nUDNumFinalReg.Value Then
            If m_bInitOk Then
                If lValue > m_minData Then
                    ' Removes one leading row per step. For example, range 3..7 raised to 5 runs
                    ' for 3 and 4, which leaves points 5..7.
                    For element As Integer = CInt(m_minData) To CInt(lValue) - 1
                        dgViewLin.Rows.RemoveAt(0)
                    Next
                    m_minData = lValue
                    ChangeData()
                ElseIf lValue < m_minData Then
                    With frmI210_Config.dgViewLin
                        ' Copies the newly included points from the config table. For example,
                        ' range 3..7 lowered to 1 appends config rows 0 and 1 (points 1 and 2)
                        ' after the existing rows.
                        For element As Integer = CInt(lValue) - 1 To CInt(m_minData) - 2
                            Dim row() = New String() {.Rows(element).Cells(0).Value, .Rows(element).Cells(1).Value, .Rows(element).Cells(2).Value}
                            dgViewLin.Rows.Add(row)
                        Next

                        With dgViewLin
                            ' The new rows were appended last, so this moves the first row to the
                            ' end once per old row. Example: range 3..7 lowered to 2 gives
                            ' [3,4,5,6,7,2]; five moves give [2,3,4,5,6,7].
                            For element As Integer = m_minData - 1 To nUDNumFinalReg.Value - 1
                                Dim row2() = New String() {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                                dgViewLin.Rows.Add(row2)
                                dgViewLin.Rows.RemoveAt(0)
                            Next
                        End With
                        m_minData = lValue
                        ChangeData()
                    End With
                End If
            End If
        Else
            nUDNumInicialReg.Value = m_minData
        End If
    End Sub

End Class
