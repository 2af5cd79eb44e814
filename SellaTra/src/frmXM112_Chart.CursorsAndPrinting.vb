' Holds the chart form's cursor, interactivity, axis-reset, image-export and printing logic, plus
' a one-time upgrade that adds a Date_Time_Text column to the equipment's chart table.
' Sub_LoadControls fills the combo boxes, creates the two axis cursors and selects the first
' entries, which raises the change handlers that route into UpdateCursorFromControls. That method
' and the interactivity-tool handler share m_Chart, the two m_ cursors and
' primaryXAxis/primaryYAxis, which record the axes currently holding the cursors. The combo box
' item order matters throughout, since every handler branches on SelectedIndex instead of on the
' item text.
Imports DAO
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports System.Drawing.Printing

Partial Public Class frmXM112_Chart
    Inherits System.Windows.Forms.Form

#Region "Funções Auxiliares"

    ''' <summary>
    ''' Adds the Date_Time_Text column to the "&lt;equipment&gt;Grafico" table of the trend history
    ''' database when it is missing, then fills it from Date_Time for every row. The fill runs only
    ''' in the pass that creates the column, so rows written later are not touched here. Any error
    ''' is swallowed after the wait cursor is cleared, and the Finally block closes the database on
    ''' both paths.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        Dim db As Database = Nothing

        Try

            Application.UseWaitCursor = True

            Dim ID_Equipamento As Integer = Nothing
            Dim strNomeEquipamento As String = ""

            Sub_GetIDandNomeEqui(ID_Equipamento, strNomeEquipamento)

            ' The equipment name from Sub_GetIDandNomeEqui picks which table is checked, so it
            ' must be set before this point.
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If MOD_FunBool_CampoExistente(db, "[" & strNomeEquipamento & "Grafico]", "Date_Time_Text") = False Then

                ' Text field of length 255; the three False flags are passed through to
                ' Mod_SubAdicionaCampo unchanged.
                Mod_SubAdicionaCampo(db, "[" & strNomeEquipamento & "Grafico]", "Date_Time_Text", DataTypeEnum.dbText, 255, False, False, False)

                ' Dynaset so the rows can be edited in place; rows are walked in IndexTotal order,
                ' one Edit/Update pair per row.
                Dim rs As Recordset = db.OpenRecordset("SELECT * FROM [" & strNomeEquipamento & "Grafico] ORDER BY IndexTotal ASC;", RecordsetTypeEnum.dbOpenDynaset)
                If Not rs.EOF Then
                    While Not rs.EOF

                        rs.Edit()
                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value
                        rs.Update()

                        rs.MoveNext()

                    End While

                    rs.MoveLast()
                End If

                rs.Close()

            End If

            Application.UseWaitCursor = False

        Catch exerror As Exception

            Application.UseWaitCursor = False

        Finally

            If db IsNot Nothing Then db.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Fills the form's lists and creates the cursors. The item order in each list must match the
    ''' Select Case indexes in UpdateCursorFromControls and
    ''' InteractivityToolComboBox_SelectedIndexChanged.
    ''' </summary>
    Private Sub Sub_LoadControls()

        Dim ID_Equipamento As Integer = Nothing
        Dim strNomeEquipamento As String = ""

        Sub_GetIDandNomeEqui(ID_Equipamento, strNomeEquipamento)

        ' Pen order maps to Y axes in UpdateCursorFromControls: 0 primary Y, 1 secondary Y, 2
        ' m_BlueAxis, 3 m_BrownAxis.
        CursorPen.Items.Add("Entrada")
        CursorPen.Items.Add("Saída 1")
        CursorPen.Items.Add("Temperatura")

        ' Only equipment 25 gets the fourth pen and its Saída 2 controls, so CursorPen index 3 can
        ' only be chosen for that equipment.
        If ID_Equipamento = 25 Then
            CursorPen.Items.Add("Saída 2")

            chkSaida2.Visible = True
            txtSaida2.Visible = True
        End If

        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' SelectedIndex of both snap-mode lists is assigned straight to AxisValueSnapMode, so the
        ' item order must follow the enum's value order.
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

        ' Must be set before the SelectedIndex assignments below, because those raise handlers
        ' that read m_Chart.
        m_Chart = chartControl.Charts(0)


        ' Each cursor's BeginEndAxis is the opposite axis, given as an integer id through Fix. The
        ' cursor attached to X spans along primary Y, and vice versa.
        m_HorizontalAxisCursor = New NAxisCursor
        m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryY)
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged
        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' Raises MouseMoveCheckBox_CheckedChanged, which already runs UpdateCursorFromControls
        ' while CursorPen has no selection yet, so no pen case matches in that pass.
        MouseMoveCheckBox.Checked = True

        ' CursorPen is set before InteractivityToolComboBox, so primaryXAxis and primaryYAxis are
        ' already assigned when the tool handler clears their cursors.
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0


        ' Selects the chart in the controller so the interactivity tools act on it.
        Dim chart As Nevron.Chart.NChart = Me.chartControl.Charts(0)
        Me.chartControl.Controller.Selection.Clear()
        Me.chartControl.Controller.Selection.Add(chart)

    End Sub
    ''' <summary>
    ''' Rebuilds cursor placement, snap modes, mouse synchronisation and the single range selection
    ''' from the current state of the controls. It is called by every cursor-related control
    ''' handler. Any exception ends in a generic error box.
    ''' </summary>
    Private Sub UpdateCursorFromControls()

        Try

            Dim ID_Equipamento As Integer = Nothing
            Dim strNomeEquipamento As String = ""

            Sub_GetIDandNomeEqui(ID_Equipamento, strNomeEquipamento)


            ' Combo indexes are used as enum values, e.g. index 3 ("Minor ticks") gives
            ' AxisValueSnapMode value 3.
            m_HorizontalAxisCursor.AxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            m_VerticalAxisCursor.AxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' Equipment 24 handles pens 0 to 2 only; any other ID also handles pen 3
            ' (m_BrownAxis). An index with no case leaves both cursors detached after the clear
            ' above.
            If ID_Equipamento = 24 Then
                Select Case CursorPen.SelectedIndex

                    Case 0

                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        '' add new cursor to the primary X axis and primary Y axis
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 1
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        '' add new cursor to the primary X axis and primary Y axis
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 2
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        '' add new cursor to the primary X axis and primary Y axis
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                End Select

            Else

                Select Case CursorPen.SelectedIndex

                    Case 0

                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        '' add new cursor to the primary X axis and primary Y axis
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 1
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        '' add new cursor to the primary X axis and primary Y axis
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 2
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        '' add new cursor to the primary X axis and primary Y axis
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 3
                        primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        '' add new cursor to the primary X axis and primary Y axis
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)


                End Select

            End If

            ''configure the cursor to move automatically to MouseMove
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = Nevron.GraphicsCore.MouseAction.None
            m_VerticalAxisCursor.SynchronizeOnMouseAction = Nevron.GraphicsCore.MouseAction.None

            ' Flags are OR-ed onto the None reset above, e.g. Down and Move checked gives Down Or
            ' Move, so unchecking a box drops its flag on the next call.
            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                Or Nevron.GraphicsCore.MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction _
                    Or Nevron.GraphicsCore.MouseAction.Down

            End If

            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                Or Nevron.GraphicsCore.MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction _
                    Or Nevron.GraphicsCore.MouseAction.Up

            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                Or Nevron.GraphicsCore.MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction _
                    Or Nevron.GraphicsCore.MouseAction.Move

            End If

            ''create the range selection
            Dim chart As NCartesianChart = chartControl.Charts(0)
            Dim range_selection As NRangeSelection

            ' Cleared first so repeated calls keep exactly one range selection on the chart.
            chart.RangeSelections.Clear()

            'add only range selection
            range_selection = New NRangeSelection()
            '' use PrimaryX and PrimaryY as default values in range selection
            range_selection.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
            ' The range selection stays on the primary axes whichever pen holds the cursors.
            range_selection.VerticalAxisId = Fix(StandardAxis.PrimaryY)
            range_selection.HorizontalAxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            range_selection.VerticalAxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex


            ''add the range selection to the chart
            chart.RangeSelections.Add(range_selection)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Shared by optHoras and optDias: enables only the up-down box of the checked unit, with days
    ''' as the fallback when neither minutes nor hours is checked, then rescales the time axis.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(sender As Object, e As EventArgs) Handles optMinutos.CheckedChanged

        If optMinutos.Checked Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False

        Else

            If optHoras.Checked Then
                nUDMinutos.Enabled = False
                nUDHoras.Enabled = True
                nUDDias.Enabled = False
            Else
                nUDMinutos.Enabled = False
                nUDHoras.Enabled = False
                nUDDias.Enabled = True
            End If

        End If

        Call SubUpdateScalaTempoX()

    End Sub
    Private Sub nUDMinutos_ValueChanged(sender As Object, e As EventArgs) Handles nUDMinutos.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDHoras_ValueChanged(sender As Object, e As EventArgs) Handles nUDHoras.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' Only takes effect while cmdIniciar is enabled; otherwise the scale is left as it is.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowScale.CheckedChanged

        If cmdIniciar.Enabled Then

            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired elsewhere. It turns on paging for both
    ''' primary axes while cmdIniciar is enabled.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(sender As Object, e As EventArgs)

        If cmdIniciar.Enabled Then

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Acts on vertAxisCursor and horzAxisCursor, which are fields separate from the m_ cursors
    ''' configured in UpdateCursorFromControls, forcing them to minor-tick snapping on every mouse
    ''' down.
    ''' </summary>
    Private Sub chartControl_MouseDown(sender As Object, e As MouseEventArgs) Handles chartControl.MouseDown

        Me.vertAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
        Me.horzAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks

    End Sub
#End Region

    ''' <summary>
    ''' Installs the one tool matching the selected index and sets cursor and scroll-bar state for
    ''' it. Index 0 ("None") still installs an axis scroll tool.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        '' update the interactivity tool in the chart control controller

        Try

            Dim tool As Nevron.Chart.WinForm.NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex

                Case 0

                    tool = New Nevron.Chart.WinForm.NAxisScrollTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()


                Case 1

                    ' This scroll tool is added to the controller's tool list, which the Clear
                    ' near the end of this method empties again.
                    Dim ScrollTool As New Nevron.Chart.WinForm.NAxisScrollTool

                    Me.chartControl.Controller.Tools.Add(ScrollTool)

                    Dim chart As Nevron.Chart.NChart = Me.chartControl.Charts(0)

                    tool = m_DataZoomTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                ' Data Cursor is the only mode that re-attaches the cursors, onto the axes last
                ' chosen by UpdateCursorFromControls.
                Case 2

                    tool = m_DataCursorTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    '' add new cursor to the primary X axis and primary Y axis
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3

                    ' The status test passes only when every bit of gcstOLTrendState is set in
                    ' gintOnLineStatus.
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If

                    tool = New Nevron.Chart.WinForm.NAxisScrollTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()


                    ' The scroll bar and its reset button are shown only while cmdIniciar is
                    ' enabled; otherwise they are hidden.
                    If cmdIniciar.Enabled Then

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

                Case 4

                    tool = New Nevron.Chart.WinForm.NZoomTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()


                Case 5

                    tool = New Nevron.Chart.WinForm.NOffsetTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()


            End Select

            ' Any tool other than Scroll Bar hides the X scroll bar, so switching away from index
            ' 3 removes it.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then

                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False

            End If

            ' Clearing first leaves exactly this one tool active.
            Me.chartControl.Controller.Tools.Clear()
            Me.chartControl.Controller.Tools.Add(tool)

            Me.chartControl.Refresh()


        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try


    End Sub
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub
    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub
    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub
    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub
    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub
    ''' <summary>
    ''' Reloads the history chart, removes the cursors, turns off Y paging and fits the primary Y
    ''' axis to the loaded value range.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Application.UseWaitCursor = True

        ' Runs first so fdblValorMin and fdblValorMax hold the values of the reloaded data before
        ' the axis range is built from them.
        Call Me.SubHistoricoXM112Chart()

        Dim axis As Nevron.Chart.NAxis = Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()


        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

        ' Once this block runs the box is unchecked, so the range below comes from fdblValorMin
        ' and fdblValorMax.
        If chkShowScale.Checked Then
            chkShowScale.Checked = False
        End If

        If chkShowScale.Checked = True Then

            If fdbdMinValueEntrada = fdbdMaxValueEntrada Then
                fdbdMaxValueEntrada = fdbdMinValueEntrada + 10
            End If

            axis.View = New NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdbdMinValueEntrada, fdbdMaxValueEntrada), True, True)

        Else

            ' A zero-width range is widened by 10, e.g. min = max = 50 gives an axis from 50 to
            ' 60.
            If fdblValorMax = fdblValorMin Then
                fdblValorMax = fdblValorMin + 10
            End If

            axis.View = New NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdblValorMin, fdblValorMax), True, True)

        End If

        ' With the box unchecked, setting it True then False raises CheckedChanged twice. While
        ' cmdIniciar is enabled, that calls ShowScale(True) and then ShowScale(False), with a
        ' refresh after each.
        If chkShowScale.Checked Then
            chkShowScale.Checked = False
        Else
            chkShowScale.Checked = True
            chkShowScale.Checked = False
        End If

        chartControl.Refresh()

        Application.UseWaitCursor = False

    End Sub
    Private Sub chartControl_PaddingChanged(sender As System.Object, e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub
    ''' <summary>
    ''' Exports the chart as a JPEG to the chosen file and also copies a JPEG of it to the
    ''' clipboard. Any failure shows a single warning.
    ''' </summary>
    Private Sub cmdSaveChart_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveChart.Click

        Using FileDialog As New SaveFileDialog

            Try

                ' "Working" is appended with no separator, so gstrAppPath must already end with
                ' one.
                FileDialog.InitialDirectory = gstrAppPath & "Working"
                FileDialog.Filter = "(*.jpg)|*.jpg"

                FileDialog.Title = "Salvar gráfico."

                If FileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    Dim Directory As String = FileDialog.FileName

                    ' The file image is fixed at 500 x 400 at screen resolution, whatever the
                    ' control's size on screen.
                    chartControl.ImageExporter.SaveToFile(Directory, New Nevron.GraphicsCore.NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution, New Nevron.GraphicsCore.NJpegImageFormat())
                    chartControl.ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat())

                End If

            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
            End Try

        End Using

    End Sub
    Private Sub nUDDias_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDDias.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
    Private Sub optHoras_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub
    Private Sub optDias_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub
    Private Sub dtpDataFinal_CausesValidationChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub
    ''' <summary>
    ''' Lays out one page inside the margins: header at the top, footer at the bottom, chart in the
    ''' space between. E.g. a margin height of 900 with 23-unit header and footer lines leaves 854
    ''' for the chart.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim rect As Rectangle = ev.MarginBounds
        Dim margin_bounds As New RectangleF(rect.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ''Header and footer texts
        Dim header_text As String = "Custom Header"
        Dim footer_text As String = "Custom Footer"
        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        ''measure header and footer texts
        Dim header_text_size As SizeF = ev.Graphics.MeasureString(header_text, font)
        Dim footer_text_size As SizeF = ev.Graphics.MeasureString(footer_text, font)

        ''define header rectangle
        Dim header_rect As New RectangleF(margin_bounds.Left, margin_bounds.Top, margin_bounds.Width, header_text_size.Height)

        ''draw header
        ev.Graphics.DrawString(header_text, font, brush, header_rect)

        ''draw the chart
        Dim chart_view_rect As New Nevron.GraphicsCore.NRectangleF(margin_bounds.Left, header_rect.Bottom, margin_bounds.Width, margin_bounds.Height - header_text_size.Height - footer_text_size.Height)
        ' The print view draws the chart document onto the page's Graphics and is disposed right
        ' after printing.
        Dim print_view As New Nevron.Chart.View.NChartPrintView(chartControl.Document, ev.Graphics)

        print_view.Print(chart_view_rect)

        print_view.Dispose()

        ''define footer rectangle
        Dim footer_rect As New RectangleF(margin_bounds.Left, margin_bounds.Bottom - footer_text_size.Height, margin_bounds.Width, footer_text_size.Height)

        ''draw footer
        ev.Graphics.DrawString(footer_text, font, brush, footer_rect)

        ' The font and brush are created per page, so they are released before the next page
        ' event.
        font.Dispose()
        brush.Dispose()

    End Sub
    ''' <summary>
    ''' Shows Page Setup seeded from m_PrintDocument, copies the chosen settings back, then previews
    ''' m_PrintDocument. The preview pages come from that document's PrintPage handling.
    ''' </summary>
    Private Sub NButton1_Click(sender As System.Object, e As System.EventArgs) Handles NButton1.Click
        ''Implements the button to allow the user to setup the page

        Try

            '' create the Page Setup dialog and set the initial values that
            '' should be displayed
            Using dialog As PageSetupDialog = New PageSetupDialog()
            dialog.PrinterSettings = m_PrintDocument.PrinterSettings
            dialog.PageSettings = m_PrintDocument.DefaultPageSettings

            '' show the Page Setup dialog
            Dim result As DialogResult = dialog.ShowDialog()
            ' Cancel leaves m_PrintDocument unchanged and skips the preview; the Using block still
            ' disposes the dialog.
            If result = System.Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            '' set the values set by the user to the print document
            m_PrintDocument.PrinterSettings = dialog.PrinterSettings
            m_PrintDocument.DefaultPageSettings = dialog.PageSettings

            '' create the Print Preview dialog with the print document
            Using print_preview As PrintPreviewDialog = New PrintPreviewDialog()
            print_preview.Document = m_PrintDocument

            '' show the Print Preview dialog
            print_preview.ShowDialog()
            End Using
            End Using


        Catch ex As Exception
            ' Any exception is shown with its own message and not rethrown.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
