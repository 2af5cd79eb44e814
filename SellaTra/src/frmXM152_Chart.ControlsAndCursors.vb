' Drives the chart form: it starts and stops trend logging, keeps the date pickers in step with
' the time axis, and connects the axis cursors, range selection and interaction tools to the
' form's lists and check boxes. The trend state is kept as bit flags in gintOnLineStatus, which
' the Start, Stop and Scroll Bar paths read and change. On load, the pickers are set to Now and
' Sub_LoadControls fills the lists, creates the two cursors and sets the starting indices. Those
' index changes raise handlers that call UpdateCursorFromControls, which attaches the cursors to
' the primary X axis and to the Y axis of the chosen pen. Separate routines export the chart as a
' JPEG, print it with a header and footer, and add a Date_Time_Text column to the DAO history
' table.
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class frmXM152_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a line series to m_Chart that is plotted against explicit X values. The border, marker
    ''' outline and marker fill all use darkColor. Data labels show the value and the label as plain
    ''' 8-point Arial text with no backplane. The label arrow has zero width, so it only sets the
    ''' label's offset of 2.5% of the parent. Markers are cylinders sized at 2% of the parent in
    ''' each direction.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim line As NLineSeries = m_Chart.Series.Add(SeriesType.Line)
        line.UseXValues = True
        line.BorderStyle.Color = darkColor
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True
        ' Lets the chart widen its margins so that markers and labels on the outermost points are
        ' not cut off at the plot edge.
        line.InflateMargins = True
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line

    End Function


    ''' <summary>
    ''' Shows or hides the point markers and the value labels of one series independently, so any of
    ''' the four combinations is possible.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function


    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        ' Logging can only start while the gcstOnlineState bit is set. Otherwise a message is
        ' shown from the string table, at entry 359 offset by gintLanguage so the text matches the
        ' current language.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Nothing check must come first, because reading Length on a Nothing string in the
        ' next check would throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Locks Start and History and unlocks Stop, then ORs in the trend bit without disturbing
        ' the other bits in gintOnLineStatus.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        gintOnLineStatus = gintOnLineStatus Or gcstOLTrendState

    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click

        ' An enabled Start button means no trend was started from this form, so there is nothing
        ' to stop.
        If cmdIniciar.Enabled = True Then Exit Sub

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False
        ' Clears only the trend bit. For example, with the online and trend bits both set, And Not
        ' leaves just the online bit.
        gintOnLineStatus = gintOnLineStatus And Not (gcstOLTrendState)

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim ID As Integer = 0
        Dim NomeEqui As String = ""

        ' Fetches ID and NomeEqui before opening the history form modelessly with Show, so the
        ' chart form stays usable.
        Sub_GetIDandNomeEqui(ID, NomeEqui)
        frmHistorico.Show()

    End Sub

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        ' The axis scale is recomputed before the field takes the new picker value. Anything that
        ' reads dtDataInicial during that call still sees the previous value. The other three
        ' picker handlers follow the same order.
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub


    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

    ''' <summary>
    ''' Shared by both cursors. It reads both positions on every change, whichever cursor fired, so
    ''' the two text boxes always show the current pair.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ValorX As String
        Dim ValorY As Double

        ' The horizontal cursor value is an OLE Automation date, so it is turned back into a
        ' DateTime and then implicitly into text in the current culture's format.
        ValorX = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        ' Keeps three decimals for display, e.g. 12.34567 becomes 12.346.
        ValorY = Math.Round(m_VerticalAxisCursor.Value, 3)

        XAxisTextBox.Text = ValorX
        YAxisTextBox.Text = ValorY.ToString

    End Sub

    Private Sub frmXM152_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' fblnControlChart is True only while the pickers and lists are being initialised here; it
        ' goes back to False once Sub_LoadControls returns.
        fblnControlChart = True
        ' Each assignment raises the matching ValueChanged handler whenever the value actually
        ' changes, so the time scale is recomputed during load.
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeFinal.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeInicial.Value

        Sub_LoadControls()

        fblnControlChart = False

    End Sub

    ''' <summary>
    ''' Adds a 255-character text field Date_Time_Text to table XM152_Grafico if the field is
    ''' missing. It then copies every row's Date_Time value into it, walking the rows in IndexTotal
    ''' order. Once the field exists the routine does nothing more than open and close the database.
    ''' Any exception is swallowed, and only the wait cursor is reset.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim strSql As Object
        Dim rdIndex As DAO.Recordset
        Dim db As DAO.Database

        Try
            Application.UseWaitCursor = True
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If MOD_FunBool_CampoExistente(db, "XM152_Grafico", "Date_Time_Text") = False Then
                Mod_SubAdicionaCampo(db, "XM152_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)
                strSql = "SELECT * FROM XM152_grafico ORDER BY IndexTotal ASC;"

                rdIndex = db.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' An empty table skips the back-fill and goes straight to closing the recordset.
                If Not rdIndex.EOF Then
                    Do While Not rdIndex.EOF
                        rdIndex.Edit()
                        ' Each row needs its own Edit and Update pair on the dynaset. Without
                        ' Update the copied value would be lost when the cursor moves.
                        rdIndex.Fields("Date_Time_Text").Value = rdIndex.Fields("Date_Time").Value
                        rdIndex.Update()
                        rdIndex.MoveNext()
                    Loop
                    rdIndex.MoveLast()
                End If
                rdIndex.Close()
            End If
            db.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
        End Try
    End Sub

    Private Sub Sub_LoadControls()
        ' Fill the cursor pen list
        CursorPen.Items.Add("EAI0")
        CursorPen.Items.Add("EAI1")
        CursorPen.Items.Add("EAI2")
        CursorPen.Items.Add("EAI3")
        CursorPen.Items.Add("EAI4")
        CursorPen.Items.Add("TAMB")

        ' Fill the tool and snap mode lists
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' The selected index is assigned straight to AxisValueSnapMode, so these items must follow
        ' that enum's numeric order. The vertical list below obeys the same rule.
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' m_Chart and both cursors must exist before any of the selection changes below, because
        ' their handlers use them.
        m_Chart = chartControl.Charts(0)

        ' Create the axis cursors
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = 0
        ' Both cursors report to the same OnValueChanged handler.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = 2
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' Set view options
        MouseMoveCheckBox.Checked = True

        ' The pen is chosen before the tool so that primaryXAxis and primaryYAxis are set when the
        ' tool handler clears their cursors. The snap-mode changes that follow call
        ' UpdateCursorFromControls again, which attaches the cursors once more after the tool
        ' handler has cleared them.
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0


        ' Select the chart
        Dim boxes As NChart = CType(chartControl.Charts(0), NChart)
        ' Clears any earlier selection so that the chart is the only selected element.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(boxes)

    End Sub

    ''' <summary>
    ''' Rebuilds the whole cursor setup from the current UI state: snap modes, which axes carry the
    ''' cursors, the mouse actions that move them, and a single range selection. Every related list
    ''' and check box handler calls it, so the settings never drift apart. Any exception, such as a
    ''' Nothing pen axis, ends in one generic message.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try

            ' Update the cursor properties from the UI settings
            m_HorizontalAxisCursor.AxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            m_VerticalAxisCursor.AxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' Each case differs only in the Y axis it picks, and X is always PrimaryX. Clearing
            ' before Add keeps each axis from holding the same cursor twice. With no pen selected
            ' (index -1), Case Else leaves the vertical cursor detached, because the previous Y
            ' axis was cleared above.
            Select Case CursorPen.SelectedIndex
                Case 0
                    ' Assign a horizontal and vertical axis for the cursors
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_RedAxis
                    ' Prepare the cursor axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_GreenAxis
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Gray
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Brown
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Black
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 5
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_BlueAxis
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case Else
            End Select

            ' Force the cursors to be synchronized in the same manner
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0
            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
            End If
            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
            End If
            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
            End If

            ' Prepare the range selection
            Dim chart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)
            ' Clearing first keeps exactly one range selection on the chart, however often this
            ' routine runs.
            chart.RangeSelections.Clear()

            Dim selection As New NRangeSelection()
            selection.HorizontalAxisId = 2
            selection.VerticalAxisId = 0
            ' The range selection snaps with the same list indices as the cursors, so both follow
            ' the same rule.
            selection.HorizontalAxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            selection.VerticalAxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex
            chart.RangeSelections.Add(selection)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Shared by all three option buttons, which call it too. It enables only the up-down box for
    ''' the checked unit, and when neither minutes nor hours is checked it falls back to days.
    ''' Switching options raises CheckedChanged on both the button being cleared and the one being
    ''' checked, so the scale can be recomputed twice per switch.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

        If optMinutos.Checked Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If

        SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' Recomputes the time scale after each change of the minute count; the hour and day boxes do
    ''' the same.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged

        SubUpdateScalaTempoX()

    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged

        SubUpdateScalaTempoX()

    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        ' While a trend is running (Start disabled), the scale setting is left alone even though
        ' the check box itself toggles.
        If cmdIniciar.Enabled = False Then Exit Sub

        ShowScale(chkShowScale.Checked)

        chartControl.Refresh()


    End Sub

    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Paging is only turned on while no trend is running, as in the handler above. It enables
        ' paging on both primary axes and never turns it off.
        If cmdIniciar.Enabled = False Then Exit Sub

        ' Enable paging on the axes
        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

        chartControl.Refresh()

    End Sub


    ''' <summary>
    ''' On every mouse press on the chart, vertAxisCursor and horzAxisCursor are set to snap to
    ''' minor ticks.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

    End Sub

    ''' <summary>
    ''' Builds the tool for the selected index. The controller's tool list is then cleared and given
    ''' just that tool, so the last selection replaces the previous one. Only Data Cursor (index 2)
    ''' puts the cursors back on the axes; every other choice removes them. An exception, such as
    ''' primary axes not yet set, shows a generic message.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try

            Dim tool As WinForm.NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex
                ' The "None" entry still installs an axis scroll tool rather than leaving the
                ' controller without a tool.
                Case 0
                    tool = New NAxisScrollTool()
                    ' Prepare the cursor axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1          'DataZoom
                    Dim scrolltool As New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(scrolltool)

                    Dim chart As NChart = chartControl.Charts(0)
                    tool = m_DataZoomTool
                    ' Prepare the cursor axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 2          'Data Cursor
                    tool = m_DataCursorTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3          'Scroll Bar
                    ' Display the scrollbar
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)

                    End If
                    tool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The scroll bar and reset button are shown only while no trend is running,
                    ' and are hidden otherwise.
                    If cmdIniciar.Enabled = True Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                        chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If


                Case 4          'Zoom
                    tool = New NZoomTool()

                    ' Prepare the cursor axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5 'Offset
                    tool = New NOffsetTool()
                    ' Prepare the cursor axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case Else
            End Select

            ' Any choice other than Scroll Bar hides the scroll bar that index 3 may have shown
            ' earlier.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Pen, snap-mode and mouse-action changes all rebuild the full cursor setup through
    ''' UpdateCursorFromControls.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()

    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()

    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()

    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        ' Reloads the chart through SubHistoricoXM152Chart, removes the cursors, turns off paging
        ' on the PrimaryY axis held in primaryZAxis, and sets that axis to the fdbdMinValueXS to
        ' fdbdMaxValueXS range.
        Application.UseWaitCursor = True
        SubHistoricoXM152Chart()
        ' Reset all axes
        Dim primaryZAxis As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        ' Equal limits would give a zero-width range, so the maximum is pushed 10 above the
        ' minimum. For example, 5 and 5 become 5 to 15.
        If fdbdMinValueXS = fdbdMaxValueXS Then
            fdbdMaxValueXS = fdbdMinValueXS + 10
        End If
        primaryZAxis.View = New NRangeAxisView(New NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)
        chartControl.Refresh()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        ' Using disposes the dialog even when the save fails.
        Using varSaveLannetor As New System.Windows.Forms.SaveFileDialog()

            Try
                ' The folder name is appended directly, so gstrAppPath must already end with a
                ' path separator.
                varSaveLannetor.InitialDirectory = gstrAppPath & "Working"
                varSaveLannetor.Filter = "(*.jpg)|*.jpg"
                varSaveLannetor.Title = "Salvar gráfico."

                If varSaveLannetor.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    Dim FileName As String = varSaveLannetor.FileName

                    ' Writes a 500 by 400 JPEG at screen resolution and then puts the same chart
                    ' on the clipboard. A failure in either step shows the same message.
                    chartControl.ImageExporter.SaveToFile(FileName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    Me.chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If
            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
        End Using

    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        ' Hours and days share the minutes handler, which reads every option button itself, so the
        ' sender does not matter.
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub


    ''' <summary>
    ''' Lays out one printed page inside the margin bounds: a header at the top, a footer at the
    ''' bottom, and the chart filling the space between them. The chart height is the margin height
    ''' minus both text heights. For example, a 900-unit margin with 23-unit header and footer
    ''' leaves 854 for the chart.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim bounds As Rectangle = ev.MarginBounds

        Dim printingRect As New RectangleF(bounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)
        Dim strHeader As String = "Custom Header"
        Dim strFooter As String = "Custom Footer"
        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        ' Drawing Header
        Dim headerSize As SizeF = ev.Graphics.MeasureString(strHeader, font)
        ' The footer is measured before drawing starts, because the chart's height depends on it.
        Dim footerSize As SizeF = ev.Graphics.MeasureString(strFooter, font)
        Dim headerRect As New RectangleF(printingRect.Left, printingRect.Top, printingRect.Width, headerSize.Height)
        ev.Graphics.DrawString(strHeader, font, brush, headerRect)

        'Drawing Chart
        Dim chartPrintBounds As New NRectangleF(printingRect.Left, headerRect.Bottom, printingRect.Width, printingRect.Height - headerSize.Height - footerSize.Height)
        Dim printView As New View.NChartPrintView(Me.chartControl.Document, ev.Graphics)

        ' The print view is disposed straight after printing, and the font and brush at the end,
        ' since each one holds drawing resources.
        printView.Print(chartPrintBounds)
        printView.Dispose()

        ' Drawing Footer
        Dim footerRect As New RectangleF(printingRect.Left, printingRect.Bottom - footerSize.Height, printingRect.Width, footerSize.Height)
        ev.Graphics.DrawString(strFooter, font, brush, footerRect)

        font.Dispose()
        brush.Dispose()

    End Sub

End Class
