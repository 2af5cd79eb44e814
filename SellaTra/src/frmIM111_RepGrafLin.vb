Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Public Class frmIM111_RepGrafLin
    Private m_DataPointDragTool As NDataPointDragTool
    Private m_maxData As Decimal
    Private m_minData As Decimal
    Private m_bInitOk As Boolean

    Private Sub frmIM111_RepGrafLin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Stops the spinner handlers from editing rows while the form is torn down.
        m_bInitOk = False
        Me.Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_maxData = Me.nUDNumFinalReg.Value

        m_minData = Me.nUDNumInicialReg.Value
        ' Only from here on do the spinner handlers add or remove rows. m_minData and m_maxData
        ' track the range the grid currently holds.
        m_bInitOk = True
        If sender IsNot Nothing AndAlso e Is Nothing Then
            Exit Sub
        End If

    End Sub

    ' inicializa os gráficos de linearização
    Private Sub InitializarGraficos()
        Dim chart As NChart
        Dim header As NLabel
        Dim ordinatesConfigurator As NStandardScaleConfigurator
        Dim abscissaConfigurator As NStandardScaleConfigurator
        Dim i As Integer
        Dim line(2) As String
        ' preenchimento tabela

        dgViewLin.Rows.Clear()

        With frmIM111_Config.dgViewLin
            ' Converts the 1-based De/até points to 0-based rows, e.g. 1..10 gives rows 0..9. The
            ' config grid must have at least that many rows.
            For i = CInt(nUDNumInicialReg.Value - 1) To CInt(nUDNumFinalReg.Value - 1)
                ' The spinner minimum of 1 keeps i at 0 or above.
                If i > -1 Then

                    line(0) = .Rows(i).Cells(0).Value
                    line(1) = .Rows(i).Cells(1).Value
                    line(2) = .Rows(i).Cells(2).Value
                    dgViewLin.Rows.Add(line)
                Else
                    Exit Sub
                End If
            Next i
        End With

        chart = m_ChartControl.Charts(0)
        m_ChartControl.Settings.RenderDevice = RenderDevice.GDIPlus
        m_ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        chart.Width = 700
        chart.Height = 400
        header = m_ChartControl.Labels.AddHeader("LIN_IN x LIN_OUT")
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        header.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        m_ChartControl.Controller.Tools.Add(New NSelectorTool)

        ' initialize the data point drag tool
        m_DataPointDragTool = New NDataPointDragTool
        m_DataPointDragTool.DepthAxisValue = 0
        ' Steps of 1 make dragged points land on whole numbers.
        m_DataPointDragTool.HorizontalStep = 1
        m_DataPointDragTool.VerticalStep = 1
        m_DataPointDragTool.AllowHorizontalDragging = True
        m_DataPointDragTool.AllowVerticalDragging = True
        m_ChartControl.Controller.Tools.Add(m_DataPointDragTool)

        ' select the chart as default
        m_ChartControl.Controller.Selection.Add(chart)
        ' set the scale configurators to have separate ticks
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator

        ordinatesConfigurator = chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        ordinatesConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        ordinatesConfigurator.Title.Text = "LIN_OUT"

        abscissaConfigurator = chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        abscissaConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        abscissaConfigurator.Title.Text = "LIN_IN"

        ChangeData()

        ' After each drag, NovoXY copies the chart points back into the grid.
        AddHandler m_DataPointDragTool.EndDrag, AddressOf NovoXY
    End Sub


    ' preenchimento gráfico
    Private Sub ChangeData()

        Dim i As Integer
        Dim xySeries As NXYScatterSeries = Nothing
        Dim NDP As NDataPoint
        Dim chart As NChart

        chart = m_ChartControl.Charts(0)
        chart.Series.Clear()

        xySeries = chart.Series.Add(SeriesType.Line)


        xySeries.Name = "LIN_OUT"
        xySeries.MarkerStyle.Visible = True
        xySeries.DataLabelStyle.Visible = True
        xySeries.DataLabelStyle.Format = "<label>"

        NDP = New NDataPoint
        ' X comes from LIN_IN instead of the point index. The point number is shown through the
        ' "<label>" format.
        xySeries.UseXValues = True
        With dgViewLin
            ' Every grid row is plotted; De 3 até 7 has rows 0..4. Rows added one by one are plotted
            ' as far as they go.
            For i = 0 To .Rows.Count - 1
                NDP(DataPointValue.Value) = .Rows(i).Cells(2).Value
                NDP(DataPointValue.XValue) = .Rows(i).Cells(1).Value
                NDP(DataPointValue.Label) = .Rows(i).Cells(0).Value
                xySeries.AddDataPoint(NDP)
            Next i
        End With

        m_ChartControl.Refresh()


    End Sub


    Public Sub New()

        MyBase.New()
        ' Cleared before InitializeComponent so the ValueChanged events raised by the designer's
        ' Value assignments leave the rows alone.
        m_bInitOk = False
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs before Load, so the table is built from the designer defaults (points 1 to 10).
        Call InitializarGraficos()
    End Sub

    Public Sub NovoXY()
        Dim dataseries As NDataSeriesCollection
        Dim NDP As NDataPoint
        Dim line As NLineSeries
        Dim series As NSeries
        Dim xCursor As Integer

        xCursor = System.Windows.Forms.Cursor.Position.X
        Dim selectedObject As NDataPoint
        Dim index As Short
        If m_ChartControl.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControl.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            selectedObject = CType(m_ChartControl.Controller.Selection.SelectedObjects(0), NDataPoint)
            index = CShort(selectedObject.IndexInSeries)
        End If
        series = m_ChartControl.Charts(0).Series(0)


        ' obtain an interface to the line series
        NDP = New NDataPoint
        Dim i, j As Short
        Dim z, z1 As Single
        For i = 0 To CShort(series.GetDataPointCount() - 1)
            z = series.Values(i)
        Next i


        ' Create a data series collection
        dataseries = New NDataSeriesCollection

        ' Here is the example of the typed cast
        line = CType(series, NLineSeries)

        ' add the values, XValues and labels of the series to the collection
        ' use the DataSeriesMask flags to specify which values we'd like to add
        dataseries.Add(line.Values, DataSeriesMask.Values)
        dataseries.Add(CType(line, NXYScatterSeries).XValues, DataSeriesMask.XValues)
        dataseries.Add(line.Labels, DataSeriesMask.Labels)


        ' The grid is rebuilt from the series and then ChangeData redraws from the grid, so the
        ' grid stays the source for the chart.
        dgViewLin.Rows.Clear()
        For j = 0 To CShort(CType(line, NXYZScatterSeries).GetDataPointCount - 1)
            Dim x As String
            ' Values are rounded to whole numbers, e.g. 12.6 becomes 13.
            z = Math.Round(CType(line, NXYScatterSeries).XValues(j), 0)
            z1 = Math.Round(CType(line, NSeries).Values(j), 0)
            x = CType(line, NSeries).Labels(j)
            Dim cellLine(2) As String
            cellLine(0) = x
            cellLine(1) = CStr(z)
            cellLine(2) = CStr(z1)
            dgViewLin.Rows.Add(cellLine)
        Next j

        ' Refresh new values in chart
        ChangeData()

    End Sub

    Private Sub dgViewLin_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        ' Mono raises CellValueChanged for rows added while the form is built (.NET does not); edits count from Load on.
        If Not m_bInitOk Then Exit Sub

        Dim valor As Single
        Dim valorMax As Single
        Dim valorMin As Single

        ' Column 0 is the read-only point number, so only LIN_IN and LIN_OUT are checked.
        If (e.RowIndex > -1) And (e.ColumnIndex > 0) Then
            Me.dgViewLin.Refresh()
            'Validação da entrada de dados
            If Not IsNumeric(Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                ' Writing a value back re-enters this handler. The 0 put here is numeric and in
                ' range, so the next pass accepts it.
                Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            valor = Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value


            ' para o Linratio
            valorMax = 0
            valorMin = 0
            ' Both columns share the same limit of -30000 to 30000.
            If e.ColumnIndex = 1 Then
                valorMin = -30000
                valorMax = 30000
            Else
                valorMin = -30000
                valorMax = 30000
            End If

            If valor > valorMax Or valor < valorMin Then
                MsgBox("O Parâmetro da Linearização: " & Me.dgViewLin.Rows(e.RowIndex).Cells(0).Value & " " & "não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' Stores the number rather than the typed text.
                ' Mono raises CellValueChanged for an equal value too; only a change is written, as .NET raises it.
                If Not Object.Equals(Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, valor) Then Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = valor

            End If
            ChangeData()
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Close()
    End Sub

    ' Transfere os dados da tabela do grid de exibição gráfica para o grid de edição
    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click

        Dim i As Integer

        ' Without the config form nothing is copied and this form stays open.
        If Not MGE_CheckIsFormOpened("frmIM111_Config") Then Exit Sub

        For i = 0 To Me.dgViewLin.RowCount - 1
            ' Column 0 holds the 1-based point number, so point 5 writes back to row 4 of the
            ' config grid, whatever range is shown.
            frmIM111_Config.dgViewLin.Rows(CInt(Me.dgViewLin.Rows(i).Cells(0).Value - 1)).Cells(1).Value = Me.dgViewLin.Rows(i).Cells(1).Value
            frmIM111_Config.dgViewLin.Rows(CInt(Me.dgViewLin.Rows(i).Cells(0).Value - 1)).Cells(2).Value = Me.dgViewLin.Rows(i).Cells(2).Value
        Next i
        Me.Close()

    End Sub


    Private Sub nUDNumReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumFinalReg.ValueChanged
        Dim cellInsert(2) As String
        Dim newval As Decimal
        newval = nUDNumFinalReg.Value
        If newval >= nUDNumInicialReg.Value Then
            If m_bInitOk Then
                If newval < m_maxData Then
                    ' One row goes per step lowered. The last row index
                    ' is m_maxData - m_minData, e.g. De 1 até 10 removes row 9.
                    Do While m_maxData > newval
                        dgViewLin.Rows.RemoveAt(CInt(m_maxData - m_minData))
                        m_maxData -= 1
                    Loop
                    m_maxData = newval
                    ChangeData()
                ElseIf newval > m_maxData Then
                    With frmIM111_Config.dgViewLin
                        ' Point numbers are 1-based, so point n is row n-1 of the config
                        ' grid. Each new point is appended at the end of this grid. The cell
                        ' handler is held off meanwhile, as it redraws from a grid still short of
                        ' rows.
                        m_bInitOk = False
                        Do While m_maxData < newval
                            m_maxData += 1
                            cellInsert(0) = .Rows(CInt(m_maxData - 1)).Cells(0).Value
                            cellInsert(1) = .Rows(CInt(m_maxData - 1)).Cells(1).Value
                            cellInsert(2) = .Rows(CInt(m_maxData - 1)).Cells(2).Value
                            dgViewLin.Rows.Add(cellInsert)
                        Loop
                        m_bInitOk = True
                        m_maxData = newval
                        ChangeData()
                    End With
                End If
            End If
        Else
            ' Setting the old value back re-raises this handler with newval equal to m_maxData, so
            ' no rows change.
            nUDNumFinalReg.Value = m_maxData

        End If
    End Sub

    Private Sub nUDNumInicialReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumInicialReg.ValueChanged
        Dim cellInsert(2) As String
        Dim newval As Decimal
        newval = Me.nUDNumInicialReg.Value
        If newval <= Me.nUDNumFinalReg.Value Then
            If m_bInitOk Then
                If newval > m_minData Then
                    ' Raising the start point drops one first row per step raised.
                    Do While m_minData < newval
                        dgViewLin.Rows.RemoveAt(0)
                        m_minData += 1
                    Loop
                    m_minData = newval
                    ChangeData()

                ElseIf newval < m_minData Then
                    Dim i As Integer
                    ' The cell handler is held off while rows are added, as it redraws from a grid
                    ' still short of rows.
                    m_bInitOk = False
                    With frmIM111_Config.dgViewLin
                        ' One row is appended per step lowered, points newval to m_minData - 1.
                        For i = CInt(newval - 1) To CInt(m_minData - 2)
                            cellInsert(0) = .Rows(i).Cells(0).Value
                            cellInsert(1) = .Rows(i).Cells(1).Value
                            cellInsert(2) = .Rows(i).Cells(2).Value
                            dgViewLin.Rows.Add(cellInsert)
                        Next
                        With dgViewLin
                            ' Rotate the grid so the new rows end up first. Each pass moves row 0
                            ' to the end, once per old row (m_minData through the final value).
                            ' Example: De 3 até 7 lowered to 1 gives [3..7,1,2], and five passes
                            ' give [1,2,3,4,5,6,7].
                            For i = CInt(m_minData - 1) To CInt(Me.nUDNumFinalReg.Value - 1)
                                cellInsert(0) = .Rows(0).Cells(0).Value
                                cellInsert(1) = .Rows(0).Cells(1).Value
                                cellInsert(2) = .Rows(0).Cells(2).Value
                                dgViewLin.Rows.Add(cellInsert)
                                dgViewLin.Rows.RemoveAt(0)
                            Next

                        End With
                        m_bInitOk = True
                        m_minData = newval
                        ChangeData()
                    End With
                End If
            End If
        Else
            ' Same as the final spinner: the reset value equals m_minData, so no rows change.
            Me.nUDNumInicialReg.Value = m_minData

        End If
    End Sub

End Class
