' Reads a device's communication settings (ID, baud rate, parity and response delay) over Modbus
' and fills the form's current-value boxes and new-value selectors. Both functions take their port
' settings from shared globals such as gstrParidade, gbytTipoConexao and gstrBaudRate, open a
' serial port or a TCP link, and show the wait cursor while they work. Fun_BlnReadCommPrm sends
' one single-register request per setting, with register addresses chosen by model ID.
' Fun_BlnReadCommPrmXM210 sends one seven-register request starting at the database offset of the
' "ID" mnemonic and fills two channels. Each reply is checked for length, CRC and slave address,
' then turned into big-endian 16-bit values that index the BaudRate and Paridade tables.
Imports DAO

Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''
    'LE OS QUATRO PARAMETROS (ID, BanteRate, Paridade e DELAY DE RESPOSTA) PARA modelos DIFERENTES DO XM210, voltando com o endereco inicial zero, ou seja, busca na planta modbus.
    '23/08/2011
    Public Function Fun_BlnReadCommPrm(ByVal pintAddress As Integer, ByVal pintID As Integer) As Boolean
        ' Returns True only at the normal end, after every register in the model's list has been
        ' read. Every other path returns False, including Exit Function, which leaves the default
        ' value. For IDs 2, 3 and 26, and any ID not listed below, lintTmp4 stays 0, so the read
        ' loop runs zero times and the function reports success without sending a request.
        Dim lintTentativa As Integer
        Dim lblTemp As Boolean
        lintTentativa = 0
        Dim lintTmp1 As Integer
        Dim lintTmp2 As Integer
        Dim lintTmp3 As Integer
        Dim lintTmp4 As Integer
        Dim lintTmp5 As Integer
        Dim lintTmp6 As Integer
        Dim lintValor As Integer = 0

        lintTmp2 = 0
        Dim lintTmpIndexP1 As Integer
        Dim lrstBaudRate As Recordset
        Dim lrstParidade As Recordset
        Dim lstrReceivedPacket As String = String.Empty
        Dim lstrCommand As String = String.Empty
        Dim lstrErrorMessage As String = String.Empty
        Dim lstrSQL As String = String.Empty

        'Configura porta 
        On Error GoTo L1
        ' Refuses to start while polling is active, so this exchange does not compete with the
        ' poller for the port.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
            Return False
        End If
        ' The case-insensitive match maps "even" or "odd" in any case to E or O parity. Any other
        ' value, including "NONE", gives N. The data bits and stop bits are always 8 and 1.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        'Verifica porta COM
        lblTemp = False
        lstrErrorMessage = Nothing
        ' lblTemp is cleared first so that only the check can set it. When the check sets it, its
        ' message is shown and nothing is sent.
        MCO_SubChecaPortaCom(lblTemp, lstrErrorMessage)
        If lblTemp Then
            MsgBox(lstrErrorMessage, MsgBoxStyle.Critical, gcstPrgExcp)
            Return False
        End If

        ' Connection types below tipoCONEXAO_ETHERNET are treated as serial and the type equal to
        ' it as TCP. For any higher value neither branch opens a link.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            '---------------------COMUNICACAO SERIAL--------------------
            'Abre porta 
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            ' MCO_AjustaPorta reports failure through the global gblnErrorPortNumber rather than a
            ' return value.
            If gblnErrorPortNumber Then
                Return False
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            'CONEXAO TCP
            sub_ConnectEneth()
        End If


        ' Every exit after this point, including the L1 error path, sets UseWaitCursor back to
        ' False.
        Application.UseWaitCursor = True


        lstrCommand = Nothing
        lintTmpIndexP1 = 0
        lintTmp4 = 0 'Quantidade de parametros
        lintTmp1 = 0 'ID
        lintTmp6 = 0 'BaudRate
        lintTmp3 = 0 'Paridade
        lintTmp5 = 0 'Delay de resposta
        ' For each model this sets the number of registers to read (lintTmp4) and the register
        ' address of each setting. Example: model 10 reads registers 11, 12, 13 and 14 as ID,
        ' baud, parity and delay. Models 1, 5 and 6 read three registers, with no delay. Model 4
        ' reads two, ID and baud only.
        Select Case pintID
            Case 1, 5, 6
                lintTmp4 = 3
                lintTmp1 = 23
                lintTmp6 = 24
                lintTmp3 = 25

            Case 2, 26

            Case 3
            Case 4
                lintTmp4 = 2
                lintTmp1 = 26
                lintTmp6 = 27
            Case 10
                lintTmp4 = 4
                lintTmp1 = 11
                lintTmp6 = 12
                lintTmp3 = 13
                lintTmp5 = 14
            Case 11
                lintTmp4 = 4
                lintTmp1 = 12
                lintTmp6 = 13
                lintTmp3 = 14
                lintTmp5 = 15
            Case 12, 13, 14, 15
                lintTmp4 = 4
                lintTmp1 = 22
                lintTmp6 = 23
                lintTmp3 = 24
                lintTmp5 = 25
            Case 22
                lintTmp4 = 4
                lintTmp1 = 7
                lintTmp6 = 8
                lintTmp3 = 9
                lintTmp5 = 10
            Case 24, 25
                lintTmp4 = 4
                lintTmp1 = 7
                lintTmp6 = 8
                lintTmp3 = 9
                lintTmp5 = 10
            Case 27
                lintTmp4 = 4
                lintTmp1 = 7
                lintTmp6 = 8
                lintTmp3 = 9
                lintTmp5 = 10
            Case 30
                lintTmp4 = 4
                lintTmp1 = 13
                lintTmp6 = 14
                lintTmp3 = 15
                lintTmp5 = 16
            Case 31
                lintTmp4 = 4
                lintTmp1 = 10
                lintTmp6 = 11
                lintTmp3 = 12
                lintTmp5 = 13
        End Select

        'LE OS DADOS
        For lintTmp2 = 1 To lintTmp4
            ' Builds a Modbus function 3 request: slave address, function 3, start address (high
            ' byte 0, low byte from the table) and a quantity of one register. Register addresses
            ' must therefore fit in a single byte.
            Select Case lintTmp2
                Case 1, 5
                    lstrCommand = Chr(pintAddress) + Chr(3) + Chr(0) + Chr(lintTmp1) + Chr(0) + Chr(1)
                Case 2
                    lstrCommand = Chr(pintAddress) + Chr(3) + Chr(0) + Chr(lintTmp6) + Chr(0) + Chr(1)
                Case 3
                    lstrCommand = Chr(pintAddress) + Chr(3) + Chr(0) + Chr(lintTmp3) + Chr(0) + Chr(1)
                Case 4
                    lstrCommand = Chr(pintAddress) + Chr(3) + Chr(0) + Chr(lintTmp5) + Chr(0) + Chr(1)
            End Select

            ' A single pass. Exit For moves on to the next register, and every other path through
            ' the body ends the function.
            For lintTentativa = 1 To 1
                lstrReceivedPacket = Nothing
                ' Expects a 7-byte reply: address, function, byte count, two data bytes and two
                ' CRC bytes. A failed exchange shows an error and returns False at once.
                If Not (MCO_FunboolEnvRecDado(lintTentativa, lstrCommand, lstrReceivedPacket, 7, False, 500)) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                    Return False
                End If
                ' Only the serial path pumps UI messages here.
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    'poll
                    Application.DoEvents()
                End If

                ' Called on the reply before the length and CRC checks below.
                MCO_Sub_GeraCRC_TCP_Com(lstrReceivedPacket)
                ' A reply of two characters or fewer counts as no answer and drops to the final
                ' failure message.
                If Len(lstrReceivedPacket) > 2 Then

                    If MCO_funbool_ComparaCRC(lstrReceivedPacket) Then
                        ' The reply must come from the addressed slave. Otherwise control skips
                        ' the decoding and reaches the exception check at the end of this block.
                        If Asc(Mid(lstrReceivedPacket, 1, 1)) = pintAddress Then
                            ' 131 is function 3 with the high bit set, the Modbus exception reply.
                            ' Here it skips this register without a message, and its controls keep
                            ' their previous values.
                            If (Asc(Mid(lstrReceivedPacket, 2, 1)) = 131) Then
                                Exit For
                            End If
                            If lintTmp2 = 1 Then
                                'Le ID
                                lintValor = Asc(Mid(lstrReceivedPacket, 4, 1)) * 256 + Asc(Mid(lstrReceivedPacket, 5, 1))
                                txtAtualIDP1.Text = CStr(lintValor)
                                cmbNovoIDP1.SelectedIndex = lintValor - 1
                            ElseIf lintTmp2 = 2 Then 'LE BAUDRATE
                                ' The raw baud register is decoded the same way. For the
                                ' four-register models it is shifted by 3 before the table lookup,
                                ' so a raw value of 1 looks up BaudRate Index 4.
                                lintValor = Asc(Mid(lstrReceivedPacket, 4, 1)) * 256 + Asc(Mid(lstrReceivedPacket, 5, 1))
                                'CASO CONTRARIO DA ERRADO PACAK OS INDEX NO DB SAO DIFERENTES
                                If (pintID = 10) Or (pintID = 11) Or (pintID >= 12) And (pintID <= 15) Or (pintID = 22) Or (pintID = 24) Or (pintID = 25) Or (pintID = 27) Or (pintID = 30) Or (pintID = 31) Then
                                    lintValor = lintValor + 3
                                End If
                                ' Keeps the shifted baud index so that the delay step, which is
                                ' read later, can pick its minimum from it.
                                lintTmpIndexP1 = lintValor

                                ' The Index filter is built by concatenating the integer into the
                                ' SQL text.
                                lstrSQL = "SELECT * FROM BaudRate " & _
                                                "WHERE Index = " & lintValor & " ; "
                                lrstBaudRate = gdbConst.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)

                                ' With no matching row the current-baud box keeps its old text,
                                ' but the combo below is still set.
                                If Not lrstBaudRate.EOF Then
                                    txtAtualBaudRateP1.Text = CStr(lrstBaudRate.Fields("Taxa").Value)
                                End If
                                lrstBaudRate.Close()

                                ' Maps back to a combo index. Model 4 uses the raw value minus 2,
                                ' and shifted models subtract the 3 again, which gives the raw
                                ' value. Other models use the raw value as it is.
                                If pintID = 4 Then
                                    cmbNovoBaudRateP1.SelectedIndex = lintValor - 2
                                ElseIf (pintID = 10) Or (pintID = 11) Or (pintID >= 12) And (pintID <= 15) Or (pintID = 22) Or (pintID = 24) Or (pintID = 25) Or (pintID = 27) Or (pintID = 30) Or (pintID = 31) Then
                                    cmbNovoBaudRateP1.SelectedIndex = lintValor - 3
                                Else
                                    cmbNovoBaudRateP1.SelectedIndex = lintValor
                                End If
                            ElseIf lintTmp2 = 3 Then 'LE PARIDADE
                                ' The raw parity value is used directly as both the Paridade table
                                ' Index and the combo index.
                                lintValor = Asc(Mid(lstrReceivedPacket, 4, 1)) * 256 + Asc(Mid(lstrReceivedPacket, 5, 1))
                                lstrSQL = "SELECT * FROM Paridade " & _
                                                "WHERE Index = " & lintValor & " ; "
                                ' Opened and closed within this step, as the baud recordset is, so
                                ' no recordset stays open across loop passes.
                                lrstParidade = gdbConst.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)

                                If Not lrstParidade.EOF Then
                                    txtAtualParidadeP1.Text = CStr(lrstParidade.Fields("Paridade").Value)
                                End If
                                lrstParidade.Close()

                                cmbNovoParidadeP1.SelectedIndex = lintValor
                            Else
                                'LE DR
                                lintTmp1 = Asc(Mid(lstrReceivedPacket, 4, 1)) * 256 + Asc(Mid(lstrReceivedPacket, 5, 1))
                                ' lintTmp1 is reused for the delay because the ID address is no
                                ' longer needed. Only four-register models read a delay, and all
                                ' of them pass this test.
                                If (pintID = 10) Or (pintID = 11) Or (pintID >= 12) And (pintID <= 15) Or (pintID = 22) Or (pintID = 24) Or (pintID = 25) Or (pintID = 27) Or (pintID = 30) Or (pintID = 31) Then

                                    ' lintTmpIndexP1 - 3 is the raw baud value, and it sets the
                                    ' smallest allowed delay: 0 gives 11 (or 5 for models 12–15),
                                    ' 1 gives 5, 2 gives 2, 3 gives 1 and 4 gives 0. Example: raw
                                    ' baud 2 with delay 7 gives Minimum 2 and Value 7. Any other
                                    ' baud value jumps to L1.
                                    If lintTmpIndexP1 - 3 = 0 Then
                                        If (pintID >= 12) And (pintID <= 15) Then
                                            ' Minimum is set before Value. A delay below the new
                                            ' minimum raises an error that On Error routes to L1.
                                            nUDDelayRespostaP1.Minimum = 5
                                            nUDDelayRespostaP1.Value = CDec(lintTmp1)
                                        Else
                                            nUDDelayRespostaP1.Minimum = 11
                                            nUDDelayRespostaP1.Value = CDec(lintTmp1)
                                        End If
                                    ElseIf lintTmpIndexP1 - 3 = 1 Then
                                        nUDDelayRespostaP1.Minimum = 5
                                        nUDDelayRespostaP1.Value = CDec(lintTmp1)
                                    ElseIf lintTmpIndexP1 - 3 = 2 Then
                                        nUDDelayRespostaP1.Minimum = 2
                                        nUDDelayRespostaP1.Value = CDec(lintTmp1)
                                    ElseIf lintTmpIndexP1 - 3 = 3 Then
                                        nUDDelayRespostaP1.Minimum = 1
                                        nUDDelayRespostaP1.Value = CDec(lintTmp1)
                                    ElseIf lintTmpIndexP1 - 3 = 4 Then
                                        nUDDelayRespostaP1.Minimum = 0
                                        nUDDelayRespostaP1.Value = CDec(lintTmp1)
                                    Else
                                        'TENTAR LER NOVAMENTE
                                        GoTo L1
                                    End If
                                End If
                                ' Shows the control's accepted value rather than the raw register.
                                txtDR1Atual.Text = CStr(nUDDelayRespostaP1.Value)
                            End If
                            ' Success for this register. Leaving the attempt loop moves on to the
                            ' next setting.
                            Exit For
                        End If
                        ' Reached only when the reply came from another address. An exception
                        ' reply then shows its code from byte 3 and ends with False.
                        If (Asc(Mid(lstrReceivedPacket, 2, 1)) = 131) Then
                            MsgBox(GetStrings(104 + gintLanguage) _
                                            & " " & Asc(Mid(lstrReceivedPacket, 3, 1)) & "", MsgBoxStyle.Information)
                            lblInformacao1.Text = GetStrings(203 + gintLanguage)
                            Application.UseWaitCursor = False
                            Exit Function
                        End If
                    Else
                        ' The CRC check failed. The message is shown and the function returns
                        ' False.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        lblInformacao1.Text = GetStrings(203 + gintLanguage)
                        Application.UseWaitCursor = False
                        Exit Function
                    End If
                Else
                    ' A short reply shows a message but does not exit, so it also gets the generic
                    ' message below.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                End If

                ' lintTentativa is always 1 inside this loop, so any pass that reaches here ends
                ' the function with False.
                If lintTentativa > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage))
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                    Exit Function
                End If
            Next lintTentativa
        Next lintTmp2

        ' Success text, shown only after all of the model's registers were read.
        lblInformacao1.Text = GetStrings(204 + gintLanguage)
        Application.UseWaitCursor = False
        Return True
