' Shows a chosen range of points from the configuration form's grid in a local grid and as a line
' chart, and lets the user change X and Y by editing cells or by dragging chart markers. The
' constructor copies the rows for the spinner range and builds the chart. ChangeData always
' replots from the local grid, so cell edits, range changes and drag ends each update the grid
' first and then call it. After a drag, NovoXY goes the other way and rebuilds the grid from the
' plotted series. m_minData and m_maxData track the range held in the grid, and validating writes
' X and Y back to the configuration grid by point number.
Imports System.Drawing.Drawing2D
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.GraphicsCore.WinForm

Public Class frmXM112_RepGrafLin

    Dim m_DataPointDragTool As NDataPointDragTool    ' Data point drag tool

    ''' <summary>
    ''' First and last 1-based point numbers now held in the local grid; grid row 0 is point
    ''' m_minData.
    ''' </summary>
    Dim m_maxData As Decimal
    Dim m_minData As Decimal
    ''' <summary>
    ''' Gates the cell and spinner handlers: False until Load and again after closing, so events
    ''' raised while the form is built or torn down do nothing.
    ''' </summary>
    Dim m_bInitOk As Boolean

    ''' <summary>
    ''' Clearing the flag first makes any grid or spinner event raised during disposal return
    ''' without work.
    ''' </summary>
    Private Sub frmXM112_RepGrafLin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_bInitOk = False
        Me.Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These hold the range now loaded in the grid. The ValueChanged handlers compare against
        ' them to add or remove rows.
        m_maxData = nUDNumFinalReg.Value
        m_minData = nUDNumInicialReg.Value
        ' Handlers act from here on; events raised while the form and grid were being filled have
        ' already returned early.
        m_bInitOk = True
    End Sub

    ''' <summary>
    ''' Fills the local grid from the configuration grid for the spinner range, sets up the chart,
    ''' its tools and axes, plots through ChangeData, and wires drag ends to NovoXY.
    ''' </summary>
    Private Sub InitializarGraficos()

        Dim r As Integer
        Dim Y1() As String
        Dim chart1 As NChart
        Dim lbl As NLabel
        Dim configurator As NStandardScaleConfigurator

        dgViewLin.Rows.Clear()

        With frmXM112_Config.dgViewLin

            ' Point numbers are 1-based, so point n is configuration row n - 1, and a start of 0
            ' gives r = -1, which is skipped. Example: range 3..5 copies configuration rows 2, 3
            ' and 4.
            For r = (nUDNumInicialReg.Value - 1) To (nUDNumFinalReg.Value - 1)
                If r > -1 Then
                    ' Columns are kept in the same order in both grids: label, X, Y.
                    Y1 = New String() {.Rows(r).Cells(0).Value, .Rows(r).Cells(1).Value, .Rows(r).Cells(2).Value}
                    dgViewLin.Rows.Add(Y1)

                End If
            Next

        End With

        chart1 = m_ChartControl.Charts(0)

        ' use the non-accelerated graphics, since this is required by the selector
        m_ChartControl.Settings.RenderDevice = RenderDevice.GDI

        m_ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
             GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        chart1.Width = 700
        chart1.Height = 400

        ' add a header
        lbl = m_ChartControl.Labels.AddHeader("LIN_IN x LIN_OUT")
        lbl.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        lbl.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        lbl.TextStyle.ShadowStyle.Type = ShadowType.Solid
        lbl.TextStyle.ShadowStyle.Color = Color.White
        lbl.ContentAlignment = ContentAlignment.BottomRight
        lbl.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        m_ChartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NSelectorTool)

        ' drag tool
        m_DataPointDragTool = New NDataPointDragTool()
        m_DataPointDragTool.DepthAxisValue = 0
        m_DataPointDragTool.HorizontalStep = 1
        m_DataPointDragTool.VerticalStep = 1
        m_DataPointDragTool.AllowHorizontalDragging = True
        m_DataPointDragTool.AllowVerticalDragging = True
        m_ChartControl.Controller.Tools.Add(m_DataPointDragTool)

        m_ChartControl.Controller.Selection.Add(chart1)

        ' setup axes
        CType(chart1.Axis(StandardAxis.PrimaryX), NAxis).ScaleConfigurator = New NLinearScaleConfigurator()
        configurator = TryCast(CType(chart1.Axis(StandardAxis.PrimaryY), NAxis).ScaleConfigurator, NStandardScaleConfigurator)
        configurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        configurator.Title.Text = "LIN_OUT"

        configurator = TryCast(CType(chart1.Axis(StandardAxis.PrimaryX), NAxis).ScaleConfigurator, NStandardScaleConfigurator)
        configurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        configurator.Title.Text = "LIN_IN"

        ' create data
        ChangeData()

        ' Hooked after the first plot, so every drop of a point runs NovoXY.
        AddHandler m_DataPointDragTool.EndDrag, AddressOf NovoXY

    End Sub
    ''' <summary>
    ''' Clears all series and adds one line series built from the local grid: column 1 as X, column
    ''' 2 as Y and column 0 as the label drawn beside each marker by the "&lt;label&gt;" format.
    ''' Because the series is rebuilt on each call, the chart matches the grid when it returns.
    ''' </summary>
    Private Sub ChangeData()

        Dim chart1 As Nevron.Chart.NChart
        Dim point1 As NDataPoint
        Dim scatter As NXYScatterSeries = Nothing
        Dim r As Integer

        chart1 = m_ChartControl.Charts(0)
        chart1.Series.Clear()

        scatter = chart1.Series.Add(SeriesType.Line)
        scatter.Name = "LIN_OUT"
        scatter.MarkerStyle.Visible = True
        scatter.DataLabelStyle.Visible = True
        scatter.DataLabelStyle.Format = "<label>"

        point1 = New NDataPoint()

        ' use XValues array for this series
        scatter.UseXValues = True

        With dgViewLin
            ' Grid row r holds point nUDNumInicialReg + r. Example: range 3..7 gives r = 0..4,
            ' five rows. Rows added one by one while the range changes are plotted as they come.
            For r = 0 To .Rows.Count - 1
                ' Grid cells hold text or numbers; they are converted to the point's numeric
                ' fields here.
                point1(DataPointValue.Value) = .Rows(r).Cells(2).Value
                point1(DataPointValue.XValue) = .Rows(r).Cells(1).Value
                point1(DataPointValue.Label) = .Rows(r).Cells(0).Value
                scatter.AddDataPoint(point1)
            Next
        End With

        m_ChartControl.Refresh()

    End Sub

    Public Sub New()
        MyBase.New()

        m_bInitOk = False

        InitializeComponent()

        ' Needs the controls from InitializeComponent and reads frmXM112_Config.dgViewLin, so the
        ' configuration grid must already hold rows for the spinner range when this form is
        ' created.
        InitializarGraficos()

    End Sub

    ''' <summary>
    ''' EndDrag handler: replaces every row of the local grid with the points of series 0, in series
    ''' order, then replots. Series order is grid order, since ChangeData built the series from the
    ''' grid, so each label stays with its point.
    ''' </summary>
    Public Sub NovoXY()
        Dim point1 As NDataPoint
        Dim dataSeriesCollection1 As NDataSeriesCollection
        Dim index As Integer
        Dim pointIndex As Short
        Dim line As NLineSeries
        Dim series1 As NSeries

        index = Cursor.Position.X

        If m_ChartControl.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControl.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            point1 = CType(m_ChartControl.Controller.Selection.SelectedObjects(0), NDataPoint)
            pointIndex = point1.IndexInSeries
        End If

        series1 = m_ChartControl.Charts(0).Series(0)

        point1 = New NDataPoint()

        Dim i As Short
        Dim ValY As Single
        Dim ValX As Single
        Dim sat As Short
        Dim strArray() As String
        Dim NomeLin As String


        For i = 0 To series1.GetDataPointCount - 1

            ValY = series1.Values(i)

        Next


        dataSeriesCollection1 = New NDataSeriesCollection()

        ' collect the data series

        line = CType(series1, NLineSeries)

        dataSeriesCollection1.Add(line.Values, DataSeriesMask.Values)
        dataSeriesCollection1.Add(line.XValues, DataSeriesMask.XValues)
        dataSeriesCollection1.Add(line.Labels, DataSeriesMask.Labels)

        dgViewLin.Rows.Clear()

        ' Dragged coordinates become whole numbers; Math.Round rounds halves to even, so 12.5
        ' gives 12 and 13.5 gives 14.
        For sat = 0 To line.GetDataPointCount - 1
            ValX = Math.Round(line.XValues(sat), 0)
            ValY = Math.Round(line.Values(sat), 0)
            NomeLin = CStr((line.Labels(sat)))

            strArray = New String() {NomeLin, CStr(ValX), CStr(ValY)}

            dgViewLin.Rows.Add(strArray)

        Next

        ' Replotting from the grid snaps the markers to the rounded values.
        ChangeData()

    End Sub

    ''' <summary>
    ''' Checks an edited X or Y cell and replots; the label column 0 and the header row -1 are
    ''' ignored.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        ' Mono raises CellValueChanged for rows added while the form is built (.NET does not); edits count from Load on.
        If Not m_bInitOk Then Exit Sub
        Dim val1 As Single
        Dim max_Val As Single
        Dim max_Val0 As Single

        If e.RowIndex > -1 And e.ColumnIndex > 0 Then

            dgViewLin.Refresh()

            If Not IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                ' Writing 0 raises this handler again; 0 passes both checks, so that nested pass
                ' does the replot.
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            ' The cell value is converted to Single here, so numeric text such as "12" becomes 12.
            val1 = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            max_Val0 = 0.0 : max_Val = 0.0
            ' Both axes accept -30000 to 30000, bounds included. Example: 30000 is kept, 30001 is
            ' replaced by 0.
            If e.ColumnIndex = 1 Then       ' eixo X
                max_Val0 = -30000.0
                max_Val = 30000.0
            Else                            ' eixo Y
                max_Val0 = -30000.0
                max_Val = 30000.0
            End If

            If val1 > max_Val Or val1 < max_Val0 Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' Mono raises CellValueChanged for an equal value too; only a change is written, as .NET raises it.
                If Not Object.Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, val1) Then dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = val1
            End If

            ' Replots after a value is accepted; an out-of-range value was set to 0 above, and
            ' that nested pass has already replotted too.
            ChangeData()

        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes X and Y of every local row into the configuration grid, using column 0 as the 1-based
    ''' point number: a row labelled 5 updates configuration row 4. When the configuration form
    ''' isn't reported open, nothing is written and this form stays open.
    ''' </summary>
    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click
        Dim r As Integer

        If Not MGE_CheckIsFormOpened("frmXM112_Config") Then Exit Sub

        With dgViewLin
            For r = 0 To .RowCount - 1
                frmXM112_Config.dgViewLin.Rows(.Rows(r).Cells(0).Value - 1).Cells(1).Value = .Rows(r).Cells(1).Value
                frmXM112_Config.dgViewLin.Rows(.Rows(r).Cells(0).Value - 1).Cells(2).Value = .Rows(r).Cells(2).Value
            Next
        End With

        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles the end spinner by growing or shrinking the grid at its bottom, then updating
    ''' m_maxData and replotting. An end below the start is undone instead.
    ''' </summary>
    Private Sub nUDNumReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumFinalReg.ValueChanged
        Dim saturacao As Decimal
        Dim Y1() As String

        saturacao = nUDNumFinalReg.Value

        If saturacao >= nUDNumInicialReg.Value Then
            If m_bInitOk Then
                If saturacao < m_maxData Then
                    ' The index r - m_minData is the grid row of point r. Example: range 1..10
                    ' lowered to 8 removes indexes 9 and 8.
                    For r As Integer = m_maxData To saturacao + 1 Step -1
                        dgViewLin.Rows.RemoveAt(r - m_minData)
                    Next
                    m_maxData = saturacao
                    ChangeData()
                Else
                    If saturacao > m_maxData Then
                        With frmXM112_Config.dgViewLin
                            ' r is a 1-based point number, so r - 1 is its row in the
                            ' configuration grid.
                            For r As Integer = m_maxData + 1 To saturacao
                                ' Example: range 1..10 raised to 12 copies configuration rows 10
                                ' and 11, points 11 and 12.
                                Y1 = New String() {.Rows(r - 1).Cells(0).Value, .Rows(r - 1).Cells(1).Value, .Rows(r - 1).Cells(2).Value}
                                dgViewLin.Rows.Add(Y1)
                            Next
                            m_maxData = saturacao
                            ChangeData()
                        End With
                    End If
                End If
            End If
        Else
            ' Restoring the old end raises this handler again; the value then equals m_maxData, so
            ' nothing changes.
            nUDNumFinalReg.Value = m_maxData
        End If

    End Sub

    ''' <summary>
    ''' Handles the start spinner by removing or adding rows at the top of the grid, then updating
    ''' m_minData and replotting. A start above the end is undone instead.
    ''' </summary>
    Private Sub nUDNumInicialReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumInicialReg.ValueChanged
        Dim saturacao As Decimal
        Dim Y1() As String
        Dim pont As Integer

        saturacao = nUDNumInicialReg.Value

        If saturacao <= nUDNumFinalReg.Value Then
            If m_bInitOk Then
                ' Raising the start drops one top grid row per point, from the old first point.
                If saturacao > m_minData Then
                    ' Runs saturacao - m_minData times. Example: start 3 raised to 5 removes the
                    ' rows of points 3 and 4.
                    For pont = m_minData To saturacao - 1
                        dgViewLin.Rows.RemoveAt(0)
                    Next
                    m_minData = saturacao
                    ChangeData()
                Else
                    If saturacao < m_minData Then
                        With frmXM112_Config.dgViewLin
                            ' Rows.Add appends at the bottom, so the new first points are added
                            ' last and moved up by the loop below.
                            For pont = saturacao - 1 To m_minData - 2
                                ' Copies points saturacao to m_minData - 1 from configuration rows
                                ' saturacao - 1 to m_minData - 2. Example: start 3 lowered to 1
                                ' copies rows 0 and 1.
                                Y1 = New String() {.Rows(pont).Cells(0).Value, .Rows(pont).Cells(1).Value, .Rows(pont).Cells(2).Value}
                                dgViewLin.Rows.Add(Y1)
                            Next
                            With dgViewLin
                                ' Each pass moves row 0 to the end, once per old row, so the new
                                ' first points end up on top. Example: rows 3..7 with start
                                ' lowered to 2 gives [3,4,5,6,7,2], and five passes give
                                ' [2,3,4,5,6,7].
                                For pont = (m_minData - 1) To (nUDNumFinalReg.Value - 1)
                                    Y1 = New String() {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                                    dgViewLin.Rows.Add(Y1)
                                    dgViewLin.Rows.RemoveAt(0)
                                Next
                            End With
                            m_minData = saturacao
                            ChangeData()
                        End With
                    End If
                End If
            End If
        Else
            ' Restoring the old start raises this handler again with an unchanged value, so
            ' nothing else happens.
            nUDNumInicialReg.Value = m_minData
        End If

    End Sub
End Class
