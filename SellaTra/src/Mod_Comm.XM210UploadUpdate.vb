' Copies parameter values from an equipment's _Modbus table into the per-channel rows of its
' _Config and _Alarm tables. The equipment's table prefix and ID come from Sub_GetIDandNomeEqui,
' and the firmware version comes from FunGetFirmwareVersion. Each block looks up the Offset of a
' mnemonic such as TS01 or S101 in _Modbus, reads the run of rows from that Offset onward, and
' writes the nth row's Valor into the row whose IndexCanal is n. The blocks share iOffsetCode,
' iLimitOffsetTS01 and iTotalOnline and must run in order, because the later blocks scale their
' values using the PDecimal that the PD01 block stores. Any runtime error raised after the handler
' is armed makes the function return False.
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports Nevron.Chart.Report
Imports VBChart
Imports System.Convert
Imports System.Math
Imports DevExpress.XtraSplashScreen
Imports System.Reflection
Imports System.Data.SqlClient


Partial Module Mod_Comm

    ' Cria/atualiza a Base com a Integração principais entre os firmwares atualmente na base de programação
    ' Criada em: 6/9/2011
    ' ********************************************************************************
#Region "UpdateUploadXM210"
    ''' <summary>
    ''' Returns True when every block finishes and False when the On Error handler runs. It opens no
    ''' transaction of its own, so rows updated before an error are not undone here. The function
    ''' works only through gdbTrab and the recordsets it opens itself.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadXM210() As Boolean
        Dim iCount As Integer
        Dim iIndex, iIndexCanal As Integer
        ' Reused three times: first as the number of _Config rows, then as the channel count
        ' chosen by equipment ID for the alarm bitmask pass, and last as the number of _Alarm rows
        ' with Alarme = 1. Being a Short, it can hold at most 32767.
        Dim iTotalOnline As Short
        Dim iTotalRecParam As Integer
        ' These are Short values. An Offset above 32767, or a range end beyond that limit, raises
        ' an overflow error, which sends control to the error label. The name iLimitOffsetTS01 is
        ' reused as the range end for every mnemonic, not only TS01.
        Dim iOffsetCode, iTemp, iLimitOffsetTS01 As Short
        Dim prstTemp, prstOnline As DAO.Recordset
        Dim prstAlarme As DAO.Recordset
        Dim strSQL As String = String.Empty
        Dim strEquipamento As String
        Dim strSQLModbus As String = String.Empty
        ' These hold the firmware version parts that FunGetFirmwareVersion fills in. They are read
        ' only by the BurnOut version test near the end.
        Dim iAuxVersao1 As Integer
        Dim iAuxVersao2 As Integer
        Dim iAuxVersao3 As Integer
        Dim iTotalInteger As Integer
        Dim iTempValor As Integer

        iTotalOnline = 0
        iLimitOffsetTS01 = 0
        iTemp = 0
        iOffsetCode = 0
        iAuxVersao1 = 0
        iAuxVersao2 = 0
        iAuxVersao3 = 0

        ' This call runs before On Error is armed, so a failure here reaches the caller as an
        ' exception instead of a False result.
        Call FunGetFirmwareVersion(iAuxVersao1, iAuxVersao2, iAuxVersao3)

        On Error GoTo Mod_Funbool_UpdateUploadXM210_Err

        ' The result is preset to True. Only the error label ever changes it to False.
        Mod_Funbool_UpdateUploadXM210 = True
        iIndexCanal = 0

        strEquipamento = ""

        ' After this call, strEquipamento is the prefix used for every table name below, and
        ' iIndexCanal selects the channel count for the alarm bitmask and whether the BurnOut step
        ' runs.
        Call Sub_GetIDandNomeEqui(iIndexCanal, strEquipamento)

        ' Pega o total de linhas da tabela 
        prstOnline = gdbTrab.OpenRecordset(strEquipamento & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' DAO dynasets report a full RecordCount only after visiting the last row, hence MoveLast.
        ' On an empty table iTotalOnline stays 0, so each range below ends one before it starts.
        ' For example, 0 + 100 - 1 = 99 gives Offset >= 100 AND <= 99, which returns no rows.
        If prstOnline.EOF = False Then
            prstOnline.MoveLast()
            iTotalOnline = prstOnline.RecordCount()
        End If
        prstOnline.Close()

        ' Pega o tipo de Sensor do TS01

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'TS01' ;"
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            ' If no TS01 row exists, iOffsetCode keeps its initial 0 and the range starts at
            ' Offset 0.
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        ' Each channel is assumed to have one value at consecutive offsets, starting at the
        ' mnemonic's own row. For example, with TS01 at Offset 200 and 8 _Config rows, the range
        ' is 200 to 207.
        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            ' Rows are paired with channels by position: the nth row returned goes to IndexCanal
            ' n. The query has no ORDER BY, so the pairing follows the order in which the
            ' recordset returns the rows.
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' A missing channel row is skipped. iTemp has already advanced, so the next Modbus
                ' row still goes to the next channel number rather than filling the gap.
                If prstOnline.EOF = False Then
                    prstOnline.Edit()
                    ' The sensor type is copied raw, with no scaling and no sign handling.
                    prstOnline.Fields("TipoSensor").Value = prstTemp.Fields("Valor").Value
                    prstOnline.Update()
                End If
                prstOnline.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        ' Pega o tipo de offset >> OF01

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'OF01' ;"
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            ' If OF01 is absent, iOffsetCode keeps TS01's offset, so this block reads the TS01
            ' range again and writes those values into Offset.
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstOnline.EOF = False Then
                    prstOnline.Edit()
                    ' Offset is stored raw here. The PD01 block rescales it once the channel's
                    ' PDecimal is known, so this block must run before PD01.
                    prstOnline.Fields("Offset").Value = prstTemp.Fields("Valor").Value
                    prstOnline.Update()
                End If
                prstOnline.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        ' Pega o tipo de casa Decimal >> PD01

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'PD01' ;"
        ' PD01 supplies each channel's PDecimal. The scaling of Offset below, and of Ind_Min,
        ' Ind_Max, Histerese and SetPoint in the later blocks, reads the value stored here.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstOnline.EOF = False Then
                    prstOnline.Edit()
                    ' PDecimal is assigned first, and the Select then reads it back from the same
                    ' edited row, so the scaling uses the value just copied.
                    prstOnline.Fields("PDecimal").Value = prstTemp.Fields("Valor").Value
                    ' PDecimal chooses the divisor. Case 0 divides by 1, case 1 by
                    ' gcstAsyncOLSendSPLocal_PSM750, case 2 by
                    ' gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13, and case 3 by 1000. Any
                    ' other value matches no case and leaves Offset as the raw OF01 value.
                    Select Case prstOnline.Fields("PDecimal").Value
                        Case Is = 0
                            ' Raw values at or above 32768 are treated as negative 16-bit numbers.
                            If prstOnline.Fields("Offset").Value < 32768 Then
                                ' Dividing by 1 leaves the value unchanged. Values under 32768 are
                                ' only divided; they get no sign treatment.
                                prstOnline.Fields("Offset").Value = prstOnline.Fields("Offset").Value / 1
                            Else
                                ' The first line computes the negated, scaled distance from 65536,
                                ' and the second subtracts that distance from 65536. With divisor
                                ' 1 and raw 65526: -(10 / 1) = -10, then 65536 - 10 = 65526. With
                                ' divisor 1000 and raw 65036: -(500 / 1000) = -0.5, then 65536 -
                                ' 0.5 = 65535.5.
                                prstOnline.Fields("Offset").Value = (-1) * ((65536 - prstOnline.Fields("Offset").Value) / 1)
                                prstOnline.Fields("Offset").Value = 65536 - (prstOnline.Fields("Offset").Value * (-1))
                            End If
                        Case Is = 1
                            If prstOnline.Fields("Offset").Value < 32768 Then
                                ' The value is read back from the field, so any conversion made by
                                ' the field's column type applies before this comparison and
                                ' division.
                                prstOnline.Fields("Offset").Value = prstOnline.Fields("Offset").Value / gcstAsyncOLSendSPLocal_PSM750
                            Else
                                prstOnline.Fields("Offset").Value = (-1) * ((65536 - prstOnline.Fields("Offset").Value) / gcstAsyncOLSendSPLocal_PSM750)
                                prstOnline.Fields("Offset").Value = 65536 - (prstOnline.Fields("Offset").Value * (-1))
                            End If
                        Case Is = 2
                            If prstOnline.Fields("Offset").Value < 32768 Then
                                prstOnline.Fields("Offset").Value = prstOnline.Fields("Offset").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                            Else
                                prstOnline.Fields("Offset").Value = (-1) * ((65536 - prstOnline.Fields("Offset").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
                                prstOnline.Fields("Offset").Value = 65536 - (prstOnline.Fields("Offset").Value * (-1))
                            End If
                        Case Is = 3
                            If prstOnline.Fields("Offset").Value < 32768 Then
                                ' Example with PDecimal 3: raw 1234 becomes 1234 / 1000 = 1.234
                                ' before the field stores it.
                                prstOnline.Fields("Offset").Value = prstOnline.Fields("Offset").Value / 1000
                            Else
                                prstOnline.Fields("Offset").Value = (-1) * ((65536 - prstOnline.Fields("Offset").Value) / 1000)
                                prstOnline.Fields("Offset").Value = 65536 - (prstOnline.Fields("Offset").Value * (-1))
                            End If
                    End Select
                    ' One Update commits both the new PDecimal and the rescaled Offset for this
                    ' channel.
                    prstOnline.Update()
                End If
                prstOnline.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        '*********************************************************************************************

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'IL01' ;"
        ' IL01 values go into Ind_Min. They are scaled by the PDecimal that the PD01 block has
        ' already written to the same _Config row, so this block depends on PD01 running first.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        ' iTotalOnline is still the _Config row count here, so the IL01 range length matches the
        ' TS01, OF01 and PD01 ranges.
        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstOnline.EOF = False Then
                    prstOnline.Edit()
                    ' Ind_Min takes the raw Valor first, and the Select below then rewrites it in
                    ' place, using the same two-branch treatment as Offset.
                    prstOnline.Fields("Ind_Min").Value = prstTemp.Fields("Valor").Value
                    ' The divisor here comes from this row's stored PDecimal, not from the IL01
                    ' row. A PDecimal outside 0 to 3 leaves Ind_Min at the raw value.
                    Select Case prstOnline.Fields("PDecimal").Value
                        Case Is = 0
                            If prstOnline.Fields("Ind_Min").Value < 32768 Then
                                prstOnline.Fields("Ind_Min").Value = prstOnline.Fields("Ind_Min").Value / 1
                            Else
                                prstOnline.Fields("Ind_Min").Value = (-1) * ((65536 - prstOnline.Fields("Ind_Min").Value) / 1)
                                prstOnline.Fields("Ind_Min").Value = 65536 - (prstOnline.Fields("Ind_Min").Value * (-1))
                            End If
                        Case Is = 1
                            If prstOnline.Fields("Ind_Min").Value < 32768 Then
                                prstOnline.Fields("Ind_Min").Value = prstOnline.Fields("Ind_Min").Value / gcstAsyncOLSendSPLocal_PSM750
                            Else
                                prstOnline.Fields("Ind_Min").Value = (-1) * ((65536 - prstOnline.Fields("Ind_Min").Value) / gcstAsyncOLSendSPLocal_PSM750)
                                prstOnline.Fields("Ind_Min").Value = 65536 - (prstOnline.Fields("Ind_Min").Value * (-1))
                            End If
                        Case Is = 2
                            If prstOnline.Fields("Ind_Min").Value < 32768 Then
                                prstOnline.Fields("Ind_Min").Value = prstOnline.Fields("Ind_Min").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                            Else
                                prstOnline.Fields("Ind_Min").Value = (-1) * ((65536 - prstOnline.Fields("Ind_Min").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
                                prstOnline.Fields("Ind_Min").Value = 65536 - (prstOnline.Fields("Ind_Min").Value * (-1))
                            End If
                        Case Is = 3
                            ' Example with PDecimal 3: raw 250 stores 0.25. A raw value of 32768
                            ' or more goes through the two-step branch instead.
                            If prstOnline.Fields("Ind_Min").Value < 32768 Then
                                prstOnline.Fields("Ind_Min").Value = prstOnline.Fields("Ind_Min").Value / 1000
                            Else
                                prstOnline.Fields("Ind_Min").Value = (-1) * ((65536 - prstOnline.Fields("Ind_Min").Value) / 1000)
                                prstOnline.Fields("Ind_Min").Value = 65536 - (prstOnline.Fields("Ind_Min").Value * (-1))
                            End If
                    End Select
                    prstOnline.Update()
                End If
                prstOnline.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'IH01' ;"
        ' IH01 fills Ind_Max under the same rules as IL01. It also relies on PDecimal already
        ' being stored for each channel.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstOnline.EOF = False Then
                    prstOnline.Edit()
                    ' The raw Valor is written before scaling, and the Select reads it back from
                    ' the field.
                    prstOnline.Fields("Ind_Max").Value = prstTemp.Fields("Valor").Value
                    Select Case prstOnline.Fields("PDecimal").Value
                        Case Is = 0
                            If prstOnline.Fields("Ind_Max").Value < 32768 Then
                                prstOnline.Fields("Ind_Max").Value = prstOnline.Fields("Ind_Max").Value / 1
                            Else
                                prstOnline.Fields("Ind_Max").Value = (-1) * ((65536 - prstOnline.Fields("Ind_Max").Value) / 1)
                                prstOnline.Fields("Ind_Max").Value = 65536 - (prstOnline.Fields("Ind_Max").Value * (-1))
                            End If
                        Case Is = 1
                            If prstOnline.Fields("Ind_Max").Value < 32768 Then
                                prstOnline.Fields("Ind_Max").Value = prstOnline.Fields("Ind_Max").Value / gcstAsyncOLSendSPLocal_PSM750
                            Else
                                prstOnline.Fields("Ind_Max").Value = (-1) * ((65536 - prstOnline.Fields("Ind_Max").Value) / gcstAsyncOLSendSPLocal_PSM750)
                                prstOnline.Fields("Ind_Max").Value = 65536 - (prstOnline.Fields("Ind_Max").Value * (-1))
                            End If
                        Case Is = 2
                            If prstOnline.Fields("Ind_Max").Value < 32768 Then
                                prstOnline.Fields("Ind_Max").Value = prstOnline.Fields("Ind_Max").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                            Else
                                prstOnline.Fields("Ind_Max").Value = (-1) * ((65536 - prstOnline.Fields("Ind_Max").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
                                prstOnline.Fields("Ind_Max").Value = 65536 - (prstOnline.Fields("Ind_Max").Value * (-1))
                            End If
                        Case Is = 3
                            If prstOnline.Fields("Ind_Max").Value < 32768 Then
                                prstOnline.Fields("Ind_Max").Value = prstOnline.Fields("Ind_Max").Value / 1000
                            Else
                                prstOnline.Fields("Ind_Max").Value = (-1) * ((65536 - prstOnline.Fields("Ind_Max").Value) / 1000)
                                prstOnline.Fields("Ind_Max").Value = 65536 - (prstOnline.Fields("Ind_Max").Value * (-1))
                            End If
                    End Select
                    ' If the channel's row was missing, no Update happens and nothing is written
                    ' for that channel.
                    prstOnline.Update()
                End If
                prstOnline.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        '*********************************************************************************************

        ' Limpa a Tabela de Alarmes

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Config] ;"

        ' Alarme_1 and Alarme_2 are zeroed on every channel first, because the bitmask pass below
        ' only ever writes 1 or 2. Without this step, a channel whose bit is now clear would keep
        ' the alarm from an earlier run.
        prstOnline = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstOnline.EOF = False Then
            Do Until prstOnline.EOF() = True
                prstOnline.Edit()
                prstOnline.Fields("Alarme_1").Value = 0
                prstOnline.Fields("Alarme_2").Value = 0
                prstOnline.Update()
                prstOnline.MoveNext()
            Loop
        End If

        prstOnline.Close()

        iTotalRecParam = 0

        ' Seta os Alarmes MA11, MA12, MA21, MA22, com seus canais correspondentes

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'MA11' OR Mnemonico = 'MA12' OR Mnemonico = 'MA21' OR Mnemonico = 'MA22' ORDER BY Offset ASC  ;"
        ' ORDER BY Offset makes the first row the lowest offset among the MA mnemonics, and the
        ' count covers every matching row. The range built from them assumes those rows sit at
        ' consecutive offsets.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
            ' MoveLast is needed so RecordCount counts every matching row. If no MA row exists,
            ' iTotalRecParam stays 0 and iOffsetCode keeps the H01-independent value from the IH01
            ' block.
            prstTemp.MoveLast()
            iTotalRecParam = prstTemp.RecordCount()
        End If
        prstTemp.Close()

        ' Example: MA11, MA12, MA21 and MA22 at offsets 300 to 303 give a count of 4 and a range
        ' of 300 to 303.
        iLimitOffsetTS01 = iTotalRecParam + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"

        ' This sets how many bits (channels) each MA word is tested for. Equipment IDs 2, 5 and 26
        ' use 16, and IDs 1 and 6 use gcstAsyncOLSendSPLocal_PSM750. Any other ID keeps
        ' iTotalOnline as the _Config row count.
        Select Case iIndexCanal
            Case 1
                iTotalOnline = gcstAsyncOLSendSPLocal_PSM750
            Case 2
                iTotalOnline = 16
            Case 5
                iTotalOnline = 16
            Case 6
                iTotalOnline = gcstAsyncOLSendSPLocal_PSM750
            Case 26
                iTotalOnline = 16
        End Select

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            ' Each MA row is a bitmask in which bit n-1 belongs to channel n, so every row is
            ' tested against every channel number from 1 to iTotalOnline.
            Do Until prstTemp.EOF() = True
                ' Preenche o dado no campos apropriados
                For iIndex = 1 To iTotalOnline
                    ' Valor de referencia
                    iTempValor = prstTemp.Fields("Valor").Value And (2 ^ (iIndex - 1))
                    strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iIndex & ";"
                    ' Every channel row is opened, edited and updated for each MA row, even when
                    ' its bit is clear. A clear bit only leaves the row unchanged.
                    prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If prstOnline.EOF = False Then
                        prstOnline.Edit()
                        ' iTempValor equals 2 ^ (iIndex - 1) only when that bit of Valor is set.
                        ' Example: Valor 5 (binary 101) on an MA11 row sets Alarme_1 = 1 on
                        ' channels 1 and 3.
                        If prstTemp.Fields("Mnemonico").Value.ToString = "MA11" Then
                            If iTempValor = (2 ^ (iIndex - 1)) Then prstOnline.Fields("Alarme_1").Value = 1
                        ElseIf prstTemp.Fields("Mnemonico").Value.ToString = "MA12" Then
                            ' MA12 also writes Alarme_1, so when a channel's bit is set in both
                            ' MA11 and MA12, the row processed later leaves its value. MA21 and
                            ' MA22 interact the same way on Alarme_2.
                            If iTempValor = (2 ^ (iIndex - 1)) Then prstOnline.Fields("Alarme_1").Value = 2
                        ElseIf prstTemp.Fields("Mnemonico").Value.ToString = "MA21" Then
                            If iTempValor = (2 ^ (iIndex - 1)) Then prstOnline.Fields("Alarme_2").Value = 1
                        ElseIf prstTemp.Fields("Mnemonico").Value.ToString = "MA22" Then
                            If iTempValor = (2 ^ (iIndex - 1)) Then prstOnline.Fields("Alarme_2").Value = 2
                        End If
                        ' Rows in the offset range whose mnemonic is none of the four still pass
                        ' through Edit and Update, but no field changes.
                        prstOnline.Update()
                    End If
                    prstOnline.Close()
                Next
                prstTemp.MoveNext()
            Loop
        End If
        prstTemp.Close()

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Config] ;"

        prstOnline = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstOnline.EOF = False Then
            Do Until prstOnline.EOF() = True
                prstOnline.Edit()
                ' 400 is written to every channel first, so channels without a FREQ value, or with
                ' a PDecimal outside 0 to 3, end with 400.
                prstOnline.Fields("FreqMaxUnEng").Value = 400
                prstOnline.Update()
                prstOnline.MoveNext()
            Loop
        End If

        prstOnline.Close()

        iTotalRecParam = 0

        ' Seta os canais necessários na tabela

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'FREQ1' OR Mnemonico = 'FREQ2' OR Mnemonico = 'FREQ3' OR Mnemonico = 'FREQ4' ORDER BY Offset ASC  ;"
        ' This uses the same lowest-offset and count method as the MA block, here for FREQ1 to
        ' FREQ4, which are paired with channels 1 to n by iCount.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
            prstTemp.MoveLast()
            iTotalRecParam = prstTemp.RecordCount()
        End If
        prstTemp.Close()

        ' iCount numbers the channels for this block only. It restarts at 0 so the first FREQ row
        ' goes to IndexCanal 1.
        iCount = 0
        iLimitOffsetTS01 = iTotalRecParam + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iCount = iCount + 1
                ' Preenche o dado no campos apropriados
                iTotalInteger = prstTemp.Fields("Valor").Value
                strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iCount & ";"
                prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstOnline.EOF = False Then
                    prstOnline.Edit()
                    ' Unlike the blocks above, these divisors are the literals 1, 10, 100 and
                    ' 1000, and values of 32768 or more get no sign treatment. Example: Valor 1500
                    ' with PDecimal 1 stores 150.
                    Select Case prstOnline.Fields("PDecimal").Value
                        Case Is = 0
                            prstOnline.Fields("FreqMaxUnEng").Value = (iTotalInteger / 1)
                        Case Is = 1
                            prstOnline.Fields("FreqMaxUnEng").Value = (iTotalInteger / 10)
                        Case Is = 2
                            prstOnline.Fields("FreqMaxUnEng").Value = (iTotalInteger / 100)
                        Case Is = 3
                            prstOnline.Fields("FreqMaxUnEng").Value = (iTotalInteger / 1000)
                    End Select
                    prstOnline.Update()
                End If
                prstOnline.Close()
                prstTemp.MoveNext()
            Loop
        End If
        prstTemp.Close()

        strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE Alarme = 1 ;"
        ' From here on, iTotalOnline is the number of _Alarm rows with Alarme = 1. If there are
        ' none, it keeps the channel count from the equipment-ID Select. The H, C, T and S blocks
        ' for both alarms all use this length.
        prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If prstAlarme.EOF = False Then
            prstAlarme.MoveLast()
            iTotalOnline = prstAlarme.RecordCount()
        End If

        prstAlarme.Close()

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'H101' ;"
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            ' The H101 row's Offset starts the run of first-alarm Histerese values, one per
            ' channel.
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                ' The filter on Alarme = 1 ties H101 values to each channel's first alarm row. A
                ' channel without such a row is skipped, but iTemp still advances.
                strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE IndexCanal = " & iTemp & " AND Alarme = 1  ;"
                prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstAlarme.EOF = False Then
                    prstAlarme.Edit()
                    ' Histerese takes the raw value first. The channel's PDecimal, read from
                    ' _Config, then decides how it is rescaled in place.
                    prstAlarme.Fields("Histerese").Value = prstTemp.Fields("Valor").Value

                    strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                    ' This opens with no EOF check. If an alarm row has no matching _Config row,
                    ' reading PDecimal has no current record and raises a DAO error, so the
                    ' function returns False through the handler.
                    prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' This uses the same divisor table and two-branch treatment as the PD01 block,
                    ' applied to the _Alarm row's Histerese field.
                    Select Case prstOnline.Fields("PDecimal").Value
                        Case Is = 0
                            If prstAlarme.Fields("Histerese").Value < 32768 Then
                                prstAlarme.Fields("Histerese").Value = prstAlarme.Fields("Histerese").Value / 1
                            Else
                                prstAlarme.Fields("Histerese").Value = (-1) * ((65536 - prstAlarme.Fields("Histerese").Value) / 1)
                                prstAlarme.Fields("Histerese").Value = 65536 - (prstAlarme.Fields("Histerese").Value * (-1))
                            End If
                        Case Is = 1
                            If prstAlarme.Fields("Histerese").Value < 32768 Then
                                prstAlarme.Fields("Histerese").Value = prstAlarme.Fields("Histerese").Value / gcstAsyncOLSendSPLocal_PSM750
                            Else
                                prstAlarme.Fields("Histerese").Value = (-1) * ((65536 - prstAlarme.Fields("Histerese").Value) / gcstAsyncOLSendSPLocal_PSM750)
                                prstAlarme.Fields("Histerese").Value = 65536 - (prstAlarme.Fields("Histerese").Value * (-1))
                            End If
                        Case Is = 2
                            If prstAlarme.Fields("Histerese").Value < 32768 Then
                                prstAlarme.Fields("Histerese").Value = prstAlarme.Fields("Histerese").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                            Else
                                prstAlarme.Fields("Histerese").Value = (-1) * ((65536 - prstAlarme.Fields("Histerese").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
                                prstAlarme.Fields("Histerese").Value = 65536 - (prstAlarme.Fields("Histerese").Value * (-1))
                            End If
                        Case Is = 3
                            If prstAlarme.Fields("Histerese").Value < 32768 Then
                                prstAlarme.Fields("Histerese").Value = prstAlarme.Fields("Histerese").Value / 1000
                            Else
                                prstAlarme.Fields("Histerese").Value = (-1) * ((65536 - prstAlarme.Fields("Histerese").Value) / 1000)
                                prstAlarme.Fields("Histerese").Value = 65536 - (prstAlarme.Fields("Histerese").Value * (-1))
                            End If
                    End Select
                    ' The _Config recordset was only read, so it is closed before
                    ' prstAlarme.Update commits the scaled Histerese.
                    prstOnline.Close()

                    prstAlarme.Update()
                End If

                prstAlarme.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        ' H201 fills Histerese on the second alarm row (Alarme = 2). Its range length is still the
        ' count of Alarme = 1 rows.
        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'H201' ;"
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                ' Only the Alarme = 2 row of each channel is edited, so first-alarm values written
                ' by H101 are not touched.
                strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE IndexCanal = " & iTemp & " AND Alarme = 2;"
                prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstAlarme.EOF = False Then
                    prstAlarme.Edit()
                    prstAlarme.Fields("Histerese").Value = prstTemp.Fields("Valor").Value

                    strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                    ' As in the H101 block, a missing _Config row for a channel that has an alarm
                    ' row raises an error and ends the function with False.
                    prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    Select Case prstOnline.Fields("PDecimal").Value
                        Case Is = 0
                            If prstAlarme.Fields("Histerese").Value < 32768 Then
                                prstAlarme.Fields("Histerese").Value = prstAlarme.Fields("Histerese").Value / 1
                            Else
                                prstAlarme.Fields("Histerese").Value = (-1) * ((65536 - prstAlarme.Fields("Histerese").Value) / 1)
                                prstAlarme.Fields("Histerese").Value = 65536 - (prstAlarme.Fields("Histerese").Value * (-1))
                            End If
                        Case Is = 1
                            If prstAlarme.Fields("Histerese").Value < 32768 Then
                                prstAlarme.Fields("Histerese").Value = prstAlarme.Fields("Histerese").Value / gcstAsyncOLSendSPLocal_PSM750
                            Else
                                prstAlarme.Fields("Histerese").Value = (-1) * ((65536 - prstAlarme.Fields("Histerese").Value) / gcstAsyncOLSendSPLocal_PSM750)
                                prstAlarme.Fields("Histerese").Value = 65536 - (prstAlarme.Fields("Histerese").Value * (-1))
                            End If
                        Case Is = 2
                            If prstAlarme.Fields("Histerese").Value < 32768 Then
                                prstAlarme.Fields("Histerese").Value = prstAlarme.Fields("Histerese").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                            Else
                                prstAlarme.Fields("Histerese").Value = (-1) * ((65536 - prstAlarme.Fields("Histerese").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
                                prstAlarme.Fields("Histerese").Value = 65536 - (prstAlarme.Fields("Histerese").Value * (-1))
                            End If
                        Case Is = 3
                            If prstAlarme.Fields("Histerese").Value < 32768 Then
                                prstAlarme.Fields("Histerese").Value = prstAlarme.Fields("Histerese").Value / 1000
                            Else
                                prstAlarme.Fields("Histerese").Value = (-1) * ((65536 - prstAlarme.Fields("Histerese").Value) / 1000)
                                prstAlarme.Fields("Histerese").Value = 65536 - (prstAlarme.Fields("Histerese").Value * (-1))
                            End If
                    End Select
                    prstOnline.Close()

                    prstAlarme.Update()
                End If

                prstAlarme.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        '  Posiciona os codigos C de tratamentos para o Digital Out e Alarme

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'C101' ;"
        ' C101 values are copied unscaled into Cond_Alarme on each channel's first alarm row.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        ' iOffsetCode changes to C101's offset, while the range length stays the Alarme = 1 count
        ' taken earlier.
        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE IndexCanal = " & iTemp & " AND Alarme = 1 ;"
                prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstAlarme.EOF = False Then
                    prstAlarme.Edit()
                    ' Cond_Alarme is a plain copy, with no PDecimal lookup and no sign treatment.
                    prstAlarme.Fields("Cond_Alarme").Value = prstTemp.Fields("Valor").Value
                    prstAlarme.Update()
                End If
                prstAlarme.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'C201' ;"
        ' C201 is the same copy for the second alarm row (Alarme = 2).
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE IndexCanal = " & iTemp & " AND Alarme = 2 ;"
                prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstAlarme.EOF = False Then
                    prstAlarme.Edit()
                    prstAlarme.Fields("Cond_Alarme").Value = prstTemp.Fields("Valor").Value
                    prstAlarme.Update()
                End If
                prstAlarme.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()


        '  Posiciona os codigos T de tratamentos para o Digital Out e Alarme

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'T101' ;"
        ' T101 values go unscaled into Espera on each channel's first alarm row.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE IndexCanal = " & iTemp & " AND Alarme = 1 ;"
                prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstAlarme.EOF = False Then
                    prstAlarme.Edit()
                    ' Espera is copied raw, like Cond_Alarme.
                    prstAlarme.Fields("Espera").Value = prstTemp.Fields("Valor").Value
                    prstAlarme.Update()
                End If
                prstAlarme.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'T201' ;"
        ' T201 fills Espera on the second alarm row.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE IndexCanal = " & iTemp & " AND Alarme = 2 ;"
                prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstAlarme.EOF = False Then
                    prstAlarme.Edit()
                    prstAlarme.Fields("Espera").Value = prstTemp.Fields("Valor").Value
                    prstAlarme.Update()
                End If
                prstAlarme.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        ' **********************************************************************************************************
        ' Fazer a tratativa para ajustes nos parametros de SP e Alarmes 
        ' **********************************************************************************************************
        '  Pega o SetPoint >> S101

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'S101' ;"
        ' S101 supplies the first alarm's SetPoint. Like Histerese, it is scaled by the channel's
        ' PDecimal from _Config.
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE IndexCanal = " & iTemp & " AND Alarme = 1 ;"
                prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstAlarme.EOF = False Then
                    prstAlarme.Edit()
                    ' The raw Valor is written first, and the Select below rewrites SetPoint using
                    ' the divisor for the channel's PDecimal.
                    prstAlarme.Fields("SetPoint").Value = prstTemp.Fields("Valor").Value

                    strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                    ' A missing _Config row for this channel makes the PDecimal read fail, which
                    ' sends control to the error label.
                    prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    Select Case prstOnline.Fields("PDecimal").Value
                        Case Is = 0
                            If prstAlarme.Fields("SetPoint").Value < 32768 Then
                                prstAlarme.Fields("SetPoint").Value = prstAlarme.Fields("SetPoint").Value / 1
                            Else
                                prstAlarme.Fields("SetPoint").Value = (-1) * ((65536 - prstAlarme.Fields("SetPoint").Value) / 1)
                                prstAlarme.Fields("SetPoint").Value = 65536 - (prstAlarme.Fields("SetPoint").Value * (-1))
                            End If
                        Case Is = 1
                            If prstAlarme.Fields("SetPoint").Value < 32768 Then
                                prstAlarme.Fields("SetPoint").Value = prstAlarme.Fields("SetPoint").Value / gcstAsyncOLSendSPLocal_PSM750
                            Else
                                prstAlarme.Fields("SetPoint").Value = (-1) * ((65536 - prstAlarme.Fields("SetPoint").Value) / gcstAsyncOLSendSPLocal_PSM750)
                                prstAlarme.Fields("SetPoint").Value = 65536 - (prstAlarme.Fields("SetPoint").Value * (-1))
                            End If
                        Case Is = 2
                            If prstAlarme.Fields("SetPoint").Value < 32768 Then
                                prstAlarme.Fields("SetPoint").Value = prstAlarme.Fields("SetPoint").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                            Else
                                prstAlarme.Fields("SetPoint").Value = (-1) * ((65536 - prstAlarme.Fields("SetPoint").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
                                prstAlarme.Fields("SetPoint").Value = 65536 - (prstAlarme.Fields("SetPoint").Value * (-1))
                            End If
                        Case Is = 3
                            ' Example with PDecimal 3: raw 2500 stores 2.5.
                            If prstAlarme.Fields("SetPoint").Value < 32768 Then
                                prstAlarme.Fields("SetPoint").Value = prstAlarme.Fields("SetPoint").Value / 1000
                            Else
                                prstAlarme.Fields("SetPoint").Value = (-1) * ((65536 - prstAlarme.Fields("SetPoint").Value) / 1000)
                                prstAlarme.Fields("SetPoint").Value = 65536 - (prstAlarme.Fields("SetPoint").Value * (-1))
                            End If
                    End Select
                    prstOnline.Close()

                    prstAlarme.Update()
                End If

                prstAlarme.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        '  Pega o SetPoint >> S201

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'S201' ;"
        ' S201 repeats the S101 treatment for the second alarm row (Alarme = 2).
        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            iOffsetCode = prstTemp.Fields("Offset").Value
        End If
        prstTemp.Close()

        iLimitOffsetTS01 = iTotalOnline + iOffsetCode - 1

        strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Offset >= " & iOffsetCode & " AND Offset <= " & iLimitOffsetTS01 & " ;"
        iTemp = 0

        prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstTemp.EOF = False Then
            Do Until prstTemp.EOF() = True
                iTemp = iTemp + 1
                strSQL = "SELECT * FROM [" & strEquipamento & "_Alarm] WHERE IndexCanal = " & iTemp & " AND Alarme = 2 ;"
                prstAlarme = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstAlarme.EOF = False Then
                    prstAlarme.Edit()
                    prstAlarme.Fields("SetPoint").Value = prstTemp.Fields("Valor").Value

                    strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                    ' Same precondition as above: every channel with a second alarm row needs a
                    ' matching _Config row.
                    prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    Select Case prstOnline.Fields("PDecimal").Value
                        Case Is = 0
                            If prstAlarme.Fields("SetPoint").Value < 32768 Then
                                prstAlarme.Fields("SetPoint").Value = prstAlarme.Fields("SetPoint").Value / 1
                            Else
                                prstAlarme.Fields("SetPoint").Value = (-1) * ((65536 - prstAlarme.Fields("SetPoint").Value) / 1)
                                prstAlarme.Fields("SetPoint").Value = 65536 - (prstAlarme.Fields("SetPoint").Value * (-1))
                            End If
                        Case Is = 1
                            If prstAlarme.Fields("SetPoint").Value < 32768 Then
                                prstAlarme.Fields("SetPoint").Value = prstAlarme.Fields("SetPoint").Value / gcstAsyncOLSendSPLocal_PSM750
                            Else
                                prstAlarme.Fields("SetPoint").Value = (-1) * ((65536 - prstAlarme.Fields("SetPoint").Value) / gcstAsyncOLSendSPLocal_PSM750)
                                prstAlarme.Fields("SetPoint").Value = 65536 - (prstAlarme.Fields("SetPoint").Value * (-1))
                            End If
                        Case Is = 2
                            If prstAlarme.Fields("SetPoint").Value < 32768 Then
                                prstAlarme.Fields("SetPoint").Value = prstAlarme.Fields("SetPoint").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                            Else
                                prstAlarme.Fields("SetPoint").Value = (-1) * ((65536 - prstAlarme.Fields("SetPoint").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
                                prstAlarme.Fields("SetPoint").Value = 65536 - (prstAlarme.Fields("SetPoint").Value * (-1))
                            End If
                        Case Is = 3
                            If prstAlarme.Fields("SetPoint").Value < 32768 Then
                                prstAlarme.Fields("SetPoint").Value = prstAlarme.Fields("SetPoint").Value / 1000
                            Else
                                prstAlarme.Fields("SetPoint").Value = (-1) * ((65536 - prstAlarme.Fields("SetPoint").Value) / 1000)
                                prstAlarme.Fields("SetPoint").Value = 65536 - (prstAlarme.Fields("SetPoint").Value * (-1))
                            End If
                    End Select
                    prstOnline.Close()

                    prstAlarme.Update()
                End If

                prstAlarme.Close()
                prstTemp.MoveNext()
            Loop
        End If

        prstTemp.Close()

        ' Pega o código BurnOut se existir

        If iIndexCanal = 2 And ((iAuxVersao1 > 2) Or (iAuxVersao1 = 2 And iAuxVersao2 > 6) Or (iAuxVersao1 = 2 And iAuxVersao2 = 6 And iAuxVersao3 >= 3)) Then

            ' This runs only for equipment ID 2 with firmware version 2.6.3 or later: a major
            ' above 2, or 2 with a minor above 6, or 2.6 with a patch of at least 3. For example,
            ' 2.6.3, 2.7.0 and 3.0.0 pass, while 2.6.2 and 2.5.9 do not.
            strSQLModbus = "SELECT * FROM [" & strEquipamento & "_Modbus] WHERE Mnemonico = 'BURNOUT' ;"

            iTemp = 0

            prstTemp = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prstTemp.EOF = False Then
                ' The loop always covers channels 1 to 16, whatever the _Config row count.
                ' prstTemp never moves, so every channel receives the first BURNOUT row's value.
                Do While iTemp < 16
                    iTemp = iTemp + 1
                    strSQL = "SELECT * FROM [" & strEquipamento & "_Config] WHERE IndexCanal = " & iTemp & ";"
                    prstOnline = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If prstOnline.EOF = False Then
                        prstOnline.Edit()
                        ' The BurnOut value is divided by gcstAsyncOLSendSPLocal_PSM750 regardless
                        ' of the channel's PDecimal, and it gets no sign treatment.
                        prstOnline.Fields("BurnOut").Value = prstTemp.Fields("Valor").Value / gcstAsyncOLSendSPLocal_PSM750
                        prstOnline.Update()
                    End If
                    prstOnline.Close()
                Loop
            End If
            prstTemp.Close()

            ' Both exits leave the result at the True set at the start.
            Exit Function
        End If

        Exit Function

' The result becomes False, and all three recordset variables are handed to Sub_FechaRecordset.
' Depending on where the error occurred, a variable may refer to a recordset that is already
' closed or may never have been assigned.
Mod_Funbool_UpdateUploadXM210_Err:
        Mod_Funbool_UpdateUploadXM210 = False
        Call Sub_FechaRecordset(prstOnline)
        Call Sub_FechaRecordset(prstTemp)
        Call Sub_FechaRecordset(prstAlarme)
        Exit Function

    End Function
#End Region

End Module
