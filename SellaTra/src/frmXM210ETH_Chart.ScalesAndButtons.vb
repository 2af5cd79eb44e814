' Partial code of the trend chart form that styles the chart's value axes, builds labelled line
' series and runs the start, stop and history buttons of trend recording. AjusteScalaEixos gives
' each of seventeen axes its own linear scale in one colour, and CreateLineSeries adds a line
' series and hands it back for the caller to fill. Recording state lives in the shared bit field
' gintOnLineStatus: start needs the online bit and a history file path before it sets the trend
' bit, and stop clears that bit. The enabled states of the three buttons follow the trend bit, and
' the stop handler reads the start button's state to decide whether to act.
Imports Nevron.Chart
Imports Nevron.Chart.VBChartUtils
Imports Nevron.Chart.Windows
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.Data
Imports System.Array

Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one NLinearScaleConfigurator per axis, sixteen numbered axes plus the TEMP axis, and
    ''' tints the ruler, its border, the inner and outer major ticks and the label text with that
    ''' axis's colour, so each axis can be matched to its curve by colour.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim scaleConfig As New Nevron.Chart.NLinearScaleConfigurator

        m_AxBrown_C1.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.Brown)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.Brown
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Brown
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Brown
            ' Only this first axis draws minor grid lines, on the back wall and the floor.
            .MinorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.Brown)
            ' "#0.##" keeps at least one integer digit and at most two decimals, with no trailing
            ' zeros: 3.14159 shows as "3.14", 5 as "5" and 0.5 as "0.5".
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        ' The variable is pointed at a new object, so the axis configured above keeps its own
        ' configurator and the settings below reach only this axis.
        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkBlue_C2.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkBlue)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkBlue
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkBlue
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkBlue
            ' The second and third axes draw major grid lines, not minor ones, on the back wall
            ' and the floor.
            .MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkBlue)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkCyan_C3.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkCyan)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkCyan
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkCyan
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkCyan
            .MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkCyan)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGoldenrod_C4.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkGoldenrod)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkGoldenrod
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkGoldenrod
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkGoldenrod
            ' From this axis on, no grid walls are set, so only the first three axes add grid
            ' lines to the plot.
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkGoldenrod)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGray_C5.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkGray)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkGray
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkGray
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkGray
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkGray)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGreen_C6.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkGreen)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkGreen
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkGreen
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkGreen
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkGreen)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkKhaki_C7.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkKhaki)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkKhaki
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkKhaki
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkKhaki
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkKhaki)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkMagenta_C8.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkMagenta)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkMagenta
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkMagenta
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkMagenta
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkMagenta)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkOrange_C9.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkOrange)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkOrange
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkOrange
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkOrange
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkOrange)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkRed_C10.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkRed)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkRed
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkRed
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkRed
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkRed)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkSalmon_C11.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkSalmon)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkSalmon
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkSalmon
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkSalmon
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkSalmon)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkSeaGreen_C12.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkSeaGreen)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkSeaGreen
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkSeaGreen
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkSeaGreen
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkSeaGreen)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkTurquoise_C13.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkTurquoise)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkTurquoise
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkTurquoise
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkTurquoise
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkTurquoise)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkViolet_C14.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkViolet)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DarkViolet
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkViolet
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DarkViolet
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkViolet)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDeepPink_C15.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DeepPink)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.DeepPink
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.DeepPink
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.DeepPink
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DeepPink)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxLightBlue_C16.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.LightBlue)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.LightBlue
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.LightBlue
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.LightBlue
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.LightBlue)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

        scaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        ' The TEMP axis gets the same styling as the numbered axes, in Magenta.
        m_AxMagenta_TEMP.ScaleConfigurator = scaleConfig
        With scaleConfig
            .RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.Magenta)
            .RulerStyle.BorderStyle.Color = System.Drawing.Color.Magenta
            .InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Magenta
            .OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Magenta
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.Magenta)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

    End Sub

    Private Sub UpdateDateTimeScale()
        ' Returns before the chart is refreshed when no date-time scale exists yet, so calling
        ' this early does nothing.
        If m_DateTimeScale Is Nothing Then
            Return
        End If

        Dim secondOptions As New ArrayList

        ' Create the units array
        Dim enumeratorUnits(secondOptions.Count - 1) As Nevron.NDateTimeUnit
        Dim iCount As Integer = 0
        While iCount < enumeratorUnits.Length
            Try
                ' A conversion failure is swallowed and leaves that slot at its default unit
                ' value, and the loop moves on to the next item.
                enumeratorUnits(iCount) = CType(secondOptions(iCount), Nevron.NDateTimeUnit)
            Catch ex As Exception

            End Try
            iCount += 1
        End While

        ' Apply the date/time unit sets
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = enumeratorUnits

        ' Redraw the chart
        m_Chart.Refresh()
    End Sub

    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        ' Series.Add returns a general series, and CType throws InvalidCastException if the added
        ' object is not an NLineSeries.
        Dim seriesBarras As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' With X values turned on, points are placed by the X value stored with each one rather
        ' than by their index, so callers must supply an X for every point.
        seriesBarras.UseXValues = True
        ' Only darkColor is used for the line, its markers and their border.
        seriesBarras.BorderStyle.Color = darkColor

        With seriesBarras
            With .DataLabelStyle
                ' Each label shows the point's value, then its label text, separated by a space.
                .Format = "<value> <label>"
                .TextStyle.BackplaneStyle.Visible = False
                ' A zero-pixel stroke hides the arrow line, while the arrow length of 2.5% of the
                ' parent still sets the label apart from its point.
                .ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
                .ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
            End With

            ' Make the font 8 points
            seriesBarras.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)

            ' Turn on the data labels
            seriesBarras.DataLabelStyle.Visible = True

            ' Inflate the series margins
            seriesBarras.InflateMargins = True

            ' Makes the series marker vislbe and chnage it's shape it a circle.
            seriesBarras.MarkerStyle.Visible = True
            seriesBarras.MarkerStyle.BorderStyle.Color = darkColor
            seriesBarras.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
            ' The marker shape set is PointShape.Cylinder, 2% of the parent wide and high, filled
            ' and bordered in darkColor to match the line.
            seriesBarras.MarkerStyle.PointShape = PointShape.Cylinder
            seriesBarras.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
            seriesBarras.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)
        End With

        ' The series is already in m_Chart.Series, so the caller only adds data and need not add
        ' it again.
        Return seriesBarras
    End Function

    ''' <summary>
    ''' Sets marker and data-label visibility on their own, so (True, False) shows the dots without
    ''' numbers and (False, True) shows numbers without dots.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As Nevron.Chart.NLineSeries, ByVal pblnMarcador As Boolean, _
  ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function

    Private Sub cmdIniciar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        '----- If Comm is not active, don't start
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            ' The message index is offset by gintLanguage, so with gintLanguage at 1 the string at
            ' index 360 is shown.
            MsgBox(GetStrings(359 + gintLanguage), vbInformation)
            Exit Sub
        End If

        ' The Nothing check must come before the Length test below, since reading Length on a
        ' Nothing string throws NullReferenceException.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' An empty path is refused the same way as a missing one, so recording only starts once a
        ' history file has been chosen.
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Start and History are disabled while recording, so the history file cannot be changed
        ' mid-run, and Stop becomes the only way out.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        ' Or sets the trend bit and keeps the other bits; if the field holds only the online bit,
        ' the result holds both.
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState

    End Sub

    Private Sub cmdParar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdParar.Click
        ' An enabled Start button means recording is not running, so there is nothing to stop and
        ' the flag is left alone.
        If cmdIniciar.Enabled = True Then
            Exit Sub
        End If
        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        ' And Not clears only the trend bit: with the online and trend bits both set, just the
        ' online bit remains, which also leaves Start usable again.
        gintOnLineStatus = gintOnLineStatus And Not gcstOLTrendState

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHistorico.Click

        Dim intID As Integer
        Dim strNomeEquipamento As String

        strNomeEquipamento = ""
        intID = 0

        ' The ID and equipment name are reset first and passed to Sub_GetIDandNomeEqui, which can
        ' write back through them since VB passes arguments by reference unless declared ByVal.
        Call Sub_GetIDandNomeEqui(intID, strNomeEquipamento)


        ' Show opens the history form without blocking, so this form stays usable while it is
        ' open.
        frmHistorico.Show()

    End Sub

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        ' The time scale is rebuilt from the pickers before dtDataInicial takes the new start
        ' value.
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged
    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter
    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated
    End Sub
End Class
