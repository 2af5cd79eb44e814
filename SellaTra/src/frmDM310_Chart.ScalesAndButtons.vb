' Sets up the look of a trend chart with many axes, and handles the buttons and date picker that
' drive trend recording. AjusteScalaEixos gives each temperature axis its own linear scale in one
' color. Axes 11 to 16 are styled only when the equipment count read through Mod_Comm is 5.
' CreateLineSeries adds series styled to match, and MostrarMarcador_Valor toggles their markers
' and value labels. Start and stop share bit flags in gintOnLineStatus: start needs the online bit
' and a history file path, then sets the trend bit and swaps the enabled buttons, while stop
' reverses both.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives every Y axis a new NLinearScaleConfigurator whose ruler, inner and outer major ticks
    ''' and label text all share one color per axis. Labels use the pattern "#0.##": 3.456 shows as
    ''' 3.46, 2 shows as 2 and 0.5 as 0.5, because the "0" forces one integer digit and each "#"
    ''' decimal appears only when it is nonzero.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        ' escalas dos elementos de operação coletivos em DM310

        Dim intTotEQUIenDataBase As Integer = 0
        Dim strNomeEQUI As String = ""

        ' The count left in intTotEQUIenDataBase after this call decides further down whether axes
        ' 11 to 16 get a scale; it starts at 0, so the block is skipped unless the call changes
        ' it.
        Call Mod_Comm.Sub_GetIDandNomeEqui(intTotEQUIenDataBase, strNomeEQUI)


        '-----------------------------
        ' escala do eixo TEMP1, do EQUI1
        Dim Level1 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        ' Each axis gets its own configurator object, and each block sets properties only on its
        ' own LevelN, so colors set for one axis do not touch another.
        Me.m_AxBrown_C1.ScaleConfigurator = Level1

        ' Fill and border get the same color, so the ruler bar reads as one solid band.
        Level1.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        Level1.RulerStyle.BorderStyle.Color = Color.Brown

        Level1.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        Level1.OuterMajorTickStyle.LineStyle.Color = Color.Brown

        ' Only this first axis shows minor grid lines, drawn on the back and floor walls.
        Level1.MinorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}

        Level1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)


        'ajuste dos valores nas 2 casas decimais
        Level1.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP2, do EQUI2
        Dim Level2 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        Me.m_AxDarkBlue_C2.ScaleConfigurator = Level2

        Level2.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        Level2.RulerStyle.BorderStyle.Color = Color.DarkBlue

        Level2.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        Level2.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue

        ' Major rather than minor grid lines here, on the same back and floor walls as the first
        ' axis; the third axis does the same.
        Level2.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}

        Level2.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)


        'ajuste dos valores nas 2 casas decimais
        Level2.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP3, do EQUI3
        Dim Level3 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        Me.m_AxDarkCyan_C3.ScaleConfigurator = Level3

        Level3.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        Level3.RulerStyle.BorderStyle.Color = Color.DarkCyan

        Level3.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        Level3.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan

        Level3.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}

        Level3.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)


        'ajuste dos valores nas 2 casas decimais
        Level3.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP4, do EQUI4
        Dim Level4 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        ' From this axis on no ShowAtWalls is set, so these scales set only ruler, tick and label
        ' colors and the number format.
        Me.m_AxDarkGoldenrod_C4.ScaleConfigurator = Level4

        Level4.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        Level4.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod

        Level4.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        Level4.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod

        Level4.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)


        'ajuste dos valores nas 2 casas decimais
        Level4.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP5, do EQUI5
        Dim Level5 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        Me.m_AxDarkGray_C5.ScaleConfigurator = Level5

        Level5.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        Level5.RulerStyle.BorderStyle.Color = Color.DarkGray

        Level5.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        Level5.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray

        Level5.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)


        'ajuste dos valores nas 2 casas decimais
        Level5.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP6, do EQUI6
        Dim Level6 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        Me.m_AxDarkGreen_C6.ScaleConfigurator = Level6

        Level6.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        Level6.RulerStyle.BorderStyle.Color = Color.DarkGreen

        Level6.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        Level6.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen

        Level6.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)


        'ajuste dos valores nas 2 casas decimais
        Level6.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP7, do EQUI7
        Dim Level7 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        Me.m_AxDarkKhaki_C7.ScaleConfigurator = Level7

        Level7.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        Level7.RulerStyle.BorderStyle.Color = Color.DarkKhaki

        Level7.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        Level7.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki

        Level7.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)


        'ajuste dos valores nas 2 casas decimais
        Level7.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP8, do EQUI8
        Dim Level8 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        Me.m_AxDarkMagenta_C8.ScaleConfigurator = Level8

        Level8.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        Level8.RulerStyle.BorderStyle.Color = Color.DarkMagenta

        Level8.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        Level8.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta

        Level8.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)


        'ajuste dos valores nas 2 casas decimais
        Level8.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP9, do EQUI9
        Dim Level9 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        Me.m_AxDarkOrange_C9.ScaleConfigurator = Level9

        Level9.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        Level9.RulerStyle.BorderStyle.Color = Color.DarkOrange

        Level9.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        Level9.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange

        Level9.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)


        'ajuste dos valores nas 2 casas decimais
        Level9.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '-----------------------------
        ' escala do eixo TEMP10, do EQUI10
        Dim Level10 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        Me.m_AxDarkRed_C10.ScaleConfigurator = Level10

        Level10.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        Level10.RulerStyle.BorderStyle.Color = Color.DarkRed

        Level10.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        Level10.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed

        Level10.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)


        'ajuste dos valores nas 2 casas decimais
        Level10.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' Exactly 5 is required; any other count, including 0, configures only axes 1 to 10 plus
        ' the magenta axis and leaves axes 11 to 16 as they were.
        If intTotEQUIenDataBase = 5 Then
            '-----------------------------
            ' escala do eixo TEMP11, do EQUI11
            Dim Level11 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
            Me.m_AxDarkSalmon_C11.ScaleConfigurator = Level11

            Level11.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
            Level11.RulerStyle.BorderStyle.Color = Color.DarkSalmon

            Level11.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
            Level11.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon

            Level11.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)


            'ajuste dos valores nas 2 casas decimais
            Level11.LabelValueFormatter = New NNumericValueFormatter("#0.##")


            '-----------------------------
            ' escala do eixo TEMP12, do EQUI12
            Dim Level12 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
            Me.m_AxDarkSeaGreen_C12.ScaleConfigurator = Level12

            Level12.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
            Level12.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen

            Level12.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
            Level12.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen

            Level12.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)


            'ajuste dos valores nas 2 casas decimais
            Level12.LabelValueFormatter = New NNumericValueFormatter("#0.##")


            '-----------------------------
            ' escala do eixo TEMP13, do EQUI13
            Dim Level13 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
            Me.m_AxDarkTurquoise_C13.ScaleConfigurator = Level13

            Level13.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
            Level13.RulerStyle.BorderStyle.Color = Color.DarkTurquoise

            Level13.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
            Level13.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise

            Level13.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)


            'ajuste dos valores nas 2 casas decimais
            Level13.LabelValueFormatter = New NNumericValueFormatter("#0.##")


            '-----------------------------
            ' escala do eixo TEMP14, do EQUI14
            Dim Level14 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
            Me.m_AxDarkViolet_C14.ScaleConfigurator = Level14

            Level14.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
            Level14.RulerStyle.BorderStyle.Color = Color.DarkViolet

            Level14.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
            Level14.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet

            Level14.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)


            'ajuste dos valores nas 2 casas decimais
            Level14.LabelValueFormatter = New NNumericValueFormatter("#0.##")


            '-----------------------------
            ' escala do eixo TEMP15, do EQUI15
            Dim Level15 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
            Me.m_AxDeepPink_C15.ScaleConfigurator = Level15

            Level15.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
            Level15.RulerStyle.BorderStyle.Color = Color.DeepPink

            Level15.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
            Level15.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink

            Level15.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)


            'ajuste dos valores nas 2 casas decimais
            Level15.LabelValueFormatter = New NNumericValueFormatter("#0.##")


            '-----------------------------
            ' escala do eixo TEMP16, do EQUI16
            Dim Level16 As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
            Me.m_AxLightBlue_C16.ScaleConfigurator = Level16

            Level16.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
            Level16.RulerStyle.BorderStyle.Color = Color.LightBlue

            Level16.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
            Level16.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue

            Level16.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)


            'ajuste dos valores nas 2 casas decimais
            Level16.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End If

        '-----------------------------
        ' escala do eixo TEMP_TO, de d200002_TEMP_residual_da_TO
        Dim LevelTEMP_TO As Nevron.Chart.NLinearScaleConfigurator = New NLinearScaleConfigurator
        ' Styled outside the count check, so this axis is configured whatever the equipment count
        ' is.
        Me.m_AxMagenta_TEMP.ScaleConfigurator = LevelTEMP_TO

        LevelTEMP_TO.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        LevelTEMP_TO.RulerStyle.BorderStyle.Color = Color.Magenta

        LevelTEMP_TO.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        LevelTEMP_TO.OuterMajorTickStyle.LineStyle.Color = Color.Magenta

        LevelTEMP_TO.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)


        'ajuste dos valores nas 2 casas decimais
        LevelTEMP_TO.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    End Sub
    ''' <summary>
    ''' Builds the array of automatic date-time units for m_DateTimeScale and turns on
    ''' unit-sensitive formatting, so tick labels can change format with the unit chosen for the
    ''' visible range; returns at once while no date-time scale exists.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Return
        End If
        Dim unitArray As NDateTimeUnit()
        ' unitList holds the candidate units, and its size fixes the length of unitArray below.
        Dim unitList As New ArrayList

        ' ReDim to Count - 1 gives exactly Count slots: 3 items give indexes 0 to 2, and an empty
        ' list gives upper bound -1, a zero-length array, so the loop body never runs.
        ReDim unitArray(unitList.Count - 1)
        For i As Integer = 0 To unitArray.Length - 1
            ' An item that fails to convert to NDateTimeUnit is swallowed, and its slot keeps the
            ' enum's default value instead of aborting the update.
            Try
                unitArray(i) = CType(unitList(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = unitArray
        ' Refresh redraws the chart so the new units and formatting show at once.
        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it typed as NLineSeries; DirectCast narrows
    ''' the result of Series.Add and throws instead of returning Nothing if the type does not match.
    ''' The border and markers use darkColor.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim line As NLineSeries = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' With UseXValues each point is placed at its stored X value, such as a time, instead of
        ' at its position in the series.
        line.UseXValues = True

        line.BorderStyle.Color = darkColor
        'coloquei na legenda o nome do equipamento
        line.DataLabelStyle.Format = "<value> <label>"

        ' Labels have no backplane and a zero-width arrow, so only the text shows near each point,
        ' offset by an arrow length of 2.5 percent of the parent.
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True

        ' InflateMargins makes the axes leave room so markers and labels at the ends of the series
        ' are not cut off at the plot edge.
        line.InflateMargins = True

        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        ' Markers are cylinders sized 2 by 2 percent of the parent, so they scale with the chart
        ' instead of keeping a fixed pixel size.
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line
    End Function
    ''' <summary>
    ''' Sets marker and value-label visibility independently from the two flags, overriding what
    ''' CreateLineSeries turned on; for example, False and True hide the cylinders but keep the
    ''' numbers.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador

        line.DataLabelStyle.Visible = pblnValor
    End Function

    ''' <summary>
    ''' Starts trend recording only when the gcstOnlineState bit is set in gintOnLineStatus;
    ''' otherwise it shows a localized message picked at index 359 offset by gintLanguage and
    ''' changes nothing.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        'desde que nao esteja coleta com historico, podemos bloquear neste momento os comandos
        '12/03/2008 o botao visualização agora REMOVIDO completemente
        If (gintOnLineStatus And gcstOnlineState) = 0 Then

            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)

        Else

            ' The Nothing test must come before reading Length, which would fail on a missing
            ' path; a missing path and an empty path both stop here with the same warning and
            ' leave the buttons untouched.
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." + Chr(10) + Chr(13) + "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." + Chr(10) + Chr(13) + "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Disabling Start and History keeps them from being pressed again while recording;
            ' cmdParar_Click relies on cmdIniciar being disabled to know a run is active.
            cmdIniciar.Enabled = False
            cmdHistorico.Enabled = False
            cmdParar.Enabled = True

            ' Or adds only the trend bit and keeps the others; with only the online bit set, the
            ' result holds both the online and trend bits.
            gintOnLineStatus = (gintOnLineStatus Or gcstOLTrendState)
        End If
    End Sub

    ''' <summary>
    ''' Stops recording only when Start is disabled, the state cmdIniciar_Click leaves after a
    ''' successful start; a click while Start is enabled does nothing.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        If cmdIniciar.Enabled = True Then
            Exit Sub
        End If

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        ' And Not clears just the trend bit, so the online bit and any other flags stay as they
        ' were.
        gintOnLineStatus = (gintOnLineStatus And Not gcstOLTrendState)
    End Sub

    ''' <summary>
    ''' Runs the same equipment lookup as AjusteScalaEixos and then opens frmHistorico, which is
    ''' where the warning in cmdIniciar_Click sends the user to pick the history file.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        '1) é necessário que o sistema tenha um equipamento selecionado para possibilitar salvar o histórico seguindo este padrão
        Dim intTotEQUIenDataBase As Integer = 0
        Dim strNomeEQUI As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intTotEQUIenDataBase, strNomeEQUI)

        frmHistorico.Show()
    End Sub
    ''' <summary>
    ''' The X time scale is refreshed before dtDataInicial takes the new value, so during
    ''' SubUpdateScalaTempoXFromDateTimePicker the field still holds the previous start date.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        ' atualizar escala Data/Tempo do eixo X
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub
    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged


    End Sub
    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter
    End Sub


    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub
End Class
