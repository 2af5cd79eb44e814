' Polls a device with Modbus function 03 read requests in blocks and writes each register's value
' into the equipment's "_Modbus" table in the shared gdbTrab database. The module also holds
' helpers that split the firmware version and read back status values. Both update functions
' follow the same steps. They count the table rows to size the polling, send one request per block
' through MCO_FunboolEnvRecDado and check the CRC. They then walk the rows whose Offset falls
' inside the block, storing a value and a timestamp in each. The KM710 variant first reads two
' registers at the PDCI offset to get decimal-place counts and scales its values; the PSM750A
' variant stores raw signed values. Both report failure through pintTipoErro = 1, reset
' Application.UseWaitCursor and store the elapsed time in gdblTimeCycle, and funbln_GetStatusAlarm
' reads back values written this way.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports VBChart
''_________________________________________________________________
''________________________ Principal _____________________________
''___________________MÓDULO DE COMUNICAÇÃO _______________________
''_________________________________________________________________

Partial Module Mod_Comm

    'Estrutura de Comandos

    Function Funbln_UpdateTabelaModbusCmd03_KM710(ByRef pintTipoErro As Integer) As Boolean
        ' Returns True only after every block has been read and written. Each early exit and the
        ' error handler set pintTipoErro = 1 and leave the return value at its default False.
        Dim iRet As Boolean = False
        Dim aByte2 As Byte
        Dim iContador As Integer
        Dim blnCountOK As Boolean = False
        Dim blnAM4_OK As Boolean = False
        iContador = 0

        Dim idxRegIni As Integer
        Dim idxRegFim As Integer
        Dim idxRegIniAux As Integer
        Dim idxRegFimAux As Integer

        Dim offIniAux As Integer
        Dim offFimAux As Integer

        Dim vlrOffIniAux As Integer
        Dim vlrOffFimAux As Integer


        Dim intNumBytesCmd03 As Integer = 0
        Dim intNumBytesAux As Integer = 0

        Dim intNumCmds03 As Integer

        Dim intIdxRegIni As Integer = 0
        Dim intIdxRegFim As Integer = 0
        Dim idxRegCmd01 As Integer
        Dim vlrDM500 As Double
        Dim rst1 As DAO.Recordset
        Dim rst2 As DAO.Recordset

        Dim str01 As String = ""
        Dim strRes As String = ""
        Dim strSql As String = ""
        Dim strValData As String = ""
        Dim strMostrar As String = ""

        Dim Fin As Integer = 0
        Dim intIndCharNovaLeitura As Integer = 0

        Dim vlrRegPonteiro As Integer = 0

        Dim vlrRegOffsetIni As Integer = 0
        Dim vlrRegOfsetFim As Integer = 0

        Dim bytCntCmd As Byte = 0

        Dim intNumPontosDecimaisAtual As Integer

        Dim indAddrRegIniH As Integer
        Dim indAddrRegIniL As Integer
        Dim vlrRegAddrRegIni As Integer

        Dim intRet As Integer

        Dim intLen As Integer
        Dim strCmd03 As String
        Dim idxRegPsm750A As Integer

        Dim i00 As Integer                      'Contador para Montagem do Comando de Pooling
        Dim blnCmdLexium02OK As Boolean = False
        Dim intAux01 As Integer

        Dim indLeituraInicial As Integer

        Dim intId As Integer
        Dim strNomeTab As String


        Dim strSelOffset As String = ""
        Dim bytCntMsg As Byte = 0
        Dim strCmdPoll As String = ""
        Dim strCmdPollHex As String = ""
        Dim strCmdFinal As String = ""
        Dim strCmdRx As String = ""
        Dim strCmdRxAux As String = ""
        Dim strExtraiOff As String = ""
        Dim intCntChar As Integer = 0

        Dim intNumPtLidos As Integer
        Dim intIdxRegIni_Aux As Integer

        Dim shtLenCmd As Short = 0
        Dim ValFloat As Single = 0


        Dim intNumPontosDecimaisAuxHex As Int32
        Dim intNumPontosDecimaisAux As Integer = 0


        Dim vlrRegAuxFloat As Int32
        Dim vlrRegAuxShort As Int32

        Dim intTempPontoDec As Integer

        Dim vlrTamB = 0

        Dim strFonteLeitura As String

        Dim dblTime As Double

        ' Any runtime error, DAO errors included, jumps to TrataErro1, so a failed query or a
        ' malformed reply ends the cycle as a communication error.
        On Error GoTo TrataErro1

        Call Sub_GetIDandNomeEqui(intId, strNomeTab)

        ' The timer starts before the PDCI read, so gdblTimeCycle for this variant includes that
        ' extra request.
        dblTime = VB.Timer

        strMostrar = ""

        offIniAux = 0
        offFimAux = 0

        'DAI CALIBRACOES POR CANAL
        Dim idxOffsetIniR02, idxOffsetFimR02 As Integer
        ' If no PDCI row exists the offset stays 0, and the decimal-place read below starts at
        ' register 0.
        idxOffsetIniR02 = 0
        idxOffsetFimR02 = 0

        strSql = "SELECT * FROM [" & strNomeTab & "_Modbus] WHERE Mnemonico =  'PDCI'  ; "
        rst1 = gdbTrab.OpenRecordset(strSql, 2)
        If Not rst1.EOF Then
            idxOffsetIniR02 = rst1.Fields("Offset").Value
        End If
        rst1.Close()

        strSql = "SELECT * FROM [" & strNomeTab & "_Modbus] WHERE Mnemonico =  'PDCO'  ; "
        rst1 = gdbTrab.OpenRecordset(strSql, 2)
        If Not rst1.EOF Then
            idxOffsetFimR02 = rst1.Fields("Offset").Value
        End If
        rst1.Close()


        ' Reads two registers starting at the PDCI offset. In the reply, byte 3 is the data byte
        ' count, data begins at byte 4 and the last two bytes (CRC) are cut off. If the call
        ' fails, both decimal counts stay 0, so nothing is scaled later.
        If FunBlnSendGenericCmd03(idxOffsetIniR02, 2, strMostrar) Then
            intLen = Asc(Mid(strMostrar, 3, 1))
            strMostrar = Mid(strMostrar, 4)
            strMostrar = Left(strMostrar, Len(strMostrar) - 2)

            intTempPontoDec = 0
            ' Walks the data one register (two bytes) at a time. Bytes 1-2 give
            ' intNumPontosDecimaisAtual and bytes 3-4 give vlrTamB, each as high byte times
            ' gcstOLXM101_Meter plus low byte. A two-register reply has intLen = 4, so the loop
            ' runs for iContador = 1 and 3.
            For iContador = 1 To intLen Step 2
                If iContador = 1 Then
                    intNumPontosDecimaisAtual = Asc(Mid(strMostrar, iContador, 1)) * gcstOLXM101_Meter + Asc(Mid(strMostrar, iContador + 1, 1))
                    intTempPontoDec = intTempPontoDec + 1
                Else

                    vlrTamB = Asc(Mid(strMostrar, iContador, 1)) * gcstOLXM101_Meter + Asc(Mid(strMostrar, iContador + 1, 1))
                End If
            Next
        End If

        ' RecordCount of a DAO dynaset (type 2) is complete only after MoveLast, which is why the
        ' cursor goes to the end before the count is read.
        strSql = "SELECT * FROM " & strNomeTab & "_Modbus ; "
        rst1 = gdbTrab.OpenRecordset(strSql, 2)
        If Not rst1.EOF Then
            rst1.MoveFirst()
            rst1.MoveLast()
            intNumBytesCmd03 = rst1.RecordCount
        End If

        ' On an empty table this MoveFirst raises an error outside the If, which goes to
        ' TrataErro1 and ends the cycle with pintTipoErro = 1.
        rst1.MoveFirst()
        rst1.Close()

        strRes = Nothing

        ' The number of requests uses the literal 100, while the remainder and each block's start
        ' address use the block constant. For example, 250 rows gives 250 \ 100 + 1 = 3 requests.
        ' When the remainder is 0 and more than one request was counted, one request is dropped
        ' and the last block becomes a full one instead of an empty read.
        intNumCmds03 = (intNumBytesCmd03 \ 100) + 1

        intAux01 = intNumBytesCmd03 Mod gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 '100

        If intAux01 = 0 And intNumCmds03 <> 1 Then
            intNumCmds03 = intNumCmds03 - 1
            intAux01 = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
        End If

        ' bytCntMsg is a Byte, so at most 255 blocks can be addressed. Every block except the last
        ' asks for a full block of registers; the last asks for intAux01 registers.
        For bytCntMsg = 1 To intNumCmds03
            If bytCntMsg <= intNumCmds03 - 1 Then
                ' The block's first register is (bytCntMsg - 1) times the block constant. It is
                ' split into high and low characters with \ and Mod gcstOLXM101_Meter. The frame
                ' is slave id gbytID, function 3, start high, start low, count high (always 0 from
                ' vlrDM500) and count low.
                intIdxRegIni = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter '100
                intIdxRegFim = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                vlrDM500 = 0
                intNumPtLidos = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                strCmdPoll = Chr(gbytID) & Chr(3) & Chr(intIdxRegIni) & Chr(intIdxRegFim) & Chr(vlrDM500) & Chr(intNumPtLidos)
            Else
                ' Both branches compute the same start address; only the register count differs
                ' from a full block.
                If intNumCmds03 = 1 And intAux01 <> 0 Then
                    intIdxRegIni = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intIdxRegFim = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                Else
                    intIdxRegIni = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intIdxRegFim = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                End If
                vlrDM500 = 0
                intNumPtLidos = intAux01
                strCmdPoll = Chr(gbytID) & Chr(3) & Chr(intIdxRegIni) & Chr(intIdxRegFim) & Chr(vlrDM500) & Chr(intNumPtLidos)
            End If

            shtLenCmd = 0
            ValFloat = 0

            ' The expected reply length is id + function + byte count + two bytes per register +
            ' two CRC bytes, that is 2n + 5; for example, 10 registers gives 25.
            shtLenCmd = ((vlrDM500 * gcstOLXM101_Meter + intNumPtLidos) * 2) + 5

            ' Allows at most two attempts per block, and a successful one leaves through Exit For.
            ' A transport failure, a bad CRC or an error function code ends the whole function at
            ' once. Only a short reply, or one with an unexpected function code, lets the check at
            ' the bottom of the loop allow a second try.
            For bytCntCmd = 1 To 2
                If Not MCO_FunboolEnvRecDado(bytCntCmd, strCmdPoll, strCmdRx, shtLenCmd, False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Then 'OL 200 ou 100
                    pintTipoErro = 1
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(strCmdRx)

                ' A reply of two bytes or fewer skips all parsing and counts as a failed attempt.
                If Len(strCmdRx) > 2 Then

                    If MCO_funbool_ComparaCRC(strCmdRx) Then 'Compara CRC

                        ' Byte 2 is the function code. Only 3 is processed, a value equal to
                        ' gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 fails at once, and any
                        ' other value falls through to the retry check.
                        If Asc(Mid(strCmdRx, 2, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 And Asc(Mid(strCmdRx, 2, 1)) = 3 Then

                            ' The first offset of this block, matching the start address that was
                            ' sent in the request.
                            idxRegCmd01 = (bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            intNumBytesAux = Asc(Mid(strCmdRx, 3, 1))

                            ' Keeps only the data bytes, dropping the id, function code, byte
                            ' count and CRC.
                            strCmdRx = Mid(strCmdRx, 4, intNumBytesAux)

                            ' The last offset covered is start + registers - 1; for example, start
                            ' 0 with 20 data bytes covers offsets 0 to 9.
                            vlrRegOfsetFim = idxRegCmd01 + ((intNumBytesAux / 2) - 1)

                            ' Rows are paired with the data by position in Offset order. This
                            ' assumes one row per register with no gaps in Offset; a missing
                            ' offset would shift every later value by one register.
                            strSelOffset = "SELECT * FROM [" & strNomeTab & "_Modbus] WHERE Offset >= " & idxRegCmd01 & " AND Offset <= " & vlrRegOfsetFim & " ORDER BY Offset ASC ;"

                            rst1 = gdbTrab.OpenRecordset(strSelOffset, 2)

                            If Not rst1.EOF Then
                                intCntChar = 1
                                While Not rst1.EOF

                                    rst1.Edit()

                                    If Len(strCmdRx) > 2 Then

                                        ' Registers are big-endian: the high byte times
                                        ' gcstOLXM101_Meter plus the low byte.
                                        vlrRegAuxShort = Asc(Mid(strCmdRx, intCntChar, 1)) * gcstOLXM101_Meter + Asc(Mid(strCmdRx, intCntChar + 1, 1))

                                        ' When the bit tested by gcstOLMonitAllXM152 is set, the
                                        ' value is read as negative by subtracting it from 65536;
                                        ' for example, a raw 65535 with that bit set becomes -1.
                                        If (vlrRegAuxShort And gcstOLMonitAllXM152) Then
                                            ValFloat = -1 * (65536 - vlrRegAuxShort)
                                        Else
                                            ValFloat = vlrRegAuxShort
                                        End If
                                    End If

                                    intNumPontosDecimaisAux = 0
                                    ' Only rows flagged TemPontoDecimal are scaled. IHCO, ILCO and
                                    ' OUT take their decimal count from the second PDCI register;
                                    ' every other row takes it from the first. For example, a raw
                                    ' 1234 with 2 decimals is stored as 12.34. Counts outside 0-3
                                    ' leave the value unscaled.
                                    If rst1.Fields("TemPontoDecimal").Value = True Then

                                        If rst1.Fields("Mnemonico").Value = "IHCO" Or rst1.Fields("Mnemonico").Value = "ILCO" Or rst1.Fields("Mnemonico").Value = "OUT" Then  'sem EX_BT_HT_AT

                                            intNumPontosDecimaisAux = vlrTamB 'sem EX_BT_HT_AT
                                        Else
                                            intNumPontosDecimaisAux = intNumPontosDecimaisAtual
                                        End If

                                        Select Case intNumPontosDecimaisAux
                                            Case = 0
                                            Case = 1
                                                ValFloat = ValFloat / 10
                                            Case = 2
                                                ValFloat = ValFloat / 100
                                            Case = 3
                                                ValFloat = ValFloat / 1000
                                        End Select

                                    End If

                                    ' The value is rounded to three places. A TAMB row is then
                                    ' divided by gcstAsyncOLSendSPLocal_PSM750, and that result is
                                    ' not rounded again.
                                    rst1.Fields("Valor").Value = Math.Round(ValFloat, 3)
                                    rst1.Fields("Timestamp").Value = VB6.Format(Date.Now, "d/M/yy hh:mm:ss")
                                    If rst1.Fields("Mnemonico").Value = "TAMB" Then
                                        rst1.Fields("Valor").Value = rst1.Fields("Valor").Value / gcstAsyncOLSendSPLocal_PSM750
                                    End If


                                    ' Each row consumes the next two bytes of the data, so the
                                    ' cursor advances by one register.
                                    intCntChar = intCntChar + 2

                                    vlrRegOffsetIni = rst1.Fields("offset").Value

                                    rst1.Update()
                                    rst1.MoveNext()
                                End While
                            End If

                            rst1.Close()

                            ' Leaves only the retry loop; the outer loop moves on to the next
                            ' block.
                            Exit For

                        ElseIf Asc(Mid(strCmdRx, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then
                            pintTipoErro = 1
                            Application.UseWaitCursor = False
                            Exit Function
                        End If

                    Else
                        pintTipoErro = 1
                        Application.UseWaitCursor = False
                        Exit Function
                    End If

                End If

                ' This is reached only when the attempt did not succeed. After the first attempt
                ' the loop retries; after the second it fails.
                If bytCntCmd > 1 Then
                    pintTipoErro = 1
                    Application.UseWaitCursor = False
                    Exit Function
                End If

            Next

        Next

        iRet = True
        ' Reached only after all blocks were written, so the cycle time covers the whole poll.
        gdblTimeCycle = VB.Timer - dblTime
        Application.UseWaitCursor = False
        Funbln_UpdateTabelaModbusCmd03_KM710 = iRet


        Exit Function
' The return value is not set here, so it stays False.
TrataErro1:
        pintTipoErro = 1
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Splits gtypCmdLook.strFirmwareVersion at the dots; for example, "2.5.13" gives 2, 5 and 13.
    ''' Parts that are absent leave their arguments unchanged, and parts after the third are
    ''' ignored. A non-numeric part makes CInt throw to the caller, because there is no handler
    ''' here.
    ''' </summary>
    Sub MDC_SubGetFirmwareMajorMinorRevision(ByRef pintMajor As Integer, ByRef pintMinor As Integer, ByRef pintRevision As Integer)

        Dim aVersao() As String
        Dim i As Integer

        aVersao = gtypCmdLook.strFirmwareVersion.Split(".")

        For i = 0 To aVersao.Length - 1
            Select Case i
                Case 0
                    pintMajor = CInt(aVersao(i))
                Case 1
                    pintMinor = CInt(aVersao(i))
                Case 2
                    pintRevision = CInt(aVersao(i))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Uses the same block polling as Funbln_UpdateTabelaModbusCmd03_KM710 but without the
    ''' decimal-place read: each register is stored as a raw signed Short. The number of attempts
    ''' depends on gbytNumRetrans, and the timer measures only the polling loop.
    ''' </summary>
    Public Function FunBln_UpdateModbusTablePSM750A(ByRef pintTipoErro As Integer) As Boolean
        '---- Variáveis locais -------------------------------------------------------
        Dim iRet As Boolean = False
        Dim aByte2 As Byte
        Dim iContador As Integer
        Dim blnCountOK As Boolean = False
        Dim blnAM4_OK As Boolean = False
        iContador = 0

        Dim idxRegIni As Integer
        Dim idxRegFim As Integer
        Dim idxRegIniAux As Integer
        Dim idxRegFimAux As Integer

        Dim offIniAux As Integer
        Dim offFimAux As Integer

        Dim vlrOffIniAux As Integer
        Dim vlrOffFimAux As Integer


        Dim intNumBytesCmd03 As Integer = 0
        Dim intNumBytesAux As Integer = 0

        Dim intNumCmds03 As Integer

        Dim intIdxRegIni As Integer = 0
        Dim intIdxRegFim As Integer = 0
        Dim idxRegCmd01 As Integer
        Dim vlrDM500 As Double
        Dim rst1 As DAO.Recordset
        Dim rst2 As DAO.Recordset

        Dim str01 As String = ""
        Dim strRes As String = ""
        Dim strSql As String = ""
        Dim strValData As String = ""
        Dim strMostrar As String = ""

        Dim Fin As Integer = 0
        Dim intIndCharNovaLeitura As Integer = 0

        Dim vlrRegPonteiro As Integer = 0

        Dim vlrRegOffsetIni As Integer = 0
        Dim vlrRegOfsetFim As Integer = 0

        Dim bytCntCmd As Byte = 0

        Dim intNumPontosDecimaisAtual As Integer

        Dim indAddrRegIniH As Integer
        Dim indAddrRegIniL As Integer
        Dim vlrRegAddrRegIni As Integer

        Dim intRet As Integer

        Dim intLen As Integer
        Dim strCmd03 As String
        Dim idxRegPsm750A As Integer

        Dim i00 As Integer                      'Contador para Montagem do Comando de Pooling
        Dim blnCmdLexium02OK As Boolean = False
        Dim intAux01 As Integer

        Dim indLeituraInicial As Integer

        Dim intId As Integer
        Dim strNomeTab As String


        Dim strSelOffset As String = ""
        Dim bytCntMsg As Byte = 0
        Dim strCmdPoll As String = ""
        Dim strCmdPollHex As String = ""
        Dim strCmdFinal As String = ""
        Dim strCmdRx As String = ""
        Dim strCmdRxAux As String = ""
        Dim strExtraiOff As String = ""
        Dim intCntChar As Integer = 0

        Dim intNumPtLidos As Integer
        Dim intIdxRegIni_Aux As Integer

        Dim shtLenCmd As Short = 0
        Dim ValFloat As Short = 0


        Dim intNumPontosDecimaisAuxHex As Int32
        Dim intNumPontosDecimaisAux As Integer = 0


        Dim vlrRegAuxFloat As Int32
        Dim vlrRegAuxShort As Int32

        Dim strFonteLeitura As String

        Dim dblTime As Double

        ' Any runtime error jumps to TrataErro, which returns False with pintTipoErro = 1.
        On Error GoTo TrataErro

        Call Sub_GetIDandNomeEqui(intId, strNomeTab)

        strMostrar = ""
        ' intId selects the row query. For id 4 without a password, only rows with Mostrar = -1
        ' are counted. An id not listed leaves strSql empty, so OpenRecordset fails and goes to
        ' the handler. The count only sizes the polling; the rows written later are selected by
        ' Offset range over the whole table.
        Select Case intId

            Case 4
                If gblnSenhaOk = False Then
                    strSql = "SELECT * FROM " & strNomeTab & "_Modbus Where Mostrar = -1; "
                Else
                    strSql = "SELECT * FROM " & strNomeTab & "_Modbus ; "
                End If
            Case 10
                strSql = "SELECT * FROM " & strNomeTab & "_Modbus ; "
            Case 11
                strSql = "SELECT * FROM " & strNomeTab & "_Modbus ; "
            Case 12, 13, 14, 15
                strSql = "SELECT * FROM " & strNomeTab & "_Modbus ; "
        End Select

        rst1 = gdbTrab.OpenRecordset(strSql, 2)

        If Not rst1.EOF Then
            rst1.MoveLast()
            intNumBytesCmd03 = rst1.RecordCount

            rst1.MoveFirst()

        End If

        ' As in the KM710 variant, an empty result makes this MoveFirst raise an error that
        ' reaches TrataErro.
        rst1.MoveFirst()
        rst1.Close()

        strRes = Nothing

        intNumCmds03 = (intNumBytesCmd03 \ 100) + 1

        intAux01 = intNumBytesCmd03 Mod gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 '100

        If intAux01 = 0 And intNumCmds03 <> 1 Then
            intNumCmds03 = intNumCmds03 - 1
            intAux01 = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
        End If

        ' The timer starts here, so the row count is not part of gdblTimeCycle.
        dblTime = VB.Timer
        For bytCntMsg = 1 To intNumCmds03
            If bytCntMsg <= intNumCmds03 - 1 Then
                intIdxRegIni = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter '100
                intIdxRegFim = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                vlrDM500 = 0
                intNumPtLidos = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                strCmdPoll = Chr(gbytID) & Chr(3) & Chr(intIdxRegIni) & Chr(intIdxRegFim) & Chr(vlrDM500) & Chr(intNumPtLidos)
            Else
                If intNumCmds03 = 1 And intAux01 <> 0 Then
                    intIdxRegIni = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intIdxRegFim = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                Else
                    intIdxRegIni = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intIdxRegFim = ((bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                End If
                vlrDM500 = 0
                intNumPtLidos = intAux01
                strCmdPoll = Chr(gbytID) & Chr(3) & Chr(intIdxRegIni) & Chr(intIdxRegFim) & Chr(vlrDM500) & Chr(intNumPtLidos)
            End If

            shtLenCmd = 0
            ValFloat = 0

            shtLenCmd = ((vlrDM500 * gcstOLXM101_Meter + intNumPtLidos) * 2) + 5
            strCmdRx = ""

            ' A block gets 1 + gbytNumRetrans attempts; for example, a value of 2 allows up to 3.
            ' With 0, a single failed attempt ends the function.
            For bytCntCmd = 1 To 1 + gbytNumRetrans
                If Not MCO_FunboolEnvRecDado(bytCntCmd, strCmdPoll, strCmdRx, shtLenCmd, False, 0) Then 'OL 200 ou 100
                    pintTipoErro = 1
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(strCmdRx)

                If Len(strCmdRx) > 2 Then
                    If MCO_funbool_ComparaCRC(strCmdRx) Then
                        ' Uses the named positions cintTipoCmd_02, cintLenData_03 and
                        ' cintInicioRes_04. Unlike the KM710 variant, any function code other than
                        ' gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 is accepted as data.
                        If Asc(Mid(strCmdRx, cintTipoCmd_02, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then

                            idxRegCmd01 = (bytCntMsg - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                            intNumBytesAux = Asc(Mid(strCmdRx, cintLenData_03, 1))

                            strCmdRx = Mid(strCmdRx, cintInicioRes_04, intNumBytesAux)

                            vlrRegOfsetFim = idxRegCmd01 + ((intNumBytesAux / 2) - 1)

                            strSelOffset = "SELECT * FROM " & strNomeTab & "_Modbus WHERE Offset >= " & idxRegCmd01 & " AND Offset <= " & vlrRegOfsetFim & " ORDER BY Offset ASC ;"

                            rst1 = gdbTrab.OpenRecordset(strSelOffset, 2)

                            If Not rst1.EOF Then
                                intCntChar = 1
                                While Not rst1.EOF

                                    rst1.Edit()

                                    If Len(strCmdRx) > 2 Then

                                        ' Converts each register the same way as the KM710
                                        ' variant, but ValFloat is a Short here, so only whole
                                        ' numbers are held.
                                        vlrRegAuxShort = Asc(Mid(strCmdRx, intCntChar, 1)) * gcstOLXM101_Meter + Asc(Mid(strCmdRx, intCntChar + 1, 1))

                                        If (vlrRegAuxShort And gcstOLMonitAllXM152) Then
                                            ValFloat = -1 * (65536 - vlrRegAuxShort)
                                        Else
                                            ValFloat = vlrRegAuxShort
                                        End If

                                    End If

                                    ' Valor receives the raw signed register, with no decimal
                                    ' scaling and no TAMB division.
                                    rst1.Fields("Valor").Value = ValFloat
                                    intCntChar = intCntChar + 2

                                    vlrRegOffsetIni = rst1.Fields("offset").Value

                                    rst1.Fields("Timestamp").Value = VB6.Format(Date.Now, "d/M/yy hh:mm:ss")

                                    rst1.Update()
                                    rst1.MoveNext()
                                End While
                            End If

                            rst1.Close()

                            Exit For

                        ElseIf Asc(Mid(strCmdRx, cintTipoCmd_02, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then
                            pintTipoErro = 1
                            Application.UseWaitCursor = False
                            Exit Function
                        End If

                    Else
                        pintTipoErro = 1
                        Application.UseWaitCursor = False
                        Exit Function
                    End If

                End If

                ' Checked only after an attempt that did not succeed; once attempt gbytNumRetrans
                ' + 1 has failed, the function ends.
                If bytCntCmd > gbytNumRetrans Then
                    pintTipoErro = 1
                    Application.UseWaitCursor = False
                    Exit Function
                End If

            Next

        Next

        iRet = True
        Application.UseWaitCursor = False
        gdblTimeCycle = VB.Timer - dblTime
        FunBln_UpdateModbusTablePSM750A = iRet
        Exit Function

TrataErro:

        pintTipoErro = 1
        FunBln_UpdateModbusTablePSM750A = False        'Sai com erro e erro de aplicação
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Reads the Valor of the STA, STR and STS rows as last written by the polling functions.
    ''' Returns True if at least one of them exists; any that are missing leave their argument
    ''' unchanged. If a mnemonic appears twice, the last row read wins. Returns False when none is
    ''' found or an exception occurs, and in that case the recordset is closed if it was opened.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrSTA As Integer, ByRef pintVlrSTR As Integer, ByRef pintVlrSTS As Integer) As Boolean
        Dim strSql As String = ""
        Dim intId As Integer
        Dim strNomeTab As String = ""
        Dim rst01 As DAO.Recordset

        Try
            Call Sub_GetIDandNomeEqui(intId, strNomeTab)

            strSql = "SELECT * FROM [" & strNomeTab & "_Modbus] Where Mnemonico = 'STA' or Mnemonico = 'STR' or Mnemonico = 'STS' ; "
            rst01 = gdbTrab.OpenRecordset(strSql, 2)

            If Not rst01.EOF Then
                While Not rst01.EOF
                    Select Case rst01.Fields("Mnemonico").Value

                        Case "STA"
                            pintVlrSTA = rst01.Fields("Valor").Value
                        Case "STR"
                            pintVlrSTR = rst01.Fields("Valor").Value
                        Case "STS"
                            pintVlrSTS = rst01.Fields("Valor").Value
                    End Select
                    rst01.MoveNext()
                End While
            Else
                'Não localizou um parâmetro chave...
                rst01.Close()
                Return False
            End If
            rst01.Close()

            Return True

        Catch ex As Exception
            If rst01 IsNot Nothing Then rst01.Close()
            funbln_GetStatusAlarm = False
        End Try

    End Function


End Module
