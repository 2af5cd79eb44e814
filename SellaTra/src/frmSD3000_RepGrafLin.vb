Option Strict Off
Option Explicit On

Imports Nevron
Imports Nevron.Chart

''' <summary>
''' Tela para representação gráfica da curva de linearização
''' </summary>
''' <remarks></remarks>
Public Class frmSD3000_RepGrafLin
    Private m_DataPointDragTool_XS As Nevron.Chart.WinForm.NDataPointDragTool
    Private m_DataPointDragTool_RS As Nevron.Chart.WinForm.NDataPointDragTool

    Private m_maxData_XS As Decimal
    Private m_minData_XS As Decimal
    Private m_maxData_RS As Decimal
    Private m_minData_RS As Decimal
    ''' <summary>
    ''' Stays False until Load. While the designer values and InitializarGraficos fill the tables,
    ''' the range handlers skip their add and remove steps, so the tables are not edited twice.
    ''' </summary>
    Private m_bInitOk As Boolean = False

    ''' <summary>
    ''' Inicializa e fecha a janela
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSD3000_RepGrafLin_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        m_bInitOk = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Inicializa o formulário
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load copies the same spinner values the constructor used to build the tables (1 to 10 by
        ' default). From here on, these four fields record which points each table holds.
        m_maxData_XS = nUDNumFinalRegXS.Value
        m_minData_XS = nUDNumInicialRegXS.Value

        m_maxData_RS = nUDNumFinalRegRS.Value
        m_minData_RS = nUDNumInicialRegRS.Value

        m_bInitOk = True

    End Sub


    ''' <summary>
    ''' Inicializa a janela da tela, puxa os valores e carrega no gráfico. Além dos labels para em cada eixo e 
    ''' do nome do gráfico
    ''' </summary>
    ''' <remarks>
    ''' Last Update 14.10.2011
    ''' </remarks>
    Private Sub InitializarGraficos()
        Dim arIniXS() As String
        Dim arIniRS() As String

        dgViewLinXS.Rows.Clear()

        ' The spinners count points from 1 and the config rows from 0. For example, "De 1 até 10"
        ' copies config rows 0..9. The config form must hold at least nUDNumFinalRegXS.Value rows
        ' (up to 50).
        For i As Integer = Convert.ToInt32(nUDNumInicialRegXS.Value) - 1 To Convert.ToInt32(nUDNumFinalRegXS.Value) - 1 Step 1
            If i > -1 Then
                ' Rows keep the config layout: column 0 is the point number, column 1 the raw
                ' reading, column 2 Brix.
                arIniXS = New String() {frmSD3000_Config.dgViewLinXS.Rows(i).Cells(0).Value, frmSD3000_Config.dgViewLinXS.Rows(i).Cells(1).Value, frmSD3000_Config.dgViewLinXS.Rows(i).Cells(2).Value}
                dgViewLinXS.Rows.Add(arIniXS)
            Else
                ' Leaving here also skips the RS table and both charts. The spinners' minimum of 1
                ' keeps i at 0 or above.
                Exit Sub
            End If
        Next

        dgViewLinRS.Rows.Clear()

        With frmSD3000_Config.dgViewLinRS
            ' Same point-to-row mapping as the XS table, read from the config RS grid.
            For i As Integer = Convert.ToInt32(nUDNumInicialRegRS.Value) - 1 To Convert.ToInt32(nUDNumFinalRegRS.Value) - 1 Step 1
                If i > -1 Then
                    arIniRS = New String() {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                    dgViewLinRS.Rows.Add(arIniRS)
                Else
                    Exit Sub
                End If

            Next

        End With

        Dim chart_XS As Nevron.Chart.NChart = m_ChartControlXS.Charts(0)
        Dim chart_RS As Nevron.Chart.NChart
        Dim newLabel As Nevron.Chart.NLabel
        Dim axisconfig_XS As Nevron.Chart.NStandardScaleConfigurator
        Dim axisconfig_valor_XS As Nevron.Chart.NStandardScaleConfigurator
        Dim axisconfig_RS As Nevron.Chart.NStandardScaleConfigurator
        Dim axisconfig_valor_RS As Nevron.Chart.NStandardScaleConfigurator

        ' *********************** GRAFICO LINEARIZAÇÃO XS X BRIX *********************** 
        'Set renderer to GDI
        m_ChartControlXS.Settings.RenderDevice = GraphicsCore.RenderDevice.GDI

        'Set a simple background which will show the canvas
        m_ChartControlXS.BackgroundStyle.FillStyle = New GraphicsCore.NGradientFillStyle(GraphicsCore.GradientStyle.Horizontal, GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        chart_XS.Width = 700
        chart_XS.Height = 400

        'Add header to the chart control
        newLabel = m_ChartControlXS.Labels.AddHeader("Valor XS x BRIX")
        newLabel.TextStyle.FontStyle = New GraphicsCore.NFontStyle("Palatino Linotype", 12.0F, FontStyle.Italic)
        newLabel.TextStyle.FillStyle = New GraphicsCore.NColorFillStyle(Color.MidnightBlue)
        newLabel.TextStyle.ShadowStyle.Type = GraphicsCore.ShadowType.Solid
        newLabel.TextStyle.ShadowStyle.Color = Color.White
        newLabel.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        newLabel.Location = New GraphicsCore.NPointL(New GraphicsCore.NLength(2, GraphicsCore.NRelativeUnit.ParentPercentage), New GraphicsCore.NLength(2, GraphicsCore.NRelativeUnit.ParentPercentage))

        'Add tool for chart selection
        m_ChartControlXS.Controller.Tools.Add(New Nevron.Chart.WinForm.NSelectorTool)

        'Add a NDataPointDragTool
        m_DataPointDragTool_XS = New Nevron.Chart.WinForm.NDataPointDragTool
        m_DataPointDragTool_XS.DepthAxisValue = 0
        m_DataPointDragTool_XS.HorizontalStep = 1
        m_DataPointDragTool_XS.VerticalStep = 1
        m_DataPointDragTool_XS.AllowHorizontalDragging = True
        m_DataPointDragTool_XS.AllowVerticalDragging = True

        m_ChartControlXS.Controller.Tools.Add(m_DataPointDragTool_XS)

        'Select chart_XS
        m_ChartControlXS.Controller.Selection.Add(chart_XS)

        'Config the axis of series
        chart_XS.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        'Configure primary value axis (Y) title
        axisconfig_XS = CType(chart_XS.Axis(StandardAxis.PrimaryY).ScaleConfigurator, Nevron.Chart.NStandardScaleConfigurator)
        axisconfig_XS.Title.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 270)
        axisconfig_XS.Title.Text = "BRIX"

        'Configure X axis title
        axisconfig_valor_XS = CType(chart_XS.Axis(StandardAxis.PrimaryX).ScaleConfigurator, Nevron.Chart.NStandardScaleConfigurator)
        axisconfig_valor_XS.Title.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 0)
        axisconfig_valor_XS.Title.Text = "VALOR XS"


        'Add new XY series
        ChangeData_XS()

        ' Each end of a drag runs NovoXY_XS, which writes the dragged positions back into the
        ' table. The handler is attached once, because this method runs only from the constructor.
        AddHandler m_DataPointDragTool_XS.EndDrag, AddressOf NovoXY_XS

        ' *********************** GRAFICO LINEARIZAÇÃO RS X BRIX *********************** 
        chart_RS = m_ChartControlRS.Charts(0)

        'Set renderer to GDI
        m_ChartControlRS.Settings.RenderDevice = GraphicsCore.RenderDevice.GDI

        'Set a simple background which will show the canvas
        m_ChartControlRS.BackgroundStyle.FillStyle = New GraphicsCore.NGradientFillStyle(GraphicsCore.GradientStyle.Horizontal, GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        chart_RS.Width = 700
        chart_RS.Height = 400

        'Add header to the chart control
        newLabel = m_ChartControlRS.Labels.AddHeader("Valor RS x BRIX")
        newLabel.TextStyle.FontStyle = New GraphicsCore.NFontStyle("Palatino Linotype", 12.0F, FontStyle.Italic)
        newLabel.TextStyle.FillStyle = New GraphicsCore.NColorFillStyle(Color.MidnightBlue)
        newLabel.TextStyle.ShadowStyle.Type = GraphicsCore.ShadowType.Solid
        newLabel.TextStyle.ShadowStyle.Color = Color.White
        newLabel.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        newLabel.Location = New GraphicsCore.NPointL(New GraphicsCore.NLength(2, GraphicsCore.NRelativeUnit.ParentPercentage), New GraphicsCore.NLength(2, GraphicsCore.NRelativeUnit.ParentPercentage))

        'Add tool for chart selection
        m_ChartControlRS.Controller.Tools.Add(New Nevron.Chart.WinForm.NSelectorTool)

        'Add a NDataPointDragTool
        m_DataPointDragTool_RS = New Nevron.Chart.WinForm.NDataPointDragTool
        m_DataPointDragTool_RS.DepthAxisValue = 0
        m_DataPointDragTool_RS.HorizontalStep = 1
        m_DataPointDragTool_RS.VerticalStep = 1
        m_DataPointDragTool_RS.AllowHorizontalDragging = True
        m_DataPointDragTool_RS.AllowVerticalDragging = True

        m_ChartControlRS.Controller.Tools.Add(m_DataPointDragTool_RS)

        'Select chart_RS
        m_ChartControlRS.Controller.Selection.Add(chart_RS)

        'Config the axis of series
        chart_RS.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        'Configure primary value axis (Y) title
        axisconfig_RS = CType(chart_RS.Axis(StandardAxis.PrimaryY).ScaleConfigurator, Nevron.Chart.NStandardScaleConfigurator)
        axisconfig_RS.Title.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 270)
        axisconfig_RS.Title.Text = "BRIX"

        'Configure X axis title
        axisconfig_valor_RS = CType(chart_RS.Axis(StandardAxis.PrimaryX).ScaleConfigurator, Nevron.Chart.NStandardScaleConfigurator)
        axisconfig_valor_RS.Title.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 0)
        axisconfig_valor_RS.Title.Text = "VALOR RS"


        'Add new XY series
        ChangeData_RS()

        AddHandler m_DataPointDragTool_RS.EndDrag, AddressOf NovoXY_RS


    End Sub

    ''' <summary>
    ''' Carrega os valores para o gráfico vindos da tabela de registros. Uma função de apoio
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeData_XS()
        ' Rebuilds the chart from the table on every call, so the chart always mirrors the current
        ' table rows.
        Dim chart As Nevron.Chart.NChart = m_ChartControlXS.Charts(0)
        Dim ds As Nevron.Chart.NXYScatterSeries = Nothing

        'Clear all chart series
        chart.Series.Clear()
        ds = chart.Series.Add(Nevron.Chart.SeriesType.Line)
        ds.Name = "LINXS"
        ds.MarkerStyle.Visible = True
        ds.DataLabelStyle.Visible = True
        ds.DataLabelStyle.Format = "<label>"

        Dim i As Integer
        Dim newXYData As Nevron.Chart.NDataPoint = New Nevron.Chart.NDataPoint
        ' Without X values the points would be spaced by index instead of by raw reading.
        ds.UseXValues = True

        With dgViewLinXS
            ' Reads every table row; range 3 to 10 has rows 0..7. Rows added one by one while the
            ' range changes are drawn as they come.
            For i = 0 To .Rows.Count - 1 Step 1
                ' Brix goes on the vertical axis and the raw reading on the horizontal one. The
                ' "<label>" format shows the point number beside each marker.
                newXYData(Nevron.Chart.DataPointValue.Value) = .Rows(i).Cells(2).Value
                newXYData(Nevron.Chart.DataPointValue.X) = .Rows(i).Cells(1).Value
                newXYData(Nevron.Chart.DataPointValue.Label) = .Rows(i).Cells(0).Value
                ds.AddDataPoint(newXYData)

            Next

        End With

        'Refresh chart control
        m_ChartControlXS.Refresh()


    End Sub
    ''' <summary>
    ''' Carrega os valores para o gráfico vindos da tabela de registros. Uma função de apoio
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeData_RS()

        Dim chart As Nevron.Chart.NChart = m_ChartControlRS.Charts(0)
        Dim ds As Nevron.Chart.NXYScatterSeries = Nothing

        'Clear all chart series
        chart.Series.Clear()
        ds = chart.Series.Add(Nevron.Chart.SeriesType.Line)
        ds.Name = "LINRS"
        ds.MarkerStyle.Visible = True
        ds.DataLabelStyle.Visible = True
        ds.DataLabelStyle.Format = "<label>"

        Dim i As Integer
        Dim newXYData As Nevron.Chart.NDataPoint = New Nevron.Chart.NDataPoint
        ds.UseXValues = True

        With dgViewLinRS
            ' Same as ChangeData_XS: every table row is read.
            For i = 0 To .Rows.Count - 1 Step 1
                newXYData(Nevron.Chart.DataPointValue.Value) = .Rows(i).Cells(2).Value
                newXYData(Nevron.Chart.DataPointValue.X) = .Rows(i).Cells(1).Value
                newXYData(Nevron.Chart.DataPointValue.Label) = .Rows(i).Cells(0).Value
                ds.AddDataPoint(newXYData)
            Next

        End With

        'Refresh chart control
        m_ChartControlRS.Refresh()

    End Sub

    ''' <summary>
    ''' Função construtora do objeto da classe
    ''' </summary>
    ''' <remarks>
    ''' Last Update 04.05.2009
    ''' </remarks>
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs before Load, while m_bInitOk is still False. It reads the default instance of
        ' frmSD3000_Config, so that form's grids must already be filled.
        InitializarGraficos()

    End Sub

   
    ''' <summary>
    ''' Evento com os passos executados após o arrastar de um ponto da linha que é modificada automáticamente para o ponto da curva do gráfico
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NovoXY_XS()

        Dim intCurXCursor As Integer = System.Windows.Forms.Cursor.Position.X
        Dim newXYData As Nevron.Chart.NDataPoint
        Dim intCurPointIDX As Short

        If m_ChartControlXS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControlXS.Controller.Selection.SelectedObjects(0) Is Nevron.Chart.NDataPoint Then
            newXYData = CType(m_ChartControlXS.Controller.Selection.SelectedObjects(0), Nevron.Chart.NDataPoint)
            intCurPointIDX = newXYData.IndexInSeries

        End If


        Dim ds As Nevron.Chart.NSeries = CType(m_ChartControlXS.Charts(0).Series(0), Nevron.Chart.NSeries)
        newXYData = New Nevron.Chart.NDataPoint


        Dim i As Short
        For i = 0 To ds.GetDataPointCount - 1 Step 1
            Dim Percent As Single = CSng(ds.Values(i))
        Next i

        Dim NdsColl As New Nevron.Chart.NDataSeriesCollection
        'Mount data series collection for the remove anotations
        With CType(ds, Nevron.Chart.NLineSeries)
            'Percentage values
            NdsColl.Add(.Values, Nevron.Chart.DataSeriesMask.Values)
            'PerTen values
            NdsColl.Add(.XValues, Nevron.Chart.DataSeriesMask.XValues)
            'Labels
            NdsColl.Add(.Labels, Nevron.Chart.DataSeriesMask.Labels)

            Dim strLabel As String
            Dim sngXPerc As Single
            Dim sngYPerc As Single
            Dim valores() As String
            dgViewLinXS.Rows.Clear()
            ' The table is cleared and refilled from the series, so every row takes the current
            ' chart position of its point, not only the dragged one.
            For i = 0 To .GetDataPointCount - 1 Step 1
                ' Values written back are whole numbers. Math.Round rounds halves to even: 12.6
                ' becomes 13, 12.5 becomes 12, 13.5 becomes 14.
                sngXPerc = Math.Round(.XValues(i), 0)
                sngYPerc = Math.Round(.Values(i), 0)
                'Get the label
                strLabel = CStr(.Labels(i))

                ' With Option Strict Off, the Single converts to text when placed in the String
                ' array.
                valores = New String() {strLabel, sngXPerc, CStr(sngYPerc)}
                dgViewLinXS.Rows.Add(valores)

            Next i
        End With
        ' Redrawing from the table makes the chart show the rounded values.
        ChangeData_XS()


    End Sub
    ''' <summary>
    ''' Evento com os passos executados após o arrastar de um ponto da linha que é modificada automáticamente para o ponto da curva do gráfico
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NovoXY_RS()

        Dim intCurXCursor As Integer = System.Windows.Forms.Cursor.Position.X
        Dim newXYData As Nevron.Chart.NDataPoint
        Dim intCurPointIDX As Short


        If m_ChartControlRS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControlRS.Controller.Selection.SelectedObjects(0) Is Nevron.Chart.NDataPoint Then
            newXYData = CType(m_ChartControlRS.Controller.Selection.SelectedObjects(0), Nevron.Chart.NDataPoint)
            intCurPointIDX = newXYData.IndexInSeries


        End If


        Dim ds As Nevron.Chart.NSeries = CType(m_ChartControlRS.Charts(0).Series(0), Nevron.Chart.NSeries)
        newXYData = New Nevron.Chart.NDataPoint


        Dim i As Short
        For i = 0 To ds.GetDataPointCount - 1 Step 1
            Dim Percent As Single = CSng(ds.Values(i))
        Next i

        Dim NdsColl As New Nevron.Chart.NDataSeriesCollection
        'Mount data series collection for the remove anotations
        With CType(ds, Nevron.Chart.NLineSeries)
            'Percentage values
            NdsColl.Add(.Values, Nevron.Chart.DataSeriesMask.Values)
            'PerTen values
            NdsColl.Add(.XValues, Nevron.Chart.DataSeriesMask.XValues)
            'Labels
            NdsColl.Add(.Labels, Nevron.Chart.DataSeriesMask.Labels)

            Dim strLabel As String
            Dim sngXPerc As Single
            Dim sngYPerc As Single
            Dim valores() As String
            dgViewLinRS.Rows.Clear()
            ' Same rebuild and rounding as NovoXY_XS, for the RS table.
            For i = 0 To .GetDataPointCount - 1 Step 1
                sngXPerc = Math.Round(.XValues(i), 0)
                sngYPerc = Math.Round(.Values(i), 0)
                'Get the label
                strLabel = CStr(.Labels(i))

                valores = New String() {strLabel, sngXPerc, CStr(sngYPerc)}
                dgViewLinRS.Rows.Add(valores)

            Next i

        End With
        ChangeData_RS()


    End Sub

    ''' <summary>
    ''' Muda o valor da tabela de registros XS e consequentemente do gráfico a medida em que o usuário muda o valor da tabela
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgViewLinXS_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinXS.CellValueChanged
        ' Mono raises CellValueChanged for rows added while the form is built (.NET does not); edits count from Load on.
        If Not m_bInitOk Then Exit Sub
        ' Column 0 holds the read-only point number, so only edits to the reading or Brix columns
        ' are checked.
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLinXS.Refresh()
            If Not (IsNumeric(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then

                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                ' Writing the cell from inside this handler raises CellValueChanged again. The
                ' nested call sees 0, which passes both checks and redraws the chart.
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            Dim max As Single
            Dim min As Single
            Dim sngValor As Single

            sngValor = CSng(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)


            '' *********** Restringindo os valores de entrada da tabela *********** ''
            min = 0
            max = 0

            ' COLUNA DO VALOR 
            If e.ColumnIndex = 1 Then
                ' Both columns accept -30000 to 30000 inclusive. For example, 30000.5 is rejected
                ' and replaced with 0.
                min = -30000
                max = 30000

            Else
                min = -30000
                max = 30000

            End If

            If sngValor > max Or sngValor < min Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinXS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' Stores the parsed number, so the chart reads a numeric value rather than the
                ' typed text.
                If Not Object.Equals(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, sngValor) Then dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sngValor
            End If

            ' The chart is redrawn after every accepted or replaced value, so it never lags the
            ' table.
            ChangeData_XS()

        End If

    End Sub
    ''' <summary>
    ''' Muda o valor da tabela de registros RS e consequentemente do gráfico a medida em que o usuário muda o valor da tabela
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgViewLinRS_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinRS.CellValueChanged
        ' Mono raises CellValueChanged for rows added while the form is built (.NET does not); edits count from Load on.
        If Not m_bInitOk Then Exit Sub
        ' Same checks as the XS table: numeric, and within -30000 to 30000 for both columns.
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLinRS.Refresh()
            If Not (IsNumeric(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            Dim max As Single
            Dim min As Single
            Dim sngValor As Single

            sngValor = CSng(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)


            '' *********** Restringindo os valores de entrada da tabela *********** ''
            min = 0
            max = 0

            ' COLUNA DO VALOR 
            If e.ColumnIndex = 1 Then
                min = -30000
                max = 30000

            Else
                min = -30000
                max = 30000

            End If

            If sngValor > max Or sngValor < min Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinRS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                If Not Object.Equals(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, sngValor) Then dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sngValor
            End If

            ChangeData_RS()

        End If
    End Sub

    ''' <summary>
    ''' Método que processa o evento quando clicado o botão cancelar
    ''' </summary>
    ''' <param name="sender">Objeto que disparou o evento</param>
    ''' <param name="e">Classe evento</param>
    ''' <remarks>
    ''' Last Update: 12.06.2009
    ''' </remarks>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' FormClosed disposes the form; disposing it first leaves Mono's modal loop running.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Método que processa o evento quando clicado o botão de validar
    ''' </summary>
    ''' <param name="sender">Objeto que disparou o evento</param>
    ''' <param name="e">Classe evento</param>
    ''' <remarks>
    ''' Last Update: 12.06.2009
    ''' </remarks>
    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click

        ' Nothing is copied back unless the check on frmSD3000_Config passes.
        If Not (MGE_CheckIsFormOpened("frmSD3000_Config")) Then Exit Sub

        Dim xRow, i As Integer

        With dgViewLinXS
            For i = 0 To .RowCount - 1
                ' The target row comes from the point number, not the table position. Point 7
                ' writes config row 6, and points outside the shown range are left as they were.
                xRow = CInt(.Rows(i).Cells(0).Value - 1)

                ' Only the reading and Brix columns are copied. Point numbers in the config grid
                ' stay unchanged.
                frmSD3000_Config.dgViewLinXS.Rows(xRow).Cells(1).Value = .Rows(i).Cells(1).Value
                frmSD3000_Config.dgViewLinXS.Rows(xRow).Cells(2).Value = .Rows(i).Cells(2).Value
            Next i

        End With


        With dgViewLinRS
            For i = 0 To .RowCount - 1
                ' Same point-number mapping for the RS grid.
                xRow = CInt(.Rows(i).Cells(0).Value - 1)

                frmSD3000_Config.dgViewLinRS.Rows(xRow).Cells(1).Value = .Rows(i).Cells(1).Value
                frmSD3000_Config.dgViewLinRS.Rows(xRow).Cells(2).Value = .Rows(i).Cells(2).Value
            Next i
        End With


        ' FormClosed disposes the form; disposing it first leaves Mono's modal loop running.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Seleciona o registro final da coluna na tabela de XS
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' last update 18.11.2009
    ''' correção da tabela
    ''' </remarks>
    Private Sub nUDNumRegXS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumFinalRegXS.ValueChanged

        Dim decNewValue As Decimal = nUDNumFinalRegXS.Value

        ' The range is kept as start <= end. A lower end is pushed back to the last value that was
        ' applied.
        If decNewValue >= nUDNumInicialRegXS.Value Then
            If m_bInitOk Then
                ' Each call adds or removes rows at the end of the table. For example, with
                ' range 1 to 10 the table has rows 0..9; lowering to 8 removes rows 9 and 8.
                If decNewValue < m_maxData_XS Then
                    ' REMOVE ITEM DA TABELA
                    For i As Integer = m_maxData_XS To decNewValue + 1 Step -1
                        dgViewLinXS.Rows.RemoveAt(i - m_minData_XS)
                    Next
                    m_maxData_XS = decNewValue

                    ChangeData_XS() 'Carrega os valores no gráfico

                ElseIf decNewValue > m_maxData_XS Then
                    Dim arNewRowXS() As String

                    ' ADD ITEM DA TABELA
                    With frmSD3000_Config.dgViewLinXS
                        For i As Integer = m_maxData_XS To decNewValue - 1
                            arNewRowXS = New String() {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                            dgViewLinXS.Rows.Add(arNewRowXS)
                        Next
                        m_maxData_XS = decNewValue
                        ChangeData_XS() 'Carrega os valores no gráfico
                    End With

                End If

            End If

        Else
            ' Setting the value raises this handler again. That value equals m_maxData_XS, so
            ' neither branch runs.
            nUDNumFinalRegXS.Value = m_maxData_XS

        End If


    End Sub



    ''' <summary>
    ''' Seleciona o registro final da coluna na tabela de RS
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' last update 18.11.2009
    ''' correção da tabela
    ''' </remarks>
    Private Sub nUDNumRegRS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumFinalRegRS.ValueChanged

        Dim decNewValue As Decimal = nUDNumFinalRegRS.Value

        If decNewValue >= nUDNumInicialRegRS.Value Then
            If m_bInitOk Then
                ' Same steps at the end of the table as the XS handler: i - m_minData_RS is the
                ' index of the row of point i.
                If decNewValue < m_maxData_RS Then
                    ' REMOVE ITEM DA TABELA
                    For i As Integer = m_maxData_RS To decNewValue + 1 Step -1
                        dgViewLinRS.Rows.RemoveAt(i - m_minData_RS)
                    Next
                    m_maxData_RS = decNewValue

                    ChangeData_RS() 'Carrega os valores no gráfico

                ElseIf decNewValue > m_maxData_RS Then
                    Dim arNewRowRS() As String

                    ' ADD ITEM DA TABELA
                    With frmSD3000_Config.dgViewLinRS
                        For i As Integer = m_maxData_RS To decNewValue - 1
                            arNewRowRS = New String() {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                            dgViewLinRS.Rows.Add(arNewRowRS)
                        Next
                        m_maxData_RS = decNewValue
                        ChangeData_RS() 'Carrega os valores no gráfico
                    End With

                End If

            End If

        Else
            ' The nested call sees the value equal to m_maxData_RS and changes nothing.
            nUDNumFinalRegRS.Value = m_maxData_RS

        End If

    End Sub

    ''' <summary>
    ''' Muda o valor mínimo da tabela RS de registros a serem visualizados no gráfico a partir da modificação no numeric da tela.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nUDNumInicialRegRS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumInicialRegRS.ValueChanged
        Dim decNewValue As Decimal = nUDNumInicialRegRS.Value

        ' The start may not pass the end. Otherwise it is pushed back to the last applied start.
        If decNewValue <= nUDNumFinalRegRS.Value Then
            If m_bInitOk Then
                ' Raising the start drops row 0, which holds the lowest point shown, once per point.
                If decNewValue > m_minData_RS Then
                    ' REMOVE ITEM DA TABELA DE BAIXO
                    For i As Integer = m_minData_RS To decNewValue - 1
                        dgViewLinRS.Rows.RemoveAt(0)
                    Next
                    m_minData_RS = decNewValue
                    ChangeData_RS() 'Carrega os valores no gráfico

                ElseIf decNewValue < m_minData_RS Then
                    Dim arNewRowRS() As String
                    Dim i As Integer

                    ' ADD ITEM DA TABELA DE CIMA
                    With frmSD3000_Config.dgViewLinRS
                        ' Config rows decNewValue - 1 to m_minData_RS - 2 are the new first points.
                        ' They are appended at the end and then rotated to the top by the loop below.
                        For i = decNewValue - 1 To m_minData_RS - 2
                            arNewRowRS = New String() {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                            dgViewLinRS.Rows.Add(arNewRowRS)
                        Next

                        With dgViewLinRS
                            'Carrega valores sequintes nas linhas de cima e retira uma linha de baixo
                            For i = (m_minData_RS - 1) To (nUDNumFinalRegRS.Value - 1) Step 1
                                arNewRowRS = New String() {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                                dgViewLinRS.Rows.Add(arNewRowRS)
                                dgViewLinRS.Rows.RemoveAt(0)
                            Next
                        End With
                        ' Updated after the loop, because the loop bounds use the old start.
                        m_minData_RS = decNewValue
                        ChangeData_RS() 'Carrega os valores no gráfico
                    End With

                End If

            End If

        Else
            ' The nested call sees the value equal to m_minData_RS and changes nothing.
            nUDNumInicialRegRS.Value = m_minData_RS

        End If

    End Sub


    ''' <summary>
    ''' Muda o valor mínimo da tabela XS de registros a serem visualizados no gráfico a partir da modificação no numeric da tela.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nUDNumInicialRegXS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumInicialRegXS.ValueChanged
        Dim decNewValue As Decimal = nUDNumInicialRegXS.Value

        If decNewValue <= nUDNumFinalRegXS.Value Then
            If m_bInitOk Then
                ' Raising the start drops row 0, the lowest point shown, once per point.
                If decNewValue > m_minData_XS Then
                    ' REMOVE ITEM DA TABELA DE BAIXO
                    For i As Integer = m_minData_XS To decNewValue - 1
                        dgViewLinXS.Rows.RemoveAt(0)
                    Next
                    m_minData_XS = decNewValue

                    ChangeData_XS() 'Carrega os valores no gráfico

                ElseIf decNewValue < m_minData_XS Then
                    Dim arNewRowXS() As String
                    Dim i As Integer

                    With frmSD3000_Config.dgViewLinXS
                        'ADD ITEM DA TABELA DE CIMA
                        ' Appends the new first points at the end. The loop below rotates them to
                        ' the top.
                        For i = decNewValue - 1 To m_minData_XS - 2
                            arNewRowXS = New String() {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                            dgViewLinXS.Rows.Add(arNewRowXS)
                        Next

                        With dgViewLinXS
                            'Carrega valores sequintes nas linhas de cima e retira uma linha de baixo
                            For i = (m_minData_XS - 1) To (nUDNumFinalRegXS.Value - 1) Step 1
                                arNewRowXS = New String() {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                                dgViewLinXS.Rows.Add(arNewRowXS)
                                dgViewLinXS.Rows.RemoveAt(0)
                            Next i
                        End With
                        ' Updated after the rotation, because the loop bounds depend on the old
                        ' start.
                        m_minData_XS = decNewValue
                        ChangeData_XS() 'Carrega os valores no gráfico
                    End With

                End If

            End If

        Else
            ' Setting the value raises this handler again. It then equals m_minData_XS, so neither
            ' branch runs.
            nUDNumInicialRegXS.Value = m_minData_XS

        End If

    End Sub

End Class
