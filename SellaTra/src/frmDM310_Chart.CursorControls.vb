' Drives the cursor and time-range controls of a form that plots equipment channels on a Nevron
' chart, and adds a text copy of the date column to the DAO history table. On load, the four date
' and time pickers are set to the current time and copied into form-level fields, while
' fblnControlChart is held True. Sub_LoadControls then fills the pen, tool and snap-mode lists and
' creates two axis cursors whose ValueChanged events write the cursor position into two text
' boxes. UpdateCursorFromControls later reads those lists and the mouse check boxes. It attaches
' the cursors to the X axis and to the Y axis of the chosen pen, and it rebuilds the chart's range
' selection. Picker, option and numeric handlers recompute the X time scale through
' SubUpdateScalaTempoX or SubUpdateScalaTempoXFromDateTimePicker.
Imports Nevron.Chart
Imports Nevron.GraphicsCore

Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The scale is recomputed before dtTimeFinal is assigned, so the field still holds the
    ''' previous picker value while SubUpdateScalaTempoXFromDateTimePicker runs.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown
    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating
    End Sub

    ''' <summary>
    ''' Same order as the time picker: the scale update runs first, then dtDataFinal takes the new
    ''' date.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

    ''' <summary>
    ''' Same order as the other picker handlers: the scale update runs before dtTimeInicial is
    ''' assigned.
    ''' </summary>
    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

    ''' <summary>
    ''' Both cursors are wired to this one handler in Sub_LoadControls, so a move of either cursor
    ''' rewrites both text boxes. The horizontal cursor's value is an OLE Automation date (a
    ''' double), which FromOADate turns back into a DateTime shown as text.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
      'Update the X and Y coordinates of the cursors in their respective text boxes
      XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
      ' Rounding keeps three decimals, so a cursor value of 12.34567 shows as "12.346".
      YAxisTextBox.Text = System.Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
    End Sub

    ''' <summary>
    ''' fblnControlChart stays True while the pickers are seeded and the lists are built, so code
    ''' that checks it can tell these changes apart from user edits.
    ''' </summary>
    Private Sub frmDM310_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fblnControlChart = True

        ' Setting each picker to Now can raise its ValueChanged handler, so the scale updates
        ' above may run here while fblnControlChart is still True.
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        ' All four fields are copied explicitly so they match the pickers whether or not a
        ' ValueChanged handler ran for each one.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        Call Sub_LoadControls()

        ' The flag is cleared only after Sub_LoadControls returns.
        fblnControlChart = False
    End Sub

    ''' <summary>
    ''' Adds a text column Date_Time_Text to the "&lt;Nome&gt;_Grafico" table of the history
    ''' database and, only when the column was missing, fills it from Date_Time in every row. Later
    ''' calls find the column and do nothing to the rows. Any exception is swallowed after the wait
    ''' cursor is reset.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim ldb As DAO.Database = Nothing
        Dim ltb As DAO.Recordset = Nothing
        Dim strSQL As String
        Try
            Application.UseWaitCursor = True
            Dim ID As Integer = 0
            Dim Nome As String = ""

            ' Only Nome is used here; it picks which equipment table is checked.
            Call Sub_GetIDandNomeEqui(ID, Nome)

            ' The database path comes from gstructDadosTrend, so the table must live in the trend
            ' history file.
            ldb = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' Brackets around the table name let Nome contain spaces or other characters that are
            ' not allowed in bare identifiers.
            If Not MOD_FunBool_CampoExistente(ldb, "[" & Nome & "_Grafico]", "Date_Time_Text") Then
                ' The new field is a 255-character text column.
                Call Mod_SubAdicionaCampo(ldb, "[" & Nome & "_Grafico]", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                ' Rows are visited in ascending IndexTotal order; a dynaset is needed because each
                ' row is edited in place.
                strSQL = "SELECT * FROM [" & Nome & "_Grafico] ORDER BY IndexTotal ASC;"
                ltb = ldb.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If ltb.EOF = False Then
                    While ltb.EOF = False
                        ltb.Edit()

                        ' Assigning the Date_Time value to a text field leaves DAO to convert it
                        ' to text.
                        ltb.Fields("Date_Time_Text").Value = ltb.Fields("Date_Time").Value

                        ' Each row is saved before MoveNext, so a failure part way through leaves
                        ' the earlier rows already filled.
                        ltb.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                        ltb.MoveNext()
                    End While
                    ltb.MoveLast()
                End If
                ' The recordset is closed and set to Nothing here so the Finally block does not
                ' close it a second time.
                ltb.Close()
                ltb = Nothing
            End If
            ' The wait cursor is reset on both the normal path and the exception path, since the
            ' Catch does nothing else.
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
        Finally
            ' Reached on every exit. The recordset is closed here only if an exception left it
            ' open, and the database is always closed if it was opened.
            If ltb IsNot Nothing Then ltb.Close()
            If ldb IsNot Nothing Then ldb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' List order is the contract with UpdateCursorFromControls, which maps CursorPen.SelectedIndex
    ''' to axes by position and casts the snap-mode indexes straight to AxisValueSnapMode.
    ''' </summary>
    Private Sub Sub_LoadControls()

        Dim ID As Integer = 0
        Dim Nome As String = ""

        ' ID sets how many channels the pen list offers.
        Call Sub_GetIDandNomeEqui(ID, Nome)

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
        ' With ID = 5 six more channels are listed, giving 17 entries and moving "Temp Amb" from
        ' index 10 to index 16.
        If ID = 5 Then
            CursorPen.Items.Add("Canal 11")
            CursorPen.Items.Add("Canal 12")
            CursorPen.Items.Add("Canal 13")
            CursorPen.Items.Add("Canal 14")
            CursorPen.Items.Add("Canal 15")
            CursorPen.Items.Add("Canal 16")
        End If
        CursorPen.Items.Add("Temp Amb")


        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' SelectedIndex of this list is cast directly to AxisValueSnapMode, so item positions, not
        ' the labels, decide the snap mode used.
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

        ' m_Chart and lChart below both refer to the first chart of the control.
        m_Chart = chartControl.Charts(0)

        ' Create a horizontal axis cursor
        m_HorizontalAxisCursor = New NAxisCursor()
        ' BeginEndAxis takes an axis id; Fix leaves an integer literal unchanged, so this is
        ' simply 0.
        m_HorizontalAxisCursor.BeginEndAxis = Fix(0)
        ' The cursors are created here but attached to no axis; UpdateCursorFromControls adds them
        ' to axes.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' Create a vertical axis cursor
        m_VerticalAxisCursor = New NAxisCursor()
        ' The vertical cursor gets axis id 2 for BeginEndAxis.
        m_VerticalAxisCursor.BeginEndAxis = Fix(2)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' Display cursor position on mouse move
        MouseMoveCheckBox.Checked = True

        ' Combo box initializations
        CursorPen.SelectedIndex = 0
        ' Index 0 selects the first item in each list: "None" for the tool and for both snap
        ' modes.
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim lChart As NChart = chartControl.Charts(0)

        ' Selection is cleared and the chart added back, so the controller's tools act on this
        ' chart alone.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(lChart)


    End Sub

    ''' <summary>
    ''' Applies the current list and check-box choices to the two cursors. It moves the vertical
    ''' cursor to the chosen pen's Y axis, sets which mouse actions move the cursors, and replaces
    ''' the range selection. Any exception ends in a generic message box, and changes made before
    ''' the failure stay applied.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try

            Dim ID As Integer = 0
            Dim Nome As String = ""

            Call Sub_GetIDandNomeEqui(ID, Nome)

            ' Get the axis cursor's interactivity tool
            m_HorizontalAxisCursor.AxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            m_VerticalAxisCursor.AxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex

            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' CursorPen.SelectedIndex is matched to axes by list position, so the items added in
            ' Sub_LoadControls and these Case numbers must change together. With ID = 5 the list
            ' holds 17 entries and "Temp Amb" sits at index 16. Otherwise it holds 11 and "Temp
            ' Amb" sits at index 10.
            ' From list index 2 on, the Case number is one more than the list index.
            If ID = 5 Then
                ' For example, "Canal 3" at index 2 becomes Case 3 and the m_AxDarkCyan_C3 axis,
                ' and "Temp Amb" at index 16 becomes Case 17 and m_AxMagenta_TEMP. No Case matches
                ' when SelectedIndex is -1, so both axis fields keep their old references and the
                ' vertical cursor stays off every axis.
                Select Case If(CursorPen.SelectedIndex >= 2, CursorPen.SelectedIndex + 1, CursorPen.SelectedIndex)
                    Case 0
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_Chart.Axis(StandardAxis.PrimaryY)

                        ' Clearing before Add keeps each axis holding the cursor only once, even
                        ' when the same pen is chosen again.
                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 1
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_Chart.Axis(StandardAxis.SecondaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 3
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkCyan_C3

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 4
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkGoldenrod_C4

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 5
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkGray_C5

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 6
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkGreen_C6

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 7
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkKhaki_C7

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 8
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkMagenta_C8

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 9
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkOrange_C9

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 10
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkRed_C10

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 11
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkSalmon_C11

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 12
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkSeaGreen_C12

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 13
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkTurquoise_C13

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 14
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkViolet_C14

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 15
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDeepPink_C15

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 16
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxLightBlue_C16

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 17
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxMagenta_TEMP

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                End Select
            Else
                ' Without ID = 5, "Temp Amb" at index 10 becomes Case 11, which here maps to
                ' m_AxMagenta_TEMP instead of m_AxDarkSalmon_C11; Cases 12 to 17 cannot occur.
                Select Case If(CursorPen.SelectedIndex >= 2, CursorPen.SelectedIndex + 1, CursorPen.SelectedIndex)
                    Case 0
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_Chart.Axis(StandardAxis.PrimaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 1
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_Chart.Axis(StandardAxis.SecondaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 3
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkCyan_C3

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 4
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkGoldenrod_C4

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 5
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkGray_C5

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 6
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkGreen_C6

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 7
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkKhaki_C7

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 8
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkMagenta_C8

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 9
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkOrange_C9

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 10
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxDarkRed_C10

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 11
                        primaryXAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
                        primaryYAxis = Me.m_AxMagenta_TEMP

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()
                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                End Select
            End If
            '' Subscribe to mouse actions specified by the user.
            ''    The program sets the SynchronizeOnMouseAction property
            ''    of the m_HorizontalAxisCursor axis cursor object to the
            ''   appropriate MouseAction values the user specifies through
            ''   the UI.
            '' By default, the user enables/disables actions/action–handlers
            ''   through checking/unchecking check boxes in the UI
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            ' Both cursors start from 0 so that an unchecked box removes its action; each checked
            ' box then ORs in one flag.
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            '' User wants cursor to update on mouse down
            If MouseDownCheckBox.Checked Then
                ' MouseAction values combine as flags, so with the down and move boxes checked the
                ' result is MouseDown Or MouseMove.
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
                ' Subscribe to the MouseDown event for the vertical axis cursors.
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
            End If

            '' User wants cursor to update on mouse up
            If MouseUpCheckBox.Checked Then
                ' Subscribe to the MouseUp event for the horizontal axis cursors.
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
                ' Subscribe to the MouseUp event for the vertical axis cursors.
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
            End If

            '' User wants cursor to update on mouse move
            If MouseMoveCheckBox.Checked Then
                ' Subscribe to the MouseMove event for the horizontal axis cursors.
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
                ' Subscribe to the MouseMove event for the vertical axis cursors.
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
            End If

            ' Add new range selection
            Dim cartesianChart As NCartesianChart = DirectCast(Me.chartControl.Charts(0), NCartesianChart)
            ' Clearing first leaves exactly one range selection after each call.
            cartesianChart.RangeSelections.Clear()
            Dim selection As New NRangeSelection()
            ' These axis ids are fixed, so the range selection does not follow the pen chosen in
            ' CursorPen.
            selection.HorizontalAxisId = Fix(2)
            selection.VerticalAxisId = Fix(0)
            ' The same list indexes feed the cursors above, so the cursors and the selection
            ' always share one snap mode per direction.
            selection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            selection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' Add the range selection to the collection
            cartesianChart.RangeSelections.Add(selection)
        Catch ex As System.Exception
            ' This also catches the case where the sub runs before Sub_LoadControls, when m_Chart
            ' and the cursors are still Nothing.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Raised only when optMinutos changes. Unchecking it also raises this event, so the handler
    ''' checks which option took over and enables only that option's numeric box.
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

        ' The scale is recomputed after the enabled box changes, whatever option is now active.
        Call SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Each change of the minutes value recomputes the X time scale.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Each change of the hours value recomputes the X time scale.
    ''' </summary>
    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        ' The scale toggle takes effect only while cmdIniciar is enabled; otherwise the check box
        ' changes with no effect on the chart.
        If cmdIniciar.Enabled Then
            ShowScale(chkShowScale.Checked)
            ' Refresh forces a redraw so the scale change shows at once.
            chartControl.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' No Handles clause is present, so this runs only if the event is wired by other means. Paging
    ''' is set True on both primary axes whether the box is checked or not.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled Then

            ' Enable scrolling for the horizontal and vertical axis
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

            chartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' vertAxisCursor and horzAxisCursor are fields separate from m_VerticalAxisCursor and
    ''' m_HorizontalAxisCursor. Each mouse down sets both of them to snap mode 3, apart from the
    ''' values the combo boxes give the m_ cursors.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = 3
        horzAxisCursor.AxisValueSnapMode = 3
    End Sub

End Class
