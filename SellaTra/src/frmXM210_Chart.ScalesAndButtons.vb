' Gives the form's chart its axis scales and line series, and handles the Start, Stop and History
' buttons and the two date pickers. AjusteScalaEixos gives each of seventeen axes its own linear
' scale configurator and paints every part of that axis in a single color, so each axis can be
' matched to its series by color. CreateLineSeries adds a styled line series to m_Chart and
' returns it, and MostrarMarcador_Valor later switches that series' markers and value labels on or
' off. Start and Stop set and clear a trend-recording bit in the shared flag word
' gintOnLineStatus, and they swap the Enabled state of the three buttons so that only one of Start
' or Stop is usable at a time. The date pickers refresh the time scale and then store their new
' values in form fields.
Option Strict Off
Option Explicit On

Imports Nevron
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.Chart

Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form

#Region "Chart"

    ''' <summary>
    ''' Gives each Y axis, plus the m_AxMagenta_TEMP axis, its own new NLinearScaleConfigurator.
    ''' Every block sets the same four things: ruler fill and border, inner and outer major ticks,
    ''' label text fill, and a numeric label format. All of these use one color per axis, so the
    ''' axis color is the only visible key to which series an axis belongs. To add an axis, copy a
    ''' whole block and change both the axis field and every color in it.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim l_ScaleConfigurator As NLinearScaleConfigurator

        'eixo Y da esquerda 1
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxBrown_C1.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown

        ' Only the first axis shows minor gridlines, and only on the left wall and the floor. The
        ' next two axes set major gridlines on the same walls. The remaining axes leave grid walls
        ' at the configurator's defaults.
        l_ScaleConfigurator.MinorGridStyle.ShowAtWalls = New ChartWallType() _
        {ChartWallType.Left, ChartWallType.Floor}

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' "#0.##" always prints at least one integer digit and at most two decimals. For example,
        ' 3.14159 prints as "3.14", 0.5 as "0.5" and 12 as "12".
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 2
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkBlue_C2.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkBlue

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue

        ' Major gridlines for this axis are drawn on the left wall and the floor, alongside the
        ' first axis's minor grid on the same walls.
        l_ScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() _
        {ChartWallType.Left, ChartWallType.Floor}

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 3
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkCyan_C3.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkCyan

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan

        ' The third axis repeats the second axis's major-grid walls. From the fourth axis on, no
        ' ShowAtWalls is set.
        l_ScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() _
        {ChartWallType.Left, ChartWallType.Floor}

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 4
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGoldenrod_C4.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 5
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGray_C5.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGray

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 6
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGreen_C6.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGreen

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 7
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkKhaki_C7.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkKhaki

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 8
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkMagenta_C8.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkMagenta

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 9
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkOrange_C9.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkOrange

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 10
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkRed_C10.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkRed

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 11
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkSalmon_C11.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkSalmon

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 12
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkSeaGreen_C12.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 13
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkTurquoise_C13.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkTurquoise

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 14
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkViolet_C14.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkViolet

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 15
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxDeepPink_C15.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DeepPink

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'eixo Y da esquerda 16
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxLightBlue_C16.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.LightBlue

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' This seventeenth configurator goes to m_AxMagenta_TEMP rather than a numbered left axis,
        ' but it is styled exactly like the sixteen before it.
        l_ScaleConfigurator = New NLinearScaleConfigurator()
        m_AxMagenta_TEMP.ScaleConfigurator = l_ScaleConfigurator

        l_ScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        l_ScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Magenta

        l_ScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        l_ScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Magenta

        l_ScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        l_ScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub   ' AjusteScalaEixos
    ''' <summary>
    ''' Sets which date/time units the scale may choose from automatically, then redraws the chart.
    ''' It returns at once when m_DateTimeScale has not been assigned yet, so it is harmless to call
    ''' before the scale exists.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then Exit Sub
        Dim l_SelectedUnits As ArrayList = New ArrayList()
        Dim l_DateTimeUnits() As NDateTimeUnit


        ' ReDim to Count - 1 gives an array with exactly Count elements. With a count of zero,
        ' ReDim(-1) yields a zero-length array and the loop below does not run.
        ReDim l_DateTimeUnits(l_SelectedUnits.Count - 1)
        Dim i As Integer
        For i = 0 To l_DateTimeUnits.Length - 1
            Try
                ' A cast that fails is swallowed, which leaves that slot as Nothing, and the loop
                ' moves on to the next item.
                l_DateTimeUnits(i) = CType(l_SelectedUnits.Item(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next i

        ' Unit-sensitive formatting lets label text follow whichever unit the scale picks from
        ' AutoDateTimeUnits. Refresh then redraws the chart with the new settings.
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = l_DateTimeUnits
        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a new line series to m_Chart.Series and returns it styled but with no data, so the
    ''' caller must fill in its points. Only darkColor is applied, to the line, the marker border
    ''' and the marker fill. Markers and value labels both start visible; MostrarMarcador_Valor can
    ''' switch them later.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        ' create a line series
        Dim line As NLineSeries = _
            CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)

        ' With UseXValues on, every point needs an explicit X value. Points are placed by those
        ' values instead of by their index.
        line.UseXValues = True  '//add X values for the second series
        'utiliza valores de X da tabela DadosTrend
        line.BorderStyle.Color = darkColor '//set line color
        ' Each data label shows the point's value followed by its label text, separated by a
        ' space.
        line.DataLabelStyle.Format = "<value> <label>" '//hide the percentage part of the data label
        'hide the plane behind the data label text
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' A zero-pixel arrow stroke keeps the callout line from being seen, even though an arrow
        ' length is set just below.
        line.DataLabelStyle.ArrowStrokeStyle.Width = _
           New NLength(0, NGraphicsUnit.Pixel)
        'set the length of the callout line
        line.DataLabelStyle.ArrowLength = _
           New NLength(2.5, NRelativeUnit.ParentPercentage)
        ' Labels use a fixed 8-point Arial font, so their size does not change when the chart is
        ' resized.
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F)
        line.DataLabelStyle.Visible = True
        ' InflateMargins pads the plot so that markers and labels at the edges of the data are not
        ' clipped.
        line.InflateMargins = True  'manter as escalas alinhadas entre as linhas

        'Include the marker style configuration
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker width and height are 2% of the parent's size, so markers grow and shrink with the
        ' chart. Cylinder markers are a 3D point shape.
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line

    End Function   ' CreateLineSeries
    ''' <summary>
    ''' Sets marker visibility from pblnMarcador and data-label visibility from pblnValor on the
    ''' given series. It has no return statement, so it yields Nothing and is called for its side
    ''' effects only.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

#End Region

#Region "Chart Botões Iniciar;Parar;Histórico"

    ''' <summary>
    ''' Starts trend recording. It only proceeds when the form is in online mode and a history file
    ''' path has been chosen. Otherwise it shows a message and leaves the buttons and flags
    ''' untouched.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        'Mensagem caso não esteja no modo OnLine
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The path is checked for Nothing before Length is read, because reading Length on Nothing
        ' would throw. Both failures show the same message.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Button states are switched before the flag is set: Start and History are disabled and
        ' Stop is enabled. cmdParar_Click relies on this to know that recording is running.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        'Ativa gravação no modo OnLine
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState

    End Sub

    ''' <summary>
    ''' Stops trend recording by reversing what cmdIniciar_Click did to the buttons and the flag
    ''' word.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click

        ' An enabled Start button means recording is not running, so there is nothing to stop and
        ' the flags are left alone.
        If cmdIniciar.Enabled = True Then Exit Sub

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        'Desativa gravação no modo OnLine
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLTrendState)

    End Sub

    ''' <summary>
    ''' Reads the equipment id and name into the two locals, then opens frmHistorico. Show is
    ''' modeless, so this form stays usable while the history form is open.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        Dim intIdEquipamento As Integer = 0
        Dim strNomeEquipamento As String = ""
        Call Sub_GetIDandNomeEqui(intIdEquipamento, strNomeEquipamento)
        frmHistorico.Show()

    End Sub

    ''' <summary>
    ''' The scale update runs before dtDataInicial is assigned. During that call, the field still
    ''' holds the previous picker value.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    ''' <summary>
    ''' This handler is empty, so a change in the picker's CausesValidation property does nothing
    ''' here.
    ''' </summary>
    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Entering the final-time picker has no effect; the handler body is empty.
    ''' </summary>
    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    ''' <summary>
    ''' Redraws of the picker trigger no work here.
    ''' </summary>
    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    ''' <summary>
    ''' As with the start date, the scale is refreshed before dtTimeFinal takes the picker's new
    ''' value. During that call, the field still holds the earlier time.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

#End Region

End Class
