' Appends one reading row to the equipment's log table, refreshes the SD3000 chart, and then
' passes at most one pending form-show request to the main form's timer. FunblnUpdateChartSD3000
' reads the newest Sequencia/Index pair and writes a new row. On a read error the row holds zeros;
' otherwise it holds values from the equipment's _Modbus table in Trab.mdb, which are also echoed
' into the text boxes. It then either just refreshes the chart or calls SubUpdateSD3000Chart to
' reload all seven line series from the log. ShowScale, called at the end of that reload, decides
' whether series use their colored axes or the left axis.
Imports Nevron.Chart
Imports Nevron.Data
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports DevExpress.XtraEditors
Imports Nevron.UI.WinForm.Controls

Imports VB = Microsoft.VisualBasic
Imports stdole
Imports MTGCCombobox
Imports DAO
Imports System.Runtime.InteropServices

Partial Public Class frmSD3000_Chart_Log
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one log row and then updates the chart. When pblnErrorLeitura is True, the row's
    ''' measurement fields are stored as zero. After the chart work it clears the first pending
    ''' form-show flag it finds and returns.
    ''' </summary>
    Public Function FunblnUpdateChartSD3000(ByVal pblnErrorLeitura As Boolean) As Boolean
        'Rotina que le as variaveis de leitura modbus, e atualiza o arquivo de log, o formulario de monitoração e o grafico

        Dim tdbTemp As Database
        Dim rstTemp As Recordset
        Dim intLogIndex As Integer
        Dim intLogIndexSequencial As Integer
        Dim intLogIndexMax As Integer
        Dim strSql As String
        Dim strTemp As String
        Dim sngValor As Single
        Dim intIDEqui As Integer
    Dim strEquiNome As String
Dim intLineNumber As Integer
Dim strModuleName As String
    Dim strNextField As String

        strTemp = ""
        sngValor = 0
        On Error GoTo FunI_Err
        intIDEqui = 0
        strEquiNome = ""
        ' Every table name below is built from the returned equipment name, so a name of Foo gives
        ' the tables Foo_Log and Foo_Modbus.
        Call Sub_GetIDandNomeEqui(intIDEqui, strEquiNome)
        intLogIndexMax = 0 'Variavel que conterá o número Maximo de dados no archive de log
        ' The row is written to the file named by gstrFilePathHistoricoTrend, while
        ' SubUpdateSD3000Chart reads the file named by gstrFilePathLOG.
        tdbTemp = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        strSql = "SELECT * FROM " & strEquiNome & "_Log ORDER BY [Sequencia] ASC, [Index] ASC;"
        ' A dynaset is opened because the same recordset is later used for AddNew and Update.
        rstTemp = tdbTemp.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
        If rstTemp.EOF = False Then
            ' The query sorts by Sequencia and then Index, so MoveLast lands on the newest row. Both
            ' counters are taken from that row.
            rstTemp.MoveLast()
            intLogIndexMax = rstTemp.Fields("Index").Value
            intLogIndex = rstTemp.Fields("Index").Value
            intLogIndexSequencial = rstTemp.Fields("Sequencia").Value
            'Existe dados, incrementar o index

            intLogIndex = intLogIndex + 1
            ' IndexTotal comes from the last row's Index column, not from its IndexTotal. Example:
            ' a last Index of 32767 gives IndexTotal 32768 while the wrap below resets Index to 1;
            ' the row after that then gets IndexTotal 2.
            intLogIndexMax = intLogIndexMax + 1
        Else
            ' With an empty table the first row is Sequencia 1, Index 1, IndexTotal 1.
            intLogIndexMax = 1
            intLogIndex = 1
            intLogIndexSequencial = 1
        End If
        ' Index stays within 1 to 32767, the positive range of a 16-bit signed value. Example:
        ' last row Sequencia 2, Index 32767 gives a new row with Sequencia 3 and Index 1.
        If intLogIndex = 32768 Then
            intLogIndexSequencial = intLogIndexSequencial + 1 'Incremente log sequencial
            intLogIndex = 1 'Zerar o Index
        End If
        ' All fields are set on the pending row and saved by the single Update further down.
        ' Varredura and Tipo_Log are always 1 on this path.
        rstTemp.AddNew()
        rstTemp.Fields("Sequencia").Value = intLogIndexSequencial 'Incrementando o número de sequencia
        rstTemp.Fields("Index").Value = intLogIndex
        rstTemp.Fields("Varredura").Value = 1
        rstTemp.Fields("Tipo_Log").Value = 1
        rstTemp.Fields("IndexTotal").Value = intLogIndexMax
        ' On the error path the text boxes keep their previous values; only the stored row is
        ' zeroed.
        If pblnErrorLeitura = True Then 'Mantem zero no LOG caso interrompido ou houve erro de Leitura
            rstTemp.Fields("XS").Value = 0
            rstTemp.Fields("BrixMel").Value = 0
            rstTemp.Fields("BrixMassa").Value = 0
            rstTemp.Fields("Pol").Value = 0
            rstTemp.Fields("Pureza").Value = 0
            rstTemp.Fields("TempHaste").Value = 0
            rstTemp.Fields("RS").Value = 0
            rstTemp.Fields("TempInterna").Value = 0
        Else
            Dim savarCampo As String = ""
            ' Each pass names both a log column and a _Modbus Mnemonico with the same text.
            ' MDBFunSng_GetValueFromConfig reads the value, which goes into that log column and
            ' into the matching text box.
            For i As Byte = 1 To 7
                Select Case i
                    Case 1 : savarCampo = "XS"
                    Case 2 : savarCampo = "BrixMel"
                    Case 3 : savarCampo = "BrixMassa"
                    Case 4 : savarCampo = "Pol"
                    Case 5 : savarCampo = "Pureza"
                    Case 6 : savarCampo = "RS"
                End Select
                strSql = "SELECT * FROM [" & strEquiNome & "_Modbus] WHERE Mnemonico = '" & savarCampo & "' ;"
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
                rstTemp.Fields(savarCampo).Value = sngValor
                Select Case i
                    Case 1 : txtCanalXS.Text = sngValor
                    Case 2 : txtBrixMel.Text = sngValor
                    Case 3 : txtBrixMassa.Text = sngValor
                    Case 4 : txtPol.Text = sngValor
                    Case 5 : txtPureza.Text = sngValor
                    Case 6 : txtCanalRS.Text = sngValor
                End Select
            Next
            ' Internal temperature is read under the TEMPI mnemonic, but it is stored in the
            ' TempInterna column and shown in txtTAMB.
            strSql = "SELECT * FROM [" & strEquiNome & "_Modbus] WHERE Mnemonico = 'TEMPI' ;"
            sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            rstTemp.Fields("TempInterna").Value = sngValor
            txtTAMB.Text = sngValor
        End If
        ' The timestamp is kept twice: as a date for the chart's X values, and as text in the
        ' current culture's default format.
        rstTemp.Fields("Date_Time").Value = Now
        rstTemp.Fields("date_Time_Text").Value = Now.ToString()
        rstTemp.Fields("Tipo_Equip").Value = intIDEqui 'Adicionar o tipo de equipamento no LOG, para leituras futuras
        ' The recordset and database are closed before any chart work begins.
        rstTemp.Update(UpdateTypeEnum.dbUpdateRegular, False)
        rstTemp.Close()

        tdbTemp.Close()
        tdbTemp = Nothing

        ' With the interactivity combo at index 3, the bottom scrollbar is shown and the chart is
        ' only redrawn, so the new row is not loaded. Any other index hides the scrollbar and
        ' fully reloads the series.
        If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
            SubUpdateSD3000Chart()
        End If

        ' The flags are tested in a fixed order. Only the first True flag is cleared, the main
        ' form's timer is armed with that flag's own Interval value, and the function returns. Any
        ' other flags still set are handled on later calls.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmPSM750 = True Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If


        If gblnShowfrmConfigXM210 = True Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If



        If gblnShowfrmXM210_Dwl_Up = True Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmMonitoraAlarmeSD3000 = True Then
            gblnShowfrmMonitoraAlarmeSD3000 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigSD3000 = True Then
            gblnShowfrmConfigSD3000 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        ' This is the last flag, so it falls through to the common exit without its own Exit
        ' Function.
        If gblnShowfrmSD3000_DataLog = True Then
            gblnShowfrmSD3000_DataLog = False
            frmMain.tmrFormShow.Interval = 18
            frmMain.tmrFormShow.Enabled = True
        End If
        Exit Function
' The error handler releases the recordset and database, so a failed write leaves nothing open.
FunI_Err:
        Sub_FechaRecordset(rstTemp)
        If Not tdbTemp Is Nothing Then tdbTemp.Close()
    End Function
    Private Sub frmSD3000_Chart_Log_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    ''' <summary>
    ''' Reloads all seven series from the whole log table, binds each one to an axis, and redraws.
    ''' Any exception is reported with a generic message box.
    ''' </summary>
    Public Sub SubUpdateSD3000Chart()
        Try
            Dim strSql As String
            Dim intIDEqui As Integer
            Dim strEquiNome As String
            intIDEqui = 0
            strEquiNome = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strEquiNome)

            Dim conn As New OleDb.OleDbConnection
            Dim command As New OleDb.OleDbCommand
            Dim Adapter As New OleDb.OleDbDataAdapter
            ' The Jet 4.0 OLE DB provider reads the Access log file named by gstrFilePathLOG.
            conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
            " Data Source =  " & gstrFilePathLOG
            command.Connection = conn
            ' Rows are sorted by Index alone; Sequencia is not part of this sort.
            command.CommandText = "Select * FROM " & strEquiNome & "_Log ORDER BY [Index] ASC ;"
            Adapter.SelectCommand = command
            Dim dataTable As New DataTable()
            ' The adapter opens the closed connection itself for Fill and closes it again
            ' afterwards.
            Adapter.Fill(dataTable)

            ' Each series follows the same pattern: Values come from one log column, XValues from
            ' Date_Time, and Labels from TAG. The series names do not match their columns:
            ' NlineCanalXSLin holds BrixMel, NlineRSLin BrixMassa, NlineMETA Pol,
            ' NlineCanalCorrente Pureza, and NlineCanalRS RS.
            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(dataTable, "XS") 'Antigo "IEN200"
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineCanalXS.Labels.FillFromDataTable(dataTable, "TAG")

            NlineCanalXSLin.Values.Clear()
            NlineCanalXSLin.Values.FillFromDataTable(dataTable, "BrixMel") 'Antigo "IEN200"
            NlineCanalXSLin.XValues.Clear()
            NlineCanalXSLin.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineCanalXSLin.Labels.FillFromDataTable(dataTable, "TAG")

            NlineRSLin.Values.Clear()
            NlineRSLin.Values.FillFromDataTable(dataTable, "BrixMassa")
            NlineRSLin.XValues.Clear()
            NlineRSLin.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineRSLin.Labels.FillFromDataTable(dataTable, "TAG")

            NlineMETA.Values.Clear()
            NlineMETA.Values.FillFromDataTable(dataTable, "Pol") 'Antigo "META"
            NlineMETA.XValues.Clear()
            NlineMETA.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineMETA.Labels.FillFromDataTable(dataTable, "TAG")

            NlineCanalCorrente.Values.Clear()
            NlineCanalCorrente.Values.FillFromDataTable(dataTable, "Pureza")
            NlineCanalCorrente.XValues.Clear()
            NlineCanalCorrente.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineCanalCorrente.Labels.FillFromDataTable(dataTable, "TAG")

            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(dataTable, "RS") 'Antigo, "Canal_Corrente"
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineCanalRS.Labels.FillFromDataTable(dataTable, "TAG")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(dataTable, "TempInterna")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(dataTable, "Date_Time")
            NlineTAMB.Labels.FillFromDataTable(dataTable, "TAG")

            ' set the vertical axis (Axis) scale range to automatic
            ' means that the chart automatically calculates and adjusts for
            ' optimal look and fit

            AjusteScalaEixos()


            ' The bottom axis gets a new date-time configurator on every reload. Its labels use a
            ' fixed day/month/year hour:minute:second format and are rotated 45 degrees.
            Dim config3 As New NDateTimeScaleConfigurator()
            config3.EnableUnitSensitiveFormatting = False
            config3.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            config3.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            config3.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            ' Without tick rounding, the time axis ends at the first and last logged timestamps
            ' instead of stretching to the nearest tick.
            config3.RoundToTickMax = False
            config3.RoundToTickMin = False

            m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = config3

            ' XS is the only series on the left axis, and Brix Mel is on the right axis. The other
            ' five each get their own colored axis through its AxisId.
            MostrarMarcador_Valor(NlineCanalXS, True, True)
            NlineCanalXS.DisplayOnAxis(StandardAxis.Left, True)
            NlineCanalXS.DisplayOnAxis(StandardAxis.Right, False)

            ' The legend name is looked up in the string table at a base number plus gintLanguage,
            ' so each language reads a different entry.
            NlineCanalXS.Name = GetStrings(584 + gintLanguage)
            NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            ' Brix Mel is plotted on the right axis. ShowScale later changes only its left-axis
            ' membership.
            MostrarMarcador_Valor(NlineCanalXSLin, True, True)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.Left, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.Right, True)
            NlineCanalXSLin.Name = "Brix Mel"
            NlineCanalXSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


            MostrarMarcador_Valor(NlineRSLin, True, True)
            NlineRSLin.DisplayOnAxis(StandardAxis.Left, False)
            NlineRSLin.DisplayOnAxis(StandardAxis.Right, False)
            ' Brix Massa is bound to the blue axis through its AxisId.
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
            NlineRSLin.Name = "Brix Massa"
            NlineRSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineMETA, True, True)
            NlineMETA.DisplayOnAxis(StandardAxis.Left, False)
            NlineMETA.DisplayOnAxis(StandardAxis.Right, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
            NlineMETA.Name = GetStrings(588 + gintLanguage)
            NlineMETA.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineCanalCorrente, True, True)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.Left, False)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.Right, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
            NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)
            NlineCanalCorrente.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


            MostrarMarcador_Valor(NlineCanalRS, True, True)
            NlineCanalRS.DisplayOnAxis(StandardAxis.Left, False)
            NlineCanalRS.DisplayOnAxis(StandardAxis.Right, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            NlineCanalRS.Name = GetStrings(585 + gintLanguage)
            NlineCanalRS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            ' The right axis is not changed here, so the temperature series keeps whatever
            ' right-axis setting it already had.
            MostrarMarcador_Valor(NlineTAMB, True, True)
            NlineTAMB.DisplayOnAxis(StandardAxis.Left, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"
            NlineTAMB.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            ' ShowScale runs after all the DisplayOnAxis calls above, so its left-axis choice
            ' overrides theirs. The checkbox state decides whether series sit on their colored
            ' axes or on the left axis.
            UpdateAxis(dataTable)
            ShowSeriesChart()
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

            ' dispose of the data source after it has been used
            conn.Dispose()
            command.Dispose()
            Adapter.Dispose()
            dataTable.Dispose()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Also used on its own, for example with the scale checkbox, and it does not reload any data.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        '--------------------------------------------------------------------------------
        ' Summary:
        '   Shows or hides the NAxis scales.
        '
        ' Parameters:
        '   pblnShow: if True, scales are visible; else scales are not visible
        '
        '--------------------------------------------------------------------------------

        Try
            ' All six colored axes are shown or hidden together.
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            m_VioletAxis.Visible = pblnShow
            m_BrownAxis.Visible = pblnShow
            m_OrangeAxis.Visible = pblnShow
            m_TurquoiseAxis.Visible = pblnShow

            ' Showing the colored axes takes the six secondary series off the left axis. Hiding
            ' them puts those series back on the left axis so they still have a visible vertical
            ' scale. NlineCanalXS is not touched because it always stays on the left axis.
            If pblnShow = True Then
                NlineCanalXSLin.DisplayOnAxis(StandardAxis.Left, False)
                NlineRSLin.DisplayOnAxis(StandardAxis.Left, False)
                NlineMETA.DisplayOnAxis(StandardAxis.Left, False)
                NlineCanalCorrente.DisplayOnAxis(StandardAxis.Left, False)
                NlineCanalRS.DisplayOnAxis(StandardAxis.Left, False)
                NlineTAMB.DisplayOnAxis(StandardAxis.Left, False)
            Else
                NlineCanalXSLin.DisplayOnAxis(StandardAxis.Left, True)
                NlineRSLin.DisplayOnAxis(StandardAxis.Left, True)
                NlineMETA.DisplayOnAxis(StandardAxis.Left, True)
                NlineCanalCorrente.DisplayOnAxis(StandardAxis.Left, True)
                NlineCanalRS.DisplayOnAxis(StandardAxis.Left, True)
                NlineTAMB.DisplayOnAxis(StandardAxis.Left, True)
            End If


        Catch ex As Exception
            ' Errors are reported with the same generic message used by the chart reload.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub


End Class
