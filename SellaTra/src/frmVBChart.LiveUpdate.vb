' Drives one tick of the live trend. The per-channel readings in fVecValorLeitura become the
' newest row of the buffer sArray, one new record in the equipment's history table and a rebuilt
' set of chart series. The buffer, the slot map sVecCanalSelected, the counters fintIndex and
' fintIndexTotal and the settings in gstructDadosTrend and gstrucChart are not declared here, so
' they outlive each call and every call continues from the state the last one left. Order matters:
' the channel count is refreshed before the buffer shift, the slot map is filled while the row is
' written and then read by the plotting loops, and the database is closed before the chart is
' rebuilt. Every runtime error leaves through one handler that closes the DAO objects and stops
' the trend, and only a subscript error also restarts it.
Imports SellaTra.Var_Const.Var_Const
Imports GraphicsServer
Imports VBChart
Imports VB = Microsoft.VisualBasic
Imports DAO
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_Atualiza
Imports SellaTra.Mod_Componentes



Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one sampling cycle. It reads the logger, shifts the trend buffer, appends one row to
    ''' the history table, redraws the chart and opens at most one requested screen.
    ''' pblnErrorLeitura True treats the cycle as a failed read. Returns True only when every step
    ''' completes.
    ''' </summary>
    Public Function FunblnUpdateChartDM310(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim bytNumberOfChannelGraf As Integer

        ' One series object per channel number, not per slot. Series N receives channel N's column
        ' whichever slot that channel occupies this cycle, so the mapping stays stable when
        ' channels are switched on or off.
        Dim series1 As GSNet.SeriesData.Series
        Dim series2 As GSNet.SeriesData.Series
        Dim series3 As GSNet.SeriesData.Series
        Dim series4 As GSNet.SeriesData.Series
        Dim series5 As GSNet.SeriesData.Series
        Dim series6 As GSNet.SeriesData.Series
        Dim series7 As GSNet.SeriesData.Series
        Dim series8 As GSNet.SeriesData.Series
        Dim series9 As GSNet.SeriesData.Series
        Dim series10 As GSNet.SeriesData.Series
        Dim series11 As GSNet.SeriesData.Series
        Dim series12 As GSNet.SeriesData.Series
        Dim series13 As GSNet.SeriesData.Series
        Dim series14 As GSNet.SeriesData.Series
        Dim series15 As GSNet.SeriesData.Series
        Dim series16 As GSNet.SeriesData.Series
        ' Holds channel 17, the ambient temperature, which is plotted only in the equipment 2 and
        ' 5 branch below.
        Dim SerieTempAmb As GSNet.SeriesData.Series

        ' i walks the slots from 0 (time) to fintNumOfChan, and j walks the buffer rows. Both are
        ' Short, so a point count past 32767 raises an overflow rather than error 9 and takes the
        ' message branch of TrateError.
        Dim i, j As Short

        ' Declared before any open so TrateError can hand both to Sub_FechaDAO in whatever state
        ' the failure left them: still Nothing, open, or already closed if the error came from the
        ' chart code after the close below.
        Dim OpenDatabase As Dao.Database
        Dim RecordsModels As Dao.Recordset

        Dim varLeitu As Single
        Dim sql As String
        Dim JustLeituraAnt As Boolean
        ' Receives the column name of the slot's channel from the branch chain below ("Canal_n" or
        ' "TempAmbiente") and is then used to address the field in the new row.
        Dim chanName As String = String.Empty

        ' Any runtime error below jumps to TrateError. Only a complete pass reaches Return True.
        On Error GoTo TrateError

        ' Both values are passed to Sub_GetIDandNomeEqui. The ID then decides the ambient read,
        ' the chart branch and the Tipo_Equip field. The name decides which table gets the row.
        Dim IDEquipamentoGraf As Integer = 0
        Dim NomeEquipamento As String = ""

        ' With no history file path nothing is read, shifted or stored, and the function returns
        ' False.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then Exit Function
        ' The two checks are separate Ifs, so Length is read only when the path is not Nothing.
        ' Exit Function here returns the Boolean default, False.
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then Exit Function

        varLeitu = VB.Timer

        ' O valor da variável IDEquipamentoGraf (maior que zero) indica que o equipamento é o DM310,
        ' e não é um arquivo ativd.Esta variável só é utilizada para gravar 
        ' resultados do DM310 na tabela do arquivo ativ.

        ' BLOCO DA INICIALIZAÇÃO DA ROTINA:

        Call Sub_GetIDandNomeEqui(IDEquipamentoGraf, NomeEquipamento)

        bytNumberOfChannelGraf = 0

        '*****ler dados do DM310 ou DM101*****
        series1 = New GSNet.SeriesData.Series
        ' New series objects are made on every call, so nothing plotted last cycle carries over.
        ' The whole chart is rebuilt from sArray each time.
        series2 = New GSNet.SeriesData.Series
        series3 = New GSNet.SeriesData.Series
        series4 = New GSNet.SeriesData.Series
        series5 = New GSNet.SeriesData.Series
        series6 = New GSNet.SeriesData.Series
        series7 = New GSNet.SeriesData.Series
        series8 = New GSNet.SeriesData.Series
        series9 = New GSNet.SeriesData.Series
        series10 = New GSNet.SeriesData.Series
        series11 = New GSNet.SeriesData.Series
        series12 = New GSNet.SeriesData.Series
        series13 = New GSNet.SeriesData.Series
        series14 = New GSNet.SeriesData.Series
        series15 = New GSNet.SeriesData.Series
        series16 = New GSNet.SeriesData.Series

        SerieTempAmb = New GSNet.SeriesData.Series

        ' Chart IDs returned by AddSeries. IDs 11 to 16 and the ambient ID stay 0 unless the
        ' equipment 2 and 5 branch adds those series.
        Dim idseries1 As Integer = 0
        Dim idseries2 As Integer = 0
        Dim idseries3 As Integer = 0
        Dim idseries4 As Integer = 0
        Dim idseries5 As Integer = 0
        Dim idseries6 As Integer = 0
        Dim idseries7 As Integer = 0
        Dim idseries8 As Integer = 0
        Dim idseries9 As Integer = 0
        Dim idseries10 As Integer = 0
        Dim idseries11 As Integer = 0
        Dim idseries12 As Integer = 0
        Dim idseries13 As Integer = 0
        Dim idseries14 As Integer = 0
        Dim idseries15 As Integer = 0
        Dim idseries16 As Integer = 0
        Dim tempIDTempAmb As Integer = 0

        ' All channel series share the same localized prefix and differ only by the "_n" suffix.
        ' The ambient series has a fixed name.
        series1.SeriesName = GetStrings(93 + gintLanguage) & "_1"
        ' The base index 93 is offset by gintLanguage, so each language reads its own entry from
        ' the same string table position. The error text further down uses the same scheme with
        ' base 358.
        series2.SeriesName = GetStrings(93 + gintLanguage) & "_2"
        series3.SeriesName = GetStrings(93 + gintLanguage) & "_3"
        series4.SeriesName = GetStrings(93 + gintLanguage) & "_4"
        series5.SeriesName = GetStrings(93 + gintLanguage) & "_5"
        series6.SeriesName = GetStrings(93 + gintLanguage) & "_6"
        series7.SeriesName = GetStrings(93 + gintLanguage) & "_7"
        series8.SeriesName = GetStrings(93 + gintLanguage) & "_8"
        series9.SeriesName = GetStrings(93 + gintLanguage) & "_9"
        series10.SeriesName = GetStrings(93 + gintLanguage) & "_10"
        series11.SeriesName = GetStrings(93 + gintLanguage) & "_11"
        series12.SeriesName = GetStrings(93 + gintLanguage) & "_12"
        series13.SeriesName = GetStrings(93 + gintLanguage) & "_13"
        series14.SeriesName = GetStrings(93 + gintLanguage) & "_14"
        series15.SeriesName = GetStrings(93 + gintLanguage) & "_15"
        series16.SeriesName = GetStrings(93 + gintLanguage) & "_16"
        SerieTempAmb.SeriesName = "Temp_Amb"

        ' Carries only X values, the time strings from column 0 of sArray. It is never added as a
        ' plotted series and serves as the label source for the X axis.
        Dim tempSeriesLabelTime As GSNet.SeriesData.Series = New GSNet.SeriesData.Series

        ' JustLeituraAnt starts from the caller's flag. Once True, it zeroes every value written
        ' this cycle.
        JustLeituraAnt = pblnErrorLeitura

        ' A failed table read also marks the cycle as a failed read.
        If FunBln_GetDataFromModbusTable() = False Then
            JustLeituraAnt = True
        End If

        ' Only equipment IDs 2 and 26 read the ambient temperature entry.
        If (IDEquipamentoGraf = 2) = True Or (IDEquipamentoGraf = 26) = True Then
            ' ID 26 reads this entry here, but the chart Select below has cases only for 1, 6, 2
            ' and 5.
            If FunBln_GetEachDataFromModbusTable("TAMB") = False Then
                JustLeituraAnt = True
            End If
        End If

        ' fintNumOfChan bounds the shift, the slot map and the record loop, and it is read only
        ' after this refresh.
        Funbln_RefreshQtdChannelEnabled()

        'desloca os valores da direita para esquerda.
        For i = 0 To fintNumOfChan
            ' Moves every row one step toward index 0, dropping row 0 and freeing row
            ' fintQtdPontos for this cycle's sample. With fintQtdPontos = 3, rows 0..3 become old
            ' rows 1, 2, 3, 3, and row 3 is overwritten below. sArray therefore needs
            ' fintQtdPontos + 1 rows and at least fintNumOfChan + 1 columns, or error 9 follows.
            For j = 0 To fintQtdPontos - 1
                sArray(j, i) = sArray(j + 1, i)
            Next
        Next

        ' With no enabled channel the trend is stopped through the Stop button handler.
        If fintNumOfChan = 0 Then
            ' Runs before the database is opened, so no DAO object needs closing on this path.
            ' With zero channels the shift above touched only the time column. The function
            ' returns False.
            MsgBox("Nenhum canal habilitado. A função Trend irá parar.", MsgBoxStyle.Information)
            Call cmdStop_Click(cmdStop, New System.EventArgs())
            Exit Function
        End If

        ' ReDim without Preserve clears the slot-to-channel map every cycle. Slot 0 is the time
        ' column and stays 0.
        ReDim sVecCanalSelected(fintNumOfChan)

        'limpa os valores da coluna individual e valores zeram 0.. 
        For j = 1 To fArrayOfTextBox.Length - 1
            ' Starts at 1, so element 0 is never cleared. Boxes for channels that no slot picks
            ' this cycle stay blank, and only the channels matched below are refilled.
            fArrayOfTextBox(j).Text = String.Empty
        Next j
        'fim

        'GRAVA VALORES NO ARQUIVO

        sql = String.Empty

        ' Opened on each call from the path checked at the top. A missing or locked file raises a
        ' runtime error that goes to TrateError.
        OpenDatabase = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' Read again right before building the table name, so the table matches the ID stored in
        ' Tipo_Equip below.
        Call Sub_GetIDandNomeEqui(IDEquipamentoGraf, NomeEquipamento)

        ' The table name is the equipment name plus "_Grafico", bracketed so a name with spaces
        ' still parses. The name "ABC" gives "SELECT * FROM [ABC_Grafico] ;".
        sql = "SELECT * FROM [" & NomeEquipamento & "_Grafico] ;"

        ' A dynaset allows the AddNew and Update below. If no table matches the equipment name,
        ' the open fails and TrateError handles it.
        RecordsModels = OpenDatabase.OpenRecordset(sql, RecordsetTypeEnum.dbOpenDynaset)

        ' One new row per sampling cycle. Fields set from here on are stored only when Update runs
        ' below.
        RecordsModels.AddNew()

        ' This function stores fintSequencia as it finds it and never changes it, so every row of
        ' a run shares that value until other code changes it.
        RecordsModels.Fields("Sequencia").Value = fintSequencia
        RecordsModels.Fields("Index").Value = fintIndex

        ' IndexTotal is incremented before it is stored: starting from 0, the first row gets 1.
        ' Index is the reverse, stored first and incremented after.
        fintIndexTotal = fintIndexTotal + 1

        RecordsModels.Fields("IndexTotal").Value = fintIndexTotal

        ' Pins the scroll bar to the newest row: Minimum 0, and Maximum and Value both at the
        ' row's Index.
        Me.HScrollBar1.Minimum = 0

        ' The scroll bar range and sintSizeSequencia both use fintIndex before this cycle's
        ' increment, which is the Index value stored in this row.
        Me.HScrollBar1.Maximum = fintIndex

        ' With fintIndex = 41, the row gets Index 41, the bar's Maximum and Value become 41,
        ' sintSizeSequencia and TPontosHis become 41, and fintIndex then moves on to 42.
        Me.HScrollBar1.Value = fintIndex

        gstructDadosTrend.sintSizeSequencia = fintIndex
        gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia

        ' Scan setting and chart type are copied unchanged into each row, so every record carries
        ' the settings in force when it was sampled.
        RecordsModels.Fields("Varredura").Value = fintVarredura
        RecordsModels.Fields("Tipo_Grafico").Value = fintTypeOfChart

        ' Advanced after the row's Index is set, so the next cycle's row gets the next number.
        fintIndex = fintIndex + 1

        'muda escala 2008
        For i = 0 To fintNumOfChan
            ' Slot 0 is always the time label. Slots 1 to fintNumOfChan each receive one channel
            ' chosen by the branch chain below.
            If i = 0 Then
                ' After a failed read the time label gets a " **" prefix instead of a plain space,
                ' which marks that row in the chart's X labels.
                If JustLeituraAnt = True Then
                    ' The label is text built from Now in VB6 Format style, not a number. It is
                    ' written to the free newest row and later read as an X label.
                    sArray(fintQtdPontos, 0) = " **" & VB.Compatibility.VB6.Format(Now, "d/M/yy hh:mm:ss")
                Else
                    sArray(fintQtdPontos, 0) = " " & VB.Compatibility.VB6.Format(Now, "d/M/yy hh:mm:ss")
                End If
            Else
                ' And evaluates both sides, so funblnChecaCanal runs for each channel tested in
                ' this chain, checked or not, until a branch matches.
                If chkCanal_1.Checked = True And funblnChecaCanal(1) = False Then
                    ' On a failed read the stored reading itself is set to zero. The zero
                    ' therefore also reaches the text box and the database row, not only the
                    ' chart.
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(1).valor = 0
                    End If
                    ' Row fintQtdPontos is the one the shift freed, so this value becomes the
                    ' newest point of the channel's column.
                    sArray(fintQtdPontos, i) = fVecValorLeitura(1).valor
                    ' A Single assigned to Text is converted to a string by the runtime with the
                    ' current culture's number format.
                    fArrayOfTextBox(1).Text = fVecValorLeitura(1).valor
                    ' Records the slot-to-channel link. The plotting loops, the tooltip index, the
                    ' field names and the unit lookup all read this entry later in the same call.
                    sVecCanalSelected(i) = 1
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_2.Checked = True And funblnChecaCanal(2) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(2).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(2).valor
                    fArrayOfTextBox(2).Text = fVecValorLeitura(2).valor
                    sVecCanalSelected(i) = 2
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_3.Checked = True And funblnChecaCanal(3) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(3).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(3).valor
                    fArrayOfTextBox(3).Text = fVecValorLeitura(3).valor
                    sVecCanalSelected(i) = 3
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_4.Checked = True And funblnChecaCanal(4) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(4).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(4).valor
                    fArrayOfTextBox(4).Text = fVecValorLeitura(4).valor
                    sVecCanalSelected(i) = 4
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_5.Checked = True And funblnChecaCanal(5) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(5).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(5).valor
                    fArrayOfTextBox(5).Text = fVecValorLeitura(5).valor
                    sVecCanalSelected(i) = 5
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_6.Checked = True And funblnChecaCanal(6) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(6).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(6).valor
                    fArrayOfTextBox(6).Text = fVecValorLeitura(6).valor
                    sVecCanalSelected(i) = 6
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_7.Checked = True And funblnChecaCanal(7) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(7).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(7).valor
                    fArrayOfTextBox(7).Text = fVecValorLeitura(7).valor
                    sVecCanalSelected(i) = 7
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_8.Checked = True And funblnChecaCanal(8) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(8).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(8).valor
                    fArrayOfTextBox(8).Text = fVecValorLeitura(8).valor
                    sVecCanalSelected(i) = 8
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_9.Checked = True And funblnChecaCanal(9) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(9).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(9).valor
                    fArrayOfTextBox(9).Text = fVecValorLeitura(9).valor
                    sVecCanalSelected(i) = 9
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_10.Checked = True And funblnChecaCanal(10) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(10).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(10).valor
                    fArrayOfTextBox(10).Text = fVecValorLeitura(10).valor
                    sVecCanalSelected(i) = 10
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_11.Checked = True And funblnChecaCanal(11) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(11).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(11).valor
                    fArrayOfTextBox(11).Text = fVecValorLeitura(11).valor
                    sVecCanalSelected(i) = 11
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_12.Checked = True And funblnChecaCanal(12) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(12).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(12).valor
                    fArrayOfTextBox(12).Text = fVecValorLeitura(12).valor
                    sVecCanalSelected(i) = 12
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_13.Checked = True And funblnChecaCanal(13) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(13).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(13).valor
                    fArrayOfTextBox(13).Text = fVecValorLeitura(13).valor
                    sVecCanalSelected(i) = 13
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_14.Checked = True And funblnChecaCanal(14) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(14).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(14).valor
                    fArrayOfTextBox(14).Text = fVecValorLeitura(14).valor
                    sVecCanalSelected(i) = 14
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_15.Checked = True And funblnChecaCanal(15) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(15).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(15).valor
                    fArrayOfTextBox(15).Text = fVecValorLeitura(15).valor
                    sVecCanalSelected(i) = 15
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkCanal_16.Checked = True And funblnChecaCanal(16) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(16).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(16).valor
                    fArrayOfTextBox(16).Text = fVecValorLeitura(16).valor
                    sVecCanalSelected(i) = 16
                    chanName = "Canal_" & sVecCanalSelected(i)
                ElseIf chkTempAmb.Checked = True And funblnChecaCanal(17) = False Then
                    If JustLeituraAnt = True Then
                        fVecValorLeitura(17).valor = 0
                    End If
                    sArray(fintQtdPontos, i) = fVecValorLeitura(17).valor
                    fArrayOfTextBox(17).Text = fVecValorLeitura(17).valor
                    sVecCanalSelected(i) = 17
                    chanName = "TempAmbiente"
                End If

                ' Built for every slot. Channel 3 gives "Unidade_C_3". Channel 17 gives
                ' "Unidade_C_17", which the check below keeps from being written.
                Dim temp_Unidade_C As String

                temp_Unidade_C = "Unidade_C_" & sVecCanalSelected(i)
                ' Columns are addressed by name. The table needs Canal_1 to Canal_16,
                ' TempAmbiente, Date_Time and Unidade_C_1 to Unidade_C_16. Date_Time is rewritten
                ' for every slot, so the row keeps the time of the last channel placed.
                RecordsModels.Fields(chanName).Value = fVecValorLeitura(sVecCanalSelected(i)).valor
                RecordsModels.Fields("Date_Time").Value = fVecValorLeitura(sVecCanalSelected(i)).datatime
                ' Channel 17, ambient temperature, has no unit column.
                If sVecCanalSelected(i) <> 17 Then
                    ' The unit text is looked up by channel number, so it follows the channel and
                    ' not the slot.
                    RecordsModels.Fields(temp_Unidade_C).Value = FunStrGetUnidade(sVecCanalSelected(i))
                End If
            End If
        Next i

        ' Uses the ID from the second lookup, the same call that produced the table name, so the
        ' row's equipment type matches its table.
        RecordsModels.Fields("Tipo_Equip").Value = IDEquipamentoGraf

        ' Commits the new row. The record and the database are closed right after, so each cycle
        ' opens and closes the history file once.
        RecordsModels.Update(1, False)

        ' The recordset is closed before its database, and both are closed before any chart work.
        ' An error from here on reaches TrateError with both objects already closed.
        RecordsModels.Close()
        OpenDatabase.Close()

        ' Runs after the history row is committed and before the chart is rebuilt.
        Call sub_SelectTipoGrafico()

        'בניית המערכים
        ReDim toolTips(16)

        ' Seventeen fresh collections, indexes 0 to 16, one per channel. They are recreated every
        ' call, so the tooltip text covers only the current buffer.
        For j = 0 To 16
            toolTips(j) = New Specialized.StringCollection()
        Next

        ' Equipment 1 and 6 plot channels 1 to 10 only. Equipment 2 and 5 also plot 11 to 16 and
        ' ambient temperature. Any other ID sets no tooltip or series data, so its series stay
        ' empty.
        Select Case IDEquipamentoGraf
            ' For every slot and every buffer row, slot 0 feeds the X labels and other slots feed
            ' tooltips and the series of their channel. Channels 11 to 17 placed in a slot here
            ' get tooltip text but no series branch.
            Case 1, 6
                For i = 0 To fintNumOfChan
                    ' Reads rows 0 to fintQtdPontos - 1 only, so the row written this cycle at
                    ' index fintQtdPontos is charted after the next cycle's shift moves it down
                    ' one row. With fintQtdPontos = 3, rows 0, 1 and 2 are plotted and row 3 is
                    ' not.
                    For j = 0 To fintQtdPontos - 1
                        If i <> 0 Then
                            ' The toolTips index is the channel number minus one: channel 1 goes
                            ' to 0 and channel 17 to 16.
                            toolTips(sVecCanalSelected(i) - 1).Add(GetStrings(93 + gintLanguage) & " " & sVecCanalSelected(i) & ": " & sArray(j, i) & " " & fArrayOfUnitLabel(i).Text)
                        End If
                        If i = 0 Then
                            ' Point index j matches the buffer row, so label j and point j of
                            ' every series line up on the same X position.
                            tempSeriesLabelTime.SetValue(GSNet.SeriesData.SeriesComponent.XValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 1 Then
                            ' Series are chosen by the channel stored for the slot, not by the
                            ' slot number i.
                            series1.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 2 Then
                            series2.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 3 Then
                            series3.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 4 Then
                            series4.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 5 Then
                            series5.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 6 Then
                            series6.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 7 Then
                            series7.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 8 Then
                            series8.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 9 Then
                            series9.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 10 Then
                            series10.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        End If
                    Next j
                Next i
            ' Same loop as above, with branches for channels 11 to 16 and for ambient temperature.
            Case 2, 5
                For i = 0 To fintNumOfChan
                    For j = 0 To fintQtdPontos - 1
                        If i <> 0 Then
                            If sVecCanalSelected(i) = 17 Then
                                ' Channel 17 uses index 16 and a fixed "Temp Ambiente" text with a
                                ' degree Celsius suffix, in place of the localized channel prefix
                                ' and the unit label.
                                toolTips(sVecCanalSelected(i) - 1).Add("Temp Ambiente: " & sArray(j, i) & " ºC")
                            Else
                                ' The prefix and the channel number come from
                                ' sVecCanalSelected(i), while the unit text is read from
                                ' fArrayOfUnitLabel at the slot index i.
                                toolTips(sVecCanalSelected(i) - 1).Add(GetStrings(93 + gintLanguage) & " " & sVecCanalSelected(i) & ": " & sArray(j, i) & " " & fArrayOfUnitLabel(i).Text)
                            End If
                        End If
                        If i = 0 Then
                            tempSeriesLabelTime.SetValue(GSNet.SeriesData.SeriesComponent.XValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 1 Then
                            series1.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 2 Then
                            series2.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 3 Then
                            series3.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 4 Then
                            series4.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 5 Then
                            series5.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 6 Then
                            series6.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 7 Then
                            series7.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 8 Then
                            series8.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 9 Then
                            series9.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 10 Then
                            series10.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 11 Then
                            series11.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 12 Then
                            series12.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 13 Then
                            series13.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 14 Then
                            series14.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 15 Then
                            series15.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 16 Then
                            series16.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        ElseIf sVecCanalSelected(i) = 17 Then
                            SerieTempAmb.SetValue(GSNet.SeriesData.SeriesComponent.YValue, j, sArray(j, i))
                        End If
                    Next j
                Next i
        End Select

        ' Lines inside this block that spell out VbChartWin1.Chart address the same object as the
        ' leading-dot lines.
        With VbChartWin1.Chart

            ' All series are removed and added again every cycle. GetSeriesDrawing takes the IDs
            ' returned by AddSeries, so styling has to follow AddSeries.
            .RemoveAllSeries() 'REMOVE ALL SÉRIES

            ' Axis mode, scale, position and label masks are reapplied on every call, because the
            ' chart is reconfigured from scratch each cycle.
            VbChartWin1.Chart.Grid.AxisX.AxisMode = GSNet.Charting.AxisMode.Full

            'Escala Linear/Logarítmica
            CType(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisLinear).AxisScale = GSNet.Charting.AxisScaleType.Linear

            'X Posição 
            CType(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.Axis2DLinear).AxisPosition = GSNet.Charting.AxisPositionType.BottomAxes

            'Formato da rótulo do eixo X 
            VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"

            'Formato da rótulo do eixo Y
            VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"

            'Padrão do Grid da Plataforma 
            If gstrucChart.TipoEscala = 1 Then
                'escala de acordo com o usuário
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).AxisScale = GSNet.Charting.AxisScaleType.Linear
                ' User scale: fixed Y limits, tick count and grid visibility are taken from
                ' gstrucChart as set elsewhere.
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MaxAxisValueUser = gstrucChart.EsUsVMaxY
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MinAxisValueUser = gstrucChart.EsUsVMinY
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount = gstrucChart.EsUsDivY
                VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
                VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
            Else
                'linear por padrão da plataforma 
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).AxisScale = CType(3, GSNet.Charting.AxisScaleType)
                ' Automatic scale: after setting it, this branch copies the chart's active Y
                ' range, tick count and grid flags back into gstrucChart. These values are read
                ' after RemoveAllSeries and before this cycle's AddSeries and RecalcLayout.
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount = 10
                gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).GetActiveMaxValue()
                gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).GetActiveMinValue()
                gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount
                gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
                gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
            End If

            ' Applied after either branch, so the X axis always ends up with 8 major ticks
            ' whatever the Y scale mode.
            CType(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisLinear).MajorTickCount = 8


            'Cor de fundo grid
            VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo
            ' Series 1 to 10 are added for every equipment ID, including IDs that filled no data,
            ' in which case they are added empty.
            idseries1 = .AddSeries(series1)
            idseries2 = .AddSeries(series2)
            idseries3 = .AddSeries(series3)
            idseries4 = .AddSeries(series4)
            idseries5 = .AddSeries(series5)
            idseries6 = .AddSeries(series6)
            idseries7 = .AddSeries(series7)
            idseries8 = .AddSeries(series8)
            idseries9 = .AddSeries(series9)
            idseries10 = .AddSeries(series10)

            ' Styling must use the IDs just returned. The IDs from earlier calls are stale after
            ' RemoveAllSeries.
            .GetSeriesDrawing(idseries1).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries2).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries3).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries4).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries5).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries6).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries7).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries8).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries9).MarkerLabelProperties.Color = Color.White
            .GetSeriesDrawing(idseries10).MarkerLabelProperties.Color = Color.White

            'Expessura das linhas
            .GetSeriesDrawing(idseries1).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries2).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries3).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries4).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries5).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries6).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries7).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries8).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries9).MarkerLine.Thickness = 1
            .GetSeriesDrawing(idseries10).MarkerLine.Thickness = 1

            ' VerValor switches the value labels and VerMarcador, below, the point symbols. Both
            ' are read again on each call, so a settings change shows on the next tick.
            If gstrucChart.VerValor = True Then
                .GetSeriesDrawing(idseries1).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries2).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries3).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries4).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries5).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries6).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries7).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries8).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries9).MarkerLabelsOn = True
                .GetSeriesDrawing(idseries10).MarkerLabelsOn = True
            Else
                .GetSeriesDrawing(idseries1).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries2).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries3).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries4).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries5).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries6).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries7).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries8).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries9).MarkerLabelsOn = False
                .GetSeriesDrawing(idseries10).MarkerLabelsOn = False
            End If

            If gstrucChart.VerMarcador = True Then
                .GetSeriesDrawing(idseries1).SymbolsOn = True
                .GetSeriesDrawing(idseries2).SymbolsOn = True
                .GetSeriesDrawing(idseries3).SymbolsOn = True
                .GetSeriesDrawing(idseries4).SymbolsOn = True
                .GetSeriesDrawing(idseries5).SymbolsOn = True
                .GetSeriesDrawing(idseries6).SymbolsOn = True
                .GetSeriesDrawing(idseries7).SymbolsOn = True
                .GetSeriesDrawing(idseries8).SymbolsOn = True
                .GetSeriesDrawing(idseries9).SymbolsOn = True
                .GetSeriesDrawing(idseries10).SymbolsOn = True
            Else
                .GetSeriesDrawing(idseries1).SymbolsOn = False
                .GetSeriesDrawing(idseries2).SymbolsOn = False
                .GetSeriesDrawing(idseries3).SymbolsOn = False
                .GetSeriesDrawing(idseries4).SymbolsOn = False
                .GetSeriesDrawing(idseries5).SymbolsOn = False
                .GetSeriesDrawing(idseries6).SymbolsOn = False
                .GetSeriesDrawing(idseries7).SymbolsOn = False
                .GetSeriesDrawing(idseries8).SymbolsOn = False
                .GetSeriesDrawing(idseries9).SymbolsOn = False
                .GetSeriesDrawing(idseries10).SymbolsOn = False
            End If

            ' Series 11 to 16 and ambient temperature are added only for equipment 2 and 5,
            ' matching the data fill above.
            Select Case IDEquipamentoGraf

                ' Equipment 1 and 6, and any ID matching no case, add nothing beyond series 1 to
                ' 10.
                Case 1, 6
                Case 2, 5
                    ' These IDs are taken only here, so the styling calls below always refer to
                    ' series that exist in this chart.
                    idseries11 = .AddSeries(series11)
                    idseries12 = .AddSeries(series12)
                    idseries13 = .AddSeries(series13)
                    idseries14 = .AddSeries(series14)
                    idseries15 = .AddSeries(series15)
                    idseries16 = .AddSeries(series16)
                    tempIDTempAmb = .AddSeries(SerieTempAmb)

                    .GetSeriesDrawing(idseries11).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(idseries12).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(idseries13).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(idseries14).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(idseries15).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(idseries16).MarkerLabelProperties.Color = Color.White

                    .GetSeriesDrawing(tempIDTempAmb).MarkerLabelProperties.Color = Color.White

                    'Expessura das linhas
                    .GetSeriesDrawing(idseries11).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(idseries12).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(idseries13).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(idseries14).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(idseries15).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(idseries16).MarkerLine.Thickness = 1

                    .GetSeriesDrawing(tempIDTempAmb).MarkerLine.Thickness = 1

                    If gstrucChart.VerValor = True Then
                        .GetSeriesDrawing(idseries11).MarkerLabelsOn = True
                        .GetSeriesDrawing(idseries12).MarkerLabelsOn = True
                        .GetSeriesDrawing(idseries13).MarkerLabelsOn = True
                        .GetSeriesDrawing(idseries14).MarkerLabelsOn = True
                        .GetSeriesDrawing(idseries15).MarkerLabelsOn = True
                        .GetSeriesDrawing(idseries16).MarkerLabelsOn = True
                        .GetSeriesDrawing(tempIDTempAmb).MarkerLabelsOn = True
                    Else
                        .GetSeriesDrawing(idseries11).MarkerLabelsOn = False
                        .GetSeriesDrawing(idseries12).MarkerLabelsOn = False
                        .GetSeriesDrawing(idseries13).MarkerLabelsOn = False
                        .GetSeriesDrawing(idseries14).MarkerLabelsOn = False
                        .GetSeriesDrawing(idseries15).MarkerLabelsOn = False
                        .GetSeriesDrawing(idseries16).MarkerLabelsOn = False
                        .GetSeriesDrawing(tempIDTempAmb).MarkerLabelsOn = False
                    End If

                    If gstrucChart.VerMarcador = True Then
                        .GetSeriesDrawing(idseries11).SymbolsOn = True
                        .GetSeriesDrawing(idseries12).SymbolsOn = True
                        .GetSeriesDrawing(idseries13).SymbolsOn = True
                        .GetSeriesDrawing(idseries14).SymbolsOn = True
                        .GetSeriesDrawing(idseries15).SymbolsOn = True
                        .GetSeriesDrawing(idseries16).SymbolsOn = True
                        .GetSeriesDrawing(tempIDTempAmb).SymbolsOn = True
                    Else
                        .GetSeriesDrawing(idseries11).SymbolsOn = False
                        .GetSeriesDrawing(idseries12).SymbolsOn = False
                        .GetSeriesDrawing(idseries13).SymbolsOn = False
                        .GetSeriesDrawing(idseries14).SymbolsOn = False
                        .GetSeriesDrawing(idseries15).SymbolsOn = False
                        .GetSeriesDrawing(idseries16).SymbolsOn = False
                        .GetSeriesDrawing(tempIDTempAmb).SymbolsOn = False
                    End If
            End Select

            ' The large bottom margin leaves room for the time labels, which the 270 degree
            ' rotation turns vertical.
            VbChartWin1.Chart.Grid.MarginAxisBottom = 130

            ' Fixed left margin in the chart's units, applied every cycle like the bottom margin.
            VbChartWin1.Chart.Grid.MarginAxisLeft = 70

            VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270

            ' Both grid line sets use 50 for transparency, and both get a dash-dot style below.
            VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
            VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

            ' X-axis labels come from the time column, one per buffer row.
            .Grid.AxisX.LabelSeries = tempSeriesLabelTime

            ' The X axis is cast to AxisLinear here, as it is for the scale settings above, so it
            ' must stay a linear axis type.
            CType(.Grid.AxisX,
                  GSNet.Charting.AxisLinear).GridLineProperties.DashStyle =
                System.Drawing.Drawing2D.DashStyle.DashDot

            CType(.Grid.AxisY,
                  GSNet.Charting.AxisLinear).GridLineProperties.DashStyle =
                System.Drawing.Drawing2D.DashStyle.DashDot

            ' The legend is drawn with no border and a fully transparent background over the plot.
            With .Legend
                .Border.BorderType = GSNet.Charting.BorderType.NoneBorder
                .Background.Color = Color.Transparent
                .Background.Transparency = 100
            End With

            ' Called last, once every axis, margin and series setting is in place, so the layout
            ' reflects this cycle's values.
            .RecalcLayout()

        End With
        ' Opens at most one pending screen per cycle. The first raised flag in this order is
        ' cleared and passed on through tmrFormShow, and each screen uses its own Interval value
        ' from 1 to 17. Flags further down stay set and are served on later cycles.
        If gblnShowFormGrafico = True Then

            ' The flag is cleared before the timer starts, so the same screen is not queued twice
            ' in later cycles.
            gblnShowFormGrafico = False

            ' Interval is set before Enabled, so the timer starts with this screen's value.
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

        ElseIf gblnShowfrmKM710_Dwl_Up = True Then

            gblnShowfrmKM710_Dwl_Up = False

            frmMain.tmrFormShow.Interval = 9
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

        ElseIf gblnShowfrmXM101_Dwl_Up = True Then

            gblnShowfrmXM101_Dwl_Up = False

            frmMain.tmrFormShow.Interval = 13
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarmeXM101 = True Then

            gblnShowfrmMonitoraAlarmeXM101 = False

            frmMain.tmrFormShow.Interval = 14
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarmeI200 = True Then

            gblnShowfrmMonitoraAlarmeI200 = False

            frmMain.tmrFormShow.Interval = 15
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmI200_Dwl_Up = True Then

            gblnShowfrmI200_Dwl_Up = False

            frmMain.tmrFormShow.Interval = 16
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigI200 = True Then

            gblnShowfrmConfigI200 = False

            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If

        ' Placed before the TrateError label, so a normal pass returns here and never falls into
        ' the handler.
        Return True

TrateError:

        ' Runs first on every error path, with the DAO objects in whatever state the failure left
        ' them, before the stop and restart logic.
        Call Sub_FechaDAO(RecordsModels, OpenDatabase)

        ' Error 9 is VB's "subscript out of range". It can come from sArray, sVecCanalSelected,
        ' fVecValorLeitura, toolTips or the text box and label arrays being smaller than the
        ' current channel or point counts. This branch stops and starts the trend again without a
        ' message. Both branches return False, the function's default, because Return True is
        ' never reached.
        If Err.Number = 9 Then
            Call cmdStop_Click(cmdStop, New System.EventArgs())
            ' Stop runs before Start, so the restart begins from a stopped trend, and both run
            ' before this call returns.
            Call cmdStart_Click(cmdStart, New System.EventArgs())
            Exit Function
        Else
            Call cmdStop_Click(cmdStop, New System.EventArgs())
            ' The message text comes from the localized string table at base 358 plus the language
            ' offset, and it is shown only after the trend has been stopped.
            MsgBox(GetStrings(358 + gintLanguage), MsgBoxStyle.Critical)
            Exit Function
        End If

    End Function

End Class