' Reached by runtime errors and by an unmatched baud value in the delay step. Since the return
' value was never set, the function returns False.
L1:
        MsgBox(GetStrings(99 + gintLanguage))
        Application.UseWaitCursor = False
    End Function

    '''''''''''''''''''''''''''
    'LE OS QUATRO PARAMETROS (ID, BanteRate, Parida e DELAY DE RESPOSTA) PARA O XM210, VOLTANDO COM O ENDERECO INICIAL ZERO, 
    'OU SEJA, BUSCA NA PLANTA MODBUS.
    '23/08/2011
    Public Function Fun_BlnReadCommPrmXM210(ByVal pintAddress As Integer, ByVal pintID As Integer, ByVal pstrEquip As String) As Boolean
        ' Returns True only after the single seven-register reply has been fully decoded.
        ' fblnFlagDoNothing is set True while the controls are filled and is reset to False on
        ' every exit after that. The first three checks below return before it is set.
        Dim lintTentativa As Integer
        Dim lblTemp As Boolean
        lintTentativa = 0
        Dim lintTmp1 As Integer
        Dim lintTmp2 As Integer
        Dim lintTmp3 As Integer
        Dim lintTmp4 As Integer
        Dim lintTmp6 As Integer
        'Váriaveis auxiliares ID 7
        Dim lintBorda As Integer = 0
        Dim lintIDAux As Integer = 0
        Dim lintParidade As Integer = 0
        Dim lrstBaudRate As Recordset
        Dim lrstParidade As Recordset
        Dim lstrReceivedPacket As String = String.Empty
        Dim lstrCommand As String = String.Empty
        Dim lstrErrorMessage As String = String.Empty
        Dim lstrSQL As String = String.Empty

        'Configura porta 
        On Error GoTo L1
        ' Same case-insensitive parity mapping as Fun_BlnReadCommPrm: anything other than EVEN or
        ' ODD gives N,8,1.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        'Verifica porta COM
        lblTemp = False
        lstrErrorMessage = Nothing
        ' lblTemp is cleared first so that only the check can set it.
        MCO_SubChecaPortaCom(lblTemp, lstrErrorMessage)
        If lblTemp Then
            MsgBox(lstrErrorMessage, MsgBoxStyle.Critical, gcstPrgExcp)
            Return False
        End If

        ' Below tipoCONEXAO_ETHERNET means serial, and equal means TCP.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            '---------------------COMUNICACAO SERIAL--------------------
            'Abre porta 
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then
                Return False
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            'CONEXAO TCP
            sub_ConnectEneth()
        End If

        ' Every exit after this point, including L1, clears the wait cursor.
        Application.UseWaitCursor = True

        'LE Endereço inicial do Mnemônico ID
        lintTmp3 = Mod_DataBase.MDB_FunGetOffsetFromMnemonico("ID", pstrEquip)

        ' An offset of -1 means the mnemonic was not found for pstrEquip. The block is then
        ' skipped and execution falls into L1 ("Erro interno.") with a False result.
        If lintTmp3 <> -1 Then
            lstrCommand = Nothing

            ' A function 3 request for seven registers starting at the ID offset. The offset must
            ' fit in the low address byte, because the high byte is fixed at 0.
            lstrCommand = Chr(pintAddress) + Chr(3) + Chr(0) + Chr(lintTmp3) + Chr(0) + Chr(7)
            ' 17 bytes = address + function + byte count + 14 data bytes (seven 2-byte registers)
            ' + 2 CRC bytes.
            lintTmp4 = 17 'DOIS BYTES PORQUE CADA VALOR SAO DOIS BYTES, MAS ISSO EH LIDO AQUI
            For lintTentativa = 1 To 1
                lstrReceivedPacket = Nothing
                ' Same exchange call as the single-register reader, but its last argument is 100
                ' instead of 500.
                If Not (MCO_FunboolEnvRecDado(lintTentativa, lstrCommand, lstrReceivedPacket, lintTmp4, False, 100)) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                    Return False
                End If
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    'poll
                    Application.DoEvents()
                End If

                MCO_Sub_GeraCRC_TCP_Com(lstrReceivedPacket)
                If Len(lstrReceivedPacket) > 2 Then

                    If MCO_funbool_ComparaCRC(lstrReceivedPacket) Then
                        If Asc(Mid(lstrReceivedPacket, 1, 1)) = pintAddress Then
                            ' An exception reply shows its code from byte 3 and returns False.
                            If (Asc(Mid(lstrReceivedPacket, 2, 1)) = 131) Then
                                MsgBox(GetStrings(104 + gintLanguage) _
                                                & " " & Asc(Mid(lstrReceivedPacket, 3, 1)) & "", MsgBoxStyle.Information)
                                lblInformacao1.Text = GetStrings(203 + gintLanguage)
                                Application.UseWaitCursor = False
                                fblnFlagDoNothing = False
                                Exit Function
                            Else
                                'LE TODOS OS PARAMETROS DO MNEMONICO ID
                                lintTmp1 = Asc(Mid(lstrReceivedPacket, 3, 1))
                                ' Dropping the first three bytes (address, function, byte count)
                                ' and then the last two (CRC) leaves the 14 data bytes. Registers
                                ' start at positions 1, 3, 5 and so on, up to 13.
                                lstrReceivedPacket = Mid(lstrReceivedPacket, 4)
                                lstrReceivedPacket = Mid(lstrReceivedPacket, 1, Len(lstrReceivedPacket) - 2)


                                Dim i As Short
                                Dim lngValue As Short

                                ' Stays True while the controls below are being set.
                                fblnFlagDoNothing = True

                                'Alimenta formulário
                                'Id atual e Novo ID
                                i = 1
                                ' Register 0 is the device ID. For example, bytes 0 and 12 give ID
                                ' 12, which selects index 11 in both channels' ID combos.
                                lngValue = Asc(Mid(lstrReceivedPacket, i, 1)) * 256 + Asc(Mid(lstrReceivedPacket, i + 1, 1))
                                txtAtualIDP1.Text = CStr(lngValue)
                                cmbNovoIDP1.SelectedIndex = lngValue - 1
                                ' Channel 2 has no ID register of its own, so both channels show
                                ' and select the same ID.
                                cmbNovoIDP2.SelectedIndex = lngValue - 1

                                'BaudRate Canal1 - Atual e Novo
                                i = i + 2
                                ' Register 1 is the channel 1 baud value. Unlike
                                ' Fun_BlnReadCommPrm, it is not shifted: the raw value is the
                                ' table Index and the combo index.
                                lintTmp3 = Asc(Mid(lstrReceivedPacket, i, 1)) * 256 + Asc(Mid(lstrReceivedPacket, i + 1, 1))

                                lstrSQL = "SELECT * FROM BaudRate " & _
                                                "WHERE Index = " & lintTmp3 & " ; "
                                lrstBaudRate = gdbConst.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)

                                If Not lrstBaudRate.EOF Then
                                    txtAtualBaudRateP1.Text = CStr(lrstBaudRate.Fields("Taxa").Value)
                                End If
                                lrstBaudRate.Close()
                                cmbNovoBaudRateP1.SelectedIndex = lintTmp3

                                'Paridade Canal1 - Atual e Nova
                                i = i + 2
                                'Le Paridade atual
                                lintParidade = Asc(Mid(lstrReceivedPacket, i, 1)) * 256 + Asc(Mid(lstrReceivedPacket, i + 1, 1))

                                lstrSQL = "SELECT * FROM Paridade " & _
                                                "WHERE Index = " & lintParidade & " ; "
                                lrstParidade = gdbConst.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)
                                If Not lrstParidade.EOF Then
                                    txtAtualParidadeP1.Text = CStr(lrstParidade.Fields("Paridade").Value)
                                End If
                                lrstParidade.Close()
                                cmbNovoParidadeP1.SelectedIndex = lintParidade

                                'DR Canal1 - Atual e Nova
                                Dim lngiTST4 As Integer
                                Dim lngiTST5 As Integer
                                Dim lngiTST6 As Integer
                                lngiTST4 = 0
                                lngiTST5 = 0
                                lngiTST6 = 0

                                ' A True result from the firmware query jumps to L1. lngiTST5
                                ' starts at 0, so the older delay formula is used unless the call
                                ' raises it to 1 or more.
                                If FunGetFirmwareVersion(lngiTST4, lngiTST5, lngiTST6) Then GoTo L1

                                i = i + 2
                                'Le DR atual
                                lintTmp2 = Asc(Mid(lstrReceivedPacket, i, 1)) * 256 + Asc(Mid(lstrReceivedPacket, i + 1, 1))
                                ' For newer firmware the shown delay is the raw value plus a
                                ' minimum set by the baud value: 3 or more gives 2, 2 gives 3, 1
                                ' gives 4 and 0 gives 5. Example: baud 1 with raw delay 6 gives
                                ' Minimum 4 and Value 10.
                                If lngiTST5 >= 1 Then 'NOVO FIRMWARE
                                    If lintTmp3 >= 3 Then
                                        nUDDelayRespostaP1.Minimum = 2
                                        nUDDelayRespostaP1.Value = CDec(lintTmp2 + 2)
                                    ElseIf lintTmp3 = 2 Then
                                        nUDDelayRespostaP1.Minimum = 3
                                        nUDDelayRespostaP1.Value = CDec(lintTmp2 + 3)
                                    ElseIf lintTmp3 = 1 Then
                                        nUDDelayRespostaP1.Minimum = 4
                                        nUDDelayRespostaP1.Value = CDec(lintTmp2 + 4)
                                    ElseIf lintTmp3 = 0 Then
                                        nUDDelayRespostaP1.Minimum = 5
                                        nUDDelayRespostaP1.Value = CDec(lintTmp2 + 5)
                                    Else
                                        'TENTAR LER NOVAMENTE
                                        GoTo L1
                                    End If
                                    txtDR1Atual.Text = CStr(nUDDelayRespostaP1.Value)
                                Else 'FIRMWARE ANTIGO
                                    ' For older firmware the shown delay is (k + raw) × 3, with
                                    ' Minimum 3k, where k is 1, 2, 3 or 5 for baud values 3 or
                                    ' more, 2, 1 and 0. Example: baud 0 with raw delay 2 gives (5
                                    ' + 2) × 3 = 21, with Minimum 15.
                                    If lintTmp3 >= 3 Then
                                        nUDDelayRespostaP1.Minimum = 3
                                        nUDDelayRespostaP1.Value = CDec((1 + lintTmp2) * 3)
                                    ElseIf lintTmp3 = 2 Then
                                        nUDDelayRespostaP1.Minimum = 6
                                        nUDDelayRespostaP1.Value = CDec((2 + lintTmp2) * 3)
                                    ElseIf lintTmp3 = 1 Then
                                        nUDDelayRespostaP1.Minimum = 9
                                        nUDDelayRespostaP1.Value = CDec((3 + lintTmp2) * 3)
                                    ElseIf lintTmp3 = 0 Then
                                        nUDDelayRespostaP1.Minimum = 15
                                        nUDDelayRespostaP1.Value = CDec((5 + lintTmp2) * 3)
                                    Else
                                        'TENTAR LER NOVAMENTE
                                        GoTo L1
                                    End If
                                    txtDR1Atual.Text = CStr(nUDDelayRespostaP1.Value)
                                End If

                                'ID Canal2 - Atual e Novo
                                i = i + 2
                                ' The channel 2 ID box reuses the channel 1 ID. At this point i
                                ' already points at register 4.
                                txtAtualIDP2.Text = CStr(lngValue)

                                'BaudRate Canal2 - Atual e Novo
                                lintTmp3 = Asc(Mid(lstrReceivedPacket, i, 1)) * 256 + Asc(Mid(lstrReceivedPacket, i + 1, 1))
                                ' Register 4 is the channel 2 baud value. It overwrites lintTmp3,
                                ' which channel 1 no longer needs and which now drives the channel
                                ' 2 delay limits.
                                lstrSQL = "SELECT * FROM BaudRate " & _
                                                "WHERE Index = " & lintTmp3 & " ; "
                                lrstBaudRate = gdbConst.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)

                                If Not lrstBaudRate.EOF Then
                                    txtAtualBaudRateP2.Text = CStr(lrstBaudRate.Fields("Taxa").Value)
                                End If
                                lrstBaudRate.Close()

                                cmbNovoBaudRateP2.SelectedIndex = lintTmp3
                                'Paridade Canal2 - Atual e Nova
                                i = i + 2
                                'Le Paridade atual
                                lintParidade = Asc(Mid(lstrReceivedPacket, i, 1)) * 256 + Asc(Mid(lstrReceivedPacket, i + 1, 1))


                                lstrSQL = "SELECT * FROM Paridade " & _
                                                "WHERE Index = " & lintParidade & " ; "
                                lrstParidade = gdbConst.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)
                                If Not lrstParidade.EOF Then
                                    txtAtualParidadeP2.Text = CStr(lrstParidade.Fields("Paridade").Value)
                                End If
                                lrstParidade.Close()

                                cmbNovoParidadeP2.SelectedIndex = lintParidade

                                'DR Canal2 - Atual e Nova
                                i = i + 2
                                'Le DR atual
                                lintTmp6 = Asc(Mid(lstrReceivedPacket, i, 1)) * 256 + Asc(Mid(lstrReceivedPacket, i + 1, 1))
                                ' The same two firmware formulas as channel 1, but keyed on the
                                ' channel 2 baud value.
                                If lngiTST5 >= 1 Then 'NOVO FIRMWARE
                                    If lintTmp3 >= 3 Then
                                        nUDDelayRespostaP2.Minimum = 2
                                        nUDDelayRespostaP2.Value = CDec(lintTmp6 + 2)
                                    ElseIf lintTmp3 = 2 Then
                                        nUDDelayRespostaP2.Minimum = 3
                                        nUDDelayRespostaP2.Value = CDec(lintTmp6 + 3)
                                    ElseIf lintTmp3 = 1 Then
                                        nUDDelayRespostaP2.Minimum = 4
                                        nUDDelayRespostaP2.Value = CDec(lintTmp6 + 4)
                                    ElseIf lintTmp3 = 0 Then
                                        nUDDelayRespostaP2.Minimum = 5
                                        nUDDelayRespostaP2.Value = CDec(lintTmp6 + 5)
                                    Else
                                        'TENTAR LER NOVAMENTE
                                        GoTo L1
                                    End If
                                    txtDR2Atual.Text = CStr(nUDDelayRespostaP2.Value)
                                Else 'FIRMWARE ANTIGO
                                    If lintTmp3 >= 3 Then
                                        nUDDelayRespostaP2.Minimum = 3
                                        nUDDelayRespostaP2.Value = CDec((1 + lintTmp6) * 3)
                                    ElseIf lintTmp3 = 2 Then
                                        nUDDelayRespostaP2.Minimum = 6
                                        nUDDelayRespostaP2.Value = CDec((2 + lintTmp6) * 3)
                                    ElseIf lintTmp3 = 1 Then
                                        nUDDelayRespostaP2.Minimum = 9
                                        nUDDelayRespostaP2.Value = CDec((3 + lintTmp6) * 3)
                                    ElseIf lintTmp3 = 0 Then
                                        nUDDelayRespostaP2.Minimum = 15
                                        nUDDelayRespostaP2.Value = CDec((5 + lintTmp6) * 3)
                                    Else
                                        'TENTAR LER NOVAMENTE
                                        GoTo L1
                                    End If
                                    txtDR2Atual.Text = CStr(nUDDelayRespostaP2.Value)
                                    i = i + 2
                                End If

                            End If
                            ' Full decode done. Leaving the loop reaches the success text and the
                            ' True result.
                            Exit For
                        Else
                            ' The reply came from another address, so the function ends with
                            ' False.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            lblInformacao1.Text = GetStrings(203 + gintLanguage)
                            Application.UseWaitCursor = False
                            fblnFlagDoNothing = False
                            Return False
                        End If
                    Else
                        ' The CRC check failed. Execution continues into the generic failure
                        ' below, which shows a second message. A reply of two characters or fewer
                        ' skips straight to that generic failure.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        lblInformacao1.Text = GetStrings(203 + gintLanguage)
                        Application.UseWaitCursor = False
                    End If
                End If

                ' lintTentativa is 1 inside the loop, so reaching here always means failure.
                If lintTentativa > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage))
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False
                    fblnFlagDoNothing = False
                    Return False
                End If
            Next
            ' Sets the success text and marks the result True before resetting the flag.
            lblInformacao1.Text = GetStrings(204 + gintLanguage)
            Application.UseWaitCursor = False
            Fun_BlnReadCommPrmXM210 = True
            fblnFlagDoNothing = False
            Exit Function
        End If
' Reached by runtime errors, an unknown ID offset, a True result from the firmware query, or an
' unmatched baud value. The function value is never set on this path, so the function returns
' False.
L1:
        fblnFlagDoNothing = False
        MsgBox("Erro interno.", MsgBoxStyle.Critical)
        Application.UseWaitCursor = False
    End Function

End Class
