' Part of the chart form: it keeps the date/time pickers, the two axis cursors, the range
' selection, the interactivity tool and the JPEG export in step with the form's controls. Each
' picker handler rescales the X axis and then stores the picker's value in its dt field. Load
' fills the combo boxes and creates the two NAxisCursor objects, whose ValueChanged events both
' feed OnValueChanged. Every cursor-related combo box and check box routes to
' UpdateCursorFromControls, which stores primaryXAxis and primaryYAxis. The interactivity tool
' handler later reads those two fields, so a pen must be chosen before a tool. fblnControlChart
' stays True for the whole of the load sequence.
Imports VB = Microsoft.VisualBasic
Imports MTGCComboBox
Imports System.Data.OleDb
Imports System.IO
Imports VBChart

Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The field is assigned only after the rescale call, so any code in
    ''' SubUpdateScalaTempoXFromDateTimePicker that reads dtTimeFinal sees the previous value.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    ''' <summary>
    ''' The same order as the other picker handlers applies: rescale first, then store dtDataFinal.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

    ''' <summary>
    ''' Shared by both cursors, so both text boxes refresh whenever either cursor moves. The
    ''' horizontal cursor's value is read as an OLE Automation date and shown as a date string. The
    ''' vertical value is rounded to three decimals, so 12.34567 shows as "12.346".
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As System.Object, ByVal e As EventArgs)

        Me.XAxisTextBox.Text = CStr(Date.FromOADate(m_HorizontalAxisCursor.Value()))
        Me.YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value(), 3).ToString

    End Sub

    ''' <summary>
    ''' Setting each picker to Now raises its ValueChanged handler, which already stores the dt
    ''' fields. The explicit copies that follow make sure all four fields hold the picker values
    ''' even when a value did not change and no event fired.
    ''' </summary>
    Private Sub frmXM210ETH_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        fblnControlChart = True

        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        ' Adding the combo items and setting their indexes inside Sub_LoadControls raises the
        ' cursor and tool handlers while fblnControlChart is still True.
        Call Sub_LoadControls()

        fblnControlChart = False

    End Sub
    ''' <summary>
    ''' Adds a text column Date_Time_Text to XM210ETH_Grafico when it is missing, then fills it from
    ''' Date_Time for every row, walking the rows in IndexTotal order. Once the column exists, later
    ''' calls only open and close the database, so the copy runs just once per database file.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        Dim DbMTGC As DAO.Database
        Dim rsMTGC As DAO.Recordset
        Dim strSQL As Object

        Dim intCt As Integer


        Try

            Application.UseWaitCursor = True


            DbMTGC = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If MOD_FunBool_CampoExistente(DbMTGC, "XM210ETH_Grafico", "Date_Time_Text") = False Then

                ' The new column is a 255-character text field. Each row's Date_Time value is
                ' assigned to it, so the text holds whatever DAO produces when it converts that
                ' value.
                Call Mod_SubAdicionaCampo(DbMTGC, "XM210ETH_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                strSQL = "SELECT * FROM XM210ETH_grafico ORDER BY IndexTotal ASC;"
                rsMTGC = DbMTGC.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' An empty table skips the loop and the MoveLast call, because MoveLast would fail
                ' on a recordset with no rows.
                If rsMTGC.EOF = False Then

                    Do Until rsMTGC.EOF

                        rsMTGC.Edit()

                        rsMTGC.Fields("Date_Time_Text").Value = rsMTGC.Fields("Date_Time").Value

                        rsMTGC.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                        rsMTGC.MoveNext()

                    Loop

                    rsMTGC.MoveLast()

                End If

                rsMTGC.Close()

            End If

            DbMTGC.Close()


            Application.UseWaitCursor = False

            ' Every exception is swallowed here. The caller gets no sign of failure; the handler
            ' only restores the cursor and closes what was opened.
            Exit Sub

        Catch ex As Exception

            Application.UseWaitCursor = False

            Sub_FechaDAO(rsMTGC, DbMTGC)

            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' The item order here is a contract with other code. CursorPen indexes 0 to 16 must match the
    ''' Select Case in UpdateCursorFromControls, and InteractivityToolComboBox indexes 0 to 5 must
    ''' match the cases in its SelectedIndexChanged handler.
    ''' </summary>
    Private Sub Sub_LoadControls()

        Me.CursorPen.Items.Add("Canal 1")
        Me.CursorPen.Items.Add("Canal 2")
        Me.CursorPen.Items.Add("Canal 3")
        Me.CursorPen.Items.Add("Canal 4")
        Me.CursorPen.Items.Add("Canal 5")
        Me.CursorPen.Items.Add("Canal 6")
        Me.CursorPen.Items.Add("Canal 7")
        Me.CursorPen.Items.Add("Canal 8")
        Me.CursorPen.Items.Add("Canal 9")
        Me.CursorPen.Items.Add("Canal 10")
        Me.CursorPen.Items.Add("Canal 11")
        Me.CursorPen.Items.Add("Canal 12")
        Me.CursorPen.Items.Add("Canal 13")
        Me.CursorPen.Items.Add("Canal 14")
        Me.CursorPen.Items.Add("Canal 15")
        Me.CursorPen.Items.Add("Canal 16")
        Me.CursorPen.Items.Add("Temp Amb")

        Me.InteractivityToolComboBox.Items.Add("None")
        Me.InteractivityToolComboBox.Items.Add("Data Zoom")
        Me.InteractivityToolComboBox.Items.Add("Data Cursor")
        Me.InteractivityToolComboBox.Items.Add("Scroll Bar")
        Me.InteractivityToolComboBox.Items.Add("Zoom")
        Me.InteractivityToolComboBox.Items.Add("Offset")
        ' Snap-mode indexes are assigned directly as AxisValueSnapMode values, so these items must
        ' follow the numeric order of that enumeration.
        Me.HorizontalAxisSnapModeComboBox.Items.Add("None")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")
        Me.VerticalAxisSnapModeComboBox.Items.Add("None")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        m_Chart = Me.chartControl.Charts(0)

        ' create our cursors

        ' HORIZONTAL AXIS
        m_HorizontalAxisCursor = New Nevron.Chart.NAxisCursor()
        ' The horizontal-axis cursor is later added to the X axis's cursor list. BeginEndAxis
        ' names the perpendicular Y axis; Fix turns the enum member into the numeric axis id.
        m_HorizontalAxisCursor.BeginEndAxis = Fix(Nevron.Chart.StandardAxis.PrimaryY)
        ' since this is Value Axis Marker, attach to ValueChanged event

        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged
        ' VERTICAL AXIS
        m_VerticalAxisCursor = New Nevron.Chart.NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = Fix(Nevron.Chart.StandardAxis.PrimaryX)

        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged
        ' If this changes the check state, it runs UpdateCursorFromControls while CursorPen has no
        ' selection. In that case the pen Select matches no case and leaves the axes as they were.
        Me.MouseMoveCheckBox.Checked = True

        ' The order of these four lines matters. Choosing the pen sets primaryXAxis and
        ' primaryYAxis, and only then can the tool handler clear their cursors. Tool index 0
        ' removes the cursors that the pen choice just attached. The snap-mode index changes that
        ' follow run UpdateCursorFromControls again and attach them once more.
        Me.CursorPen.SelectedIndex = 0
        Me.InteractivityToolComboBox.SelectedIndex = 0
        Me.HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        Me.VerticalAxisSnapModeComboBox.SelectedIndex = 0


        ' Leaves the first chart as the only entry in the controller selection. It is the same
        ' chart already held in m_Chart.
        Dim chart As Nevron.Chart.NChart
        chart = Me.chartControl.Charts(0)
        Me.chartControl.Controller.Selection.Clear()
        Me.chartControl.Controller.Selection.Add(chart)

    End Sub


    ''' <summary>
    ''' Re-applies every cursor setting from the current control states, whichever control raised
    ''' the event. The steps are: snap modes, the axes for the chosen pen, the mouse synchronization
    ''' flags, and a freshly rebuilt range selection.
    ''' </summary>
    Private Sub UpdateCursorFromControls()

        Try

            ' The combo index is cast straight to the snap-mode enumeration, so "Minor ticks" at
            ' index 3 selects the member whose value is 3.
            m_HorizontalAxisCursor.AxisValueSnapMode = Me.HorizontalAxisSnapModeComboBox.SelectedIndex
            m_VerticalAxisCursor.AxisValueSnapMode = Me.VerticalAxisSnapModeComboBox.SelectedIndex

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' Each case clears both chosen axes' cursor lists before adding, so neither gets a
            ' second copy. primaryXAxis and primaryYAxis keep the chosen axes for the
            ' interactivity tool handler. An index with no case leaves the axes as they were.
            Select Case Me.CursorPen.SelectedIndex

                ' Worked mapping: "Canal 1" uses PrimaryY, "Canal 2" (index 1) uses SecondaryY,
                ' "Canal 3" (index 2) uses m_AxDarkCyan_C3, and so on up to "Temp Amb" (index 16)
                ' on m_AxMagenta_TEMP. The X axis is PrimaryX for every pen.
                Case 0

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 1

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 2

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkCyan_C3

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGoldenrod_C4

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 4

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGray_C5

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 5

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGreen_C6

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 6

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkKhaki_C7

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 7

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkMagenta_C8

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 8

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkOrange_C9

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 9

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkRed_C10

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 10

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkSalmon_C11

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 11

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkSeaGreen_C12

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 12

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkTurquoise_C13

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 13

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkViolet_C14

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 14

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDeepPink_C15

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 15

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxLightBlue_C16

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 16

                    primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                    primaryYAxis = m_AxMagenta_TEMP

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)


            End Select

            ' The flags are first reset to None and then built up with Or, one check box at a
            ' time. With Down and Move checked the result is Down Or Move. With none checked, the
            ' cursors do not follow the mouse at all.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = Nevron.GraphicsCore.MouseAction.None
            m_VerticalAxisCursor.SynchronizeOnMouseAction = Nevron.GraphicsCore.MouseAction.None

            If Me.MouseDownCheckBox.Checked Then

                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or _
                    Nevron.GraphicsCore.MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or _
                    Nevron.GraphicsCore.MouseAction.Down

            End If

            If Me.MouseUpCheckBox.Checked Then

                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or _
                    Nevron.GraphicsCore.MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or _
                    Nevron.GraphicsCore.MouseAction.Up

            End If

            If Me.MouseMoveCheckBox.Checked Then

                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or _
                    Nevron.GraphicsCore.MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or _
                    Nevron.GraphicsCore.MouseAction.Move

            End If

            ' Clearing first keeps at most one range selection on the chart. It is always bound to
            ' PrimaryX and PrimaryY, whichever pen is chosen, and it takes the same snap modes as
            ' the cursors.
            Dim cartesianChart As Nevron.Chart.NCartesianChart = CType(Me.chartControl.Charts(0), Nevron.Chart.NCartesianChart)
            cartesianChart.RangeSelections.Clear()

            Dim rangeSelection As New Nevron.Chart.NRangeSelection()
            rangeSelection.HorizontalAxisId = Fix(Nevron.Chart.StandardAxis.PrimaryX)
            rangeSelection.VerticalAxisId = Fix(Nevron.Chart.StandardAxis.PrimaryY)
            rangeSelection.HorizontalAxisValueSnapMode = Me.HorizontalAxisSnapModeComboBox.SelectedIndex
            rangeSelection.VerticalAxisValueSnapMode = Me.VerticalAxisSnapModeComboBox.SelectedIndex

            cartesianChart.RangeSelections.Add(rangeSelection)

        Catch ex As Exception

            ' An exception part-way leaves the settings already made in place. For example, the
            ' cursors may be attached before the mouse flags are updated.
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub


    ''' <summary>
    ''' Shared by all three radio buttons, since optHoras and optDias call it. It reads the current
    ''' check states rather than the sender, enables only the matching spinner, and falls back to
    ''' the days spinner when neither minutes nor hours is checked. A switch between two options
    ''' raises CheckedChanged on both buttons, so the rescale runs twice.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        Else
            If optHoras.Checked = True Then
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
    ''' <summary>
    ''' Each spinner change rescales the X axis at once. The rescale routine decides which spinner's
    ''' value counts.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' The scale is only shown or hidden while cmdIniciar is enabled. At other times the check box
    ''' changes state without touching the chart.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If Me.cmdIniciar.Enabled = True Then
            Call ShowScale(Me.chkShowScale.Checked)
            Me.chartControl.Refresh()
        Else

        End If

    End Sub
    ''' <summary>
    ''' Turns on paging for both primary axes, but only while cmdIniciar is enabled. The check state
    ''' itself is not read.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.cmdIniciar.Enabled = True Then
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = True
            Me.chartControl.Refresh()
        Else

        End If

    End Sub
    ''' <summary>
    ''' vertAxisCursor and horzAxisCursor are different fields from m_VerticalAxisCursor and
    ''' m_HorizontalAxisCursor. The snap modes chosen in the combo boxes are therefore not changed
    ''' by this.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        Me.vertAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
        Me.horzAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks

    End Sub

    ''' <summary>
    ''' Builds one tool for the selected index and then makes it the only tool on the controller.
    ''' primaryXAxis and primaryYAxis must already have been set by UpdateCursorFromControls;
    ''' otherwise the Clear calls throw and the catch shows the generic message.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try

            Dim tool As Nevron.Chart.WinForm.NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    tool = New Nevron.Chart.WinForm.NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 1
                    Dim axisScrollTool As Nevron.Chart.WinForm.NAxisScrollTool = New Nevron.Chart.WinForm.NAxisScrollTool()
                    Me.chartControl.Controller.Tools.Add(axisScrollTool)

                    Dim chart As Nevron.Chart.NChart = Me.chartControl.Charts(0)

                    ' create tool
                    tool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                ' The data cursor tool is the only choice that re-attaches the axis cursors, on
                ' the axes of the pen chosen last. Every other choice leaves both axes without
                ' cursors.
                Case 2
                    tool = m_DataCursorTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3
                    ' The test holds only when every bit of gcstOLTrendState is set in
                    ' gintOnLineStatus. The message warns that this function stops the chart from
                    ' updating while logging carries on.
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If

                    tool = New Nevron.Chart.WinForm.NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The paging view and the X scroll bar are turned on only while cmdIniciar is
                    ' enabled; otherwise the scroll bar is hidden.
                    If Me.cmdIniciar.Enabled = True Then
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        Me.chartControl.Refresh()
                    Else
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        Me.chartControl.Refresh()
                    End If

                Case 4
                    tool = New Nevron.Chart.WinForm.NZoomTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 5
                    tool = New Nevron.Chart.WinForm.NOffsetTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

            End Select


            ' Hides the X scroll bar for any tool other than the scroll bar, so it does not stay
            ' visible after the user switches away from that choice.
            If Me.InteractivityToolComboBox.SelectedIndex <> 3 Then

                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False

            End If
            ' Clearing before adding keeps exactly one active tool.
            Me.chartControl.Controller.Tools.Clear()
            Me.chartControl.Controller.Tools.Add(tool)
            Me.chartControl.Refresh()

        Catch ex As Exception

            MsgBox("Error Internal!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' These six handlers each re-run the full UpdateCursorFromControls, not only the setting that
    ''' changed.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        Me.UpdateCursorFromControls()
    End Sub
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        Me.UpdateCursorFromControls()
    End Sub
    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        Me.UpdateCursorFromControls()
    End Sub
    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        Me.UpdateCursorFromControls()
    End Sub
    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        Me.UpdateCursorFromControls()
    End Sub
    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        Me.UpdateCursorFromControls()
    End Sub
    ''' <summary>
    ''' Turns paging off on both primary axes and sets the tool back to None, then reloads the
    ''' history chart under the wait cursor. Setting the index to 0 runs the tool handler only when
    ''' the index actually changes. That run clears the cursors and hides the X scroll bar.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Dim ch As Nevron.Chart.NChart = Me.chartControl.Charts(0)

        Dim i As Byte

        For i = 0 To 2

            ch.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView.Enabled = False
            ch.Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = False
            InteractivityToolComboBox.SelectedIndex = 0
            Me.chartControl.Refresh()
        Next

        Application.UseWaitCursor = True
        Call SubHistoricoXM210ETHChart()
        Application.UseWaitCursor = False

    End Sub
    Private Sub chartControl_PaddingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Exports the chart as a 500 by 400 JPEG at screen resolution to the chosen file and also
    ''' copies it to the clipboard. Cancelling the dialog does nothing. Finally disposes the dialog
    ''' on every path, including after an export error.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        Dim dialog As SaveFileDialog = New SaveFileDialog()

        Try

            ' No separator is inserted before "Working", so gstrAppPath has to end with one for
            ' this to name the intended folder.
            dialog.InitialDirectory = gstrAppPath & "Working"
            dialog.Filter = "(*.jpg)|*.jpg"
            dialog.Title = "Salvar gráfico."
            ' Show the dialog.
            If (dialog.ShowDialog(Me) = DialogResult.OK) Then

                ' get the output file name
                Dim fileName As String = dialog.FileName
                ' export the image
                chartControl.ImageExporter.SaveToFile(fileName, New Nevron.GraphicsCore.NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution, New Nevron.GraphicsCore.NJpegImageFormat())
                ' copy the image to the clipboard
                chartControl.ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat())
            End If
        Catch ex As Exception
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
        Finally
            dialog.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Like the other two spinners, a change here rescales the X axis at once.
    ''' </summary>
    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' The spinner enabling for all three options and the rescale are both done in
    ''' optMinutos_CheckedChanged.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub
    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub
    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub
End Class
