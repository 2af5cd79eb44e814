Imports System.Windows.Forms
Imports Nevron
Imports Nevron.Chart
Imports System.Drawing
Imports VB = Microsoft.VisualBasic
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.Chart.Tools
Imports Nevron.Chart.WinForm
Imports System.IO
Imports Nevron.UI

Partial Public Class frmXM112_Chart
    Inherits System.Windows.Forms.Form

#Region "  Variáveis  "

#End Region

    Public Sub SubHistoricoXM112Chart()

        Try
            Dim intEquipamento As Integer 'para verificar se é o xm112 ou xm025
            Dim strNomeEqui As String 'Nome do Path que aponta os valores que foram trend do xm112 -25
            Dim ArrayMaxMin As Array 'Vetor que recebe os valores Maximo e minimo obtidos nas series e vai para ordenação por insercao

            intEquipamento = 0
            strNomeEqui = ""
            Sub_GetIDandNomeEqui(intEquipamento, strNomeEqui) '-Encontrar ID XM112 ou XM025, isto pois, os dois aparelhos usam a mesma tela. Carrega nome do equi que será usado como path para endereco do historico
            ' Stays True while the series are loaded and the pickers below are assigned. Each
            ' assignment that changes a picker value raises its ValueChanged handler.
            fblnControlChart = True

            Dim connADO As New OleDb.OleDbConnection
            Dim cmdADO As New OleDb.OleDbCommand
            Dim dataadapter As New OleDb.OleDbDataAdapter

            connADO.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmdADO.Connection = connADO
            ' The table name is built from the equipment name. Jet OLE DB binds ? placeholders by
            ' position, so the parameter name passed below is not used to match.
            cmdADO.CommandText = "Select * From [" & strNomeEqui & "_Grafico]  Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            cmdADO.Parameters.AddWithValue("Sequencia", gstructDadosTrend.sintHistoricoSequencia)

            dataadapter.SelectCommand = cmdADO
            Dim dt As DataTable
            dt = New DataTable

            dataadapter.Fill(dt)


            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(dt, "Entrada")

            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

            'DE MOMENTO SÓ TEM UMA SAIDA NO XM112 20/06/2012
            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(dt, "Saida1") ' -> Atribui os valores de Y
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(dt, "Date_Time")


            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dt, "Temperatura") ' -> Atribui os valores de Y
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")


            'Se for o equipamento xm-25 , exibir o trend da saida2
            If intEquipamento = 25 Then
                'DE MOMENTO SÓ TEM UMA SAIDA NO XM025 '20/06/2012
                NlineSaida2.Values.Clear()
                NlineSaida2.Values.FillFromDataTable(dt, "Saida2") ' -> Atribui os valores de Y
                NlineSaida2.XValues.Clear()
                NlineSaida2.XValues.FillFromDataTable(dt, "Date_Time")

            End If

            AjusteScalaEixos()

            Dim dateTimeScale As NDateTimeScaleConfigurator
            dateTimeScale = New NDateTimeScaleConfigurator
            ' Unit-sensitive formatting is off so every label uses the single fixed pattern set
            ' below.
            dateTimeScale.EnableUnitSensitiveFormatting = False

            dateTimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            dateTimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScale

            'DESMARCA o Marcadores e série no gráfico
            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

            'DESMARCA o Marcadores e série no gráfico
            MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            ' Moves the series off the primary Y axis so that it is scaled only by the secondary
            ' axis.
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True) '-> o 1 é para indicar que vai passar a escala do Axis2 (Verde) do grafico

            'DESMARCA o Marcadores e série no gráfico
            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            ' Each series is switched off the two standard Y axes and onto one custom axis, so its
            ' range does not stretch the other scales.
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True) '-> o 2 é para indicar que vai passar a escala do Axis3 (Azul) do grafico

            If intEquipamento = 25 Then
                'DESMARCA o Marcadores e série no gráfico
                MostrarMarcador_Valor(NlineSaida2, False, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
                NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, True) '-> pos 4 eixo de amarelo escuro

            End If


            If IsNothing(m_Chart) Then
                Exit Sub
            End If


            ' MOSTRA no CHART, os valores limites de maxima e minima de Data_Time do Trend que foi chamado para vizualizar
            Dim dtpMostraChartUltimaDateTime As Date
            Dim dtpMostraChartPrimeiraDateTime As Date

            ' An empty result makes this Rows(-1), which throws IndexOutOfRangeException. That is
            ' caught below, fblnControlChart is reset and nothing after this point runs.
            dtpMostraChartUltimaDateTime = dt.Rows(dt.Rows.Count - 1).Item("Date_Time")
            dtpMostraChartPrimeiraDateTime = dt.Rows(0).Item("Date_Time")

            Dim pagingView As NDateTimeAxisPagingView
            Dim tsIntervalo As TimeSpan
            Dim primeiraDataHora As Date

            Dim difHoraMin As TimeSpan
            difHoraMin = dtpMostraChartUltimaDateTime - dtpMostraChartPrimeiraDateTime

            '-Verifica qual é o papel em maior intervalor de tempo que foi monitorado pelo trend
            If difHoraMin.Days > 0 Then
                tsIntervalo = New TimeSpan(0, CInt(difHoraMin.Days), 0)
                pagingView = New NDateTimeAxisPagingView(dtpMostraChartPrimeiraDateTime, New NDateTimeSpan(Fix(difHoraMin.Days), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan((Fix(((difHoraMin.Days * 24) / 20))), NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf difHoraMin.Hours > 0 Then
                tsIntervalo = New TimeSpan(0, CInt(difHoraMin.Hours), 0)
                pagingView = New NDateTimeAxisPagingView(dtpMostraChartPrimeiraDateTime, New NDateTimeSpan(Fix(difHoraMin.Hours), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan((Fix(((difHoraMin.Hours * 60) / 20))), NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

            ElseIf difHoraMin.Minutes > 0 Then
                tsIntervalo = New TimeSpan(0, CInt(difHoraMin.Minutes), 0)
                pagingView = New NDateTimeAxisPagingView(dtpMostraChartPrimeiraDateTime, New NDateTimeSpan(Fix(difHoraMin.Minutes), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan((Fix(((difHoraMin.Minutes * 60) / 20))), NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            lblTimeInicial.Text = Format(dtpMostraChartPrimeiraDateTime, "HH:mm:ss")
            ' Assigning these pickers can raise their ValueChanged handlers, which call
            ' SubUpdateScalaTempoXFromDateTimePicker and overwrite the dtDataInicial and
            ' dtTimeInicial fields.
            Me.dtpTimeInicial.Value = dtpMostraChartPrimeiraDateTime
            Me.dtpDataInicial.Value = dtpMostraChartPrimeiraDateTime

            ' Last minus the span is the first sample again, so the text box shows the span. Its
            ' whole days are counted into the hours, so 1 day 02:03:04 is shown as 26:03:04.
            primeiraDataHora = dtpMostraChartUltimaDateTime - difHoraMin
            lblTimeFinal.Text = Format(dtpMostraChartUltimaDateTime, "HH:mm:ss")
            Me.dtpTimeFinal.Value = dtpMostraChartUltimaDateTime
            Me.dtpDataFinal.Value = dtpMostraChartUltimaDateTime
            Me.MaskedTextBox1.Text = FunStrDuracao(dtpMostraChartUltimaDateTime - primeiraDataHora)

            ShowSeriesChart()
            chartControl.Refresh()

            connADO.Dispose()
            cmdADO.Dispose()
            dataadapter.Dispose()
            dt.Dispose()

            fblnControlChart = False

            Call Sub_CheckFieldDate_Time_Text()
            'Estas variaveis receberão os valores Maximo e MIm das variavies a serem 
            'inseridas no grafico - UTILIZADO POSTERIORMENTE PARA POSICIONAR NA ESCALA AS VARIAVEIS MUITO DIFERENTES PARA NAO ESBARRAR
            'ENTRE SI - CRENDO COM ISSO SEU PERFEITO POSICIONAMENTO NO CHART NA ÁREA PLOTADA , NAO SOBREPODO EM NADA QUANDO SUAS RESP. FOREM MUITO DIFERENTES
            fdbdMaxValueEntrada = NlineEntrada.Values(NlineEntrada.Values.FindMaxValue)
            fdbdMinValueEntrada = NlineEntrada.Values(NlineEntrada.Values.FindMinValue)
            fdbdMaxValueSaida1 = NlineSaida1.Values(NlineSaida1.Values.FindMaxValue)
            fdbdMinValueSaida1 = NlineSaida1.Values(NlineSaida1.Values.FindMinValue)
            fdbdMaxValueTAMB = NlineTemperatura.Values(NlineTemperatura.Values.FindMaxValue)
            fdbdMinValueTAMB = NlineTemperatura.Values(NlineTemperatura.Values.FindMinValue)
            Dim intResultadoConta As Integer = 0 'Recebe o Conta + 1 para reprsentar o numero de vezes que o While percorrera as Variaveis, evitando percorrer mais vezes desnecessáriamente
            If intEquipamento = 25 Then
                fdbdMaxValueSaida2 = NlineSaida2.Values(NlineSaida2.Values.FindMaxValue)
                fdbdMinValueSaida2 = NlineSaida2.Values(NlineSaida2.Values.FindMinValue)
                intResultadoConta = 7
            Else
                intResultadoConta = 5
            End If
            ' The bound is the last index, so this makes 6 slots (0 to 5) for one output and 8
            ' slots (0 to 7) when intEquipamento is 25, matching the SetValue calls below.
            ArrayMaxMin = New Integer(intResultadoConta) {}

            ' CInt rounds half to even before storing, so 12.5 becomes 12 and 13.5 becomes 14. The
            ' limits kept in fdblValorMax and fdblValorMin are whole numbers.
            ArrayMaxMin.SetValue(CInt(fdbdMaxValueEntrada), 0)
            ArrayMaxMin.SetValue(CInt(fdbdMaxValueSaida1), 1)
            ArrayMaxMin.SetValue(CInt(fdbdMaxValueTAMB), 2)
            ArrayMaxMin.SetValue(CInt(fdbdMinValueTAMB), 3)
            ArrayMaxMin.SetValue(CInt(fdbdMinValueEntrada), 4)
            ArrayMaxMin.SetValue(CInt(fdbdMinValueSaida1), 5)

            '-Utiliza-se a variavel intequipamento = 25 por qque esta pegando da parametrização do proprio cliente, a variavel nmax = 3
            If intEquipamento = 25 Then
                ArrayMaxMin.SetValue(CInt(fdbdMaxValueSaida2), 6)
                ArrayMaxMin.SetValue(CInt(fdbdMinValueSaida2), 7)

            End If
            Call ordenacaoPorInsercao(ArrayMaxMin)

            ' After the ascending sort the last slot holds the largest of all series maxima and
            ' slot 0 the smallest of all minima. For example, maxima 80, 12, 35 and minima 20, 4,
            ' 3 give 80 and 3.
            fdblValorMax = ArrayMaxMin(intResultadoConta) 'pega o vaor maximo superior
            fdblValorMin = ArrayMaxMin(0) 'pega o vaor maximo inferior

        Catch ioex As IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As System.Exception
            fblnControlChart = False

        End Try

    End Sub
#Region "  Mostra Legenda  "
    ''' <summary>
    ''' Sorts ascending in place and compares values as Integer. The comparison is strictly
    ''' greater-than, so equal values keep their order. An array of zero or one element is left as
    ''' it is. For example, {5, 2, 9} becomes {2, 5, 9}.
    ''' </summary>
    Private Sub ordenacaoPorInsercao(ByRef arr As Array)
        ' variáveis de controle
        Dim x As Integer = 0
        Dim ii As Integer = 0
        Dim jj As Integer = 0

        ' loop para percorrer todos os elementos do array
        For ii = 1 To arr.Length - 1

            ' faz uma cópia do elemento  
            x = arr.GetValue(ii)

            'posição anterior do array
            jj = ii - 1

            ' enquanto a posição do array for maior ou igual a zero
            ' e o valor do elemento no array for maior que o valor de x
            Do While jj >= 0 AndAlso CInt(arr.GetValue(jj)) > x
                ' adianta o elemento do array uma casa para frente
                arr.SetValue(arr.GetValue(jj), jj + 1)
                ' decrementa a posição do array
                jj -= 1
            Loop

            ' move o elemento escolhido para a posição livre
            arr.SetValue(x, jj + 1)
        Next
    End Sub 'ordenacaoPorInsercao

    Private Sub AjusteScalaEixos()

        Dim intEquipamento As Integer
        Dim strNomeEqui As String

        intEquipamento = 0
        strNomeEqui = ""
        Sub_GetIDandNomeEqui(intEquipamento, strNomeEqui) '-Carrega nome do equi que será usado como path para endereco do historico

        Dim scale As NLinearScaleConfigurator

        '************************************************
        'RED
        '************************************************	

        scale = New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
        scale.RulerStyle.BorderStyle.Color = Color.Red

        scale.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Red

        ' Only the red scale draws major grid lines on the back and floor walls, so the grid
        ' follows the red axis alone.
        scale.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '************************************************
        'GREEN
        '************************************************	

        scale = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        scale.RulerStyle.BorderStyle.Color = Color.Green

        scale.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Green

        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '************************************************
        'BLUE
        '************************************************	

        scale = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scale

        scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        scale.RulerStyle.BorderStyle.Color = Color.Blue

        scale.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Blue

        scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
        scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' The brown scale is configured only for equipment 25, the only case where a series is
        ' placed on m_BrownAxis.
        If intEquipamento = 25 Then
            'TRATAMENTO DA SAIDA 2 disponivel no xm025

            '************************************************
            'BROWN
            '************************************************	

            scale = New NLinearScaleConfigurator()
            m_BrownAxis.ScaleConfigurator = scale

            scale.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
            scale.RulerStyle.BorderStyle.Color = Color.Brown

            scale.InnerMajorTickStyle.LineStyle.Color = Color.Brown
            scale.OuterMajorTickStyle.LineStyle.Color = Color.Brown

            scale.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
            scale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        End If

    End Sub 'AjusteScalaEixos

    Private Sub UpdateDateTimeScale()

        If m_DateTimeScale Is Nothing Then
            Return
        End If

        ' Get the selected DateTimeUnits
        Dim hIndex As Integer
        Dim dateTimeUnits As ArrayList = New ArrayList()

        ' With an empty list the upper bound is -1, which gives a zero-length array. The loop body
        ' then does not run.
        Dim agrs(dateTimeUnits.Count - 1) As NDateTimeUnit
        For hIndex = 0 To agrs.Length - 1
            Try
                agrs(hIndex) = CType(dateTimeUnits(hIndex), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next

        ' Turning unit-sensitive formatting back on lets the scale choose label formats from the
        ' AutoDateTimeUnits set below.
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = agrs

        m_Chart.Refresh()

    End Sub 'UpdateDateTimeScale

    Private Function CreateLineSeries(ByVal lightColor As System.Drawing.Color, ByVal darkColor As System.Drawing.Color) As NLineSeries

        Dim Nline As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)

        ' Points are placed by their XValues (the Date_Time column) instead of by their index,
        ' which the date-time X scale depends on.
        Nline.UseXValues = True

        ' Set the border style
        Nline.BorderStyle.Color = darkColor

        ' Label Style
        Nline.DataLabelStyle.Format = "<value> <label>"
        Nline.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        Nline.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        Nline.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        Nline.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        ' Labels and markers start visible here. The history load hides them through
        ' MostrarMarcador_Valor.
        Nline.DataLabelStyle.Visible = True
        Nline.InflateMargins = True

        Nline.MarkerStyle.Visible = True
        Nline.MarkerStyle.BorderStyle.Color = darkColor
        Nline.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        Nline.MarkerStyle.PointShape = PointShape.Cylinder
        Nline.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        Nline.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)
        CreateLineSeries = Nline
    End Function

    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        'DESMARCA O VALOR DO GRAFICO COM LINHA
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

#End Region

    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        'Condição para exibir mensagem de online
        If (gintOnLineStatus And AppStatusEnum.intOnline) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information) ' = "Aparelho não está online. Verificar comunicação ou parametrização."
            Exit Sub
        End If

        ' The Nothing test comes first because reading Length on a Nothing string would throw
        ' before the empty-path message could be shown.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) = True Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' While recording, only Parar stays enabled, so a second start or a history reload cannot
        ' begin until recording stops.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        ' Or sets only the recording bit and keeps the online bit and any other status bits.
        gintOnLineStatus = gintOnLineStatus Or AppStatusEnum.intTrendPlotando
    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        ' An enabled Iniciar means recording is not running, so there is nothing to stop.
        If cmdIniciar.Enabled = True Then
            Exit Sub
        Else
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False

            ' And Not clears only the recording bit and leaves the other status bits untouched.
            gintOnLineStatus = gintOnLineStatus And Not (AppStatusEnum.intTrendPlotando)
        End If

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intEquipamento As Integer
        Dim strNomeEqui As String

        intEquipamento = 0
        strNomeEqui = ""
        Sub_GetIDandNomeEqui(intEquipamento, strNomeEqui) '-Carrega nome do equi que será usado como path para endereco do historico

        frmHistorico.Show()
    End Sub

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpDataInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpTimeFinal.CausesValidationChanged
    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles dtpTimeFinal.Enter
    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As InvalidateEventArgs) Handles dtpTimeFinal.Invalidated
    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dtpDataFinal.MouseDown
    End Sub


    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value

    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpTimeInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The cursor value is an OLE Automation date number, so it is converted back to a Date for
        ' display.
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)

        ' Rounded to three decimals, so 12.34567 is shown as 12.346.
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
    End Sub 'OnValueChanged

    Private Sub frmXM112_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stays True while the pickers are set to Now, and each of those assignments can raise a
        ' ValueChanged handler.
        fblnControlChart = True

        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        dtDataInicial = dtpDataInicial.Value
        ' This field reads dtpTimeFinal and the one two lines down reads dtpTimeInicial. Both
        ' pickers were just set from separate calls to Now.
        dtTimeInicial = dtpTimeFinal.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeInicial.Value

        Dim intEquipamento As Integer
        Dim strNomeEqui As String

        intEquipamento = 0
        strNomeEqui = ""
        Sub_GetIDandNomeEqui(intEquipamento, strNomeEqui)

        ' The window title follows the equipment name returned above, since one form serves both
        ' devices.
        Me.Text = strNomeEqui & " Trend"


        '-Load dos controles para selecionar numero da linha de comparação das tabelas dentro de arquivo mdb selecionado e numero de linhas a serem mostradas lado a lado
        Call Sub_LoadControls()

        fblnControlChart = False

    End Sub

End Class
