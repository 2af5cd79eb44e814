' Handles the chart form's controls: date and time pickers, time-scale options, axis cursors,
' interactivity tools, image export and a one-time fill of a Date_Time_Text column in the history
' database. On load the pickers are set to the current time. Sub_LoadControls then fills the combo
' boxes, creates two shared NAxisCursor objects and selects the first item of each list, which
' fires the selection handlers that run UpdateCursorFromControls and attach the cursors. The
' cursors are shared state: UpdateCursorFromControls puts them on the Bottom axis and on the
' chosen pen's Y axis and records those axes in primaryXAxis and primaryYAxis, which the tool
' handler later clears or refills. Both cursors raise OnValueChanged, which writes their positions
' into the X and Y text boxes.
#Region "Imports"
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.IO.Ports
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
#End Region

Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form

#Region "Eventos Form"

    ''' <summary>
    ''' Empty handler; it has no effect.
    ''' </summary>
    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    ''' <summary>
    ''' The time scale is updated from the pickers first, and dtDataFinal is stored only afterwards,
    ''' so during that update the field still holds its previous value.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = Me.dtpDataFinal.Value
    End Sub

    ''' <summary>
    ''' Same order as the final date handler: the scale update runs first, then dtTimeInicial is
    ''' refreshed.
    ''' </summary>
    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = Me.dtpTimeInicial.Value
    End Sub

    ''' <summary>
    ''' Both axis cursors share this handler, so moving either one refreshes both text boxes. The
    ''' horizontal cursor lies on the Bottom axis, whose values are OLE Automation dates, so
    ''' FromOADate turns them into a date and time; a value ending in .5, for example, is noon of
    ''' that day.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        XAxisTextBox.Text = DateTime.FromOADate(CType(m_HorizontalAxisCursor, NValueAxisMarker).Value)
        Dim d As Double = CType(m_VerticalAxisCursor, NValueAxisMarker).Value
        ' Rounds the Y reading to three decimals, so 12.34567 shows as 12.346.
        YAxisTextBox.Text = Math.Round(d, 3).ToString
    End Sub

    Private Sub frmXM210_Chart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' fblnControlChart is True for the whole setup below, including every ValueChanged and
        ' SelectedIndexChanged handler that these assignments trigger, and is set back to False
        ' once setup is done.
        fblnControlChart = True

        ' Each assignment can fire the picker's ValueChanged. For dtpDataFinal and dtpTimeInicial,
        ' that runs SubUpdateScalaTempoXFromDateTimePicker during load.
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        ' Copies all four picker values into the date fields so that they start in step with the
        ' pickers, including the two pickers whose handlers here do not store their value.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        ' Must follow the picker setup. It builds the combo lists and the cursors, and its
        ' selections fire the cursor and tool handlers.
        Call Sub_LoadControls()

        fblnControlChart = False
    End Sub
#End Region


#Region "Sub Control_Chart"

    ''' <summary>
    ''' Adds Date_Time_Text only when the column is missing, then fills it from Date_Time for every
    ''' row in IndexTotal order. A database that already has the column is left untouched. Any
    ''' failure is swallowed after the wait cursor is restored and what was opened is closed.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        ' Declared outside Try so that the Catch can pass whatever was opened to Sub_FechaDAO. The
        ' recordset stays Nothing if the column already existed or if the failure came before it
        ' was opened.
        Dim DataBaseHistorico As DAO.Database = Nothing
        Dim RecordSetHistorico As DAO.Recordset = Nothing
        Try

            Application.UseWaitCursor = True
            ' The wait cursor is shown before the database opens, and both exit paths turn it off
            ' again.
            DataBaseHistorico = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If Not MOD_FunBool_CampoExistente(DataBaseHistorico, "XM210_Grafico", "Date_Time_Text") Then
                'Fields
                Mod_SubAdicionaCampo(DataBaseHistorico, "XM210_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)


                Dim StrSelect As Object = "SELECT * FROM XM210_grafico ORDER BY IndexTotal ASC;"

                ' A dynaset is opened so that each row can be edited in place.
                RecordSetHistorico = DataBaseHistorico.OpenRecordset(StrSelect, DAO.RecordsetTypeEnum.dbOpenDynaset)


                ' An empty table skips the loop and MoveLast, which leaves the new column added
                ' but with nothing to fill.
                If (RecordSetHistorico.EOF = False) Then
                    Do Until RecordSetHistorico.EOF
                        ' Each row is put in edit mode, given its Date_Time value in the text
                        ' column and saved with Update before MoveNext moves on.
                        RecordSetHistorico.Edit()
                        '------------------------
                        RecordSetHistorico.Fields("Date_Time_Text").Value = RecordSetHistorico.Fields("Date_Time").Value

                        RecordSetHistorico.Update(, False)

                        RecordSetHistorico.MoveNext()
                    Loop
                    RecordSetHistorico.MoveLast()
                End If

                ' Closed only here, inside the branch that opened it.
                RecordSetHistorico.Close()
            End If

            ' Reached on both branches, so the database is closed whether or not the column had to
            ' be added.
            DataBaseHistorico.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            ' Any error ends here silently. The cursor is restored, and Sub_FechaDAO receives the
            ' recordset and database as they stand; either of them may still be Nothing.
            Application.UseWaitCursor = False

            Sub_FechaDAO(RecordSetHistorico, DataBaseHistorico)

        End Try
    End Sub

    ''' <summary>
    ''' Builds the selection lists, creates the axis cursors and only then selects the first entry
    ''' of each list. This order matters because the selection handlers read m_Chart and the
    ''' cursors.
    ''' </summary>
    Private Sub Sub_LoadControls()
        ' There are seventeen pen entries: positions 0 to 15 are "Canal 1" to "Canal 16" and
        ' position 16 is "Temp Amb". UpdateCursorFromControls maps each position to a Y axis, so
        ' this order must match its Select Case.
        CursorPen.Items.Add("Canal 1")
        CursorPen.Items.Add("Canal 2")
        CursorPen.Items.Add("Canal 3")
        CursorPen.Items.Add("Canal 4")
        CursorPen.Items.Add("Canal 5")
        CursorPen.Items.Add("Canal 6")
        CursorPen.Items.Add("Canal 7")
        CursorPen.Items.Add("Canal 8")
        CursorPen.Items.Add("Canal 9")
        CursorPen.Items.Add("Canal 10")
        CursorPen.Items.Add("Canal 11")
        CursorPen.Items.Add("Canal 12")
        CursorPen.Items.Add("Canal 13")
        CursorPen.Items.Add("Canal 14")
        CursorPen.Items.Add("Canal 15")
        CursorPen.Items.Add("Canal 16")
        CursorPen.Items.Add("Temp Amb")

        ' Positions 0 to 5 here are the cases handled by
        ' InteractivityToolComboBox_SelectedIndexChanged.
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' The snap-mode position is cast straight to AxisValueSnapMode, so these items must stay
        ' in the enum's numeric order.
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Same list and same cast rule as the horizontal box.
        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")


        ' m_Chart is set here, and UpdateCursorFromControls and the scroll settings use it later.
        m_Chart = Me.chartControl.Charts(0)

        ' create axes cursors
        m_HorizontalAxisCursor = New NAxisCursor
        ' Each cursor uses the opposite standard axis as BeginEndAxis. Both cursors raise
        ' OnValueChanged, which refreshes both text boxes.
        m_HorizontalAxisCursor.BeginEndAxis = StandardAxis.Left
        AddHandler m_HorizontalAxisCursor.ValueChanged, New EventHandler(AddressOf OnValueChanged)

        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = StandardAxis.Bottom
        AddHandler m_VerticalAxisCursor.ValueChanged, New EventHandler(AddressOf OnValueChanged)

        ' Reset axis sync to MouseMove
        MouseMoveCheckBox.Checked = True

        ' Select initial values for combo boxes 
        CursorPen.SelectedIndex = 0
        ' CursorPen was selected just above, which runs UpdateCursorFromControls and fills
        ' primaryXAxis and primaryYAxis. The tool handler fired by this line calls Cursors.Clear
        ' on both axes, so they must already be set.
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim chart As Nevron.Chart.NChart = Me.chartControl.Charts(0)
        ' Leaves the chart as the controller's only selected object.
        With chartControl.Controller.Selection
            .Clear()
            .Add(chart)
        End With
    End Sub

    ''' <summary>
    ''' Runs on every change of pen, snap mode or mouse-sync box. It reattaches the two shared
    ''' cursors to the chosen pen's axes, rebuilds their sync flags and replaces the chart's range
    ''' selection. Any exception shows a generic error box and leaves the remaining steps undone.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            ' cursor layout control
            Me.m_HorizontalAxisCursor.AxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' Snap modes are read from the combo positions on every call, so the cursors always
            ' follow the boxes.
            Me.m_VerticalAxisCursor.AxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' X is the Bottom axis for every pen; only Y changes. Pens 0 and 1 use the standard
            ' Left and Right axes, and pens 2 to 16 use the form's custom axes; position 16 ("Temp
            ' Amb"), for example, puts the vertical cursor on m_AxMagenta_TEMP. Clearing both
            ' lists before adding keeps each cursor on its axis only once. With no pen selected
            ' (index -1), no case matches and nothing is attached.
            Select Case CursorPen.SelectedIndex
                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(StandardAxis.Left)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)

                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(StandardAxis.Right)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)

                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    ' From here on, the cases differ only in the custom axis they pick. These
                    ' fields must already hold axes when a pen is chosen; otherwise Cursors.Clear
                    ' throws and the error box appears.
                    primaryYAxis = m_AxDarkCyan_C3
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 3
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkGoldenrod_C4
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkGray_C5
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 5
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkGreen_C6
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 6
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkKhaki_C7
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 7
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkMagenta_C8
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 8
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkOrange_C9
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 9
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkRed_C10
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 10
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkSalmon_C11
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 11
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkSeaGreen_C12
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 12
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkTurquoise_C13
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 13
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDarkViolet_C14
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 14
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxDeepPink_C15
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 15
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxLightBlue_C16
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 16
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_AxMagenta_TEMP
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
            End Select

            ' sync mode
            Me.m_HorizontalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
            ' The flags are reset to None and then rebuilt from the three boxes with Or. For
            ' example, Down and Move checked gives Down Or Move, and all boxes unchecked leaves
            ' the cursors unsynchronized.
            Me.m_VerticalAxisCursor.SynchronizeOnMouseAction = MouseAction.None

            If (Me.MouseDownCheckBox.Checked) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If

            If (MouseUpCheckBox.Checked) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If

            If (MouseMoveCheckBox.Checked) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
            End If

            ' recreate the range selections
            Dim chart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)
            ' Any existing range selection is dropped and a single new one is added. It is always
            ' on the Bottom and Left axes, whatever pen is chosen, and uses the same snap modes as
            ' the cursors.
            With chart
                .RangeSelections.Clear()

                ' create range selection for the dock left
                Dim dockLeftSelection As New NRangeSelection

                dockLeftSelection.HorizontalAxisId = StandardAxis.Bottom
                dockLeftSelection.VerticalAxisId = StandardAxis.Left


                dockLeftSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
                dockLeftSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)


                .RangeSelections.Add(dockLeftSelection)

            End With
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub


    ''' <summary>
    ''' Shared by all three unit radio buttons. Only the numeric box of the checked unit is enabled,
    ''' with days as the fallback when neither minutes nor hours is checked, and the X time scale is
    ''' recalculated each time.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked = True Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else 'optDias
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If
        Call SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' Each unit box recalculates the X time scale whenever its value changes.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Applies only while cmdIniciar is enabled; otherwise the check state changes without touching
    ''' the chart.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled = True Then
            Call ShowScale(chkShowScale.Checked)
            Me.chartControl.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Enables paging on both the Bottom and Left axes whether the box was checked or cleared, and
    ''' only while cmdIniciar is enabled.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled = True Then
            Me.m_Chart.Axis(StandardAxis.Bottom).PagingView.Enabled = True
            Me.m_Chart.Axis(StandardAxis.Left).PagingView.Enabled = True
            Me.chartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Every press sets minor-tick snapping on vertAxisCursor and horzAxisCursor. These fields are
    ''' separate from the m_ cursors that UpdateCursorFromControls manages.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

    End Sub

    ''' <summary>
    ''' Swaps the chart's interactivity tool. Each case picks a tool and sets the cursors, then all
    ''' tools are cleared and only the picked one is added. This needs primaryXAxis and primaryYAxis
    ''' set by an earlier pen choice; otherwise Cursors.Clear throws and the error box appears.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try


            ' create the selected tool
            Dim interactivityTool As NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex
                ' Position 0 still installs an axis scroll tool, and it removes the cursors.
                Case 0 ' None
                    interactivityTool = New NAxisScrollTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1 ' Data Zoom
                    Dim newNAxis As New Nevron.Chart.WinForm.NAxisScrollTool
                    chartControl.Controller.Tools.Add(newNAxis)
                    Dim chartCurr As Nevron.Chart.NChart = chartControl.Charts(0)
                    interactivityTool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                ' Only the Data Cursor choice reattaches the shared cursors to the current pen's
                ' axes. Every other choice leaves both axes without cursors.
                Case 2 ' Data Cursor
                    interactivityTool = m_DataCursorTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 3
                    ' The status test needs every bit of gcstOLTrendState set in gintOnLineStatus.
                    ' The warning is informational, and the tool is installed anyway.
                    If ((gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState) Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If
                    interactivityTool = New NAxisScrollTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' Paging and the scroll bar are turned on only while cmdIniciar is enabled;
                    ' otherwise the scroll bar is hidden.
                    If cmdIniciar.Enabled = True Then
                        Me.m_Chart.Axis(StandardAxis.Bottom).PagingView.Enabled = True
                        Me.m_Chart.Axis(StandardAxis.Left).PagingView.Enabled = True
                        Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
                        Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = False
                        Me.chartControl.Refresh()
                    Else
                        Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
                        Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = False
                        Me.chartControl.Refresh()
                    End If

                Case 4 ' Zoom
                    interactivityTool = New NZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5 ' Offset
                    interactivityTool = New NOffsetTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select
            ' Hiding the scroll bar for every other choice means it shows only when Scroll Bar is
            ' selected.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
                Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = False
            End If
            ' clear all tools and add the selected tool
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(interactivityTool)
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Pen, snap-mode and mouse-sync controls all route to UpdateCursorFromControls, so any single
    ''' change rebuilds the whole cursor setup.
    ''' </summary>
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
    ''' Turns paging off on the Bottom and Left axes, sets the tool list back to position 0 and then
    ''' reloads the chart through SubHistoricoXM210Chart under a wait cursor. Setting SelectedIndex
    ''' to 0 fires the tool handler only when the index was not already 0.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Dim chart As Nevron.Chart.NChart = Me.chartControl.Charts(0)
        For i As Byte = 0 To 2
            chart.Axis(StandardAxis.Bottom).PagingView.Enabled = False
            chart.Axis(StandardAxis.Left).PagingView.Enabled = False
            InteractivityToolComboBox.SelectedIndex = 0
            Me.chartControl.Refresh()
        Next
        Application.UseWaitCursor = True
        Call SubHistoricoXM210Chart()
        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Writes the chart to the chosen file as a 500 by 400 JPEG at screen resolution and also
    ''' copies it to the clipboard. Cancelling the dialog does nothing.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim fName As String
        Try
            ' The folder is built by plain concatenation, so gstrAppPath must end with a path
            ' separator for Working to be a subfolder.
            SaveFileDialog1.InitialDirectory = gstrAppPath & "Working"
            SaveFileDialog1.Filter = "(*.jpg)|*.jpg"
            SaveFileDialog1.Title = "Salvar gráfico."

            If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                fName = SaveFileDialog1.FileName()
                Me.chartControl.ImageExporter.SaveToFile(fName, New NSize(500, 400), NResolution.ScreenResolution, New Nevron.GraphicsCore.NJpegImageFormat)
                Me.chartControl.ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat)

            End If
        Catch ex As Exception
            ' A failure in either export reports the same message, and the dialog is disposed in
            ' Finally on every path.
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
        Finally
            SaveFileDialog1.Dispose()
        End Try

    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' The hours and days radio buttons reuse the minutes handler, which reads all three buttons
    ''' itself.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub
#End Region

    ''' <summary>
    ''' Empty handler attached to the final date picker; it has no effect.
    ''' </summary>
    Private Sub dtpDataFinal_CausesValidationChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub
End Class
