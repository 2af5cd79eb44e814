' Polls one Modbus slave with function 3 (read holding registers) and writes the decoded register
' values into the equipment's "_Modbus" table in gdbTrab. It first sets up the link: serial
' framing from the global parity, or an Ethernet connection. It then reads the decimal-point
' registers for the current station type into intCanal. Next it counts the table's rows to decide
' how many request blocks to send, and sends each block with one retry. Each reply is decoded into
' rows in Offset order, with sign and decimal scaling applied, and the value and timestamp are
' stored. The shared globals are gbytID, gdbTrab, gblnIsCommPolling and gdblTimeCycle.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module Mod_Comm

    ''' <summary>
    ''' Returns True only after every request block has been answered and stored. Every failure path
    ''' leaves the result False and sets pintTipoErro to 1 (the port check, the port setup,
    ''' send/receive, CRC, a wrong reply function and runtime errors via LbErro). Rows already
    ''' updated by earlier blocks stay updated when a later block fails.
    ''' </summary>
    Function Funbln_UpdateTabelaModbusCmd03(ByRef pintTipoErro As Integer) As Boolean

        Dim intI As Integer
        ' Short is used because this is the loop index over reply bytes in the 4-20 mA
        ' decimal-point branch.
        Dim intK As Short
        Dim intN As Integer
        Dim intCp As Integer
        Dim astrData As String
        Dim rtn As Boolean
        Dim intOffSet As Integer
        Dim intOffSetLByte As Integer
        Dim intNumRegHByte As Integer
        Dim intNumRegLByte As Integer
        Dim intContReg As Integer
        Dim Nr As Integer
        Dim intNumMsg As Integer
        Dim intOffSetAnterior As Integer
        Dim intOffSetFinal As Integer
        Dim strDadoRecebido As String
        Dim intTotAtribu As Integer
        Dim strQuerySQL As String
        Dim strIDComm As String
        Dim intPDX As Integer
        Dim sngTemp As Single
        ' Per-channel decimal-point counts, 1-based. They are filled from the first read and used
        ' later to divide stored values by 10, 100 or 1000.
        Dim intCanal() As Integer
        Dim sngTime As Double
        Dim rsSQLCanal As DAO.Recordset
        Dim strNomeTabela As String
        Dim strReadBuffer As String
        Dim intTamBuffer As Integer
        ' Reused for three things: a decoded register value, the expected reply length passed to
        ' MCO_FunboolEnvRecDado, and again a decoded register value.
        Dim intDadoRecebidoCalc As Integer
        Dim intTipoInvalidado As Integer
        Dim rstd As DAO.Recordset

        rtn = False
        intI = 0
        ' Assigning Nothing to an Integer gives 0, so these start at zero like the explicit
        ' assignments around them.
        intContReg = Nothing
        Nr = Nothing
        intNumMsg = Nothing
        intOffSet = 0
        intOffSetLByte = 0
        intNumRegHByte = 0
        intNumRegLByte = 0
        intOffSetAnterior = Nothing
        intOffSetFinal = 0
        intTotAtribu = 0
        intDadoRecebidoCalc = 0
        intTipoInvalidado = 0
        strDadoRecebido = "0"
        astrData = "0"
        strQuerySQL = "0"
        strIDComm = "0"
        strNomeTabela = ""
        'implementer if then else para verificar ConfigPorta de acordo com
        'ParidadeGlobal.

        On Error GoTo LbErro
        ' The text comparison ignores case. Parity becomes the framing string used by
        ' MCO_AjustaPorta: E, O or N parity, with 8 data bits and 1 stop bit. Any value other than
        ' the two constants gives no parity.
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        rtn = False
        strIDComm = Nothing
        ' MCO_SubChecaPortaCom reports failure by setting rtn to True. In that case polling is
        ' flagged off and the function returns before any port setup.
        MCO_SubChecaPortaCom(rtn, strIDComm)
        If rtn = True Then
            pintTipoErro = 1
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        Else
            ' Connection types numerically below tipoCONEXAO_ETHERNET are treated as serial and
            ' configured from the global baud rate, framing and port number. An Ethernet link only
            ' runs sub_ConnectEneth, and its outcome is not checked here.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
                ' MCO_AjustaPorta signals a bad port through the global gblnErrorPortNumber rather
                ' than a return value, so the flag must be read right after the call.
                If gblnErrorPortNumber = True Then
                    pintTipoErro = 1
                    gblnIsCommPolling.IsCommPoll = False
                    Exit Function
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                sub_ConnectEneth()
            End If
        End If

        Dim intTipoEstacao As Integer
        ' Returns the station type and the base table name. Every query below uses the table named
        ' by this base name plus "_Modbus".
        Call Sub_GetIDandNomeEqui(intTipoEstacao, strNomeTabela)
        ' Doubling any closing bracket keeps the name valid inside the [ ] identifier quoting used
        ' by most of the queries below.
        strNomeTabela = Replace(strNomeTabela, "]", "]]")

        intN = 0

        ' intN is the number of decimal-point registers read in one request by the non-4-20 mA
        ' branch. It is also the upper bound of intCanal. Station types not listed leave intN at
        ' 0, so intCanal has only index 0.
        Select Case intTipoEstacao
            Case 1, 6
                intN = gcstAsyncOLSendSPLocal_PSM750
            Case 2, 26
                intN = 16
            Case 5
                intN = 16
            Case 10, 11, 12, 13, 14, 15
                intN = 1
            Case 19, 34
                intN = 1
            Case 22
                intN = 1
            Case 24, 25
                intN = 1
            Case 27
                intN = 1
            Case 30
                intN = 1
            Case 31
                intN = 5
        End Select

        ' Start of the cycle timing; the elapsed seconds are stored in gdblTimeCycle on success.
        sngTime = DateAndTime.Timer
        ReDim intCanal(intN)


        strReadBuffer = String.Empty

        'É aqui que ele pega o offset do SP mostramos para o cliente 
        If intTipoEstacao = 19 Or intTipoEstacao = gcstAsyncOLSendCalibDM310SpanSAnaTensao Then
            strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Mnemonico =  'PDMA'  ; "
        ElseIf intTipoEstacao = gcstAsyncOLSendCalibDM310Span88mV Then
            strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "
        ElseIf intTipoEstacao = gcstAsyncOLSendCalibDM310ZeroPT100_350mV Then
            strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "
        ElseIf intTipoEstacao = 30 Then
            strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "
        ElseIf intTipoEstacao = gcstAsyncOLSendCalibDM310SpanCorrente_20mA Then
            strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Mnemonico =  'PD0'  ; "
        ElseIf intTipoEstacao = gcstAsyncOLSendCalibDM310Span44mV Or intTipoEstacao = 25 Then
            strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Mnemonico =  'ENGDP'  ; "
        Else
            strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Mnemonico =  'PD01'  ; "
        End If

        ' If the mnemonic row is missing, intCp stays 0 and the decimal-point read starts at
        ' register 0.
        rstd = gdbTrab.OpenRecordset(strQuerySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        intCp = 0
        If Not rstd.EOF Then
            intCp = rstd.Fields("Offset").Value
        End If
        rstd.Close()

        ' The 4-20 mA calibration type reads five separate registers (PD0 to PD4), one register
        ' each. intTamBuffer runs across all five reads, so the results land in intCanal(1) to
        ' intCanal(5) in order. If a PD row is missing, the previous offset in intCp is read
        ' again.
        If intTipoEstacao = gcstAsyncOLSendCalibDM310SpanCorrente_20mA Then
            intTamBuffer = 0
            For intI = 0 To 4
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Mnemonico =  'PD" & intI & "'"
                rstd = gdbTrab.OpenRecordset(strQuerySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rstd.EOF Then
                    intCp = rstd.Fields("Offset").Value
                End If
                rstd.Close()

                If FunBlnSendGenericCmd03(intCp, 1, strReadBuffer) = True Then
                    ' Reply layout: address, function, byte count, data, two CRC bytes. Byte 3 is
                    ' taken as the data length, then the three-byte header and the trailing CRC
                    ' are stripped, leaving only the data.
                    intPDX = Asc(Mid$(strReadBuffer, 3, 1))
                    strReadBuffer = Mid(strReadBuffer, 4)
                    strReadBuffer = Left(strReadBuffer, Len(strReadBuffer) - 2)
                    ' Each register is two bytes, high byte first. A byte count of 2 per read
                    ' gives one entry per PD register. If a read fails, its entries stay 0 and the
                    ' matching values are later left unscaled.
                    For intK = 1 To intPDX Step 2
                        intDadoRecebidoCalc = Asc(Mid$(strReadBuffer, intK, 1)) * gcstOLXM101_Meter + Asc(Mid$(strReadBuffer, intK + 1, 1))
                        intTamBuffer = intTamBuffer + 1
                        intCanal(intTamBuffer) = intDadoRecebidoCalc
                    Next intK
                End If
            Next
        Else
            ' A single request for intN registers starting at intCp. With a byte count of 4, the
            ' loop runs at positions 1 and 3 and fills intCanal(1) and intCanal(2).
            If FunBlnSendGenericCmd03(intCp, intN, strReadBuffer) = True Then
                intPDX = Asc(Mid$(strReadBuffer, 3, 1))
                strReadBuffer = Mid(strReadBuffer, 4)
                strReadBuffer = Left(strReadBuffer, Len(strReadBuffer) - 2)
                intTamBuffer = 0
                For intI = 1 To intPDX Step 2
                    intDadoRecebidoCalc = Asc(Mid$(strReadBuffer, intI, 1)) * gcstOLXM101_Meter + Asc(Mid$(strReadBuffer, intI + 1, 1))
                    intTamBuffer = intTamBuffer + 1
                    intCanal(intTamBuffer) = intDadoRecebidoCalc
                Next intI
            End If
        End If
        'Fim "Pega o offset do SP que mostramos para o cliente
        'Pego o offset do mnemonico, e atualizo as tabelas

        Select Case intTipoEstacao
            Case 1, 5, 6
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] Order by Offset ASC ; "
            Case 2, 26
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] Order by Offset ASC ; "
            Case 3
                'continuação não faz nada.
            Case 4
                strQuerySQL = "SELECT * FROM " & strNomeTabela & "_Modbus Where Mostrar = -1 Order by Offset ASC; "
            Case 10
                strQuerySQL = "SELECT * FROM " & strNomeTabela & "_Modbus Order by Offset ASC; "
            Case 11
                strQuerySQL = "SELECT * FROM " & strNomeTabela & "_Modbus Order by Offset ASC; "
            Case 12, 13, 14, 15
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] Order by Offset ASC; "
            Case 19, 34
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 22
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 24, 25
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 27
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 30
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
            Case 31
                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
        End Select

        rsSQLCanal = gdbTrab.OpenRecordset(strQuerySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' MoveLast is needed before RecordCount, because a DAO dynaset only reports the full count
        ' after it has been traversed to the end.
        If Not rsSQLCanal.EOF = True Then
            rsSQLCanal.MoveFirst()
            rsSQLCanal.MoveLast()
            intTotAtribu = rsSQLCanal.RecordCount
        End If
        rsSQLCanal.MoveFirst()
        rsSQLCanal.Close()
        rsSQLCanal = Nothing
        astrData = Nothing
        ' Let B stand for gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 registers per request.
        ' 2B+3 rows give three requests, the last for 3 registers. Exactly 2B rows first give 3
        ' requests with remainder 0, which the next step folds into two full requests of B. Zero
        ' rows give one request for zero registers.
        intNumMsg = intTotAtribu \ gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 + 1
        intContReg = intTotAtribu Mod gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
        If intContReg = 0 And intNumMsg <> 1 Then
            intNumMsg = intNumMsg - 1
            intContReg = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
        End If
        ' Request start addresses always begin at register 0 and advance by B per message,
        ' whatever the lowest Offset in the table. Every message except the last asks for B
        ' registers, and the last asks for intContReg.
        For Nr = 1 To intNumMsg
            If Nr <= intNumMsg - 1 Then
                ' The start register (Nr-1)*B is split into a high byte (integer quotient by
                ' gcstOLXM101_Meter) and a low byte (remainder).
                intOffSet = (Nr - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 \ gcstOLXM101_Meter
                intOffSetLByte = ((Nr - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                intNumRegHByte = 0
                intNumRegLByte = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                ' Six-byte read request: slave id, function 3, start high, start low, count high,
                ' count low. No CRC is added in this function.
                astrData = Chr(gbytID) & Chr(3) & Chr(intOffSet) & Chr(intOffSetLByte) & Chr(intNumRegHByte) & Chr(intNumRegLByte)
            Else
                If intNumMsg = 1 And intContReg <> 0 Then
                    intOffSet = (Nr - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 \ gcstOLXM101_Meter
                    intOffSetLByte = ((Nr - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                Else
                    intOffSet = (Nr - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 \ gcstOLXM101_Meter
                    intOffSetLByte = ((Nr - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                End If
                intNumRegHByte = 0
                intNumRegLByte = intContReg
                astrData = Chr(gbytID) & Chr(3) & Chr(intOffSet) & Chr(intOffSetLByte) & Chr(intNumRegHByte) & Chr(intNumRegLByte)
            End If
            intDadoRecebidoCalc = 0
            sngTemp = 0
            ' The expected reply length is 2 bytes per register plus 5 bytes of address, function,
            ' byte count and CRC. For example, 10 registers expect 25 bytes.
            intDadoRecebidoCalc = (intNumRegHByte * gcstOLXM101_Meter + intNumRegLByte) * 2 + 5

            ' Two attempts per block; intI is also passed as the first argument of
            ' MCO_FunboolEnvRecDado. A failed send/receive or a bad CRC ends the function at once.
            ' A reply of two bytes or fewer, or one with an unexpected function code, falls
            ' through to the intI check at the bottom of the loop, so it is retried once before
            ' failing.
            For intI = 1 To 2
                If MCO_FunboolEnvRecDado(intI, astrData, strDadoRecebido, intDadoRecebidoCalc, False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) = False Then
                    pintTipoErro = 1
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                Else
                    ' The reply passes through MCO_Sub_GeraCRC_TCP_Com before its length and CRC
                    ' are checked.
                    Call MCO_Sub_GeraCRC_TCP_Com(strDadoRecebido)
                    If Len(strDadoRecebido) > 2 Then
                        If MCO_funbool_ComparaCRC(strDadoRecebido) = True Then
                            'Teste para ver se o jumper está em 485 e foi movido para PT100
                            If Asc(Mid(strDadoRecebido, 2, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 And Asc(Mid(strDadoRecebido, 2, 1)) = 3 Then
                                intOffSetAnterior = (Nr - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                                ' intTotAtribu now holds the reply's byte count. The data starts
                                ' at byte 4. The last offset covered is start + count/2 - 1, so a
                                ' 20-byte reply for a block starting at 0 updates rows with Offset
                                ' 0 to 9.
                                intTotAtribu = Asc(Mid(strDadoRecebido, 3, 1))
                                strDadoRecebido = Mid(strDadoRecebido, 4, intTotAtribu)
                                intOffSetFinal = CInt(intOffSetAnterior + intTotAtribu / 2 - 1)
                                strQuerySQL = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Offset >= " & intOffSetAnterior & " AND Offset <= " & intOffSetFinal & " ORDER BY Offset ASC ;"
                                rsSQLCanal = gdbTrab.OpenRecordset(strQuerySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                ' intTotAtribu is reused as a 1-based byte cursor that advances by
                                ' 2 per row. Rows are matched to byte pairs by their position in
                                ' Offset order, not by their Offset value.
                                If Not rsSQLCanal.EOF = True Then
                                    intTotAtribu = 1
                                    While Not rsSQLCanal.EOF
                                        rsSQLCanal.Edit()
                                        ' The length test covers the whole data string, not the
                                        ' bytes left. A row reached with no bytes remaining
                                        ' decodes to 0, because Mid past the end returns an empty
                                        ' string and Asc then raises to LbErro.
                                        If Len(strDadoRecebido) >= 2 Then
                                            intDadoRecebidoCalc = Asc(Mid(strDadoRecebido, intTotAtribu, 1)) * gcstOLXM101_Meter + Asc(Mid(strDadoRecebido, intTotAtribu + 1, 1))
                                            ' A raw value with any bit of gcstOLMonitAllXM152 set
                                            ' is treated as a two's-complement negative. The
                                            ' listed mnemonics for station type
                                            ' gcstAsyncOLSendSPLocal_PSM750, and SALAR for type
                                            ' 30, are kept unsigned.
                                            If intDadoRecebidoCalc And gcstOLMonitAllXM152 Then
                                                If intTipoEstacao = gcstAsyncOLSendSPLocal_PSM750 Then
                                                    If (rsSQLCanal.Fields("Mnemonico").Value = "TOT_OUT1") Or (rsSQLCanal.Fields("Mnemonico").Value = "TOT_OUT2") Or (rsSQLCanal.Fields("Mnemonico").Value = "SPT1_W1") Or (rsSQLCanal.Fields("Mnemonico").Value = "SPT1_W2") Or (rsSQLCanal.Fields("Mnemonico").Value = "SPT2_W1") Or (rsSQLCanal.Fields("Mnemonico").Value = "SPT2_W2") Then
                                                        sngTemp = intDadoRecebidoCalc
                                                    Else
                                                        ' Example: a raw 65526 becomes -1 * (65536 - 65526)
                                                        ' = -10.
                                                        sngTemp = -1 * (65536 - intDadoRecebidoCalc)
                                                    End If
                                                ElseIf intTipoEstacao = 30 Then
                                                    If rsSQLCanal.Fields("Mnemonico").Value = "SALAR" Then
                                                        sngTemp = intDadoRecebidoCalc
                                                    Else
                                                        sngTemp = -1 * (65536 - intDadoRecebidoCalc)
                                                    End If
                                                Else
                                                    sngTemp = -1 * (65536 - intDadoRecebidoCalc)
                                                End If

                                            Else
                                                sngTemp = intDadoRecebidoCalc
                                            End If
                                        End If
                                        ' Values are scaled only for rows flagged TemPontoDecimal.
                                        ' The divisor comes from the decimal-point count read at
                                        ' the start.
                                        If rsSQLCanal.Fields("TemPontoDecimal").Value = True Then
                                            If intTipoEstacao = 1 Or intTipoEstacao = 5 Or intTipoEstacao = 6 Or intTipoEstacao = 2 Or _
                                                intTipoEstacao = gcstAsyncOLSendCalibDM310Span5V Or intTipoEstacao = gcstAsyncOLSendSPLocal_PSM750 Or intTipoEstacao = gcstAsyncOLSendUploadDM310 Or _
                                                (intTipoEstacao >= gcstAsyncOLSendCmdCalibrarZeroAD And intTipoEstacao <= gcstAsyncOLSendCmdCalibrarSpanAD1) _
                                                Or intTipoEstacao = 19 Or intTipoEstacao = gcstAsyncOLSendCalibDM310SpanSAnaTensao Or intTipoEstacao = gcstAsyncOLSendCalibDM310Span88mV Or _
                                                intTipoEstacao = gcstAsyncOLSendCalibDM310Span44mV Or intTipoEstacao = 25 Or _
                                                intTipoEstacao = gcstAsyncOLSendCalibDM310ZeroPT100_350mV Or _
                                                intTipoEstacao = 30 Then
                                                Dim intCanalDP As Integer
                                                intCanalDP = 0
                                                ' The channel index into intCanal is 1 for these
                                                ' station types and 5 for the 4-20 mA type.
                                                ' Otherwise it is the row's own Canal field, which
                                                ' must lie within 0 to intN or indexing raises to
                                                ' LbErro.
                                                If (intTipoEstacao >= gcstAsyncOLSendSPLocal_PSM750 And intTipoEstacao <= gcstAsyncOLSendCmdCalibrarSpanAD1) _
                                                    Or intTipoEstacao = 19 Or intTipoEstacao = gcstAsyncOLSendCalibDM310SpanSAnaTensao Or intTipoEstacao = gcstAsyncOLSendCalibDM310Span88mV Or _
                                                    intTipoEstacao = gcstAsyncOLSendCalibDM310Span44mV Or intTipoEstacao = 25 Or intTipoEstacao = gcstAsyncOLSendCalibDM310ZeroPT100_350mV Or intTipoEstacao = 30 Then
                                                    intCanalDP = 1
                                                ElseIf intTipoEstacao = gcstAsyncOLSendCalibDM310SpanCorrente_20mA Then
                                                    intCanalDP = 5
                                                Else
                                                    intCanalDP = rsSQLCanal.Fields("Canal").Value
                                                End If
                                                intPDX = intCanal(intCanalDP)
                                                ' Counts 1, 2 and 3 divide by 10, 100 and 1000; 0
                                                ' and any other count leave the value as it is.
                                                ' Example: a raw 1234 with count 2 is stored as
                                                ' 12.34.
                                                Select Case intPDX
                                                    Case 0
                                                        'do nothing
                                                    Case 1
                                                        sngTemp = sngTemp / 10
                                                    Case 2
                                                        sngTemp = sngTemp / 100
                                                    Case 3
                                                        sngTemp = sngTemp / 1000
                                                End Select
                                            Else
                                                ' For these two station types, only the ENGH and
                                                ' ENGL rows are scaled, and always by channel 1.
                                                If intTipoEstacao = 19 Or intTipoEstacao = gcstAsyncOLSendCalibDM310SpanSAnaTensao Then
                                                    If rsSQLCanal.Fields("Mnemonico").Value = "ENGH" Or _
                                                        rsSQLCanal.Fields("Mnemonico").Value = "ENGL" Then
                                                        intPDX = intCanal(1)
                                                        Select Case intPDX
                                                            Case 0
                                                                'do nothing
                                                            Case 1
                                                                sngTemp = sngTemp / 10
                                                            Case 2
                                                                sngTemp = sngTemp / 100
                                                            Case 3
                                                                sngTemp = sngTemp / 1000
                                                        End Select
                                                    End If
                                                ElseIf intTipoEstacao = gcstAsyncOLSendCalibDM310SpanCorrente_20mA Then
                                                    ' For the 4-20 mA type, the row's Offset picks which
                                                    ' of the five PD channels supplies its decimal
                                                    ' count. Offsets matching none of the groups keep
                                                    ' intCanalx at 0 and use intCanal(0).
                                                    Dim intCanalx As Integer
                                                    intCanalx = 0
                                                    If rsSQLCanal.Fields("offset").Value >= gcstAsyncOLSendCmdCalibrarZeroAD1 And rsSQLCanal.Fields("offset").Value <= gcstAsyncOLSendCalibDM310Span44mV _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendDM310CorrPT100mAC13 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C6 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310SpanPT100_75mV_Linha _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C4 _
                                                        Or rsSQLCanal.Fields("offset").Value = 0 Then
                                                        intCanalx = 1
                                                    ElseIf rsSQLCanal.Fields("offset").Value >= 25 And rsSQLCanal.Fields("offset").Value <= 32 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendDM310CorrPT100mAC14 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C7 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310PT100Temp _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C5 _
                                                        Or rsSQLCanal.Fields("offset").Value = 1 Then
                                                        intCanalx = 2
                                                    ElseIf rsSQLCanal.Fields("offset").Value >= gcstAsyncOLSendCalibDM310SpanSAnaCorrente And rsSQLCanal.Fields("offset").Value <= gcstAsyncOLSendCmdCalibrarZeroSAna _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendDM310CorrPT100mAC15 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C8 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCmdModbus03 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C6 _
                                                        Or rsSQLCanal.Fields("offset").Value = 2 Then
                                                        intCanalx = 3
                                                    ElseIf rsSQLCanal.Fields("offset").Value >= gcstAsyncOLSendCmdCalibrarSpanSAna And rsSQLCanal.Fields("offset").Value <= gcstAsyncOLSendDM310CorrPT100mAC5 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendDM310CorrPT100mAC16 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C9 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendcmd11 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C7 _
                                                        Or rsSQLCanal.Fields("offset").Value = 3 Then
                                                        intCanalx = 4
                                                    ElseIf rsSQLCanal.Fields("offset").Value >= gcstAsyncOLSendDM310CorrPT100mAC6 And rsSQLCanal.Fields("offset").Value <= gcstAsyncOLSendDM310CorrPT100mAC9 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendDMFile Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C10 _
                                                        Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendDM310TrocaSerial Or rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C8 _
                                                        Or rsSQLCanal.Fields("offset").Value = 4 Then
                                                        intCanalx = 5
                                                        If rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C10 Then
                                                            rsSQLCanal.Fields("offset").Value = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C10
                                                        End If
                                                    End If
                                                    intPDX = intCanal(intCanalx)
                                                    Select Case intPDX
                                                        Case 0
                                                            'do nothing
                                                        Case 1
                                                            sngTemp = sngTemp / 10
                                                        Case 2
                                                            sngTemp = sngTemp / 100
                                                        Case 3
                                                            sngTemp = sngTemp / 1000
                                                    End Select
                                                End If
                                            End If
                                        End If
                                        ' The value is rounded to three decimals before it is
                                        ' stored. The timestamp is text formatted as
                                        ' day/month/two-digit year.
                                        rsSQLCanal.Fields("Valor").Value = System.Math.Round(CDbl(sngTemp), 3)
                                        rsSQLCanal.Fields("Timestamp").Value = VB6.Format(Now, "d/M/yy hh:mm:ss")
                                        ' TAMB rows are divided by gcstAsyncOLSendSPLocal_PSM750
                                        ' after rounding, so the stored value can carry more than
                                        ' three decimals.
                                        If rsSQLCanal.Fields("Mnemonico").Value = "TAMB" Then
                                            rsSQLCanal.Fields("Valor").Value = rsSQLCanal.Fields("Valor").Value / gcstAsyncOLSendSPLocal_PSM750
                                        End If
                                        ' Moves the cursor to the next two-byte register for the
                                        ' next row.
                                        intTotAtribu = intTotAtribu + 2
                                        intTipoInvalidado = rsSQLCanal.Fields("offset").Value
                                        rsSQLCanal.Update(1, False)
                                        rsSQLCanal.MoveNext()
                                    End While
                                End If
                                rsSQLCanal.Close()
                                rsSQLCanal = Nothing
                                ' A decoded block ends the retry loop so the next request block
                                ' can be sent.
                                Exit For
                            Else
                                'TESTE PARA VERIFICAR SE JUMPER ESTA EM PT100 E RECEBE COMO RESPOSTA o comando de 485
                                'E o jumper estiver em PT100 envie comando de porta fechada.
                                If Asc(Mid(strDadoRecebido, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then
                                    pintTipoErro = 1
                                    System.Windows.Forms.Application.UseWaitCursor = False
                                    Exit Function
                                End If
                            End If
                        Else
                            pintTipoErro = 1
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Function
                        End If
                    End If
                End If
                ' Reached only when an attempt did not produce a decoded block. The first attempt
                ' goes round again; the second ends the function as failed.
                If intI > 1 Then
                    pintTipoErro = 1
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If
            Next intI
        Next Nr
        ' Reached only after every request block has been decoded.
        Funbln_UpdateTabelaModbusCmd03 = True

        ' Elapsed seconds for the whole poll, measured with the Timer of seconds since midnight.
        gdblTimeCycle = DateAndTime.Timer - sngTime
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' Runtime errors from any step, including database access and byte decoding, land here. The
' function still returns False and reports error type 1.
LbErro:
        If Not rsSQLCanal Is Nothing Then rsSQLCanal.Close()
        pintTipoErro = 1
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

    End Function


End Module
