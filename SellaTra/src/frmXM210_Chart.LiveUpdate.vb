' Records one reading of the XM210 trend into a history database on each call and redraws the
' chart from it. FunblnUpdateChartXM210 appends a row to XM210_grafico. The row holds 16 channel
' values and an ambient temperature, read from the Modbus table in Trab.mdb or zeroed after a
' failed read, and the values are mirrored into the form's text boxes. The method then either just
' repaints the scrollable chart or calls SubUpdateXM210Chart, which reloads the current sequence's
' rows into the seventeen line series and ends with ShowScale. Both methods depend on
' gstructDadosTrend.strPathFileHistoricoTrend, which the FormClosed handler empties. After
' drawing, the update passes at most one pending form request to frmMain's timer.
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports System.Data.OleDb

Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form

#Region "   DEFINIÇÃO DE VARIAVEIS"

#End Region

#Region "   FUNÇÕES PARA EXIBIR DADOS CARREGADOS DO BD"

    '---------------------------------------------------------------------------------------
    ' Procedure    : FunblnUpdateChartXM210
    ' Created      : 26/03/2012-19:32
    ' Description  : Atualiza os dados adquiridos no BD
    '---------------------------------------------------------------------------------------
    '
    Public Function FunblnUpdateChartXM210(ByVal pblnErrorLeitura As Boolean) As Boolean

        ' The three counters below end up as the IndexTotal, Index and Sequencia of the row
        ' appended to XM210_grafico.
        Dim lint_Count As Integer
        Dim lint_Index As Integer
        Dim lint_Sequencia As Integer
        Dim lint_IndexNext As Integer = 0
        Dim l_intIDEqui As Integer
        Dim l_rsIndex As DAO.Recordset
        Dim l_db As DAO.Database
        ' Holds the value read for the current channel as a Single, which is written both to the
        ' row field and to the matching text box.
        Dim intMediaArray As Single = 0
        Dim strValor As String = String.Empty
        Dim strSQL As String = ""
        Dim strNomeEqui As String

        ' Any error jumps to the end label, which skips the chart redraw and the pending form
        ' request for this call and closes the recordset and database.
        On Error GoTo Err_FunblnUpdateChartXM210

        lint_Count = 0
        lint_Index = 0
        lint_Sequencia = 0

        ' Only the history file path is taken from the shared trend structure, and it must be set
        ' before this call because the FormClosed handler empties it.
        With Mod_General.gstructDadosTrend
            'Abre o Banco dados

            'Leio a Tabela.
            'Read the Table.
            l_db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(.strPathFileHistoricoTrend)
            With l_db

                ' Ascending IndexTotal order makes MoveLast land on the row with the highest
                ' running total, and the new row continues its counters.
                strSQL = "SELECT * FROM XM210_grafico ORDER BY IndexTotal ASC;"
                l_rsIndex = .OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' On a non-empty table IndexTotal and Index each go up by one and Sequencia is
                ' kept; for example, a last row of 41999/19998/2 gives 42000/19999/2.
                If Not l_rsIndex.EOF Then
                    l_rsIndex.MoveLast()
                    lint_Count = l_rsIndex.Fields("IndexTotal").Value
                    lint_Index = l_rsIndex.Fields("Index").Value
                    lint_Sequencia = l_rsIndex.Fields("Sequencia").Value
                    lint_Index = lint_Index + 1
                    lint_Count = lint_Count + 1
                Else
                    ' An empty table starts the numbering at IndexTotal 1, Index 1 and Sequencia
                    ' 1.
                    lint_Count = 1
                    lint_Index = 1
                    lint_Sequencia = 1
                End If

                ' The row that would carry Index 20000 instead opens a new sequence with Index 1,
                ' while IndexTotal keeps counting. For example, a last row of 41999/19999/2 gives
                ' 42000/1/3, and SubUpdateXM210Chart then draws only that single row of sequence
                ' 3.
                If (lint_Index = 20000) Then
                    lint_Sequencia = lint_Sequencia + 1
                    lint_Index = 1
                End If

                ' AddNew only opens a buffer for the new row, and nothing reaches the table until
                ' Update below, so an error before then leaves the table without this row.
                l_rsIndex.AddNew()
                l_rsIndex.Fields("Sequencia").Value = lint_Sequencia
                l_rsIndex.Fields("Index").Value = lint_Index
                ' Varredura and Tipo_Grafico are stored as 1 on every row written here.
                l_rsIndex.Fields("Varredura").Value = 1
                l_rsIndex.Fields("Tipo_Grafico").Value = 1
                l_rsIndex.Fields("IndexTotal").Value = lint_Count

                ' Passes 1 to 16 fill Canal_1 to Canal_16 from mnemonics EAI1 to EAI16, and pass
                ' 17 fills TempAmbiente from TAMB. The checkbox and textbox arrays are indexed by
                ' the same 1 to 17 value, so both need elements at those positions.
                For l_intID As Short = 1 To 17

                    ' After a failed read every value field of the row is stored as 0 and the text
                    ' boxes keep what they showed before, so the history still gets a row for this
                    ' moment.
                    If pblnErrorLeitura = True Then
                        If l_intID <> 17 Then
                            l_rsIndex.Fields("Canal_" & CInt(l_intID)).Value = 0
                        Else
                            l_rsIndex.Fields("TempAmbiente").Value = 0
                        End If
                    Else

                        If l_intID <> 17 Then
                            ' The loop counter is formatted straight into the mnemonic, so 7 gives
                            ' Mnemonico = 'EAI7'.
                            strSQL = String.Format("SELECT * FROM [XM210_Modbus] WHERE Mnemonico = 'EAI{0}' ;", l_intID)

                            'Leio valores no outro banco de dados
                            intMediaArray = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                            l_rsIndex.Fields("Canal_" & CInt(l_intID)).Value = intMediaArray

                            ' The value is shown only for checked channels and unchecked ones get
                            ' an empty box, but the row records the value either way.
                            If fArrayOfCheckBox(l_intID).Checked = True Then
                                fArrayOfTextBox(l_intID).Text = intMediaArray
                            Else
                                fArrayOfTextBox(l_intID).Text = String.Empty
                            End If
                        Else
                            ' The seventeenth pass uses the fixed TAMB mnemonic and the
                            ' TempAmbiente column instead of a Canal_ field.
                            strSQL = "SELECT * FROM [XM210_Modbus] WHERE Mnemonico = 'TAMB' ;"

                            'Leio valores no outro banco de dados
                            intMediaArray = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                            l_rsIndex.Fields("TempAmbiente").Value = intMediaArray

                            If fArrayOfCheckBox(l_intID).Checked = True Then
                                fArrayOfTextBox(l_intID).Text = intMediaArray
                            Else
                                fArrayOfTextBox(l_intID).Text = String.Empty
                            End If
                        End If

                    End If
                Next

                ' Date_Time is the field SubUpdateXM210Chart uses as X values; date_Time_Text
                ' keeps a text copy in the current culture's format.
                l_rsIndex.Fields("Date_Time").Value = System.DateTime.Now
                l_rsIndex.Fields("date_Time_Text").Value = System.DateTime.Now.ToString

                l_intIDEqui = 0
                strNomeEqui = ""
                ' The ID, passed in as 0, is stored as Tipo_Equip after this call; strNomeEqui is
                ' not read afterwards.
                Mod_Comm.Sub_GetIDandNomeEqui(l_intIDEqui, strNomeEqui)
                l_rsIndex.Fields("Tipo_Equip").Value = l_intIDEqui

                'Atualiza
                l_rsIndex.Update()

                'Fecha tabela
                l_rsIndex.Close()

                'Fecha banco de dados
                .Close()

            End With

            ' With the interactivity tool at index 3 the X scroll bar is shown and the chart is
            ' only repainted, so the series keep their loaded points and the row just written is
            ' not added to them. Any other choice hides the scroll bar and reloads the current
            ' sequence from the file.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                chartControl.Refresh()
            Else
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                Call SubUpdateXM210Chart(lint_Sequencia)
            End If

        End With

        ' Only the first raised flag in this chain is cleared and handed on per call, and any
        ' other raised flags stay set for later updates. Each flag sets its own Interval value on
        ' frmMain.tmrFormShow before enabling it.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmPSM750 = True Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM210 = True Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmXM210_Dwl_Up = True Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeKM710 = True Then
            gblnShowfrmMonitoraAlarmeKM710 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigKM710 = True Then
            gblnShowfrmConfigKM710 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If


