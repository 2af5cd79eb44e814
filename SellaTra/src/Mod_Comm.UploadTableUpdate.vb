' Copies values from an instrument's register table into its channel configuration and alarm
' tables, all in one DAO database. The equipment name from Sub_GetIDandNomeEqui is the prefix of
' three tables. <name>_Modbus holds registers with Mnemonico, Offset and Valor. <name>_Config
' holds one row per channel, keyed by IndexCanal, and <name>_Alarm holds per-channel rows for
' alarm 1 and alarm 2. Most blocks find a mnemonic's starting Offset, read a run of consecutive
' registers sized by the current channel count, and write the n-th register into channel n,
' rescaling 16-bit two's-complement values by the channel's decimal places. The blocks share
' TotCanais, IndAnterior and IndAtual and depend on running in this order, because later blocks
' read the PDecimal written earlier and the channel count is reassigned twice along the way.
Option Strict Off
Option Explicit On

Partial Module Mod_Comm

    ''' <summary>
    ''' Returns True only when every block finishes without a runtime error. Any failing DAO call,
    ''' missing table or field, or bad conversion jumps to errHandler_Renamed, and the function
    ''' returns False.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUpload() As Boolean
        Dim res As Boolean
        ' Cursor over <name>_Modbus. Each block reuses it, first to look up a mnemonic's Offset
        ' and then to walk the register range that starts there.
        Dim tbGeral As DAO.Recordset
        ' Cursor over <name>_Config. It is reopened per channel inside the loops and closed before
        ' the next open, so only one instance is live at a time.
        Dim tbGeralCFG As DAO.Recordset
        ' Cursor over <name>_Alarm, first assigned in the hysteresis section. Until then it is
        ' Nothing, which Sub_FechaRecordset tolerates on the error path.
        Dim tbGeral4 As DAO.Recordset
        Dim Index As Integer
        ' Number of registers each range block reads. It starts as the Config row count, is
        ' overridden by Index after the alarm-bit section, and becomes the count of alarm-1 rows
        ' before the hysteresis section.
        Dim TotCanais As Short
        ' Starting Offset of the current register range. It is set only when the mnemonic lookup
        ' finds a row, so an absent mnemonic leaves the previous block's start in place.
        Dim IndAnterior As Short
        ' Inclusive last Offset of the current range, computed as TotCanais + IndAnterior - 1 in
        ' each range block.
        Dim IndAtual As Short
        ' Channel number matched against IndexCanal. It counts up from 1 as range rows are read,
        ' or runs from 1 to TotCanais in the For loops.
        Dim IndCanal As Short
        Dim strSQL As String = String.Empty
        Dim strTableName As String = String.Empty
        Dim nomeEqui As String

        TotCanais = 0
        IndAnterior = 0
        IndAtual = 0
        IndCanal = 0

        ' Any error jumps to the handler, which closes the open recordsets and returns False.
        On Error GoTo errHandler_Renamed
        ' res is never changed after this, so the normal path returns True; only the handler
        ' returns False.
        res = True

        'Read PAI
        Index = 0
        nomeEqui = ""

        ' Index and nomeEqui go in as 0 and empty. Everything below uses the values they hold once
        ' this call returns: nomeEqui prefixes every table name, and Index picks the channel count
        ' for the alarm-bit section.
        Call Sub_GetIDandNomeEqui(Index, nomeEqui)


        'Olha Configuração
        tbGeralCFG = gdbTrab.OpenRecordset(nomeEqui & "_Config",
                                           DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' An empty Config table skips the count and leaves TotCanais at 0. Every range then ends
        ' one below its start and reads no rows, and every 1-to-TotCanais loop is skipped.
        If Not tbGeralCFG.EOF Then

            ' MoveLast is needed because a DAO dynaset's RecordCount may count only the rows
            ' visited so far, which right after opening is typically just the first.
            tbGeralCFG.MoveLast()

            ' RecordCount is assigned into the Short TotCanais, so a table with more than 32767
            ' rows overflows and takes the error path.
            TotCanais = tbGeralCFG.RecordCount

        End If

        ' Closed before the same variable is reopened on per-channel queries in the loops below.
        tbGeralCFG.Close()

        '--------------------------------------------------------------------------------------------------------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Mnemonico = 'TS01'" & " ;"

        ' Only the first matching row is read. If TS01 is absent, IndAnterior stays 0 from its
        ' initialisation.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        ' Worked example: 8 Config rows and TS01 at Offset 40 give IndAtual 47, so registers 40 to
        ' 47 are read, one per channel.
        IndAtual = TotCanais + IndAnterior - 1


        ' The range query has no ORDER BY, so channels are paired with registers in the order DAO
        ' returns the rows.
        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        'Olha Configuração
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then

            Do While tbGeral.EOF = False

                ' IndCanal advances for every register row, even when no Config row matches below,
                ' so the n-th row returned always targets channel n.
                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                  & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' A register whose channel has no Config row is skipped without error, and the
                ' loop moves on.
                If Not tbGeralCFG.EOF Then

                    ' Edit, the field writes and Update act on the current Config row; Update
                    ' commits the change before the cursor is closed.
                    tbGeralCFG.Edit()

                    ' TipoSensor receives the raw register value, with no sign handling or
                    ' scaling.
                    tbGeralCFG.Fields("TipoSensor").Value = tbGeral.Fields("Valor").Value

                    tbGeralCFG.Update()
                End If

                ' Closing here lets the next iteration reopen the variable on the next channel's
                ' query.
                tbGeralCFG.Close()

                ' MoveNext past the last row in the range sets EOF and ends the loop.
                tbGeral.MoveNext()

            Loop

        End If

        ' Closed once the range is exhausted; the next block reopens tbGeral on a new lookup.
        tbGeral.Close()

        '-----------------------------------------------------------------------------------------------------------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Mnemonico = 'OF01'" & " ;"

        ' Same range pattern as TS01, but fills each channel's Offset field. If OF01 is absent,
        ' IndAnterior keeps the TS01 start and those registers are read instead.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        ' OF01 uses the same channel count: with 8 channels and OF01 at Offset 60, registers 60 to
        ' 67 map to channels 1 to 8.
        IndAtual = TotCanais + IndAnterior - 1


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then

            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                  & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then

                    tbGeralCFG.Edit()

                    ' The raw register is stored unscaled here. The PD01 block later reads this
                    ' field back and rescales it by the channel's decimal places, so OF01 has to
                    ' be processed before PD01.
                    tbGeralCFG.Fields("Offset").Value = tbGeral.Fields("Valor").Value

                    tbGeralCFG.Update()
                End If

                tbGeralCFG.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()

        '----------------------------------------------------------------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
             & " WHERE Mnemonico = 'PD01'" & " ;"

        ' Reads the decimal-places registers. This block must follow OF01 and precede IL01, IH01,
        ' RM01, RL01 and the hysteresis and setpoint blocks, which all read the PDecimal stored
        ' here.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        ' PD01 range example: with 8 channels and PD01 at Offset 80, registers 80 to 87 set
        ' PDecimal for channels 1 to 8.
        IndAtual = TotCanais + IndAnterior - 1


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
               & " WHERE IndexCanal = " & IndCanal & ";"

                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then

                    tbGeralCFG.Edit()

                    ' PDecimal is written first and read back by the Select below, so the Offset
                    ' rescaling uses the value just uploaded, not the one stored before.
                    tbGeralCFG.Fields("PDecimal").Value = tbGeral.Fields("Valor").Value

                    ' Cases 0 to 3 pick the divisor: 1, the constant
                    ' gcstAsyncOLSendSPLocal_PSM750, the constant
                    ' gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13, and 1000. Any other PDecimal
                    ' matches no case, and Offset keeps the raw register value.
                    Select Case tbGeralCFG.Fields("PDecimal").Value
                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Offset").Value < 32768 Then

                                ' Values below 32768 are non-negative 16-bit readings and are only
                                ' divided. With PDecimal 0 the divisor is 1, so a raw 250 stays
                                ' 250.
                                tbGeralCFG.Fields("Offset").Value = tbGeralCFG.Fields("Offset").Value / 1

                            Else

                                ' Values from 32768 up are read as two's-complement negatives: raw
                                ' 65526 gives -((65536 - 65526) / 1) = -10. The next statement
                                ' then rewrites the field as 65536 minus the negation of that
                                ' result.
                                tbGeralCFG.Fields("Offset").Value = -1 * ((65536 - tbGeralCFG.Fields("Offset").Value) / 1)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Offset").Value = 65536 - (tbGeralCFG.Fields("Offset").Value * -1)

                            End If

                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Offset").Value < 32768 Then

                                ' PDecimal 1 divides by gcstAsyncOLSendSPLocal_PSM750. The same
                                ' constant later serves as a channel count for some Index values,
                                ' but here it acts only as a divisor.
                                tbGeralCFG.Fields("Offset").Value = tbGeralCFG.Fields("Offset").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeralCFG.Fields("Offset").Value = -1 * ((65536 - tbGeralCFG.Fields("Offset").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Offset").Value = 65536 - (tbGeralCFG.Fields("Offset").Value * -1)

                            End If

                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Offset").Value < 32768 Then

                                ' PDecimal 2 divides by
                                ' gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13, the divisor
                                ' every scaled field in this function uses for that case.
                                tbGeralCFG.Fields("Offset").Value = tbGeralCFG.Fields("Offset").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeralCFG.Fields("Offset").Value = -1 * ((65536 - tbGeralCFG.Fields("Offset").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Offset").Value = 65536 - (tbGeralCFG.Fields("Offset").Value * -1)

                            End If

                        Case 3
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Offset").Value < 32768 Then

                                ' PDecimal 3 divides by 1000: raw 1234 becomes 1.234 before it is
                                ' stored, and the precision kept depends on the Offset column's
                                ' type.
                                tbGeralCFG.Fields("Offset").Value = tbGeralCFG.Fields("Offset").Value / 1000

                            Else

                                ' Raw 64536 gives -((65536 - 64536) / 1000) = -1 before the
                                ' following statement reworks the field from it.
                                tbGeralCFG.Fields("Offset").Value = -1 * ((65536 - tbGeralCFG.Fields("Offset").Value) / 1000)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Offset").Value = 65536 - (tbGeralCFG.Fields("Offset").Value * -1)

                            End If

                    End Select


                    ' One Update commits both the new PDecimal and the rescaled Offset for this
                    ' channel.
                    tbGeralCFG.Update()

                End If


                tbGeralCFG.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()


        'Load Ind_Min

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
             & " WHERE Mnemonico = 'IL01'" & " ;"

        ' Ind_Min registers, using the same range pattern, still sized by the Config row count
        ' read at the start.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
               & " WHERE IndexCanal = " & IndCanal & ";"

                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then

                    tbGeralCFG.Edit()

                    ' The raw value is written into the field first, so the Select below can test
                    ' and rescale it in place, all within one Edit/Update pair.
                    tbGeralCFG.Fields("Ind_Min").Value = tbGeral.Fields("Valor").Value

                    ' PDecimal is now read from the table. A channel whose PD01 register was not
                    ' in range keeps the PDecimal it had before this upload.
                    Select Case tbGeralCFG.Fields("PDecimal").Value
                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Ind_Min").Value < 32768 Then

                                ' Raw values under 32768 are treated as positive; dividing by 1
                                ' leaves them unchanged.
                                tbGeralCFG.Fields("Ind_Min").Value = tbGeralCFG.Fields("Ind_Min").Value / 1

                            Else

                                ' Negative branch for PDecimal 0: raw 65436 gives -(100 / 1) =
                                ' -100 before the following statement recomputes the field from
                                ' it.
                                tbGeralCFG.Fields("Ind_Min").Value = -1 * ((65536 - tbGeralCFG.Fields("Ind_Min").Value) / 1)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Ind_Min").Value = 65536 - (tbGeralCFG.Fields("Ind_Min").Value * -1)

                            End If

                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Ind_Min").Value < 32768 Then

                                ' PDecimal 1 uses the same constant as the Offset scaling, so
                                ' every limit of a channel shares one divisor per PDecimal value.
                                tbGeralCFG.Fields("Ind_Min").Value = tbGeralCFG.Fields("Ind_Min").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeralCFG.Fields("Ind_Min").Value = -1 * ((65536 - tbGeralCFG.Fields("Ind_Min").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Ind_Min").Value = 65536 - (tbGeralCFG.Fields("Ind_Min").Value * -1)

                            End If

                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Ind_Min").Value < 32768 Then

                                tbGeralCFG.Fields("Ind_Min").Value = tbGeralCFG.Fields("Ind_Min").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeralCFG.Fields("Ind_Min").Value = -1 * ((65536 - tbGeralCFG.Fields("Ind_Min").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Ind_Min").Value = 65536 - (tbGeralCFG.Fields("Ind_Min").Value * -1)

                            End If

                        Case 3
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Ind_Min").Value < 32768 Then

                                ' With PDecimal 3, a raw Ind_Min of 500 becomes 0.5 before
                                ' storage.
                                tbGeralCFG.Fields("Ind_Min").Value = tbGeralCFG.Fields("Ind_Min").Value / 1000

                            Else

                                tbGeralCFG.Fields("Ind_Min").Value = -1 * ((65536 - tbGeralCFG.Fields("Ind_Min").Value) / 1000)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Ind_Min").Value = 65536 - (tbGeralCFG.Fields("Ind_Min").Value * -1)

                            End If

                    End Select


                    tbGeralCFG.Update()

                End If


                tbGeralCFG.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()


        'Load Ind_Max

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
           & " WHERE Mnemonico = 'IH01'" & " ;"

        ' Ind_Max registers, handled exactly like Ind_Min except for the target field; the range
        ' is still sized by the Config count.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
               & " WHERE IndexCanal = " & IndCanal & ";"

                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then

                    tbGeralCFG.Edit()

                    ' As with Ind_Min, the raw value lands in Ind_Max first, then the channel's
                    ' stored PDecimal decides how it is rescaled.
                    tbGeralCFG.Fields("Ind_Max").Value = tbGeral.Fields("Valor").Value

                    Select Case tbGeralCFG.Fields("PDecimal").Value
                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Ind_Max").Value < 32768 Then

                                tbGeralCFG.Fields("Ind_Max").Value = tbGeralCFG.Fields("Ind_Max").Value / 1

                            Else

                                tbGeralCFG.Fields("Ind_Max").Value = -1 * ((65536 - tbGeralCFG.Fields("Ind_Max").Value) / 1)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Ind_Max").Value = 65536 - (tbGeralCFG.Fields("Ind_Max").Value * -1)

                            End If

                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Ind_Max").Value < 32768 Then

                                ' Ind_Max under PDecimal 1 uses the same divisor as Ind_Min, so
                                ' both ends of a channel's range are scaled alike.
                                tbGeralCFG.Fields("Ind_Max").Value = tbGeralCFG.Fields("Ind_Max").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeralCFG.Fields("Ind_Max").Value = -1 * ((65536 - tbGeralCFG.Fields("Ind_Max").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Ind_Max").Value = 65536 - (tbGeralCFG.Fields("Ind_Max").Value * -1)

                            End If

                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Ind_Max").Value < 32768 Then

                                tbGeralCFG.Fields("Ind_Max").Value = tbGeralCFG.Fields("Ind_Max").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeralCFG.Fields("Ind_Max").Value = -1 * ((65536 - tbGeralCFG.Fields("Ind_Max").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Ind_Max").Value = 65536 - (tbGeralCFG.Fields("Ind_Max").Value * -1)

                            End If

                        Case 3
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Ind_Max").Value < 32768 Then

                                ' Example: a raw Ind_Max of 10000 with PDecimal 3 becomes 10
                                ' before storage.
                                tbGeralCFG.Fields("Ind_Max").Value = tbGeralCFG.Fields("Ind_Max").Value / 1000

                            Else

                                tbGeralCFG.Fields("Ind_Max").Value = -1 * ((65536 - tbGeralCFG.Fields("Ind_Max").Value) / 1000)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Ind_Max").Value = 65536 - (tbGeralCFG.Fields("Ind_Max").Value * -1)

                            End If

                    End Select

                    tbGeralCFG.Update()

                End If

                tbGeralCFG.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()


        'zera Alarmes
        strSQL = "SELECT * FROM [" & nomeEqui & "_Config] ;"

        ' Opens all Config rows with no filter, so every channel starts the alarm-bit section with
        ' Alarme_1 and Alarme_2 at 0. The bit loop below only sets values and never clears them,
        ' so without this reset, alarm states from a previous upload would remain.
        tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeralCFG.EOF Then

            'Percorre todo o recordset
            Do While Not tbGeralCFG.EOF

                tbGeralCFG.Edit()

                tbGeralCFG.Fields("Alarme_1").Value = 0

                tbGeralCFG.Fields("Alarme_2").Value = 0

                ' Each row is committed before MoveNext moves the cursor, because DAO requires
                ' Update on the edited row before leaving it.
                tbGeralCFG.Update()

                tbGeralCFG.MoveNext()

            Loop

        End If

        tbGeralCFG.Close()

        Dim Cont As Integer

        Cont = 0

        ' The four alarm-bit registers are sorted by Offset, so the first row returned holds the
        ' lowest Offset, which becomes the range start.
        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
                & " WHERE Mnemonico = 'MA11' OR Mnemonico = 'MA12' OR Mnemonico = 'MA21' OR Mnemonico = 'MA22'" _
                   & " ORDER BY Offset ASC  ;"

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then

            IndAnterior = tbGeral.Fields("Offset").Value

            ' MoveLast makes RecordCount cover every match; with all four mnemonics present, Cont
            ' is 4.
            tbGeral.MoveLast()

            Cont = tbGeral.RecordCount
        End If

        tbGeral.Close()

        ' Example: MA11 to MA22 at Offsets 200 to 203 give Cont 4 and the range 200 to 203. Any
        ' other register inside that range is also read and falls through the mnemonic checks
        ' below unchanged. If none of the four exist, Cont stays 0 and the range is empty.
        IndAtual = Cont + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        ' From here on, TotCanais is the number of bits tested per register: Index 1 or 6 uses
        ' gcstAsyncOLSendSPLocal_PSM750, and Index 2, 26 or 5 uses 16. Any other Index keeps the
        ' Config row count. This value also sizes the TR01 through TSCA blocks below.
        Select Case Index

            Case 1, 6
                TotCanais = gcstAsyncOLSendSPLocal_PSM750

            Case 2, 26
                TotCanais = 16

            Case 5

                TotCanais = 16

        End Select

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim CodigoBin As Integer

        If Not tbGeral.EOF Then

            'percorre todos os dados da varredura
            Do While tbGeral.EOF = False

                ' Every register row is tested against every channel bit, so this nested loop runs
                ' one Config query per row per channel.
                For IndCanal = 1 To TotCanais

                    ' Isolates bit IndCanal-1 of Valor. For Valor 5, binary 101, channel 1 gives 5
                    ' And 1 = 1, channel 2 gives 0 and channel 3 gives 4. With Option Strict Off,
                    ' the Double from ^ is converted to an integer for the And.
                    CodigoBin = tbGeral.Fields("Valor").Value And (2 ^ (IndCanal - 1))

                    strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                             & " WHERE IndexCanal = " & IndCanal & ";"

                    'Olha Configuração
                    tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' Channels without a Config row are skipped; the next bit is still tested.
                    If Not tbGeralCFG.EOF Then

                        ' Edit and Update run even when no alarm field changes, such as for a
                        ' clear bit or an unrelated mnemonic inside the range.
                        tbGeralCFG.Edit()

                        ' MA11 and MA12 both write Alarme_1, and MA21 and MA22 both write
                        ' Alarme_2. When both registers of a pair have a channel's bit set, the
                        ' one whose row comes later in the result decides the stored value.
                        If tbGeral.Fields("Mnemonico").Value.ToString = "MA11" Then

                            ' The test succeeds only when the bit is set, since the masked value
                            ' then equals exactly that power of two.
                            If CodigoBin = (2 ^ (IndCanal - 1)) Then tbGeralCFG.Fields("Alarme_1").Value = 1

                        ElseIf tbGeral.Fields("Mnemonico").Value.ToString = "MA12" Then

                            If CodigoBin = (2 ^ (IndCanal - 1)) Then tbGeralCFG.Fields("Alarme_1").Value = 2

                        ElseIf tbGeral.Fields("Mnemonico").Value.ToString = "MA21" Then

                            If CodigoBin = (2 ^ (IndCanal - 1)) Then tbGeralCFG.Fields("Alarme_2").Value = 1

                        ElseIf tbGeral.Fields("Mnemonico").Value.ToString = "MA22" Then

                            If CodigoBin = (2 ^ (IndCanal - 1)) Then tbGeralCFG.Fields("Alarme_2").Value = 2

                        End If


                        tbGeralCFG.Update()

                    End If

                    tbGeralCFG.Close()

                Next IndCanal

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()


        '-----------------------------------------------------------------------------------------------------------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Mnemonico = 'TR01'" & " ;"

        ' Retransmission-type registers, one per channel. The range length is now the Index-based
        ' TotCanais chosen above.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        ' Example: for Index 2 and TR01 at Offset 300, registers 300 to 315 are read. Channels
        ' beyond the Config table's size are skipped by the EOF test below.
        IndAtual = TotCanais + IndAnterior - 1


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then

            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                  & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then

                    tbGeralCFG.Edit()

                    ' Tipo_Retrans_PV is stored raw, with no sign handling or scaling.
                    tbGeralCFG.Fields("Tipo_Retrans_PV").Value = tbGeral.Fields("Valor").Value

                    tbGeralCFG.Update()

                End If

                tbGeralCFG.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()

        '----------------------------------------------------------------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
             & " WHERE Mnemonico = 'RM01'" & " ;"

        ' RM01 registers fill Tipo_Retrans_LHigh, scaled by the channel's PDecimal like the
        ' Ind_Min and Ind_Max limits.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
               & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then


                    tbGeralCFG.Edit()

                    tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = tbGeral.Fields("Valor").Value

                    Select Case tbGeralCFG.Fields("PDecimal").Value

                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value < 32768 Then

                                ' Tipo_Retrans_LHigh follows the same four-case scaling; a
                                ' PDecimal outside 0 to 3 leaves the raw register value in the
                                ' field.
                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value / 1

                            Else

                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = -1 * ((65536 - tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value) / 1)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = 65536 - (tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value * -1)

                            End If


                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value < 32768 Then

                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = -1 * ((65536 - tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = 65536 - (tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value * -1)

                            End If

                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value < 32768 Then

                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = -1 * ((65536 - tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = 65536 - (tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value * -1)

                            End If

                        Case 3
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value < 32768 Then

                                ' Example: raw 20000 with PDecimal 3 becomes 20 before storage.
                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value / 1000

                            Else

                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = -1 * ((65536 - tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value) / 1000)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value = 65536 - (tbGeralCFG.Fields("Tipo_Retrans_LHigh").Value * -1)

                            End If

                    End Select


                    tbGeralCFG.Update()


                End If

                tbGeralCFG.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()

        '--------------------------------------------------------------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
              & " WHERE Mnemonico = 'RL01'" & " ;"

        ' RL01 registers fill Tipo_Retrans_LLow with the same scaling as RM01, over the same
        ' Index-based range length.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
               & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then


                    tbGeralCFG.Edit()

                    tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = tbGeral.Fields("Valor").Value

                    Select Case tbGeralCFG.Fields("PDecimal").Value

                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Tipo_Retrans_LLow").Value < 32768 Then

                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = tbGeralCFG.Fields("Tipo_Retrans_LLow").Value / 1

                            Else

                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = -1 * ((65536 - tbGeralCFG.Fields("Tipo_Retrans_LLow").Value) / 1)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = 65536 - (tbGeralCFG.Fields("Tipo_Retrans_LLow").Value * -1)

                            End If

                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Tipo_Retrans_LLow").Value < 32768 Then

                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = tbGeralCFG.Fields("Tipo_Retrans_LLow").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = -1 * ((65536 - tbGeralCFG.Fields("Tipo_Retrans_LLow").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = 65536 - (tbGeralCFG.Fields("Tipo_Retrans_LLow").Value * -1)

                            End If


                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Tipo_Retrans_LLow").Value < 32768 Then

                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = tbGeralCFG.Fields("Tipo_Retrans_LLow").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = -1 * ((65536 - tbGeralCFG.Fields("Tipo_Retrans_LLow").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = 65536 - (tbGeralCFG.Fields("Tipo_Retrans_LLow").Value * -1)

                            End If

                        Case 3
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeralCFG.Fields("Tipo_Retrans_LLow").Value < 32768 Then

                                ' Example: raw 4000 with PDecimal 3 is stored as 4.
                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = tbGeralCFG.Fields("Tipo_Retrans_LLow").Value / 1000


                            Else

                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = -1 * ((65536 - tbGeralCFG.Fields("Tipo_Retrans_LLow").Value) / 1000)

                                'Igual a linha de cima
                                tbGeralCFG.Fields("Tipo_Retrans_LLow").Value = 65536 - (tbGeralCFG.Fields("Tipo_Retrans_LLow").Value * -1)

                            End If

                    End Select


                    ' One Update commits both the raw write and the rescaled value for this
                    ' channel.
                    tbGeralCFG.Update()

                End If

                tbGeralCFG.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()

        '--------------------------------------------------------------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
              & " WHERE Mnemonico = 'RRLO'" & " ;"

        ' Single-register settings start here: the mnemonic's Offset is looked up, and that one
        ' register's value is copied to every channel.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()


        ' The register is fetched again by Offset rather than by reusing the lookup row. If RRLO
        ' is missing, IndAnterior still holds the previous block's start, and that register is
        ' read instead.
        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
            & " WHERE Offset = " & IndAnterior & "  ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            ' Loops over channel numbers 1 to TotCanais rather than over rows. Only the first row
            ' at that Offset is used, and a TotCanais of 0 skips the loop.
            For IndCanal = 1 To TotCanais

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                   & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then


                    tbGeralCFG.Edit()

                    ' The same register value goes into every channel's Retrans_AutoOuLocal.
                    tbGeralCFG.Fields("Retrans_AutoOuLocal").Value = tbGeral.Fields("Valor").Value

                    tbGeralCFG.Update()

                End If

                tbGeralCFG.Close()

            Next IndCanal

        End If

        tbGeral.Close()

        '--------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
             & " WHERE Mnemonico = 'MODR'" & " ;"

        ' MODR's register is copied into Config_Modo_Reles for every channel, following the RRLO
        ' pattern.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
            & " WHERE Offset = " & IndAnterior & "  ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            For IndCanal = 1 To TotCanais

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                   & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then


                    tbGeralCFG.Edit()

                    tbGeralCFG.Fields("Config_Modo_Reles").Value = tbGeral.Fields("Valor").Value

                    tbGeralCFG.Update()

                End If

                tbGeralCFG.Close()

            Next IndCanal


        End If

        tbGeral.Close()


        '--------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
             & " WHERE Mnemonico = 'INI'" & " ;"

        ' INI's register is copied into Canal_Inicial for every channel.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
            & " WHERE Offset = " & IndAnterior & "  ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            For IndCanal = 1 To TotCanais

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                   & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then


                    tbGeralCFG.Edit()

                    tbGeralCFG.Fields("Canal_Inicial").Value = tbGeral.Fields("Valor").Value

                    tbGeralCFG.Update()

                End If

                tbGeralCFG.Close()

            Next IndCanal


        End If

        tbGeral.Close()

        '--------------------------------------

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
             & " WHERE Mnemonico = 'TSCA'" & " ;"

        ' TSCA's register is copied into Tempo_Varredura for every channel. This is the last block
        ' sized by the Index-based TotCanais.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
            & " WHERE Offset = " & IndAnterior & "  ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            For IndCanal = 1 To TotCanais

                strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                   & " WHERE IndexCanal = " & IndCanal & ";"


                'Olha Configuração
                tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeralCFG.EOF Then


                    tbGeralCFG.Edit()

                    tbGeralCFG.Fields("Tempo_Varredura").Value = tbGeral.Fields("Valor").Value

                    tbGeralCFG.Update()

                End If

                tbGeralCFG.Close()

            Next IndCanal


        End If

        tbGeral.Close()

        '------------------------------------------------------------------------------------------------------------
        strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
                & " WHERE Alarme = 1 ;"

        ' Counts the alarm-1 rows in <name>_Alarm. That count becomes TotCanais for all eight
        ' alarm blocks below, including the alarm-2 ones. With no alarm-1 rows, TotCanais keeps
        ' its Index-based value.
        tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral4.EOF = False Then
            ' MoveLast again makes RecordCount reflect every matching row, not just the first one
            ' visited.
            tbGeral4.MoveLast()
            TotCanais = tbGeral4.RecordCount
        End If

        tbGeral4.Close()

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus] " _
             & "WHERE Mnemonico = 'H101' ;"

        ' H101 marks the start of the alarm-1 hysteresis registers.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        ' Example: 6 alarm-1 rows and H101 at Offset 500 read registers 500 to 505 for channels 1
        ' to 6.
        IndAtual = TotCanais + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                ' The alarm row is selected by channel and alarm number, so each channel can hold
                ' separate rows for alarm 1 and alarm 2.
                strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
               & " WHERE IndexCanal = " & IndCanal & " AND Alarme = 1  ;"


                'Olha Configuração
                tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)


                ' Channels without an alarm-1 row are skipped, but their register is still
                ' consumed and IndCanal still advances.
                If Not tbGeral4.EOF Then

                    tbGeral4.Edit()

                    ' The raw value is written before the Config lookup, so the Select can rescale
                    ' it in the field.
                    tbGeral4.Fields("Histerese").Value = tbGeral.Fields("Valor").Value

                    ' Decimal places are stored in Config, not in the alarm table, so each alarm
                    ' row needs a second lookup.
                    strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
               & " WHERE IndexCanal = " & IndCanal & ";"

                    'Olha Configuração
                    tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' No EOF check guards this read, so the channel must have a Config row. With
                    ' none, reading PDecimal raises a no-current-record error, and the whole
                    ' function returns False.
                    Select Case tbGeralCFG.Fields("PDecimal").Value

                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("Histerese").Value < 32768 Then

                                tbGeral4.Fields("Histerese").Value = tbGeral4.Fields("Histerese").Value / 1

                            Else

                                tbGeral4.Fields("Histerese").Value = -1 * ((65536 - tbGeral4.Fields("Histerese").Value) / 1)

                                'Igual a linha de cima
                                tbGeral4.Fields("Histerese").Value = 65536 - (tbGeral4.Fields("Histerese").Value * -1)

                            End If

                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("Histerese").Value < 32768 Then

                                tbGeral4.Fields("Histerese").Value = tbGeral4.Fields("Histerese").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeral4.Fields("Histerese").Value = -1 * ((65536 - tbGeral4.Fields("Histerese").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeral4.Fields("Histerese").Value = 65536 - (tbGeral4.Fields("Histerese").Value * -1)

                            End If

                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("Histerese").Value < 32768 Then

                                tbGeral4.Fields("Histerese").Value = tbGeral4.Fields("Histerese").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeral4.Fields("Histerese").Value = -1 * ((65536 - tbGeral4.Fields("Histerese").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeral4.Fields("Histerese").Value = 65536 - (tbGeral4.Fields("Histerese").Value * -1)

                            End If

                        Case 3

                            If tbGeral4.Fields("Histerese").Value < 32768 Then

                                ' Example: a raw hysteresis of 15 with PDecimal 3 becomes 0.015
                                ' before storage.
                                tbGeral4.Fields("Histerese").Value = tbGeral4.Fields("Histerese").Value / 1000

                            Else

                                tbGeral4.Fields("Histerese").Value = -1 * ((65536 - tbGeral4.Fields("Histerese").Value) / 1000)

                                'Igual a linha de cima
                                tbGeral4.Fields("Histerese").Value = 65536 - (tbGeral4.Fields("Histerese").Value * -1)

                            End If


                    End Select

                    ' The Config cursor is only read, so it is closed without Update before the
                    ' alarm row is committed.
                    tbGeralCFG.Close()


                    ' Commits Histerese on the alarm row that is still in Edit mode.
                    tbGeral4.Update()

                End If

                tbGeral4.Close()

                tbGeral.MoveNext()

            Loop

        End If


        tbGeral.Close()


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus] " _
             & "WHERE Mnemonico = 'H201' ;"

        ' Alarm-2 hysteresis, handled like H101 except that rows with Alarme = 2 are selected. The
        ' range length is still the alarm-1 count.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        ' Because the count comes from alarm-1 rows, a channel numbered above that count gets no
        ' alarm-2 hysteresis even if it has an alarm-2 row.
        IndAtual = TotCanais + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
               & " WHERE IndexCanal = " & IndCanal & " AND Alarme = 2;"

                'Olha Configuração
                tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' A channel without an alarm-2 row is skipped, and its register is still consumed.
                If Not tbGeral4.EOF Then

                    tbGeral4.Edit()

                    tbGeral4.Fields("Histerese").Value = tbGeral.Fields("Valor").Value

                    strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
              & " WHERE IndexCanal = " & IndCanal & ";"

                    'Olha Configuração
                    tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' Same precondition as the alarm-1 hysteresis: a missing Config row raises an
                    ' error here.
                    Select Case tbGeralCFG.Fields("PDecimal").Value

                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("Histerese").Value < 32768 Then

                                tbGeral4.Fields("Histerese").Value = tbGeral4.Fields("Histerese").Value / 1

                            Else

                                tbGeral4.Fields("Histerese").Value = -1 * ((65536 - tbGeral4.Fields("Histerese").Value) / 1)

                                'Igual a linha de cima
                                tbGeral4.Fields("Histerese").Value = 65536 - (tbGeral4.Fields("Histerese").Value * -1)

                            End If

                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("Histerese").Value < 32768 Then

                                tbGeral4.Fields("Histerese").Value = tbGeral4.Fields("Histerese").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeral4.Fields("Histerese").Value = -1 * ((65536 - tbGeral4.Fields("Histerese").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeral4.Fields("Histerese").Value = 65536 - (tbGeral4.Fields("Histerese").Value * -1)

                            End If

                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("Histerese").Value < 32768 Then

                                tbGeral4.Fields("Histerese").Value = tbGeral4.Fields("Histerese").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeral4.Fields("Histerese").Value = -1 * ((65536 - tbGeral4.Fields("Histerese").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeral4.Fields("Histerese").Value = 65536 - (tbGeral4.Fields("Histerese").Value * -1)

                            End If

                        Case 3

                            If tbGeral4.Fields("Histerese").Value < 32768 Then

                                tbGeral4.Fields("Histerese").Value = tbGeral4.Fields("Histerese").Value / 1000

                            Else

                                tbGeral4.Fields("Histerese").Value = -1 * ((65536 - tbGeral4.Fields("Histerese").Value) / 1000)

                                'Igual a linha de cima
                                tbGeral4.Fields("Histerese").Value = 65536 - (tbGeral4.Fields("Histerese").Value * -1)

                            End If

                    End Select

                    tbGeralCFG.Close()

                    tbGeral4.Update()

                End If

                tbGeral4.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus] " _
         & "WHERE Mnemonico = 'C101' ;"

        ' Alarm-condition registers go to Cond_Alarme unscaled; C101 feeds alarm 1 and C201 feeds
        ' alarm 2.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
               & " WHERE IndexCanal = " & IndCanal & " AND Alarme = 1 ;"

                tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeral4.EOF Then

                    tbGeral4.Edit()

                    ' No Config lookup is made in the condition and delay blocks, so they have no
                    ' Config-row precondition.
                    tbGeral4.Fields("Cond_Alarme").Value = tbGeral.Fields("Valor").Value

                    tbGeral4.Update()

                End If

                tbGeral4.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus] " _
         & "WHERE Mnemonico = 'C201' ;"

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
               & " WHERE IndexCanal = " & IndCanal & " AND Alarme = 2 ;"

                tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeral4.EOF Then

                    tbGeral4.Edit()

                    tbGeral4.Fields("Cond_Alarme").Value = tbGeral.Fields("Valor").Value

                    tbGeral4.Update()

                End If

                tbGeral4.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus] " _
         & "WHERE Mnemonico = 'T101' ;"

        ' T101 and T201 fill Espera unscaled, for alarm 1 and alarm 2.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
               & " WHERE IndexCanal = " & IndCanal & " AND Alarme = 1 ;"

                tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeral4.EOF Then

                    tbGeral4.Edit()

                    ' Espera is copied raw into the channel's alarm-1 row.
                    tbGeral4.Fields("Espera").Value = tbGeral.Fields("Valor").Value

                    tbGeral4.Update()

                End If

                tbGeral4.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus] " _
         & "WHERE Mnemonico = 'T201' ;"

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
               & " WHERE IndexCanal = " & IndCanal & " AND Alarme = 2 ;"

                tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeral4.EOF Then

                    tbGeral4.Edit()

                    tbGeral4.Fields("Espera").Value = tbGeral.Fields("Valor").Value

                    tbGeral4.Update()

                End If

                tbGeral4.Close()

                tbGeral.MoveNext()

            Loop

        End If

        '---------------------------------------------------------------------------------------------
        tbGeral.Close()

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus] " _
         & "WHERE Mnemonico = 'S101' ;"

        ' Alarm setpoints are scaled by the channel's PDecimal like the hysteresis values; S101
        ' fills alarm 1 and S201 fills alarm 2.
        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
               & " WHERE IndexCanal = " & IndCanal & " AND Alarme = 1 ;"

                tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeral4.EOF Then

                    tbGeral4.Edit()

                    tbGeral4.Fields("SetPoint").Value = tbGeral.Fields("Valor").Value

                    strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
               & " WHERE IndexCanal = " & IndCanal & ";"

                    'Olha Configuração
                    tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' As in the hysteresis blocks, a channel with an alarm row but no Config row
                    ' raises an error at this read.
                    Select Case tbGeralCFG.Fields("PDecimal").Value

                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("SetPoint").Value < 32768 Then

                                tbGeral4.Fields("SetPoint").Value = tbGeral4.Fields("SetPoint").Value / 1

                            Else

                                tbGeral4.Fields("SetPoint").Value = -1 * ((65536 - tbGeral4.Fields("SetPoint").Value) / 1)

                                'Igual a linha de cima
                                tbGeral4.Fields("SetPoint").Value = 65536 - (tbGeral4.Fields("SetPoint").Value * -1)

                            End If

                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("SetPoint").Value < 32768 Then

                                tbGeral4.Fields("SetPoint").Value = tbGeral4.Fields("SetPoint").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeral4.Fields("SetPoint").Value = -1 * ((65536 - tbGeral4.Fields("SetPoint").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeral4.Fields("SetPoint").Value = 65536 - (tbGeral4.Fields("SetPoint").Value * -1)

                            End If

                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("SetPoint").Value < 32768 Then

                                tbGeral4.Fields("SetPoint").Value = tbGeral4.Fields("SetPoint").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeral4.Fields("SetPoint").Value = -1 * ((65536 - tbGeral4.Fields("SetPoint").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeral4.Fields("SetPoint").Value = 65536 - (tbGeral4.Fields("SetPoint").Value * -1)

                            End If

                        Case 3

                            If tbGeral4.Fields("SetPoint").Value < 32768 Then

                                tbGeral4.Fields("SetPoint").Value = tbGeral4.Fields("SetPoint").Value / 1000

                            Else

                                ' Example: raw 65036 with PDecimal 3 gives -((65536 - 65036) /
                                ' 1000) = -0.5 first.
                                tbGeral4.Fields("SetPoint").Value = -1 * ((65536 - tbGeral4.Fields("SetPoint").Value) / 1000)

                                'Igual a linha de cima
                                tbGeral4.Fields("SetPoint").Value = 65536 - (tbGeral4.Fields("SetPoint").Value * -1)

                            End If


                    End Select

                    tbGeralCFG.Close()


                    ' The setpoint is committed after the read-only Config cursor has been closed.
                    tbGeral4.Update()

                End If

                tbGeral4.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()


        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus] " _
         & "WHERE Mnemonico = 'S201' ;"

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not tbGeral.EOF Then

            IndAnterior = tbGeral.Fields("Offset").Value

        End If

        tbGeral.Close()

        IndAtual = TotCanais + IndAnterior - 1

        strSQL = "SELECT * FROM [" & nomeEqui & "_Modbus]" _
               & " WHERE Offset >= " & IndAnterior & " AND Offset <= " & IndAtual & " ;"

        IndCanal = 0

        tbGeral = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If tbGeral.EOF = False Then
            Do While tbGeral.EOF = False

                IndCanal = IndCanal + 1

                strSQL = "SELECT * FROM [" & nomeEqui & "_Alarm]" _
               & " WHERE IndexCanal = " & IndCanal & " AND Alarme = 2 ;"

                tbGeral4 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not tbGeral4.EOF Then

                    tbGeral4.Edit()

                    ' The alarm-2 setpoint's raw value is written here and rescaled in place
                    ' below.
                    tbGeral4.Fields("SetPoint").Value = tbGeral.Fields("Valor").Value

                    strSQL = "SELECT * FROM [" & nomeEqui & "_Config]" _
                & " WHERE IndexCanal = " & IndCanal & ";"

                    'Olha Configuração
                    tbGeralCFG = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    Select Case tbGeralCFG.Fields("PDecimal").Value

                        Case 0
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("SetPoint").Value < 32768 Then

                                tbGeral4.Fields("SetPoint").Value = tbGeral4.Fields("SetPoint").Value / 1

                            Else

                                tbGeral4.Fields("SetPoint").Value = -1 * ((65536 - tbGeral4.Fields("SetPoint").Value) / 1)

                                'Igual a linha de cima
                                tbGeral4.Fields("SetPoint").Value = 65536 - (tbGeral4.Fields("SetPoint").Value * -1)

                            End If

                        Case 1
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("SetPoint").Value < 32768 Then

                                tbGeral4.Fields("SetPoint").Value = tbGeral4.Fields("SetPoint").Value / gcstAsyncOLSendSPLocal_PSM750

                            Else

                                tbGeral4.Fields("SetPoint").Value = -1 * ((65536 - tbGeral4.Fields("SetPoint").Value) / gcstAsyncOLSendSPLocal_PSM750)

                                'Igual a linha de cima
                                tbGeral4.Fields("SetPoint").Value = 65536 - (tbGeral4.Fields("SetPoint").Value * -1)

                            End If

                        Case 2
                            'Configuração salva com sinal presente, retira sinal
                            If tbGeral4.Fields("SetPoint").Value < 32768 Then

                                tbGeral4.Fields("SetPoint").Value = tbGeral4.Fields("SetPoint").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            Else

                                tbGeral4.Fields("SetPoint").Value = -1 * ((65536 - tbGeral4.Fields("SetPoint").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                                'Igual a linha de cima
                                tbGeral4.Fields("SetPoint").Value = 65536 - (tbGeral4.Fields("SetPoint").Value * -1)

                            End If

                        Case 3

                            If tbGeral4.Fields("SetPoint").Value < 32768 Then

                                tbGeral4.Fields("SetPoint").Value = tbGeral4.Fields("SetPoint").Value / 1000

                            Else

                                tbGeral4.Fields("SetPoint").Value = -1 * ((65536 - tbGeral4.Fields("SetPoint").Value) / 1000)

                                'Igual a linha de cima
                                tbGeral4.Fields("SetPoint").Value = 65536 - (tbGeral4.Fields("SetPoint").Value * -1)

                            End If

                    End Select

                    tbGeralCFG.Close()

                    tbGeral4.Update()

                End If

                tbGeral4.Close()

                tbGeral.MoveNext()

            Loop

        End If

        tbGeral.Close()


        ' Reached only when no block raised an error, so res still holds True.
        Mod_Funbool_UpdateUpload = res
        ' Exit Function keeps the normal path from running into the handler label below it.
        Exit Function

' On the error exit, rows already updated stay as they are, and recordsets left open are
' closed here.
errHandler_Renamed:
        ' Any of the three may already be closed, or still Nothing, when the error occurs, and
        ' Sub_FechaRecordset ignores the error that causes. A row left between Edit and Update
        ' loses that uncommitted change when its recordset closes.
        Sub_FechaRecordset(tbGeral)
        Sub_FechaRecordset(tbGeralCFG)
        Sub_FechaRecordset(tbGeral4)
        Mod_Funbool_UpdateUpload = False
        Exit Function

    End Function

    ''' <summary>
    ''' Closes a DAO recordset if one is given and swallows any error from Close, such as the one
    ''' raised for an already closed recordset. A Nothing argument does nothing.
    ''' </summary>
    Friend Sub Sub_FechaRecordset(ByVal rs As DAO.Recordset)
        Try
            If rs IsNot Nothing Then rs.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Closes the recordset first and then the database, each with its own error swallowing, so a
    ''' failure closing the recordset still lets the database close.
    ''' </summary>
    Friend Sub Sub_FechaDAO(ByVal rs As DAO.Recordset, ByVal db As DAO.Database)
        Sub_FechaRecordset(rs)
        Try
            If db IsNot Nothing Then db.Close()
        Catch
        End Try
    End Sub

End Module
