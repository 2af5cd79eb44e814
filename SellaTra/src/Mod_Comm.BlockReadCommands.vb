' Lets the program talk to a field device over a serial or Ethernet link and work with the
' device's register data. Funbln_UpdateTabelaModbusCmd1B first reads per-channel decimal-point
' registers. It then sends one block-read command (0x1B) that covers the current equipment's
' "_Modbus" table and writes scaled values and timestamps back into that table.
' FunBlnSendCmdTrocaSerial sends a frame the caller has built, once, while a progress form is
' shown; FunBlnSendCmd11ReportId sends command 0x11 and decodes the device's type,
' firmware-version string and serial number. All three share the global port settings and the
' retry count gbytNumRetrans. Each exchange runs MCO_FunboolEnvRecDado, then
' MCO_Sub_GeraCRC_TCP_Com, then MCO_funbool_ComparaCRC on the received buffer.
Imports Microsoft.VisualBasic.Compatibility

Partial Module Mod_Comm

    'global constant

    'Tipos de Comando

    'Variaveis globais

    Public Function Funbln_UpdateTabelaModbusCmd1B(ByRef pintTipoErro As Integer) As Boolean
        ' Reads the rows of the current equipment's register table in one exchange and stores the
        ' values in that table. Returns True only when the retry loop leaves through its success
        ' branch; every other exit returns False and sets pintTipoErro to 1. z is used twice:
        ' first as the index into the decimal-point array, then as the attempt number passed to
        ' MCO_FunboolEnvRecDado.
        Dim z, i As Integer
        Dim mTempo As Double
        Dim mintTimeOut As Integer
        Dim mintCount As Integer
        Dim mintPosTempBuff As Integer
        Dim mintPosTempBuffCRC As Integer
        Dim mintLenData As Integer
        Dim mintOffset As Integer
        Dim mbytCont As Byte
        Dim mintLenBuff As Integer
        Dim mintTotaRecordset As Integer
        Dim mbytLenDataSend As Short
        Dim mintTempDataSend As Integer
        Dim mintLenTemp As Integer
        Dim mintPosTempBuffPrincipal As Integer

        Dim mintPosTempBuffBuscaCCO As Integer

        Dim mintT1 As Integer
        Dim mintT2 As Integer
        Dim mintT3 As Integer
        Dim mintT4 As Integer
        Dim mintDataTemp As Integer
        '
        Dim rs As DAO.Recordset
        Dim rsSonda As DAO.Recordset
        Dim rsEquip As DAO.Recordset
        Dim srtDataValue As Single
        '
        Dim strValor As String
        Dim istrMascara As String
        Dim strDataOffSet As String
        Dim mTotalCCO As String
        Dim strTempDefineCCO As String
        Dim mintOffSetTempBuffCCO As Integer
        Dim mintPosTempBuffCCO As Integer
        '
        Dim mintState As Integer
        ' Holds the decimal-place count for each channel, indexed by the table's "Canal" field.
        ' Slot 0 is never filled, because z is incremented before each store.
        Dim mbytPontoDecimal() As Integer
        Dim mintDP As Integer
        '
        Dim mblnSonda As Boolean

        Dim mblnTamMax As Boolean

        Dim mintTempoEsperaTX As Integer

        '
        mintPosTempBuffCCO = 0
        mintTimeOut = 0
        mintPosTempBuffBuscaCCO = 0
        mintOffSetTempBuffCCO = 0
        mintPosTempBuff = 0
        mintPosTempBuffCRC = 0
        mintLenData = 0
        mintOffset = 0
        mintPosTempBuffPrincipal = 0
        strValor = 0
        istrMascara = 0
        mTotalCCO = 0
        strDataOffSet = 0
        mbytLenDataSend = 0
        mintLenTemp = 0

        ' The default result; only the code after the retry loop sets it to True.
        Funbln_UpdateTabelaModbusCmd1B = False
        'Atualiza Estado Sistema
        mintState = 1

        'Ajusta comunicação se ela não estiver aberta
        If StrComp(gstrParidade, gcstPar, vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim blnErrorPort As Boolean = False
        Dim strErrDescription As String = ""
        ' The port check runs before any frame is built. On failure the function returns False and
        ' clears gblnIsCommPolling.IsCommPoll.
        Call MCO_SubChecaPortaCom(blnErrorPort, strErrDescription)
        If blnErrorPort Then
            pintTipoErro = 1
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        Else
            ' Connection types below tipoCONEXAO_ETHERNET are set up as serial ports from the baud
            ' rate, the config string and the port number. gblnErrorPortNumber is checked right
            ' after MCO_AjustaPorta.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
                If gblnErrorPortNumber Then
                    pintTipoErro = 1
                    gblnIsCommPolling.IsCommPoll = False
                    Exit Function
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                Call sub_ConnectEneth()
            End If
        End If

        'Atualiza Estado Sistema
        mintState = 2

        Dim mbytTipoEquip As Integer
        Dim mstrTab As String
        Dim mteste As String
        Dim intMaxOlSend As Integer
        mbytTipoEquip = 0
        mstrTab = ""

        ' Runtime errors from here on jump to Sub_Erro. Errors in the port setup above are not
        ' routed there.
        On Error GoTo Sub_Erro

        'Pego equipamento atual
        Call Sub_GetIDandNomeEqui(mbytTipoEquip, mstrTab)

        intMaxOlSend = 0
        ' intMaxOlSend is the number of decimal-point registers to read and the top index of
        ' mbytPontoDecimal. Types not listed here keep 0, so the array gets a single slot and zero
        ' registers are requested.
        Select Case mbytTipoEquip
            Case 1, 6
                intMaxOlSend = gcstAsyncOLSendSPLocal_PSM750
            Case 2, 26
                intMaxOlSend = 16
            Case 5
                intMaxOlSend = 16

        End Select
        ReDim mbytPontoDecimal(intMaxOlSend)
        Dim mTempBufferCCO As String = String.Empty
        ' The PD01 row gives the start offset of the decimal-point registers; with no such row the
        ' read starts at offset 0.
        mteste = "SELECT * FROM [" & mstrTab & "_Modbus] WHERE Mnemonico =  'PD01'  ; "
        rs = gdbTrab.OpenRecordset(mteste, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim lintOffsetPD01 As Integer
        lintOffsetPD01 = 0
        If Not rs.EOF Then
            lintOffsetPD01 = rs.Fields("Offset").Value
        End If
        rs.Close()

        If FunBlnSendGenericCmd03(lintOffsetPD01, intMaxOlSend, mTempBufferCCO) Then
            Dim mbytLen As Byte
            Dim mintErro As Integer
            Dim mintValue As Integer
            z = 0
            ' Byte 3 of the reply is the data byte count. The code drops the three header bytes
            ' and the two trailing CRC bytes before decoding.
            mbytLen = Asc(Mid$(mTempBufferCCO, 3, 1))
            mTempBufferCCO = Mid$(mTempBufferCCO, 4)
            mTempBufferCCO = Left$(mTempBufferCCO, Len(mTempBufferCCO) - 2)
            ' Each register is two bytes, high then low, combined as high * gcstOLXM101_Meter +
            ' low. For a byte count of 8, i takes 1, 3, 5 and 7 and fills mbytPontoDecimal(1) to
            ' (4). A reply with more registers than intMaxOlSend raises an index error, which ends
            ' in Sub_Erro.
            For i = 1 To mbytLen Step 2
                mintValue = 0
                mintValue = (Asc(Mid$(mTempBufferCCO, i, 1))) * gcstOLXM101_Meter + Asc(Mid$(mTempBufferCCO, i + 1, 1))
                z += 1
                mbytPontoDecimal(z) = mintValue
            Next
        End If

        'Pego os valores da tabela
        Select Case mbytTipoEquip
            ' Types 1, 2, 5, 6 and 26 read the whole table in offset order; type 4 reads only rows
            ' whose Mostrar field is -1. For type 3 and unlisted types, mteste still holds the
            ' PD01 query.
            Case 1, 5, 6
                mteste = "SELECT * FROM [" & mstrTab & "_Modbus] ORDER BY Offset ASC ; "
            Case 2, 26
                mteste = "SELECT * FROM [" & mstrTab & "_Modbus] ORDER BY Offset ASC ; "
            Case 3
            Case 4
                mteste = "SELECT * FROM " & mstrTab & "_Modbus Where Mostrar = -1; "
        End Select

        rs = gdbTrab.OpenRecordset(mteste, DAO.RecordsetTypeEnum.dbOpenDynaset)
        mintTotaRecordset = 0
        ' Takes the start offset from the first row and the row count after MoveLast. A DAO
        ' dynaset reports a full RecordCount only after it has moved to the last record.
        If Not rs.EOF Then
            rs.MoveFirst()
            mintPosTempBuffPrincipal = rs.Fields("Offset").Value
            rs.MoveLast()
            mintTotaRecordset = rs.RecordCount
        End If

        'Variaveis Comunicação
        rs.MoveFirst()
        strDataOffSet = vbNullString
        ' Builds the request frame: device ID, command 0x1B, the start offset and the register
        ' count. The offset and the count are each split into a high and a low byte with \ and Mod
        ' by gcstOLXM101_Meter.
        Dim bytDataSend() As String = New String() {Chr(gbytID), Chr(&H1B), Chr(mintPosTempBuffPrincipal \ gcstOLXM101_Meter), Chr(mintPosTempBuffPrincipal Mod gcstOLXM101_Meter), Chr(mintTotaRecordset \ gcstOLXM101_Meter), Chr(mintTotaRecordset Mod gcstOLXM101_Meter)}
        strDataOffSet = String.Concat(bytDataSend)
        'Buffer DataSend
        mbytLenDataSend = 0
        srtDataValue = 0
        ' Sets the expected reply length: two bytes per register plus six bytes for ID, command,
        ' two length bytes and two CRC bytes. For example, 20 rows give 46.
        mbytLenDataSend = CShort(mintTotaRecordset * 2 + 6)

        'Aguarda 10mS para dar uma folga para o PSM
        System.Threading.Thread.Sleep(10)
        'Buffer Temporario
        mTempBufferCCO = vbNullString
        ' Allows up to gbytNumRetrans + 1 attempts. A failed send or receive ends the function at
        ' once. Only a reply of two bytes or fewer, or one whose byte 2 matches neither branch
        ' below, leads to another attempt.
        For z = 1 To (gbytNumRetrans + 1)
            '
            mTempo = DateAndTime.Timer
            If Not MCO_FunboolEnvRecDado(CType(z, Byte), strDataOffSet, mTempBufferCCO, mbytLenDataSend, False, 500) Then
                'Atualiza Estado Sistema
                pintTipoErro = 1
                Application.UseWaitCursor = False
                Exit Function
            Else
                Call MCO_Sub_GeraCRC_TCP_Com(mTempBufferCCO)
                If Len(mTempBufferCCO) > 2 Then
                    If MCO_funbool_ComparaCRC(mTempBufferCCO) Then
                        ' Byte 2 of the reply is compared with the two code constants. The result
                        ' decides between decoding the data and the range-error test in the Else
                        ' branch.
                        If Not Asc(Mid(mTempBufferCCO, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroCu10 And Asc(Mid(mTempBufferCCO, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_350mV Then

                            mintLenBuff = 0
                            ' Reply bytes 3 and 4 give the data length. The buffer is cut to that
                            ' many bytes starting at byte 5, which drops the header and the CRC.
                            mintLenBuff = Asc(Mid(mTempBufferCCO, 3, 1)) * gcstOLXM101_Meter + Asc(Mid(mTempBufferCCO, 4, 1))
                            mTempBufferCCO = Mid(mTempBufferCCO, 5, mintLenBuff)
                            '
                            Dim mTempcomandDef As String()

                            ' Selects only the rows inside the offset window that was requested.
                            ' Each row takes the next two reply bytes whatever its Offset value,
                            ' so rows line up with registers only when the offsets in the window
                            ' have no gaps.
                            mTempcomandDef = (New String() {"SELECT * FROM [", mstrTab, "_Modbus] WHERE Offset >= ", mintPosTempBuffPrincipal, " AND Offset <= ", mintPosTempBuffPrincipal + mintTotaRecordset - 1, " ORDER BY Offset ASC ;"})
                            mteste = String.Concat(mTempcomandDef)
                            rs = gdbTrab.OpenRecordset(mteste, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            mintPosTempBuffBuscaCCO = 0
                            If Not rs.EOF Then
                                mintPosTempBuffCCO = 1
                                Do While Not rs.EOF
                                    rs.Edit()

                                    If Len(mTempBufferCCO) > 2 Then
                                        'Pega valor recebido
                                        mintDataTemp = Asc(Mid(mTempBufferCCO, mintPosTempBuffCCO, 1)) * gcstOLXM101_Meter + Asc(Mid(mTempBufferCCO, mintPosTempBuffCCO + 1, 1))
                                        ' When mintDataTemp shares a bit with gcstOLMonitAllXM152,
                                        ' the value becomes negative: -(65536 - value). For
                                        ' example, 65535 gives -1 and 65436 gives -100.
                                        If mintDataTemp And gcstOLMonitAllXM152 Then
                                            srtDataValue = -1 * (65536 - mintDataTemp)
                                        Else
                                            srtDataValue = mintDataTemp
                                        End If
                                    End If

                                    ' Only these equipment types apply decimal scaling, and only
                                    ' on rows flagged TemPontoDecimal. The row's Canal field must
                                    ' lie within 0..intMaxOlSend. For example, a raw 1234 with 2
                                    ' places is stored as 12.34. A count other than 1, 2 or 3
                                    ' leaves the value unscaled.
                                    If mbytTipoEquip = 1 Or mbytTipoEquip = 2 Or mbytTipoEquip = 26 Or mbytTipoEquip = 5 Or mbytTipoEquip = 6 Then
                                        If rs.Fields("TemPontoDecimal").Value = True Then
                                            mintDP = mbytPontoDecimal(rs.Fields("Canal").Value)
                                            'Converte Ponto Decimal
                                            Select Case mintDP
                                                Case 0
                                                Case 1
                                                    srtDataValue = srtDataValue / 10
                                                Case 2
                                                    srtDataValue = srtDataValue / 100
                                                Case 3
                                                    srtDataValue = srtDataValue / 1000
                                            End Select

                                        End If
                                    End If

                                    'Valor
                                    rs.Fields("Valor").Value = Math.Round(srtDataValue, 3)
                                    mintPosTempBuffCCO = mintPosTempBuffCCO + 2

                                    'Valor
                                    mintPosTempBuffBuscaCCO = rs.Fields("offset").Value
                                    ' Every row updated in this pass gets a text timestamp with
                                    ' the day before the month.
                                    rs.Fields("Timestamp").Value = VB6.Format(Date.Now, "d/M/yy hh:mm:ss")
                                    ' The TAMB row is divided by gcstAsyncOLSendSPLocal_PSM750
                                    ' after rounding, so its stored value can have more than three
                                    ' decimals.
                                    If rs.Fields("Mnemonico").Value = "TAMB" Then
                                        rs.Fields("Valor").Value = rs.Fields("Valor").Value / gcstAsyncOLSendSPLocal_PSM750
                                    End If

                                    'Atualizo valores
                                    rs.Update(1, False)
                                    rs.MoveNext()
                                Loop
                            End If
                            rs.Close()
                            ' gdblTimeCycle holds the seconds from the start of this attempt to
                            ' the end of the table update. Timer counts seconds since midnight, so
                            ' a cycle that crosses midnight gives a negative value.
                            gdblTimeCycle = DateAndTime.Timer - mTempo
                            Exit For
                        Else
                            ' Only this code is treated as a range error and ends the function.
                            ' Any other code falls through to the retry check below.
                            If Asc(Mid(mTempBufferCCO, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroCu10 Then
                                'Erro de faixa
                                pintTipoErro = 1
                                Application.UseWaitCursor = False
                                Exit Function
                            End If

                        End If
                    Else
                        'Erro de CRC
                        pintTipoErro = 1
                        Application.UseWaitCursor = False
                        Exit Function
                    End If
                End If
                'Atualiza Estado Sistema
                If z > gbytNumRetrans Then
                    pintTipoErro = 1
                    Application.UseWaitCursor = False
                    Exit Function
                End If

            End If
        Next

        'Atualiza Estado Sistema
        Funbln_UpdateTabelaModbusCmd1B = True
        Application.UseWaitCursor = False

        Exit Function

' Reached by any runtime error after On Error, including DAO query failures. The result stays
' False.
Sub_Erro:
        pintTipoErro = 1
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Sends a frame the caller has already built in a single attempt, with frmPrgBar and the
    ''' status-bar gauge shown. It does not prepare the port, so MCO_SubChecaPortaCom and
    ''' MCO_AjustaPorta must have run earlier. Returns True only when the reply passes the CRC check
    ''' and its byte 2 is not &amp;HC0.
    ''' </summary>
    Public Function FunBlnSendCmdTrocaSerial(ByVal pstrBufferOut As String) As Boolean
        Dim z, i As Integer
        Dim blnCloseComLoop As Boolean
        Dim mTempo As Double
        Dim mintCount As Integer
        Dim mintTotalGroup As Integer
        Dim mlngLenDataInBuff As Long
        Dim mintRetPoll As Integer
        Dim mstrTempBuff As String
        Dim mstrTempBufferError As String
        Dim mIsResposta As String
        Dim mstrTempTimeInBuff As String
        Dim intTime As Integer
        Dim strData As String

        Dim lintTimeOo As Integer
        Dim bytDataSend() As String

        Dim astrDataVersao() As String

        Dim mintTimeOutComRx As Integer
        Dim mintTimeOutComRxCount As Integer

        blnCloseComLoop = False
        i = 0

        FunBlnSendCmdTrocaSerial = False

        'Update Progress Bar
        Application.UseWaitCursor = True

        'Update Progress Bar
        On Error GoTo Sub_Erro
        ' The form is shown after On Error is set, so a failure from here on closes it in
        ' Sub_Erro.
        frmPrgBar.Show()

        Call sub_EnableImg(True)

        'Define Ordem TX/RX
        With frmPrgBar
            'RX ON
            .imgRXOff.BringToFront()
        End With

        ' Sizes the progress bar and the status-bar gauge for one step and advances them to that
        ' step before the frame is sent.
        Call sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        mlngLenDataInBuff = 0

        Call sub_RxTxImg(False)
        mlngLenDataInBuff = mlngLenDataInBuff + 1
        Call sub_UpdatePrgBar(mlngLenDataInBuff, False)
        frmMain.sbStatusBar_Panel3.Value = mlngLenDataInBuff

        Dim mintTimeOutRX As Integer
        Dim mintTimeOutRXCount As Integer
        mintTimeOutRX = 0
        mintTimeOutRXCount = 0
        ' Passes 10 in the argument slot of MCO_FunboolEnvRecDado that the other functions use for
        ' the expected reply length.
        mintTimeOutRX = 10
        mstrTempBuff = ""
        ' Runs once. Leaving with Exit For on a good reply is the only way to skip the failure
        ' message further down.
        For i = 1 To 1

            If Not MCO_FunboolEnvRecDado(CType(i, Byte), pstrBufferOut, mstrTempBuff, CType(mintTimeOutRX, Short), False, 500) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            'Se interface ethernete e LANNETORAccess não usar achar sleep
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Call Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(mstrTempBuff)

            Dim intStatusAlarme As Integer
            'adicionei a funcao Len(mstrTempBuff) > 2
            If Len(mstrTempBuff) > 2 Then
                If MCO_funbool_ComparaCRC(mstrTempBuff) Then
                    ' A byte 2 of &HC0 ends the function with False and no message. Any other byte
                    ' 2, with a good CRC, counts as success.
                    If Not Asc(Mid(mstrTempBuff, 2, 1)) = &HC0 Then
                        Exit For

                    Else

                        If Asc(Mid(mstrTempBuff, 2, 1)) = &HC0 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    End If
                Else

                    ' A CRC mismatch shows a localized message. GetStrings receives a base string
                    ' index plus gintLanguage as the offset.
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C3 + gintLanguage), MsgBoxStyle.Information)

                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If

            ' Reached when the reply is two bytes or shorter; a message is shown and the function
            ' returns False.
            If i > 0 Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        ' On success the form is closed and the gauge hidden before True is returned.
        frmPrgBar.Close()

        'Update Progress Bar
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBlnSendCmdTrocaSerial = True
        Application.UseWaitCursor = False
        Exit Function

' Closes the same UI elements as the failure paths; the result stays False.
Sub_Erro:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        'Update Progress Bar
        Application.UseWaitCursor = False

        Exit Function

    End Function

    ''' <summary>
    ''' Sends command 0x11 to device pintID and decodes its identification reply. On success it
    ''' returns True and sets pintSerialNumber. The type name comes from the Equipamento table in
    ''' gdbConst, and SubReadComd51 supplies the configuration and the date/time.
    ''' </summary>
    Public Function FunBlnSendCmd11ReportId(ByVal pintID As Integer, ByRef pintSerialNumber As Integer) As Boolean
        Dim z, i As Integer

        Dim strData As String

        Dim lintTimeOo As Integer
        Dim bytDataSend() As String

        FunBlnSendCmd11ReportId = False

        System.Windows.Forms.Application.UseWaitCursor = True

        ' Prepares the port the same way as Funbln_UpdateTabelaModbusCmd1B, except that a
        ' port-check error is shown in a message box here.
        If StrComp(gstrParidade, gcstPar, vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim blnErrorPort As Boolean = False
        Dim strErrDescription As String = Nothing
        Call MCO_SubChecaPortaCom(blnErrorPort, strErrDescription)
        If blnErrorPort Then
            MsgBox(strErrDescription, MsgBoxStyle.Critical, gcstPrgExcp)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        Else
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
                If gblnErrorPortNumber Then
                    gblnIsCommPolling.IsCommPoll = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                Call sub_ConnectEneth()
            End If
        End If
        Dim strDataOffSet As String
        ' The request holds only the device ID and the command byte 0x11, with no data bytes.
        strDataOffSet = Chr(pintID) & Chr(&H11)
        Dim mstrTempBufferCCO As String
        mstrTempBufferCCO = String.Empty
        i = 0
        ' Allows up to gbytNumRetrans + 1 attempts. Every path that sees a reply longer than two
        ' bytes leaves the loop, so another attempt happens only after a reply of two bytes or
        ' fewer.
        For i = 1 To (gbytNumRetrans + 1)
            mstrTempBufferCCO = Nothing
            If Not MCO_FunboolEnvRecDado(CType(i, Byte), strDataOffSet, mstrTempBufferCCO, CType(gcstAsyncOLSendCmdCalibrarSpanAD1, Short), False, 500) Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 + gintLanguage))
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(mstrTempBufferCCO)

            If Len(mstrTempBufferCCO) > 2 Then
                If MCO_funbool_ComparaCRC(mstrTempBufferCCO) Then
                    ' A byte 2 equal to gcstAsyncOLSendCalibX210CorrPT100_800_C10 leaves the loop
                    ' with False.
                    If Not Asc(Mid(mstrTempBufferCCO, 2, 1)) = gcstAsyncOLSendCalibX210CorrPT100_800_C10 Then
                        Dim mbytLen As Integer
                        Dim mbytID As Integer
                        Dim mstrString As String
                        Dim mbytIDVersao As Integer
                        Dim mbytIDSubVersao As Integer
                        Dim mbytNumSerialVer As Integer
                        Dim mbytNumSerial As Integer
                        Dim mintSerialNumber As Integer
                        Dim mstrConfiguration As String
                        Dim mstrDataHora As String

                        Dim mblnMaisdeUmEqui As Boolean
                        Dim mstrSelVersao As String
                        Dim mstrFirmwarevesion As String
                        Dim mrsBuscaEq As DAO.Recordset
                        Dim mintStatusKM710 As Integer
                        Dim mintStatus As Integer
                        Dim mCmdLook As cmdlook

                        mbytIDVersao = 0
                        mbytIDSubVersao = 0
                        mstrString = ""
                        mbytNumSerialVer = 0
                        mbytNumSerial = 0
                        mintStatusKM710 = 0
                        mstrFirmwarevesion = ""
                        mintSerialNumber = 0
                        mstrConfiguration = ""
                        mstrDataHora = ""
                        mblnMaisdeUmEqui = False
                        mintStatus = 0
                        mstrSelVersao = String.Empty

                        ' The reply is rejected with False unless byte 4 is &HDE and the length in
                        ' byte 3 is at least 8.
                        mbytID = Asc(Mid(mstrTempBufferCCO, 4, 1))
                        If Not mbytID = &HDE Then
                            Exit For
                        End If
                        mbytLen = Asc(Mid(mstrTempBufferCCO, 3, 1))
                        If Not mbytLen >= 8 Then
                            Exit For
                        End If

                        ' Bytes 6 and 7 form the equipment ID (high * gcstOLXM101_Meter + low).
                        ' That ID chooses how the rest of the reply is decoded and which
                        ' Equipamento row names the device. Bytes 8 and 9 become the first two
                        ' parts of the firmware string.
                        mbytIDVersao = Asc(Mid(mstrTempBufferCCO, 5, 1))
                        mbytIDSubVersao = (Asc(Mid(mstrTempBufferCCO, 6, 1)) * gcstOLXM101_Meter) + Asc(Mid(mstrTempBufferCCO, 7, 1))
                        mbytNumSerialVer = Asc(Mid(mstrTempBufferCCO, 8, 1))
                        mbytNumSerial = Asc(Mid(mstrTempBufferCCO, 9, 1))

                        ' For IDs 1, 4, 5 and 6, the third part is read only when the first two
                        ' parts are at least 2 and 1; otherwise mintStatusKM710 stays -1 and the
                        ' string has two parts. For example, 3 and 7 with a third byte of 12 give
                        ' "03.07.12", while 1 and 0 give "01.00". Each part is padded to two
                        ' digits, and values above 99 print in full.
                        If mbytIDSubVersao = 1 Or mbytIDSubVersao = 4 Or mbytIDSubVersao = 5 Or mbytIDSubVersao = 6 Then
                            mintStatusKM710 = -1
                            If mbytNumSerialVer >= 2 And mbytNumSerial >= 1 Then
                                mintStatusKM710 = Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendCmdCalibrarZeroAD, 1))
                            End If
                            If mbytNumSerialVer < 10 Then
                                mstrFirmwarevesion = "0" & mbytNumSerialVer.ToString
                            Else
                                mstrFirmwarevesion = mbytNumSerialVer.ToString
                            End If
                            If mbytNumSerial < 10 Then
                                mstrFirmwarevesion = mstrFirmwarevesion & ".0" & mbytNumSerial.ToString
                            Else
                                mstrFirmwarevesion = mstrFirmwarevesion & "." & mbytNumSerial.ToString
                            End If
                            If Not mintStatusKM710 = -1 Then
                                If mintStatusKM710 < 10 Then
                                    mstrFirmwarevesion = mstrFirmwarevesion & ".0" & mintStatusKM710.ToString
                                Else
                                    mstrFirmwarevesion = mstrFirmwarevesion & "." & mintStatusKM710.ToString
                                End If
                            End If

                        ElseIf mbytIDSubVersao = 2 Or mbytIDSubVersao = 10 Or mbytIDSubVersao = 12 Or mbytIDSubVersao = 13 Or mbytIDSubVersao = 14 Or _
                            mbytIDSubVersao = 15 Or mbytIDSubVersao = 19 Or mbytIDSubVersao = 22 Or mbytIDSubVersao = 24 Or mbytIDSubVersao = 25 Or _
                            mbytIDSubVersao = 27 Or mbytIDSubVersao = 26 Or mbytIDSubVersao = 30 Or mbytIDSubVersao = 31 Or mbytIDSubVersao = 34 Then
                            ' For this list of IDs the third firmware part is always read.
                            ' mintStatus comes from the byte at position
                            ' gcstAsyncOLSendCmdCalibrarSpanAD.
                            mintStatusKM710 = Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendCmdCalibrarZeroAD, 1))
                            If mbytNumSerialVer < 10 Then
                                mstrFirmwarevesion = "0" & mbytNumSerialVer.ToString
                            Else
                                mstrFirmwarevesion = mbytNumSerialVer.ToString
                            End If
                            If mbytNumSerial < 10 Then
                                mstrFirmwarevesion = mstrFirmwarevesion & ".0" & mbytNumSerial.ToString
                            Else
                                mstrFirmwarevesion = mstrFirmwarevesion & "." & mbytNumSerial.ToString
                            End If
                            If mintStatusKM710 < 10 Then
                                mstrFirmwarevesion = mstrFirmwarevesion & ".0" & mintStatusKM710.ToString
                            Else
                                mstrFirmwarevesion = mstrFirmwarevesion & "." & mintStatusKM710.ToString
                            End If
                            mintStatus = Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendCmdCalibrarSpanAD, 1))
                        ElseIf (mbytIDSubVersao = 11) Then
                            ' ID 11 builds the firmware string and mintStatus the same way as the
                            ' list above. It also sets gintIndexMenuKM710 from two bytes and
                            ' gintStatusAlarmeKM710 from byte 16.
                            mintStatusKM710 = Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendCmdCalibrarZeroAD, 1))
                            If mbytNumSerialVer < 10 Then
                                mstrFirmwarevesion = "0" & mbytNumSerialVer.ToString
                            Else
                                mstrFirmwarevesion = mbytNumSerialVer.ToString
                            End If
                            If mbytNumSerial < 10 Then
                                mstrFirmwarevesion = mstrFirmwarevesion & ".0" & mbytNumSerial.ToString
                            Else
                                mstrFirmwarevesion = mstrFirmwarevesion & "." & mbytNumSerial.ToString
                            End If
                            If mintStatusKM710 < 10 Then
                                mstrFirmwarevesion = mstrFirmwarevesion & ".0" & mintStatusKM710.ToString
                            Else
                                mstrFirmwarevesion = mstrFirmwarevesion & "." & mintStatusKM710.ToString
                            End If
                            mintStatus = Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendCmdCalibrarSpanAD, 1))
                            gintIndexMenuKM710 = (Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendCmdCalibrarZeroAD1, 1)) * gcstOLXM101_Meter) + Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendCmdCalibrarSpanAD1, 1))
                            gintStatusAlarmeKM710 = Asc(Mid(mstrTempBufferCCO, 16, 1))
                        Else
                            ' Any other equipment ID leaves the loop with False.
                            Exit For
                        End If

                        ' The Equipamento lookup gives a type name and version; with no matching
                        ' row the name stays empty and the function can still succeed.
                        mstrSelVersao = "SELECT * FROM Equipamento WHERE Id = " & mbytIDSubVersao & " ;"
                        mrsBuscaEq = gdbConst.OpenRecordset(mstrSelVersao, DAO.RecordsetTypeEnum.dbOpenDynaset)
                        If Not mrsBuscaEq.EOF Then
                            mstrString = mrsBuscaEq.Fields("Nome").Value.ToString & "/V" & mrsBuscaEq.Fields("Versao").Value.ToString
                        End If
                        ' The serial number is two bytes at fixed positions, combined as high *
                        ' gcstOLXM101_Meter + low.
                        mintSerialNumber = (Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendSPLocal_PSM750, 1)) * gcstOLXM101_Meter) + Asc(Mid(mstrTempBufferCCO, gcstAsyncOLSendUploadDM310, 1))


                        ' SubReadComd51 fills the configuration and the date/time text and sets
                        ' mblnMaisdeUmEqui. When that flag is True, the function returns False and
                        ' pintSerialNumber is left unchanged.
                        Call SubReadComd51(pintID, mstrConfiguration, mstrDataHora, mbytIDSubVersao, mblnMaisdeUmEqui, mstrFirmwarevesion, mbytID)

                        If mblnMaisdeUmEqui Then
                            Exit For
                        End If

                        With mCmdLook
                            .intID = pintID
                            .strTipoEquipamento = mstrString
                            .intTipoEquipamento = mbytIDSubVersao
                            .strLANNETOR = "LANNETOR"
                            .strFirmwareVersion = mstrFirmwarevesion
                            .intSerialNumber = mintSerialNumber
                            .strConfiguration = mstrConfiguration
                            .strDataHora = mstrDataHora
                            .intStatus = mintStatus
                        End With
                        ' The serial number is the only decoded value handed back through a
                        ' parameter.
                        pintSerialNumber = mintSerialNumber

                        FunBlnSendCmd11ReportId = True
                        Exit For
                    Else
                        Exit For
                    End If
                Else
                    'Erro de CRC
                    Exit For
                End If
            End If

            If i > gbytNumRetrans Then
            End If
        Next

        ' Every exit from the loop passes here. The result stays False unless the success branch
        ' set it to True.
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

    End Function

End Module