' This label is reached both by a jump on error and by falling through after normal completion; on
' the normal path Err.Number is 0 and nothing more runs.
Err_FunblnUpdateChartXM210:
        If Err.Number <> 0 Then
            ' GoTo -1 clears the active error so that a new handler can take effect, and Resume
            ' Next then lets both Close calls run even if either one raises an error.
            On Error GoTo -1
            On Error Resume Next
            l_rsIndex.Close()
            l_db.Close()
        End If

    End Function

    ''' <summary>
    ''' On closing, the chart menu item and toolbar button are passed to
    ''' frmMain.sub_AjustaMenuToolBar, the trend file path is emptied and an open frmHistorico is
    ''' closed as well.
    ''' </summary>
    Private Sub frmXM210_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        ' After this the live update has no database path to open until the path is set again.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure    : SubUpdateXM210Chart
    ' Created      : 26/03/2012-14:30
    ' Description  : Atualiza Dados no Chart com a nova Sequencia passada.
    '---------------------------------------------------------------------------------------
    '
    Public Sub SubUpdateXM210Chart(ByVal pintSequence As Integer)

        Dim l_OleDbConnection As New OleDb.OleDbConnection
        Dim l_adoRecordset = New OleDb.OleDbCommand
        Dim l_OleDbDataAdapter = New OleDb.OleDbDataAdapter

        ' Reads the same history file that FunblnUpdateChartXM210 writes, but through OLE DB with
        ' the Jet 4.0 provider instead of DAO.
        l_OleDbConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

        l_adoRecordset.Connection = l_OleDbConnection
        ' Only rows of the requested sequence are loaded, in IndexTotal order; as numbered by
        ' FunblnUpdateChartXM210, a sequence holds Index 1 to 19999, so the chart shows at most
        ' that many points per series.
        l_adoRecordset.CommandText = "Select * From XM210_Grafico WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"

        l_OleDbDataAdapter.SelectCommand = l_adoRecordset

        Dim l_DataTable As New DataTable

        ' Fill opens the closed connection, runs the query and closes the connection again, so no
        ' explicit Open is needed.
        l_OleDbDataAdapter.Fill(l_DataTable)

        '-----------------------------------------------
        '--------------Canais Corrente------------------

        'Canal 1
        NlineCanal1.Values.Clear()
        ' Each series is cleared and refilled from the same table with Date_Time as X, so all
        ' seventeen series have the same number of points on shared timestamps.
        NlineCanal1.Values.FillFromDataTable(l_DataTable, "Canal_1")
        NlineCanal1.XValues.Clear()
        NlineCanal1.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 2
        NlineCanal2.Values.Clear()
        NlineCanal2.Values.FillFromDataTable(l_DataTable, "Canal_2")
        NlineCanal2.XValues.Clear()
        NlineCanal2.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 3
        NlineCanal3.Values.Clear()
        NlineCanal3.Values.FillFromDataTable(l_DataTable, "Canal_3")
        NlineCanal3.XValues.Clear()
        NlineCanal3.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 4
        NlineCanal4.Values.Clear()
        NlineCanal4.Values.FillFromDataTable(l_DataTable, "Canal_4")
        NlineCanal4.XValues.Clear()
        NlineCanal4.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 5
        NlineCanal5.Values.Clear()
        NlineCanal5.Values.FillFromDataTable(l_DataTable, "Canal_5")
        NlineCanal5.XValues.Clear()
        NlineCanal5.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 6
        NlineCanal6.Values.Clear()
        NlineCanal6.Values.FillFromDataTable(l_DataTable, "Canal_6")
        NlineCanal6.XValues.Clear()
        NlineCanal6.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 7
        NlineCanal7.Values.Clear()
        NlineCanal7.Values.FillFromDataTable(l_DataTable, "Canal_7")
        NlineCanal7.XValues.Clear()
        NlineCanal7.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 8
        NlineCanal8.Values.Clear()
        NlineCanal8.Values.FillFromDataTable(l_DataTable, "Canal_8")
        NlineCanal8.XValues.Clear()
        NlineCanal8.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 9
        NlineCanal9.Values.Clear()
        NlineCanal9.Values.FillFromDataTable(l_DataTable, "Canal_9")
        NlineCanal9.XValues.Clear()
        NlineCanal9.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 10
        NlineCanal10.Values.Clear()
        NlineCanal10.Values.FillFromDataTable(l_DataTable, "Canal_10")
        NlineCanal10.XValues.Clear()
        NlineCanal10.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 11
        NlineCanal11.Values.Clear()
        NlineCanal11.Values.FillFromDataTable(l_DataTable, "Canal_11")
        NlineCanal11.XValues.Clear()
        NlineCanal11.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 12
        NlineCanal12.Values.Clear()
        NlineCanal12.Values.FillFromDataTable(l_DataTable, "Canal_12")
        NlineCanal12.XValues.Clear()
        NlineCanal12.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 13
        NlineCanal13.Values.Clear()
        NlineCanal13.Values.FillFromDataTable(l_DataTable, "Canal_13")
        NlineCanal13.XValues.Clear()
        NlineCanal13.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 14
        NlineCanal14.Values.Clear()
        NlineCanal14.Values.FillFromDataTable(l_DataTable, "Canal_14")
        NlineCanal14.XValues.Clear()
        NlineCanal14.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 15
        NlineCanal15.Values.Clear()
        NlineCanal15.Values.FillFromDataTable(l_DataTable, "Canal_15")
        NlineCanal15.XValues.Clear()
        NlineCanal15.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        'Canal 16
        NlineCanal16.Values.Clear()
        NlineCanal16.Values.FillFromDataTable(l_DataTable, "Canal_16")
        NlineCanal16.XValues.Clear()
        NlineCanal16.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        '-----------------------------------------------
        '--------------Canais Corrente END--------------

        '-----------------------------------------------
        '--------------Canais TEMP AMB------------------

        NlineTempAmb.Values.Clear()
        ' The ambient temperature uses the TempAmbiente column but the same Date_Time X values as
        ' the channels.
        NlineTempAmb.Values.FillFromDataTable(l_DataTable, "TempAmbiente")
        NlineTempAmb.XValues.Clear()
        NlineTempAmb.XValues.FillFromDataTable(l_DataTable, "Date_Time")

        '-----------------------------------------------
        '--------------Canais TEMP AMB------------------

        Call AjusteScalaEixos()

        ' A new date-time scale replaces the X axis configurator on each reload, fixing labels to
        ' day/month/year with 24-hour time, bold 8-point Arial, at 45 degrees, instead of
        ' unit-dependent formats.
        Dim l_DateTimeAx As New NDateTimeScaleConfigurator

        l_DateTimeAx.EnableUnitSensitiveFormatting = False
        l_DateTimeAx.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        l_DateTimeAx.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)
        l_DateTimeAx.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)

        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = l_DateTimeAx

        '---------------------------ConfigGrafico---------------------------------

        Call MostrarMarcador_Valor(NlineCanal1, False, False)
        ' Every series is first attached to the primary Y axis with markers off. ShowScale at the
        ' end may detach series 2 to 16 and TempAmb again, so the final binding follows
        ' chkShowScale.
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)

        Call MostrarMarcador_Valor(NlineCanal2, False, False)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
        Call MostrarMarcador_Valor(NlineCanal3, False, False)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)

        Call MostrarMarcador_Valor(NlineCanal4, False, False)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        ' Names are set here from Canal 4 onward and for Temp Amb; series 1 to 3 keep whatever
        ' names they already have.
        NlineCanal4.Name = "Canal 4"

        Call MostrarMarcador_Valor(NlineCanal5, False, False)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"

        Call MostrarMarcador_Valor(NlineCanal6, False, False)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"

        Call MostrarMarcador_Valor(NlineCanal7, False, False)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"

        Call MostrarMarcador_Valor(NlineCanal8, False, False)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"

        Call MostrarMarcador_Valor(NlineCanal9, False, False)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"

        Call MostrarMarcador_Valor(NlineCanal10, False, False)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"

        Call MostrarMarcador_Valor(NlineCanal11, False, False)
        NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal11.Name = "Canal 11"

        Call MostrarMarcador_Valor(NlineCanal12, False, False)
        NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal12.Name = "Canal 12"

        Call MostrarMarcador_Valor(NlineCanal13, False, False)
        NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal13.Name = "Canal 13"

        Call MostrarMarcador_Valor(NlineCanal14, False, False)
        NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal14.Name = "Canal 14"

        Call MostrarMarcador_Valor(NlineCanal15, False, False)
        NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal15.Name = "Canal 15"

        Call MostrarMarcador_Valor(NlineCanal16, False, False)
        NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal16.Name = "Canal 16"

        Call MostrarMarcador_Valor(NlineTempAmb, False, False)
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' UpdateAxis, ShowSeriesChart and ShowScale run only after all series are filled and
        ' configured, so they work on the newly loaded table and the new bindings.
        UpdateAxis(l_DataTable)

        ShowSeriesChart()

        ShowScale(chkShowScale.Checked)

        ' A single repaint after all series, axis and visibility changes.
        chartControl.Refresh()

        ' The OLE DB objects and the table are released here at the end of each reload.
        l_OleDbConnection.Dispose()
        l_adoRecordset.Dispose()
        l_OleDbDataAdapter.Dispose()
        l_DataTable.Dispose()

    End Sub

#End Region

    ''' <summary>
    ''' Toggles sixteen m_Ax axes together and moves NlineCanal2 to NlineCanal16 and NlineTempAmb
    ''' off or onto the primary Y axis to match. NlineCanal1 is not touched, so it keeps the binding
    ''' SubUpdateXM210Chart gave it.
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

        ' When the scales are shown these sixteen series leave the primary Y axis; when hidden
        ' they are put back, which matches the binding SubUpdateXM210Chart gives them before it
        ' calls this.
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
