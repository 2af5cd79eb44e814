' Appends one sample row of channel readings to the equipment's _Grafico table in the trend
' history database, then redraws the chart from the rows of the current sequence.
' FunblnUpdateChartDM310 writes the row, or zeros when a read failed, and echoes the readings into
' the form's text boxes. Unless the interactivity combo is on item 3, it then calls
' SubUpdateDM310Chart with the row's Sequencia, and that sub reloads every series and ends by
' calling ShowScale so the per-channel axes match the check box. All three get the equipment ID
' and table prefix from Sub_GetIDandNomeEqui and the database path from
' gstructDadosTrend.strPathFileHistoricoTrend, which closing the form clears. Channels 11 to 16
' are drawn only when the equipment ID is 5.
Imports System.Data
Imports System.Windows.Forms
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.WinForm.Designer
Imports System.Data.SqlClient
Imports System.Drawing
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

#Region "Variaveis Globais"
#End Region

    ''' <summary>
    ''' Places the new row after the last one by IndexTotal: IndexTotal and Index advance by one and
    ''' Sequencia is carried over, while an empty table starts all three at 1. pblnErrorLeitura
    ''' decides whether channel values come from the Modbus table or are written as zeros. After the
    ''' row is saved it either reloads or just refreshes the chart, then services at most one
    ''' pending form-show flag.
    ''' </summary>
    Function FunblnUpdateChartDM310(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim lintIndexTotal, lintIndex As Integer, llngCont As Long
        Dim SQL As String = ""
        Dim MSG As String = String.Empty
        Dim lintNumOfCanais, lintIDCOLeitura As Integer
        Dim lconDB As DAO.Database
        Dim lst As DAO.Recordset
        Dim i As Short, lintCONTADOR_COL As Integer, intTipoGraf As Integer = 0
        Dim lsngVlrTextoCanal As Single = 0

        ' Any failure in the DAO work jumps to ErrorHandler, which closes whatever was opened and
        ' leaves without touching the chart or the form-show flags.
        On Error GoTo ErrorHandler
        lintIndexTotal = 0
        lintIndex = 0
        lintCONTADOR_COL = 0
        lintNumOfCanais = 0
        lintIDCOLeitura = 0

        Dim lstrNomeEquipComando As String = ""
        ' Fills the equipment ID and the name prefix used for both the _Grafico and _Modbus table
        ' names; an ID of 1 or 6 later means 10 channels, any other ID means 16.
        Sub_GetIDandNomeEqui(lintIDCOLeitura, lstrNomeEquipComando)

        ' This is the same file SubUpdateDM310Chart later reads through OLE DB, so the new row has
        ' to be committed and this connection closed before that sub runs.
        lconDB = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' The table name is the equipment prefix plus _Grafico in brackets, e.g. prefix X gives
        ' [X_Grafico]; ascending IndexTotal order makes MoveLast land on the newest row.
        SQL = "SELECT *" & _
                " FROM " & _
                "[" & _
                lstrNomeEquipComando & _
                "_" & "Grafico" & _
                "]" & _
                " ORDER BY IndexTotal ASC;"

        lst = lconDB.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Reads the newest row's counters and steps them forward; Sequencia stays the same unless
        ' the rollover check below moves it on.
        If lst.EOF = False Then
            lst.MoveLast()
            lintIndexTotal = lst.Fields("IndexTotal").Value
            lintIndex = lst.Fields("Index").Value
            lintCONTADOR_COL = lst.Fields("Sequencia").Value
            lintIndex = lintIndex + 1
            lintIndexTotal = lintIndexTotal + 1
        Else
            ' Empty table: the very first row gets Sequencia, Index and IndexTotal all equal to 1.
            lintIndexTotal = 1
            lintIndex = 1
            lintCONTADOR_COL = 1
        End If

        ' Rollover: when the last Index was 19999 the new one would be 20000, so the row goes to
        ' the next Sequencia with Index 1 instead, e.g. Sequencia 3, Index 19999 is followed by
        ' Sequencia 4, Index 1. Each sequence therefore holds Index 1 to 19999 and is the unit the
        ' chart loads, while IndexTotal keeps growing across sequences.
        If lintIndex = 20000 Then
            lintCONTADOR_COL = lintCONTADOR_COL + 1
            lintIndex = 1
        End If

        ' Starts the new record; the fields below fill it and Update further down commits it.
        lst.AddNew()

        lst.Fields("Sequencia").Value = lintCONTADOR_COL
        lst.Fields("Index").Value = lintIndex
        ' Varredura and Tipo_Grafico are written as 1 for every row added here.
        lst.Fields("Varredura").Value = 1
        lst.Fields("Tipo_Grafico").Value = 1
        lst.Fields("IndexTotal").Value = lintIndexTotal

        'Atribuição variavel lintNumOfCanais a partir de lintIDCOLeitura
        If lintIDCOLeitura = 1 Or lintIDCOLeitura = 6 Then
            lintNumOfCanais = 10
        Else
            lintNumOfCanais = 16
        End If


        ' Runs one step past the channel count: steps 1 to N write Canal_1 to Canal_N and step N+1
        ' writes TempAmbiente, e.g. with 10 channels step 11 is the ambient temperature. The check
        ' box and text box arrays are indexed by the same step, so the temperature uses slot N+1.
        For i = 1 To lintNumOfCanais + 1

            ' On a read error every channel and the temperature are stored as 0, and the text
            ' boxes keep whatever they showed before.
            If pblnErrorLeitura Then
                If i <> lintNumOfCanais + 1 Then
                    lst.Fields("Canal_" & i).Value = 0
                Else
                    lst.Fields("TempAmbiente").Value = 0
                End If

            Else

                If i <> lintNumOfCanais + 1 Then
                    ' Looks up channel i by its Mnemonico in the _Modbus table of Trab.mdb, e.g. i
                    ' = 3 gives Mnemonico = 'EAI3'.
                    SQL = String.Format("SELECT * FROM [" & lstrNomeEquipComando & "_Modbus] WHERE Mnemonico = 'EAI{0}' ;", i)
                    lsngVlrTextoCanal = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", SQL, "Mnemonico")
                    lst.Fields("Canal_" & i).Value = lsngVlrTextoCanal

                    ' The value is shown only for ticked channels; an unticked channel gets an
                    ' empty text box, but its value is still saved in the row.
                    If fArrayOfCheckBox(i).Checked = True Then
                        fArrayOfTextBox(i).Text = lsngVlrTextoCanal
                    Else
                        fArrayOfTextBox(i).Text = String.Empty
                    End If
                Else
                    ' The ambient temperature comes from the row with Mnemonico TAMB and goes into
                    ' TempAmbiente rather than a Canal_ column.
                    SQL = "SELECT * FROM [" & lstrNomeEquipComando & "_Modbus] WHERE Mnemonico = 'TAMB' ;"
                    lsngVlrTextoCanal = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", SQL, "Mnemonico")
                    lst.Fields("TempAmbiente").Value = lsngVlrTextoCanal

                    If fArrayOfCheckBox(i).Checked = True Then
                        fArrayOfTextBox(i).Text = lsngVlrTextoCanal
                    Else
                        fArrayOfTextBox(i).Text = String.Empty
                    End If
                End If

            End If
        Next

        ' The timestamp is stored twice: as a date, which the chart uses for its X values, and as
        ' text in the current culture's format.
        lst.Fields("Date_Time").Value = DateTime.Now
        lst.Fields("date_Time_Text").Value = DateTime.Now.ToString
        lst.Fields("Tipo_Equip").Value = lintIDCOLeitura
        ' Commits the new row, then releases the recordset and the database so the chart reload
        ' below can read the file through its own connection.
        lst.Update(, 0)
        lst.Close()
        lst = Nothing
        lconDB.Close()
        lconDB = Nothing

        ' Item 3 of the interactivity combo keeps the data already on the chart and only shows the
        ' X scroll bar; any other item hides the scroll bar and reloads the current sequence,
        ' including the row just written.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            ' lintCONTADOR_COL already reflects the rollover above, so the chart switches to the
            ' new sequence on the first row written to it.
            SubUpdateDM310Chart(lintCONTADOR_COL)
        End If

        ' Each pass services only the first raised form-show flag in this order: it clears that
        ' flag and starts frmMain.tmrFormShow with a small interval value set per request. Flags
        ' further down stay raised and are picked up on later passes.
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
        ElseIf gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarmeKM710 = True Then
            gblnShowfrmMonitoraAlarmeKM710 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigKM710 = True Then
            gblnShowfrmConfigKM710 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True

            'Formularios chamados da tela de monitoração (frmMonitoraAlarmTempMedida).
        ElseIf gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True

        End If
        ' Normal exit, skipping the cleanup below.
        Exit Function

' Closes the recordset before the database, and only objects that were actually opened.
ErrorHandler:
        If Not lst Is Nothing Then lst.Close()
        If Not lconDB Is Nothing Then lconDB.Close()
        Exit Function
    End Function

    ''' <summary>
    ''' Hands the Grafico menu item and toolbar button back to frmMain.sub_AjustaMenuToolBar, clears
    ''' the shared history path and closes frmHistorico if it is open.
    ''' </summary>
    Private Sub frmDM310_Chart_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)


        ' With the path cleared, a later update has no history file to open until a path is set
        ' again.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If Mod_General.MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If

    End Sub

    ''' <summary>
    ''' Reloads every series from the rows of one sequence, ordered by IndexTotal, with Date_Time as
    ''' the X value. It then sets a date-time scale on the X axis, puts all series on the primary Y
    ''' axis and updates the axes from the loaded table. Last, ShowScale moves series onto their own
    ''' axes when the scale check box is ticked.
    ''' </summary>
    Sub SubUpdateDM310Chart(ByVal pintSequence As Integer)
        'Cria uma instância de uma conexão
        Dim lintIDCOLeitura As Integer
        Dim lstrNomeEquipComando As String = ""

        lintIDCOLeitura = 0

        ' The ID decides whether channels 11 to 16 are loaded and named; for any ID other than 5
        ' those series keep what they held.
        Sub_GetIDandNomeEqui(lintIDCOLeitura, lstrNomeEquipComando)


        ' Declaração de Variaveis para conexão com o Banco de Dados
        Dim myConnection As New OleDb.OleDbConnection
        Dim myCommand As New OleDb.OleDbCommand
        Dim myAdapter As New OleDb.OleDbDataAdapter

        ' Propriedade fornecedor de conexão(provider), neste caso OleDb (Microsoft Access)
        ' e a base de dados utilizada
        myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

        'O objeto Command é utilizado para enviar comandos sql para o banco de dados, preparando o mesmo
        ' para uma operação de atualização posterior.
        myCommand.Connection = myConnection
        ' Loading a single sequence keeps each series to at most 19999 points, because of the
        ' Index rollover in FunblnUpdateChartDM310.
        myCommand.CommandText = "Select * From [" & lstrNomeEquipComando & "_Grafico] WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"

        'Um objeto dataAdapter permite ao aplicativo transferir dados de uma fonte de dados externa(mdb)
        'para um conjunto de dados
        myAdapter.SelectCommand = myCommand

        ' Atraves do comando Fill que e' a propriedade do objeto DataAdapter, preenchemos o mesmo
        ' com a tabela (table)
        Dim queryDataTable As DataTable = New DataTable
        ' Fill opens the closed connection by itself and closes it again when done, which is why
        ' there is no explicit Open.
        myAdapter.Fill(queryDataTable)

        ' Each series is cleared before filling so no points from the previous load remain; values
        ' and X values come from the same table rows, which keeps them paired by position.
        NlineCanal1.Values.Clear()
        NlineCanal1.Values.FillFromDataTable(queryDataTable, "Canal_1")
        NlineCanal1.XValues.Clear()
        NlineCanal1.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal2.Values.Clear()
        NlineCanal2.Values.FillFromDataTable(queryDataTable, "Canal_2")
        NlineCanal2.XValues.Clear()
        NlineCanal2.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal3.Values.Clear()
        NlineCanal3.Values.FillFromDataTable(queryDataTable, "Canal_3")
        NlineCanal3.XValues.Clear()
        NlineCanal3.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal4.Values.Clear()
        NlineCanal4.Values.FillFromDataTable(queryDataTable, "Canal_4")
        NlineCanal4.XValues.Clear()
        NlineCanal4.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal5.Values.Clear()
        NlineCanal5.Values.FillFromDataTable(queryDataTable, "Canal_5")
        NlineCanal5.XValues.Clear()
        NlineCanal5.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal6.Values.Clear()
        NlineCanal6.Values.FillFromDataTable(queryDataTable, "Canal_6")
        NlineCanal6.XValues.Clear()
        NlineCanal6.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal7.Values.Clear()
        NlineCanal7.Values.FillFromDataTable(queryDataTable, "Canal_7")
        NlineCanal7.XValues.Clear()
        NlineCanal7.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal8.Values.Clear()
        NlineCanal8.Values.FillFromDataTable(queryDataTable, "Canal_8")
        NlineCanal8.XValues.Clear()
        NlineCanal8.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal9.Values.Clear()
        NlineCanal9.Values.FillFromDataTable(queryDataTable, "Canal_9")
        NlineCanal9.XValues.Clear()
        NlineCanal9.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        NlineCanal10.Values.Clear()
        NlineCanal10.Values.FillFromDataTable(queryDataTable, "Canal_10")
        NlineCanal10.XValues.Clear()
        NlineCanal10.XValues.FillFromDataTable(queryDataTable, "Date_Time")
        If lintIDCOLeitura = 5 Then
            NlineCanal11.Values.Clear()
            NlineCanal11.Values.FillFromDataTable(queryDataTable, "Canal_11")
            NlineCanal11.XValues.Clear()
            NlineCanal11.XValues.FillFromDataTable(queryDataTable, "Date_Time")

            NlineCanal12.Values.Clear()
            NlineCanal12.Values.FillFromDataTable(queryDataTable, "Canal_12")
            NlineCanal12.XValues.Clear()
            NlineCanal12.XValues.FillFromDataTable(queryDataTable, "Date_Time")

            NlineCanal13.Values.Clear()
            NlineCanal13.Values.FillFromDataTable(queryDataTable, "Canal_13")
            NlineCanal13.XValues.Clear()
            NlineCanal13.XValues.FillFromDataTable(queryDataTable, "Date_Time")

            NlineCanal14.Values.Clear()
            NlineCanal14.Values.FillFromDataTable(queryDataTable, "Canal_14")
            NlineCanal14.XValues.Clear()
            NlineCanal14.XValues.FillFromDataTable(queryDataTable, "Date_Time")

            NlineCanal15.Values.Clear()
            NlineCanal15.Values.FillFromDataTable(queryDataTable, "Canal_15")
            NlineCanal15.XValues.Clear()
            NlineCanal15.XValues.FillFromDataTable(queryDataTable, "Date_Time")

            NlineCanal16.Values.Clear()
            NlineCanal16.Values.FillFromDataTable(queryDataTable, "Canal_16")
            NlineCanal16.XValues.Clear()
            NlineCanal16.XValues.FillFromDataTable(queryDataTable, "Date_Time")
        End If

        NlineTempAmb.Values.Clear()
        NlineTempAmb.Values.FillFromDataTable(queryDataTable, "TempAmbiente")
        NlineTempAmb.XValues.Clear()
        NlineTempAmb.XValues.FillFromDataTable(queryDataTable, "Date_Time")

        ' Runs only after every series holds the newly loaded data.
        AjusteScalaEixos()

        ' setup the analog scale labels to display time on the axis
        Dim timeConfigurator As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator
        ' A fixed format replaces unit-sensitive formatting, so every label shows the full date
        ' and time.
        timeConfigurator.EnableUnitSensitiveFormatting = False
        ' HH is the 24-hour clock, so 14:05:00 is shown as 14:05:00.
        timeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        ' Labels are turned 45 degrees relative to the view so the long date-time text fits along
        ' the axis.
        timeConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
        timeConfigurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
        Me.m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = timeConfigurator

        ' Every series is first put on the primary Y axis, which is the state kept when scales are
        ' hidden; ShowScale at the end may detach all but channel 1 again.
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
        If lintIDCOLeitura = 5 Then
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
        End If
        MostrarMarcador_Valor(NlineTempAmb, False, False)
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' UpdateAxis gets the same table that was drawn, so it sees exactly the loaded rows.
        UpdateAxis(queryDataTable)

        ShowSeriesChart()

        ' Has to run after the DisplayOnAxis calls above, or the check box state would be
        ' overwritten and every series would stay on the primary Y axis.
        ShowScale(chkShowScale.Checked)

        chartControl.Refresh()

        ' The table and adapter are not used after this point, so everything is released here once
        ' the chart is refreshed.
        myConnection.Dispose()
        myCommand.Dispose()
        myAdapter.Dispose()
        queryDataTable.Dispose()

    End Sub

    ''' <summary>
    ''' Shows or hides the per-channel axes for channels 2 to 10, for 11 to 16 when the ID is 5, and
    ''' for the temperature, and moves the same series off or back onto the primary Y axis. Channel
    ''' 1 is never changed here, so it always stays on the primary Y axis. Calling it twice with the
    ''' same value gives the same state.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        Dim lintIDCOLeitura As Integer
        Dim lstrNomeEquipComando As String = ""

        lintIDCOLeitura = 0

        Sub_GetIDandNomeEqui(lintIDCOLeitura, lstrNomeEquipComando)


        m_AxDarkBlue_C2.Visible = pblnShow
        m_AxDarkCyan_C3.Visible = pblnShow
        m_AxDarkGoldenrod_C4.Visible = pblnShow
        m_AxDarkGray_C5.Visible = pblnShow
        m_AxDarkGreen_C6.Visible = pblnShow
        m_AxDarkKhaki_C7.Visible = pblnShow
        m_AxDarkMagenta_C8.Visible = pblnShow
        m_AxDarkOrange_C9.Visible = pblnShow
        m_AxDarkRed_C10.Visible = pblnShow

        ' Channels 11 to 16 change only when the ID is 5, matching the series SubUpdateDM310Chart
        ' loads.
        If lintIDCOLeitura = 5 Then
            m_AxDarkSalmon_C11.Visible = pblnShow
            m_AxDarkSeaGreen_C12.Visible = pblnShow
            m_AxDarkTurquoise_C13.Visible = pblnShow
            m_AxDarkViolet_C14.Visible = pblnShow
            m_AxDeepPink_C15.Visible = pblnShow
            m_AxLightBlue_C16.Visible = pblnShow
        End If
        m_AxMagenta_TEMP.Visible = pblnShow


        ' With scales shown these series leave the primary Y axis, so it scales channel 1 alone;
        ' with scales hidden all of them share the primary Y axis again.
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
            If lintIDCOLeitura = 5 Then
                NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, False)
            End If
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
            If lintIDCOLeitura = 5 Then
                NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            End If
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)

        End If
    End Sub

End Class
