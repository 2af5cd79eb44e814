' Drives the SD3000 trend chart's interactive cursors and reads logged values at the cursor
' position from the history database. Sub_LoadControls fills the option lists, creates the two
' axis cursors and hooks OnValueChanged to them. UpdateCursorFromControls then attaches those
' cursors to the bottom axis and to the Y axis of the chosen pen, using list indexes that must
' match the order the lists were filled in. When the Data Cursor tool is active, each cursor move
' looks up the history row for that exact second. That lookup relies on the
' Ano/Mes/Dia/Hora/Minuto/Segundo columns that Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg adds and
' backfills from Date_Time.
Imports Nevron.Chart
Imports Nevron.GraphicsCore

Partial Public Class frmSD3000_Chart
    Inherits Form

    ''' <summary>
    ''' Handler for both axis cursors, hooked up in Sub_LoadControls. It shows the horizontal cursor
    ''' value as a date and the vertical value rounded to 3 places, so 12.34567 shows as 12.346. The
    ''' history database is touched only when the Data Cursor tool is selected.
    ''' </summary>
    Private Sub OnValueChanged(sender As Object, e As EventArgs)
        Me.XAxisTextBox.Text = CStr(Date.FromOADate(m_HorizontalAxisCursor.Value))
        Me.YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
        Dim dbsSD3000 As DAO.Database = Nothing
        Dim rstSD3000 As DAO.Recordset = Nothing
        Try
            Dim intIndex As Integer = 0
            Dim strNomeEquip As String = ""
            ' Fills strNomeEquip, which names the per-equipment table <name>_grafico queried
            ' below.
            Call Sub_GetIDandNomeEqui(intIndex, strNomeEquip)
            ' Index 2 is "Data Cursor" in the list filled by Sub_LoadControls. With any other
            ' tool, the method stops after updating the two axis text boxes and opens no database.
            If Me.InteractivityToolComboBox.SelectedIndex = 2 Then
                ' The cursor time is split into calendar parts to match a row, so fractions of a
                ' second are dropped: a cursor at 14:07:09.8 looks for Hora = 14, Minuto = 7 and
                ' Segundo = 9.
                Dim n As Date = Date.FromOADate(m_HorizontalAxisCursor.Value)
                Dim dblData As Double

                dbsSD3000 = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                dblData = CDbl(Me.m_HorizontalAxisCursor.Value)
                Dim strSQL As Object

                ' Matching needs the Ano, Mes, Dia, Hora, Minuto and Segundo columns created by
                ' Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg; if they are absent, the query raises
                ' and the Catch closes the DAO objects. Sequencia limits the search to the history
                ' run held in gstructDadosTrend.
                strSQL = "SELECT * FROM " & strNomeEquip & "_grafico WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
                        " AND Ano = " & n.Year & " AND MES = " & n.Month & " AND DIA = " & n.Day & " AND HORA = " & n.Hour & _
                        " And Minuto = " & n.Minute & " And Segundo = " & n.Second & ";"

                rstSD3000 = dbsSD3000.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' With no row for that second, every channel box keeps what it showed before. With
                ' several matching rows, only the first one returned is used.
                If rstSD3000.EOF = False Then
                    ' Each channel box is filled only when its pen checkbox is ticked and is
                    ' cleared otherwise, so a hidden pen shows no stale value. The columns read
                    ' are CXSV, CRSV, CXSL, CRSL, CM, CCOR and TEMPI.
                    If chkCanalXS.Checked = True Then
                        txtCanalXS.Text = rstSD3000.Fields("CXSV").Value
                    Else
                        txtCanalXS.Text = String.Empty
                    End If
                    If chkCanalRS.Checked = True Then
                        txtCanalRS.Text = rstSD3000.Fields("CRSV").Value
                    Else
                        txtCanalRS.Text = String.Empty
                    End If
                    If chkCanalXSLin.Checked = True Then
                        txtXSLin.Text = rstSD3000.Fields("CXSL").Value
                    Else
                        txtXSLin.Text = String.Empty
                    End If
                    If chkRSLin.Checked = True Then
                        txtRSLin.Text = rstSD3000.Fields("CRSL").Value
                    Else
                        txtRSLin.Text = String.Empty
                    End If
                    If chkMeta.Checked = True Then
                        txtMeta.Text = rstSD3000.Fields("CM").Value
                    Else
                        txtMeta.Text = String.Empty
                    End If
                    If chkCanalCorrente.Checked = True Then
                        txtCanalCorrente.Text = rstSD3000.Fields("CCOR").Value
                    Else
                        txtCanalCorrente.Text = String.Empty
                    End If
                    If chkTAMB.Checked = True Then
                        txtTAMB.Text = rstSD3000.Fields("TEMPI").Value
                    Else
                        txtTAMB.Text = String.Empty
                    End If
                    ' txtAxisX changes only when a row was found, unlike XAxisTextBox, which
                    ' follows every cursor move.
                    txtAxisX.Text = n.ToString
                End If

                ' On success, the recordset and database are closed here. On failure, Sub_FechaDAO
                ' receives whichever of them had been opened, and either may still be Nothing.
                rstSD3000.Close()

                dbsSD3000.Close()
            End If

        Catch ex As Exception
            Dim strDesError As String = Err.Description
            Sub_FechaDAO(rstSD3000, dbsSD3000)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns the series value nearest to value by a linear scan over all points; an empty series
    ''' returns value unchanged. Only a strictly smaller distance replaces the best so far, so a tie
    ''' keeps the earlier point: for series {1, 4, 6} and value 5 the distances are 4, 1 and 1, and
    ''' 4 is returned.
    ''' </summary>
    Private Function SnapToValue(ByVal series As NDataSeries, ByVal value As Double) As Double
        If series.Count = 0 Then
            Return value
        End If

        ' Seeding with point 0 lets the loop start at index 1 and guarantees the result is a
        ' series value once the series is non-empty.
        Dim fitValue As Double = CDbl(series(0))
        Dim distance As Double = Math.Abs(fitValue - value)
        Dim i As Integer
        For i = 1 To series.Count - 1
            Dim tempFitValue As Double = CDbl(series(i))
            Dim tempDistance As Double = Math.Abs(tempFitValue - value)
            If tempDistance < distance Then
                fitValue = tempFitValue
                distance = tempDistance
            End If
        Next i
        Return fitValue
    End Function
    Private Sub frmSD3000_Chart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim blnStatusAlive As Boolean

        ' And Not removes only the gcstOLTrendState bits and keeps every other flag already set in
        ' gintOnLineStatus.
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLTrendState)

        ' fblnIsFinishingTrendSD3000 is set again before each call to
        ' FunblnUpdateChartSD3000(True).
        fblnIsFinishingTrendSD3000 = True
        blnStatusAlive = FunblnUpdateChartSD3000(True)

        fblnIsFinishingTrendSD3000 = True
        blnStatusAlive = FunblnUpdateChartSD3000(True)

        fblnIsFinishingTrendSD3000 = True
        blnStatusAlive = FunblnUpdateChartSD3000(True)
    End Sub

    ''' <summary>
    ''' All four date/time pickers are set to the current moment and copied into the dt fields, so
    ''' at start the initial and final fields hold the same instant. fblnControlChart is True only
    ''' while the pickers and controls are being filled.
    ''' </summary>
    Private Sub frmSD3000_Chart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeFinal.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeInicial.Value
        ' Runs after the pickers are set. It builds the cursors and assigns default list indexes
        ' and check states, which raises those controls' change events.
        Sub_LoadControls()
        fblnControlChart = False
    End Sub
    ''' <summary>
    ''' Adds a 255-character text column Date_Time_Text to the equipment's _Grafico table when it is
    ''' missing, then copies each row's Date_Time into it in IndexTotal order. The copy runs only in
    ''' the call that creates the column; later calls find the column and touch no rows.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim dbsSD3000 As DAO.Database = Nothing
        Try
            ' The wait cursor is turned off on both the success path and the error path.
            Application.UseWaitCursor = True
            dbsSD3000 = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Dim intIndex As Integer = 0
            Dim strNomeEquip As String = ""

            Call Sub_GetIDandNomeEqui(intIndex, strNomeEquip)

            If MOD_FunBool_CampoExistente(dbsSD3000, strNomeEquip & "_Grafico", "Date_Time_Text") = False Then
                MOD_SubAdicionaCampo(dbsSD3000, strNomeEquip & "_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                Dim rstRec As DAO.Recordset
                Dim strSQL As Object

                strSQL = "SELECT * FROM " & strNomeEquip & "_grafico ORDER BY IndexTotal ASC;"
                rstRec = dbsSD3000.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rstRec.EOF = False Then
                    Do While rstRec.EOF = False
                        ' Each row is edited and saved one at a time, so a failure part-way leaves
                        ' the earlier rows filled and the later ones empty.
                        rstRec.Edit()
                        rstRec.Fields("Date_Time_Text").Value = rstRec.Fields("Date_Time").Value
                        rstRec.Update(, False)
                        rstRec.MoveNext()
                    Loop

                    rstRec.MoveLast()
                End If
                rstRec.Close()
            End If
            dbsSD3000.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            ' Any error ends the routine quietly after closing the database and restoring the
            ' cursor.
            If dbsSD3000 IsNot Nothing Then dbsSD3000.Close()
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Adds the integer columns Ano, Mes, Dia, Hora, Minuto and Segundo to the equipment's _Grafico
    ''' table, each only if missing, and fills each new column from every row's Date_Time. Each
    ''' column is checked and backfilled on its own pass over the table, so a table that already has
    ''' some of them gets only the missing ones. OnValueChanged depends on these columns to find a
    ''' row by its time to the second.
    ''' </summary>
    Private Sub Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()
        Dim dbsSD3000 As DAO.Database = Nothing
        Try
            Dim intIndex As Integer = 0
            Dim strNomeEquip As String = ""

            Call Sub_GetIDandNomeEqui(intIndex, strNomeEquip)

            Application.UseWaitCursor = True
            dbsSD3000 = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' For a row whose Date_Time is at 14:07:09, the six passes store the date parts in
            ' Ano, Mes and Dia, and 14, 7 and 9 in Hora, Minuto and Segundo.
            If MOD_FunBool_CampoExistente(dbsSD3000, strNomeEquip & "_Grafico", "Ano") = False Then
                MOD_SubAdicionaCampo(dbsSD3000, strNomeEquip & "_Grafico", "Ano", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim rstRec As DAO.Recordset
                Dim strSQL As Object

                strSQL = "SELECT * FROM " & strNomeEquip & "_grafico ORDER BY IndexTotal ASC;"
                rstRec = dbsSD3000.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rstRec.EOF = False Then
                    Do While rstRec.EOF = False
                        ' CDate raises on a Null or non-date Date_Time. The Catch then ends the
                        ' routine, leaving this column partly filled and any later columns not yet
                        ' added.
                        Dim dtt As Date = CDate(rstRec.Fields("Date_Time").Value)
                        rstRec.Edit()
                        rstRec.Fields("Ano").Value = dtt.Year
                        rstRec.Update(, False)
                        rstRec.MoveNext()
                    Loop

                    rstRec.MoveLast()
                End If

                rstRec.Close()
            End If

            If MOD_FunBool_CampoExistente(dbsSD3000, strNomeEquip & "_Grafico", "Mes") = False Then
                MOD_SubAdicionaCampo(dbsSD3000, strNomeEquip & "_Grafico", "Mes", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim rstRec As DAO.Recordset
                Dim strSQL As Object

                strSQL = "SELECT * FROM " & strNomeEquip & "_grafico ORDER BY IndexTotal ASC;"
                rstRec = dbsSD3000.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rstRec.EOF = False Then
                    Do While rstRec.EOF = False
                        Dim dtt As Date = CDate(rstRec.Fields("Date_Time").Value)
                        rstRec.Edit()
                        rstRec.Fields("Mes").Value = dtt.Month
                        rstRec.Update(, False)
                        rstRec.MoveNext()
                    Loop

                    rstRec.MoveLast()
                End If

                rstRec.Close()
            End If

            If MOD_FunBool_CampoExistente(dbsSD3000, strNomeEquip & "_Grafico", "Dia") = False Then
                MOD_SubAdicionaCampo(dbsSD3000, strNomeEquip & "_Grafico", "Dia", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim rstRec As DAO.Recordset
                Dim strSQL As Object

                strSQL = "SELECT * FROM " & strNomeEquip & "_grafico ORDER BY IndexTotal ASC;"
                rstRec = dbsSD3000.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rstRec.EOF = False Then
                    Do While rstRec.EOF = False
                        Dim dtt As Date = CDate(rstRec.Fields("Date_Time").Value)
                        rstRec.Edit()
                        rstRec.Fields("Dia").Value = dtt.Day
                        rstRec.Update(, False)
                        rstRec.MoveNext()
                    Loop

                    rstRec.MoveLast()
                End If

                rstRec.Close()
            End If

            If MOD_FunBool_CampoExistente(dbsSD3000, strNomeEquip & "_Grafico", "Hora") = False Then
                MOD_SubAdicionaCampo(dbsSD3000, strNomeEquip & "_Grafico", "Hora", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim rstRec As DAO.Recordset
                Dim strSQL As Object

                strSQL = "SELECT * FROM " & strNomeEquip & "_grafico ORDER BY IndexTotal ASC;"
                rstRec = dbsSD3000.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rstRec.EOF = False Then
                    Do While rstRec.EOF = False
                        Dim dtt As Date = CDate(rstRec.Fields("Date_Time").Value)
                        rstRec.Edit()
                        rstRec.Fields("Hora").Value = dtt.Hour
                        rstRec.Update(, False)
                        rstRec.MoveNext()
                    Loop

                    rstRec.MoveLast()
                End If

                rstRec.Close()
            End If

            If MOD_FunBool_CampoExistente(dbsSD3000, strNomeEquip & "_Grafico", "Minuto") = False Then
                MOD_SubAdicionaCampo(dbsSD3000, strNomeEquip & "_Grafico", "Minuto", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim rstRec As DAO.Recordset
                Dim strSQL As Object

                strSQL = "SELECT * FROM " & strNomeEquip & "_grafico ORDER BY IndexTotal ASC;"
                rstRec = dbsSD3000.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rstRec.EOF = False Then
                    Do While rstRec.EOF = False
                        Dim dtt As Date = CDate(rstRec.Fields("Date_Time").Value)
                        rstRec.Edit()
                        rstRec.Fields("Minuto").Value = dtt.Minute
                        rstRec.Update(, False)
                        rstRec.MoveNext()
                    Loop

                    rstRec.MoveLast()
                End If

                rstRec.Close()
            End If

            If MOD_FunBool_CampoExistente(dbsSD3000, strNomeEquip & "_Grafico", "Segundo") = False Then
                MOD_SubAdicionaCampo(dbsSD3000, strNomeEquip & "_Grafico", "Segundo", DAO.DataTypeEnum.dbInteger, 255, False, False, False)

                Dim rstRec As DAO.Recordset
                Dim strSQL As Object

                strSQL = "SELECT * FROM " & strNomeEquip & "_grafico ORDER BY IndexTotal ASC;"
                rstRec = dbsSD3000.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rstRec.EOF = False Then
                    Do While rstRec.EOF = False
                        Dim dtt As Date = CDate(rstRec.Fields("Date_Time").Value)
                        rstRec.Edit()
                        rstRec.Fields("Segundo").Value = dtt.Second
                        rstRec.Update(, False)
                        rstRec.MoveNext()
                    Loop

                    rstRec.MoveLast()
                End If

                rstRec.Close()
            End If

            dbsSD3000.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            ' Nothing is passed for the recordset because each rstRec is local to its own block
            ' and out of scope here.
            Sub_FechaDAO(Nothing, dbsSD3000)
            Application.UseWaitCursor = False
        End Try
    End Sub
    ''' <summary>
    ''' Fills the option lists, creates the two axis cursors and selects chart 0 in the controller.
    ''' List order matters: CursorPen indexes 0–6 pick the Y axis in UpdateCursorFromControls, and
    ''' InteractivityToolComboBox index 2 enables the database lookup in OnValueChanged. The
    ''' snap-mode indexes are cast straight to AxisValueSnapMode, so the text order must follow that
    ''' enum's order.
    ''' </summary>
    Private Sub Sub_LoadControls()
        ' Add strings to combo boxes
        CursorPen.Items.Add(GetStrings(584 + gintLanguage))
        ' Four pen names come from GetStrings with gintLanguage added as an offset, while Brix XS,
        ' Brix RS and Temp Amb are fixed text.
        CursorPen.Items.Add(GetStrings(585 + gintLanguage))
        CursorPen.Items.Add("Brix XS")
        CursorPen.Items.Add("Brix RS")
        CursorPen.Items.Add(GetStrings(588 + gintLanguage))
        CursorPen.Items.Add(GetStrings(589 + gintLanguage))
        CursorPen.Items.Add("Temp Amb")

        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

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

        ' m_Chart is the chart whose axes UpdateCursorFromControls attaches the cursors to.
        m_Chart = chartControl.Charts(0)

        ' The horizontal cursor is later attached to the bottom time axis, so its Value is an OLE
        ' Automation date, which is why OnValueChanged converts it with FromOADate.
        m_HorizontalAxisCursor = New NAxisCursor
        m_HorizontalAxisCursor.BeginEndAxis = StandardAxis.Left
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = StandardAxis.Bottom
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = StandardAxis.Bottom

        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' Defaults: the cursors follow mouse movement, the first pen is selected, and no tool or
        ' snapping is active, so OnValueChanged does no database lookup until Data Cursor is
        ' chosen.
        MouseMoveCheckBox.Checked = True
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0 'None
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0 'None
        VerticalAxisSnapModeComboBox.SelectedIndex = 0 'None

        Dim chart As NChart = chartControl.Charts(0)
        ' Making chart 0 the only selected chart directs the controller's interactive tools at it.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)
    End Sub

    ''' <summary>
    ''' Re-applies the control settings to the cursors: the snap modes, which Y axis carries the
    ''' vertical cursor, which mouse actions move them, and a fresh range selection. Any exception
    ''' shows a generic error box and leaves in place whatever was already applied.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try


            ' Update cursor snap mode by setting the control values
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Removes the cursor from the Y axis chosen on the previous call before primaryYAxis
            ' is reassigned below, so switching pens leaves no cursor on the old axis. While
            ' primaryYAxis is still Nothing, nothing is cleared.
            If CursorPen.SelectedIndex >= 0 AndAlso CursorPen.SelectedIndex <= 6 AndAlso primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' X is always the bottom axis, and the pen picks the Y axis: 0 left, 1 orange, 2
            ' right, 3 blue, 4 violet, 5 brown, 6 turquoise. Any other index, such as -1 with
            ' nothing selected, leaves the axes and cursors as they were.
            Select Case CursorPen.SelectedIndex


                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(StandardAxis.Left)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(m_OrangeAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(StandardAxis.Right)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(m_VioletAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 5
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 6
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Chart.Axis(m_TurquoiseAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select


            ' The mouse-action mask is rebuilt from zero, and each ticked box ORs in one action.
            ' With Down and Move ticked the mask is MouseDown Or MouseMove; with none ticked, the
            ' cursors follow no mouse action.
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


            'Now, synchronize the selection with the controls
            Dim areaChart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)

            ' Clear the current range selection controls
            areaChart.RangeSelections.Clear()

            ' Create a range selection control
            Dim rangeSelection As New NRangeSelection
            ' The range selection is recreated on every call and is always bound to the bottom and
            ' left axes, whichever pen is chosen. Clearing first keeps at most one range selection
            ' on the chart.
            rangeSelection.HorizontalAxisId = CInt(StandardAxis.Bottom)
            rangeSelection.VerticalAxisId = CInt(StandardAxis.Left)

            ' Uses the same snap indexes as the cursors, so the selected range snaps the same way
            ' the cursors do.
            rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Add the range selection control
            areaChart.RangeSelections.Add(rangeSelection)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps exactly one of the three numeric inputs enabled to match the chosen option: minutes,
    ''' hours, or days when neither of the first two is checked. It then rescales the time axis
    ''' through SubUpdateScalaTempoX.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(sender As Object, e As EventArgs) Handles optMinutos.CheckedChanged
        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked = True Then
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
    ''' Applies the same enabling rule as optMinutos_CheckedChanged, so changing the number of
    ''' minutes also rescales the time axis.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(sender As Object, e As EventArgs) Handles nUDMinutos.ValueChanged
        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked = True Then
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
    ''' Applies the same enabling rule, so changing the number of hours also rescales the time axis
    ''' through SubUpdateScalaTempoX.
    ''' </summary>
    Private Sub nUDHoras_ValueChanged(sender As Object, e As EventArgs) Handles nUDHoras.ValueChanged
        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked = True Then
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
    ''' The scale is shown or hidden only while cmdIniciar is enabled; otherwise the tick changes
    ''' but the chart is left as it is.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            Me.chartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Turns on paging for the bottom and left axes, and does so only while cmdIniciar is enabled,
    ''' then redraws the chart.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(sender As Object, e As EventArgs)
        If cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.Bottom).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.Left).PagingView.Enabled = True

            Me.chartControl.Refresh()
        End If

    End Sub


    ''' <summary>
    ''' Sets both cursors to snap to minor ticks when the mouse is pressed on the chart.
    ''' </summary>
    Private Sub chartControl_MouseDown(sender As Object, e As MouseEventArgs)
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    End Sub


End Class
