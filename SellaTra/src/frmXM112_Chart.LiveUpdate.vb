' Records live equipment readings into a history database and redraws them on a multi-axis line
' chart. FunblnUpdateChartXM112 appends one row to the equipment's "_grafico" table, either from
' values read out of Trab.mdb or as zeros after a read error. It then either shows the X scrollbar
' or calls SubUpdateXM112Chart, which reloads the rows of the current sequence into the line
' series and maps each series to its Y axis. That method then runs UpdateAxis, ShowSeriesChart and
' ShowScale in that order. All of these read the equipment type through Sub_GetIDandNomeEqui, and
' type 25 adds a fourth series, Saida2, with its own axis.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.UI.WinForm.Controls
Imports Nevron.GraphicsCore
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars


Partial Public Class frmXM112_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the legend and series visibility from the check boxes, adding one line-shaped
    ''' legend item per checked series in the order Entrada, Saida1, Temperatura, Saida2, each
    ''' colored to match its series.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Dim legend As NLegend
        Dim markLineItem As NLegendItemCellData
        Dim markLineItem1 As NLegendItemCellData
        Dim markLineItem2 As NLegendItemCellData
        Dim markLineItem3 As NLegendItemCellData
        Dim strNomeEqui As String
        Dim intID_Tipo_Equip As Integer

        Try
            intID_Tipo_Equip = 0
            strNomeEqui = ""
            ' The equipment type fetched here decides below whether the Saida2 series is handled
            ' at all.
            Sub_GetIDandNomeEqui(intID_Tipo_Equip, strNomeEqui)

            legend = chartControl.Legends(0)
            legend.Visible = True

            ' Fill the legend manually with the series items
            legend.Mode = LegendMode.Manual
            ' Clearing first keeps repeated calls, made after every chart reload, from stacking
            ' duplicate legend items.
            legend.Data.Items.Clear()

            'Set the legend mark line to it's series line
            If chkEntrada.Checked = True Then
                NlineEntrada.Visible = True
                markLineItem = New NLegendItemCellData()
                markLineItem.Text = "Entrada"
                markLineItem.MarkShape = LegendMarkShape.Line

                With markLineItem
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Red
                End With
                legend.Data.Items.Add(markLineItem)
            Else
                NlineEntrada.Visible = False
                ' An unchecked series is hidden and its live readout box is blanked, matching what
                ' FunblnUpdateChartXM112 does for unchecked boxes.
                txtEntrada.Text = String.Empty
            End If

            If chkSaida1.Checked = True Then
                markLineItem1 = New NLegendItemCellData()
                markLineItem1.Text = "Saida1"
                markLineItem1.MarkShape = LegendMarkShape.Line
                With markLineItem1
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Green
                End With
                legend.Data.Items.Add(markLineItem1)
                NlineSaida1.Visible = True
            Else
                NlineSaida1.Visible = False
                txtSaida1.Text = String.Empty
            End If

            If chkTemp.Checked = True Then
                markLineItem2 = New NLegendItemCellData()
                markLineItem2.Text = "Temperatura"
                markLineItem2.MarkShape = LegendMarkShape.Line
                With markLineItem2
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Blue
                End With
                legend.Data.Items.Add(markLineItem2)
                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If

            ' For any equipment type other than 25, NlineSaida2 and txtSaida2 are left exactly as
            ' they were.
            If intID_Tipo_Equip = 25 Then
                If chkSaida2.Checked = True Then
                    markLineItem3 = New NLegendItemCellData()
                    markLineItem3.Text = "Saida2"
                    markLineItem3.MarkShape = LegendMarkShape.Line
                    With markLineItem3
                        .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                        .MarkLineStyle.Color = Color.Brown
                    End With
                    legend.Data.Items.Add(markLineItem3)
                    NlineSaida2.Visible = True
                Else
                    NlineSaida2.Visible = False
                    txtSaida2.Text = String.Empty
                End If
            End If

            chartControl.Refresh()

        Catch ex As Exception
            ' Any failure shows a generic message and leaves the legend partly rebuilt.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the X axis to a paging view that ends at the newest row of the table and spans the
    ''' chosen number of minutes, hours or days. It also mirrors that window's bounds into the time
    ''' labels and date pickers.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        If (m_Chart Is Nothing) Then
            Exit Sub
        End If

        Dim ltSpan_Grafico As TimeSpan
        Dim ldtData_Hora_Fim As Date
        Dim ldtData_Hora_Fim_Nevron As Date
        Dim ldtData_Hora_Ini As Date
        Dim lSpan As TimeSpan
        Dim pPagingView As NDateTimeAxisPagingView
        Dim lNeSpan As NDateTimeSpan

        Try
            ' The last row is taken as the end of the window and the first as the start. An empty
            ' table makes this lookup throw IndexOutOfRangeException, which is caught below and
            ' leaves the axis unchanged.
            ldtData_Hora_Fim = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            ldtData_Hora_Ini = pDT_Inicial.Rows(0).Item("Date_Time")
            lSpan = ldtData_Hora_Fim - ldtData_Hora_Ini

            ' Example: newest row at 10:30:00 with minutes selected and nUDMinutos at 15 gives a
            ' view starting at 10:15:00 and spanning 15 minutes. The hours and days branches work
            ' the same way with their own units.
            If (optMinutos.Checked = True) Then
                ltSpan_Grafico = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                ldtData_Hora_Fim_Nevron = ldtData_Hora_Fim - ltSpan_Grafico
                lNeSpan = New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)
                pPagingView = New NDateTimeAxisPagingView(ldtData_Hora_Fim_Nevron, lNeSpan)
            ElseIf (optHoras.Checked = True) Then
                ltSpan_Grafico = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                ldtData_Hora_Fim_Nevron = ldtData_Hora_Fim - ltSpan_Grafico
                lNeSpan = New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour)
                pPagingView = New NDateTimeAxisPagingView(ldtData_Hora_Fim_Nevron, lNeSpan)
            Else
                ltSpan_Grafico = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                ldtData_Hora_Fim_Nevron = ldtData_Hora_Fim - ltSpan_Grafico
                lNeSpan = New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day)
                pPagingView = New NDateTimeAxisPagingView(ldtData_Hora_Fim_Nevron, lNeSpan)
            End If

            pPagingView.Enabled = True
            ' Replacing the paging view on every update re-anchors the visible window on the
            ' latest reading.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pPagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            ' The flag is held True only while the labels and pickers are set from code, and is
            ' cleared again before the refresh.
            fblnControlChart = True

            lblTimeInicial.Text = Format(ldtData_Hora_Fim - ltSpan_Grafico, "HH:mm:ss")
            dtpTimeInicial.Value = ldtData_Hora_Fim - ltSpan_Grafico
            dtpDataInicial.Value = ldtData_Hora_Fim - ltSpan_Grafico
            ' The start is reset to the window start, so the duration box shows the window length
            ' rather than the span of all loaded rows.
            ldtData_Hora_Ini = ldtData_Hora_Fim - ltSpan_Grafico
            lblTimeFinal.Text = Format(ldtData_Hora_Fim, "HH:mm:ss")
            dtpTimeFinal.Value = ldtData_Hora_Fim
            dtpDataFinal.Value = ldtData_Hora_Fim
            ' Whole days are counted into the hours, so a 2-day window shows 48:00:00.
            MaskedTextBox1.Text = FunStrDuracao((ldtData_Hora_Fim) - ldtData_Hora_Ini)

            fblnControlChart = False
            ' Both exception handlers are empty, so any error here fails silently.
            chartControl.Refresh()

        Catch exOut As IndexOutOfRangeException

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends one reading to the history table, refreshes the readout boxes and the chart, and
    ''' then starts frmMain's timer for at most one pending form request. Errors are routed by On
    ''' Error to the cleanup label at the end.
    ''' </summary>
    Public Function FunblnUpdateChartXM112(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim ldb As DAO.Database
        Dim strSQL As String = ""
        Dim lrs As DAO.Recordset
        Dim lngIndex As Integer
        Dim lngSequencia As Integer = 0
        Dim lngIndexTotal As Integer
        Dim sngValor As Single
        Dim strNomeEqui As String
        Dim intID_Tipo_Equip As Integer

        lngIndex = 0
        sngValor = 0
        ' Any error closes the history file and ends the function without a message.
        On Error GoTo ExitFunction
        intID_Tipo_Equip = 0
        strNomeEqui = ""

        Sub_GetIDandNomeEqui(intID_Tipo_Equip, strNomeEqui)
        lngIndexTotal = 0
        ' The history file path is shared state, and the form's FormClosed handler clears it.
        ldb = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' The table name is built from the equipment name, and the rows are sorted by IndexTotal
        ' so MoveLast lands on the highest one.
        strSQL = "SELECT * FROM [" & strNomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
        lrs = ldb.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' The new row continues from the last row: Index and IndexTotal each grow by one and
        ' Sequencia is carried over.
        If lrs.EOF <> True Then
            lrs.MoveLast()
            lngIndexTotal = lrs.Fields("IndexTotal").Value
            lngIndex = lrs.Fields("Index").Value
            lngSequencia = lrs.Fields("Sequencia").Value
            lngIndex = lngIndex + 1
            lngIndexTotal = lngIndexTotal + 1
        Else
            ' An empty table starts the numbering at 1 for all three counters.
            lngIndexTotal = 1
            lngIndex = 1
            lngSequencia = 1
        End If

        ' Index wraps inside a sequence. For example, a last row with Index 32767 and Sequencia 3
        ' gives Index 32768 here, which becomes Sequencia 4, Index 1, while IndexTotal keeps
        ' counting.
        If lngIndex = 32768 Then
            lngSequencia = lngSequencia + 1
            lngIndex = 1
        End If

        lrs.AddNew()
        lrs.Fields("Sequencia").Value = lngSequencia
        lrs.Fields("Index").Value = lngIndex
        lrs.Fields("Varredura").Value = 1
        lrs.Fields("Tipo_Grafico").Value = 1
        lrs.Fields("IndexTotal").Value = lngIndexTotal

        ' After a read error the three common channels are stored as 0, and Saida2 is not written.
        If pblnErrorLeitura = True Then
            lrs.Fields("Entrada").Value = 0
            lrs.Fields("Saida1").Value = 0
            lrs.Fields("Temperatura").Value = 0
        Else
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'EAI1' ;"
            ' Each channel is looked up by its Mnemonico in the equipment's "_Modbus" table in
            ' Trab.mdb. The same value is stored in the row and, if its box is checked, shown in
            ' its readout.
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            lrs.Fields("Entrada").Value = sngValor

            If chkEntrada.Checked = True Then
                txtEntrada.Text = sngValor
            Else
                txtEntrada.Text = String.Empty
            End If

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'VOUT1' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            lrs.Fields("Saida1").Value = sngValor

            If chkSaida1.Checked = True Then
                txtSaida1.Text = sngValor
            Else
                txtSaida1.Text = String.Empty
            End If

            ' Only equipment type 25 records and shows the Saida2 channel.
            If intID_Tipo_Equip = 25 Then
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'VOUT2' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                lrs.Fields("Saida2").Value = sngValor

                If chkSaida2.Checked = True Then
                    txtSaida2.Text = sngValor
                Else
                    txtSaida2.Text = String.Empty
                End If
            End If

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'TAMB' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            lrs.Fields("Temperatura").Value = sngValor

            If chkTemp.Checked = True Then
                txtTemp.Text = sngValor
            Else
                txtTemp.Text = String.Empty
            End If
        End If

        ' Date_Time is the column the chart later uses as the X value of every series.
        lrs.Fields("Date_Time").Value = DateTime.Now
        lrs.Fields("date_Time_Text").Value = DateTime.Now.ToString
        lrs.Fields("Tipo_Equip").Value = intID_Tipo_Equip
        ' The row is committed and the DAO file closed before the chart is reloaded, because
        ' SubUpdateXM112Chart reads the table again over a separate OLE DB connection.
        lrs.Update()
        lrs.Close()
        ldb.Close()
        ldb = Nothing

        ' With the combo box at index 3 the row is still stored, but the chart is not reloaded;
        ' only the scrollbar is shown.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            ' Passing the current sequence means only that sequence's rows are plotted, so right
            ' after a wrap the chart restarts from a single point.
            SubUpdateXM112Chart(lngSequencia)
        End If

        ' The pending-form flags are checked in this fixed order. The first one set is cleared and
        ' the timer is started with its own interval value, so each call serves at most one
        ' request.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmPSM750 = True Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigXM210 = True Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmXM210_Dwl_Up = True Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmMonitoraAlarmeIM111 = True Then
            gblnShowfrmMonitoraAlarmeIM111 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigIM111 = True Then
            gblnShowfrmConfigIM111 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        Exit Function
' Cleanup for any runtime error raised after On Error; the recordset and database are handed to
' Sub_FechaDAO.
ExitFunction:
        Sub_FechaDAO(lrs, ldb)
        Exit Function
    End Function

    ''' <summary>
    ''' Restores the main menu and toolbar chart entries and clears the history path that both the
    ''' row writer and the chart reader build their database location from. It also closes
    ''' frmHistorico if that form is open.
    ''' </summary>
    Private Sub frmXM112_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reloads every row of one sequence from the history table and refills each line series, using
    ''' Date_Time as the shared X values. It then configures the date X axis and assigns each series
    ''' its Y axis before updating the paging window, legend and scales.
    ''' </summary>
    Public Sub SubUpdateXM112Chart(ByVal pintSequence As Integer)
        Dim Cnt As OleDb.OleDbConnection
        Dim CMD As OleDb.OleDbCommand
        Dim DA As OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim lDateTimeAxisFormatScaleConfigurator As NDateTimeScaleConfigurator
        Dim intID_Equip As Integer
        Dim strNomeEqui As String

        Try
            intID_Equip = 0
            strNomeEqui = ""
            Call Sub_GetIDandNomeEqui(intID_Equip, strNomeEqui)
            Cnt = New System.Data.OleDb.OleDbConnection
            CMD = New System.Data.OleDb.OleDbCommand
            DA = New System.Data.OleDb.OleDbDataAdapter

            ' The Jet OLE DB provider opens the same history file that FunblnUpdateChartXM112
            ' writes through DAO.
            Cnt.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            CMD.Connection = Cnt
            ' Rows are ordered by IndexTotal so the first and last rows are the oldest and newest
            ' points, which UpdateAxis relies on.
            CMD.CommandText = "Select * From [" & strNomeEqui & "_Grafico] WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"

            DA.SelectCommand = CMD
            dt = New DataTable

            ' Fill opens the closed connection for the query and closes it afterwards, so no
            ' explicit Open is needed.
            DA.Fill(dt)

            ' Each series is cleared before filling, so a reload replaces the previous data
            ' instead of appending to it.
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(dt, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(dt, "Saida1")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dt, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")

            If intID_Equip = 25 Then
                NlineSaida2.Values.Clear()
                NlineSaida2.Values.FillFromDataTable(dt, "Saida2")
                NlineSaida2.XValues.Clear()
                NlineSaida2.XValues.FillFromDataTable(dt, "Date_Time")
            End If

            AjusteScalaEixos()

            ' A new configurator is built on every reload and replaces the X axis's current one.
            lDateTimeAxisFormatScaleConfigurator = New NDateTimeScaleConfigurator
            lDateTimeAxisFormatScaleConfigurator.EnableUnitSensitiveFormatting = False
            ' With unit-sensitive formatting off, every label uses this one format.
            lDateTimeAxisFormatScaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            With lDateTimeAxisFormatScaleConfigurator
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
                ' With tick rounding off, the axis range ends at the first and last data points
                ' instead of being widened to whole ticks.
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = lDateTimeAxisFormatScaleConfigurator

            ' Entrada stays on PrimaryY, Saida1 moves to SecondaryY, Temperatura to the blue axis
            ' and Saida2 to the brown axis, so each is scaled on its own axis.
            Call MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

            Call MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)

            Call MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            If intID_Equip = 25 Then
                Call MostrarMarcador_Valor(NlineSaida2, False, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
                NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, True)
            End If

            ' UpdateAxis needs the filled table before it is disposed. ShowScale runs after the
            ' axis assignments above because it can map the series back onto PrimaryY.
            UpdateAxis(dt)
            ShowSeriesChart()
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

            ' These disposals run only on success; an exception skips straight to the message.
            Cnt.Dispose()
            CMD.Dispose()
            DA.Dispose()
            dt.Dispose()

        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the extra Y axes and switches whether the Saida1, Temperatura and Saida2
    ''' series are also mapped onto PrimaryY.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Dim intID_Equip As Integer
        Dim strNomeEqui As String

        Try
            intID_Equip = 0
            strNomeEqui = ""
            Call Sub_GetIDandNomeEqui(intID_Equip, strNomeEqui)

            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            ' The brown axis is only touched for equipment type 25, matching the Saida2 series it
            ' carries.
            If intID_Equip = 25 Then
                m_BrownAxis.Visible = pblnShow
            End If

            ' With the scales shown, the series are taken off PrimaryY so each is scaled only on
            ' its own axis. With them hidden, the series are added back to PrimaryY so they are
            ' plotted against Entrada's scale.
            If pblnShow = True Then
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
                If intID_Equip = 25 Then
                    NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                End If
            Else
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
                If intID_Equip = 25 Then
                    NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, True)
                End If
            End If
        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try
    End Sub

End Class
