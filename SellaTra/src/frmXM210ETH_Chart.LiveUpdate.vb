' Records one XM210ETH sample per call and redraws the trend chart from the stored history.
' FunblnUpdateChartXM210ETH appends a row to the XM210ETH_grafico table of the history database:
' 16 channel readings plus ambient temperature, or zeros when the read failed. It then hands the
' row's Sequencia to SubUpdateXM210ETHChart, which reads every row of that sequence back through
' OleDb, refills the 17 line series and calls ShowScale to attach or detach the extra axes. The
' writer and the reloader both use the history path in gstructDadosTrend, which the FormClosed
' handler clears. After each write, at most one pending form request is handed to
' frmMain.tmrFormShow.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports System.Data.OleDb
Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one history row per call and then refreshes the chart. When pblnErrorLeitura is True,
    ''' every channel and the temperature are stored as 0 and the on-screen text boxes are left as
    ''' they were. Otherwise each value is fetched one by one from Trab.mdb.
    ''' </summary>
    Public Function FunblnUpdateChartXM210ETH(ByVal pblnErrorLeitura As Boolean) As Boolean

        ' Holds the latest fetched reading. It is reused for each of the 17 values in the loop and
        ' converted implicitly when written to a field or a text box.
        Dim varMeasure As Single
        Dim db As DAO.Database
        Dim recSetSystemDOG As DAO.Recordset
        Dim strSQLCmd As String = ""
        Dim strTagName As String = String.Empty
        Dim lngTagID As Integer
        Dim intIndexTotal As Integer
        Dim intIndex As Integer
        Dim intIndexSequencia As Integer

        lngTagID = 0
        varMeasure = 0

        ' Any runtime error from here on jumps straight to L0. The rest of the cycle is skipped:
        ' the row may not be saved, the chart is not redrawn and no pending form is scheduled. The
        ' recordset and database are closed at L0.
        On Error GoTo L0

        intIndexTotal = 0
        intIndex = 0
        intIndexSequencia = 0

        ' The DAO database is the trend history file chosen for this form. The same path is read
        ' again later through OleDb by SubUpdateXM210ETHChart.
        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' Sorting ascending by IndexTotal makes MoveLast land on the newest row, so its counters
        ' can be continued.
        strSQLCmd = "SELECT * FROM XM210ETH_grafico ORDER BY IndexTotal ASC;"
        recSetSystemDOG = db.OpenRecordset(strSQLCmd, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' With an empty table, numbering starts at 1 for IndexTotal, Index and Sequencia.
        ' Otherwise Index and IndexTotal continue from the last row.
        If (recSetSystemDOG.EOF = False) Then
            recSetSystemDOG.MoveLast()
            intIndexTotal = CType(recSetSystemDOG.Fields("IndexTotal").Value, Integer)
            intIndex = CType(recSetSystemDOG.Fields("Index").Value, Integer)
            intIndexSequencia = CType(recSetSystemDOG.Fields("Sequencia").Value, Integer)
            ' Example: the last row has IndexTotal 500, Index 500 and Sequencia 1, so the new row
            ' gets IndexTotal 501, Index 501 and Sequencia 1.
            intIndex = intIndex + 1
            intIndexTotal = intIndexTotal + 1
        Else
            intIndexTotal = 1
            intIndex = 1
            intIndexSequencia = 1
        End If

        ' Rollover: if the last row had Index 19999, the next Index would be 20000. Instead
        ' Sequencia is raised by 1 and Index restarts at 1, so each sequence holds Index 1 to
        ' 19999 while IndexTotal keeps growing. The chart shows only one sequence, so after a
        ' rollover it restarts with a single point.
        If intIndex = 20000 Then
            intIndexSequencia = intIndexSequencia + 1
            intIndex = 1
        End If

        ' AddNew opens a new row buffer on the dynaset. Nothing reaches the table until Update is
        ' called below.
        recSetSystemDOG.AddNew()
        recSetSystemDOG.Fields("Sequencia").Value = intIndexSequencia
        recSetSystemDOG.Fields("Index").Value = intIndex
        ' Varredura and Tipo_Grafico are always written as 1 by this method.
        recSetSystemDOG.Fields("Varredura").Value = 1
        recSetSystemDOG.Fields("Tipo_Grafico").Value = 1
        recSetSystemDOG.Fields("IndexTotal").Value = intIndexTotal

        'Argumentos de entrada
        For index As Short = 1 To 17


            ' Loop indexes 1 to 16 map to the fields Canal_1 to Canal_16, and index 17 maps to
            ' TempAmbiente. The same index selects the matching check box and text box.
            If pblnErrorLeitura = True Then
                If index <> 17 Then
                    recSetSystemDOG.Fields("Canal_" & index).Value = 0
                Else
                    recSetSystemDOG.Fields("TempAmbiente").Value = 0
                End If

            Else 'Os dados são válidos
                If index <> 17 Then
                    ' Builds the mnemonics EAI1 to EAI16 for channels 1 to 16. Each value comes
                    ' from the XM210ETH_Modbus row with that Mnemonico, read from Trab.mdb in the
                    ' application database folder.
                    strSQLCmd = String.Format("SELECT * FROM [XM210ETH_Modbus] WHERE Mnemonico = 'EAI{0}' ;", index)
                    varMeasure = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLCmd, "Mnemonico")
                    recSetSystemDOG.Fields("Canal_" & index).Value = varMeasure

                    ' The reading is always stored in the row. Only channels whose check box is
                    ' ticked also show it in their text box, and unticked channels get an empty
                    ' box.
                    If fArrayOfCheckBox(index).Checked = True Then
                        fArrayOfTextBox(index).Text = varMeasure
                    Else
                        fArrayOfTextBox(index).Text = String.Empty
                    End If

                Else
                    ' Index 17 uses the mnemonic TAMB and is stored as TempAmbiente rather than as
                    ' a Canal field.
                    strSQLCmd = "SELECT * FROM [XM210ETH_Modbus] WHERE Mnemonico = 'TAMB' ;"
                    varMeasure = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLCmd, "Mnemonico")
                    recSetSystemDOG.Fields("TempAmbiente").Value = varMeasure
                    If fArrayOfCheckBox(index).Checked = True Then
                        fArrayOfTextBox(index).Text = varMeasure
                    Else
                        fArrayOfTextBox(index).Text = String.Empty
                    End If
                End If
            End If

        Next index

        ' Date_Time is stored as a date value, and SubUpdateXM210ETHChart uses it as the X value.
        ' date_Time_Text keeps the same moment as a string in the current culture's format.
        recSetSystemDOG.Fields("Date_Time").Value = Now()
        recSetSystemDOG.Fields("date_Time_Text").Value = Date.Now.ToString()


        Dim intTipoEquipamento As Integer = 0
        Dim strNomeEquipamento As String = ""

        ' Only intTipoEquipamento is written to the row. strNomeEquipamento is filled but not used
        ' further in this method.
        Sub_GetIDandNomeEqui(intTipoEquipamento, strNomeEquipamento)

        recSetSystemDOG.Fields("Tipo_Equip").Value = intTipoEquipamento

        ' The row is committed, and the DAO recordset and database are closed, before the chart
        ' reload opens the same file through a separate OleDb connection.
        recSetSystemDOG.Update()
        recSetSystemDOG.Close()

        db.Close()

        ' In interaction mode 3 the X scrollbar is shown and the chart is only repainted. The
        ' series are not reloaded, so rows written in this mode appear only after a later cycle in
        ' another mode.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            Me.chartControl.Refresh()

        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False

            ' Passes the sequence of the row just written. Right after a rollover this is the new
            ' sequence, which holds only that one row.
            SubUpdateXM210ETHChart(intIndexSequencia)

        End If

        'Exibe os outros forms
        If gblnShowFormGrafico Then
            ' Flags are tested in a fixed priority order. Only the first flag found set is cleared
            ' and served this cycle, and any others stay set for later cycles. Each flag puts its
            ' own Interval value (1 to 8, 10 to 12, or 17) into the timer before enabling it.
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigDM310 Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmPSM750 Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM210ETH Then
            gblnShowfrmConfigXM210ETH = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmXM210ETH_Dwl_Up Then
            gblnShowfrmXM210ETH_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeKM710 Then
            gblnShowfrmMonitoraAlarmeKM710 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigKM710 Then
            gblnShowfrmConfigKM710 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM101 Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If

' L0 is reached both after a normal run, where Err.Number is 0 and nothing more happens, and after
' an error jump.
L0:
        If Err.Number <> 0 Then
            ' GoTo -1 clears the active error so a new handler can take effect. Resume Next then
            ' lets the Close calls pass even if the objects are Nothing or were already closed,
            ' for example when the error came after the normal Close calls.
            On Error GoTo -1
            On Error Resume Next
            recSetSystemDOG.Close()
            db.Close()
        End If

    End Function

    ''' <summary>
    ''' On close, resets the graph menu and toolbar entries through frmMain and clears the shared
    ''' history path. It also closes frmHistorico if that form is open.
    ''' </summary>
    Private Sub frmXM210ETH_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        ' Clearing the path means any later write or reload through gstructDadosTrend has no
        ' history file to open until the path is set again.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If (MGE_CheckIsFormOpened("frmHistorico") = True) Then
            frmHistorico.Close()
        End If

    End Sub

    '''<summary>
    ''' Atualiza o gráfico com os dados da sequencia
    '''</summary>
    Public Sub SubUpdateXM210ETHChart(ByVal pintSequence As Integer)
        ' Reloads all series from the rows of one Sequencia and reapplies axis formatting, series
        ' naming and scale visibility. The connection is never opened explicitly, because the data
        ' adapter's Fill opens and closes it.
        Dim CurrentConnection As New OleDbConnection
        Dim CurrentCommand As New OleDbCommand
        Dim CurrentDataAdapter As New OleDbDataAdapter
        Dim CurrentDataTable As DataTable
        Dim dateTimeConfigurator As NDateTimeScaleConfigurator

        'Constrói a cadeia de comando.
        CurrentConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        CurrentCommand.Connection = CurrentConnection
        ' The sequence number is concatenated as an integer. Ordering by IndexTotal matches the
        ' writer's numbering, so points come out in time order.
        CurrentCommand.CommandText = "Select * From XM210ETH_Grafico WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"

        'Preenche o adaptador de dados com o comando gravado em CurrentCommand.
        CurrentDataAdapter.SelectCommand = CurrentCommand

        'Preenche a tabela de dados com os dados provenientes do adaptador de dados.
        CurrentDataTable = New DataTable
        ' A sequence with no rows gives an empty table, and every series is then left empty.
        CurrentDataAdapter.Fill(CurrentDataTable)

        ' Each series is cleared before it is filled, so it holds exactly this sequence's rows.
        ' Values and XValues come from the same table, so their counts always match. The same
        ' pattern repeats for channels 2 to 16 and for TempAmbiente.
        NlineCanal1.Values.Clear()
        NlineCanal1.Values.FillFromDataTable(CurrentDataTable, "Canal_1")
        NlineCanal1.XValues.Clear()
        NlineCanal1.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal2.Values.Clear()
        NlineCanal2.Values.FillFromDataTable(CurrentDataTable, "Canal_2")
        NlineCanal2.XValues.Clear()
        NlineCanal2.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal3.Values.Clear()
        NlineCanal3.Values.FillFromDataTable(CurrentDataTable, "Canal_3")
        NlineCanal3.XValues.Clear()
        NlineCanal3.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal4.Values.Clear()
        NlineCanal4.Values.FillFromDataTable(CurrentDataTable, "Canal_4")
        NlineCanal4.XValues.Clear()
        NlineCanal4.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal5.Values.Clear()
        NlineCanal5.Values.FillFromDataTable(CurrentDataTable, "Canal_5")
        NlineCanal5.XValues.Clear()
        NlineCanal5.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal6.Values.Clear()
        NlineCanal6.Values.FillFromDataTable(CurrentDataTable, "Canal_6")
        NlineCanal6.XValues.Clear()
        NlineCanal6.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal7.Values.Clear()
        NlineCanal7.Values.FillFromDataTable(CurrentDataTable, "Canal_7")
        NlineCanal7.XValues.Clear()
        NlineCanal7.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal8.Values.Clear()
        NlineCanal8.Values.FillFromDataTable(CurrentDataTable, "Canal_8")
        NlineCanal8.XValues.Clear()
        NlineCanal8.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal9.Values.Clear()
        NlineCanal9.Values.FillFromDataTable(CurrentDataTable, "Canal_9")
        NlineCanal9.XValues.Clear()
        NlineCanal9.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal10.Values.Clear()
        NlineCanal10.Values.FillFromDataTable(CurrentDataTable, "Canal_10")
        NlineCanal10.XValues.Clear()
        NlineCanal10.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal11.Values.Clear()
        NlineCanal11.Values.FillFromDataTable(CurrentDataTable, "Canal_11")
        NlineCanal11.XValues.Clear()
        NlineCanal11.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal12.Values.Clear()
        NlineCanal12.Values.FillFromDataTable(CurrentDataTable, "Canal_12")
        NlineCanal12.XValues.Clear()
        NlineCanal12.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal13.Values.Clear()
        NlineCanal13.Values.FillFromDataTable(CurrentDataTable, "Canal_13")
        NlineCanal13.XValues.Clear()
        NlineCanal13.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal14.Values.Clear()
        NlineCanal14.Values.FillFromDataTable(CurrentDataTable, "Canal_14")
        NlineCanal14.XValues.Clear()
        NlineCanal14.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal15.Values.Clear()
        NlineCanal15.Values.FillFromDataTable(CurrentDataTable, "Canal_15")
        NlineCanal15.XValues.Clear()
        NlineCanal15.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineCanal16.Values.Clear()
        NlineCanal16.Values.FillFromDataTable(CurrentDataTable, "Canal_16")
        NlineCanal16.XValues.Clear()
        NlineCanal16.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        NlineTempAmb.Values.Clear()
        NlineTempAmb.Values.FillFromDataTable(CurrentDataTable, "TempAmbiente")
        NlineTempAmb.XValues.Clear()
        NlineTempAmb.XValues.FillFromDataTable(CurrentDataTable, "Date_Time")

        ' AjusteScalaEixos is called only after every series holds the new data.
        AjusteScalaEixos()

        ' A new configurator replaces the X axis scale on every reload. Unit-sensitive formatting
        ' is turned off, so every label uses the fixed dd/MM/yy HH:mm:ss pattern, drawn at 45
        ' degrees in Arial 8 bold.
        dateTimeConfigurator = New NDateTimeScaleConfigurator
        dateTimeConfigurator.EnableUnitSensitiveFormatting = False
        dateTimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        dateTimeConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
        dateTimeConfigurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeConfigurator

        ' Every series is first attached to PrimaryY here. Channels 4 to 16 and the temperature
        ' series get display names in this method, while channels 1 to 3 are not renamed.
        MostrarMarcador_Valor(NlineCanal1, False, False)
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)

        MostrarMarcador_Valor(NlineCanal2, False, False)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)

        MostrarMarcador_Valor(NlineCanal3, False, False)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)

        MostrarMarcador_Valor(NlineCanal4, False, False)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"

        MostrarMarcador_Valor(NlineCanal5, False, False)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"

        MostrarMarcador_Valor(NlineCanal6, False, False)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"

        MostrarMarcador_Valor(NlineCanal7, False, False)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"

        MostrarMarcador_Valor(NlineCanal8, False, False)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"

        MostrarMarcador_Valor(NlineCanal9, False, False)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"

        MostrarMarcador_Valor(NlineCanal10, False, False)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"

        MostrarMarcador_Valor(NlineCanal11, False, False)
        NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal11.Name = "Canal 11"

        MostrarMarcador_Valor(NlineCanal12, False, False)
        NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal12.Name = "Canal 12"

        MostrarMarcador_Valor(NlineCanal13, False, False)
        NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal13.Name = "Canal 13"

        MostrarMarcador_Valor(NlineCanal14, False, False)
        NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal14.Name = "Canal 14"

        MostrarMarcador_Valor(NlineCanal15, False, False)
        NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal15.Name = "Canal 15"

        MostrarMarcador_Valor(NlineCanal16, False, False)
        NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal16.Name = "Canal 16"

        MostrarMarcador_Valor(NlineTempAmb, False, False)
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' The table is passed on while it is still undisposed.
        UpdateAxis(CurrentDataTable)

        ShowSeriesChart()

        ' ShowScale runs after the PrimaryY attachments above, so with the box ticked it detaches
        ' channels 2 to 16 and the temperature series again.
        ShowScale(chkShowScale.Checked)

        Me.chartControl.Refresh()

        ' The OleDb objects and the table are released only after the chart has been refreshed.
        CurrentConnection.Dispose()
        CurrentCommand.Dispose()
        CurrentDataAdapter.Dispose()
        CurrentDataTable.Dispose()

    End Sub

    ''' <summary>
    ''' Shows or hides the 15 channel axes for channels 2 to 16 and the temperature axis together.
    ''' When shown, the same 16 series are detached from PrimaryY; when hidden, they are attached
    ''' back. Channel 1 is not touched, so it stays on PrimaryY either way.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        m_AxDarkBlue_C2.Visible = pblnShow
        m_AxDarkCyan_C3.Visible = pblnShow
        m_AxDarkGoldenrod_C4.Visible = pblnShow
        m_AxDarkGray_C5.Visible = pblnShow
        m_AxDarkGreen_C6.Visible = pblnShow
        m_AxDarkKhaki_C7.Visible = pblnShow
        m_AxDarkMagenta_C8.Visible = pblnShow
        m_AxDarkOrange_C9.Visible = pblnShow
        m_AxDarkRed_C10.Visible = pblnShow
        m_AxDarkSalmon_C11.Visible = pblnShow
        m_AxDarkSeaGreen_C12.Visible = pblnShow
        m_AxDarkTurquoise_C13.Visible = pblnShow
        m_AxDarkViolet_C14.Visible = pblnShow
        m_AxDeepPink_C15.Visible = pblnShow
        m_AxLightBlue_C16.Visible = pblnShow


        m_AxMagenta_TEMP.Visible = pblnShow

        ' The series attachment follows the same flag as the axis visibility, so both always
        ' switch together.
        If pblnShow = True Then

            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, False)

        Else
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)

        End If

    End Sub

End Class
