' Moves I210 configuration between the device and the working DAO database gdbTrab, using Modbus
' frames built as character strings. Upload reads every holding register in blocks of up to 100
' with function 0x03 and stores the raw words in the equipment's _Modbus table. It then calls
' Mod_Funbool_UpdateUploadI210 with the ENGDP word found in the data, which copies the words into
' I210_Config and applies the decimal point. Download goes the other way: it takes the writable
' rows of the equipment's _Config table, removes that decimal scaling, groups consecutive offsets
' into function 0x10 writes and ends by sending the configuration name. Both transfers share the
' link globals gbytID, gbytNumRetrans and gbytTipoConexao, the progress form frmPrgBar and the
' frmMain status bar.
Imports System.Data.OleDb
Module Mod_I210

    ''' <summary>
    ''' Copies each raw word from I210_Modbus into the I210_Config row with the same Modbus_End. For
    ''' rows flagged Tempontodecimal it divides the word by 10 to the power pintPontoDecimal and
    ''' rounds to that many places. Returns True unless an exception is raised, in which case it
    ''' returns False.
    ''' </summary>
    Function Mod_Funbool_UpdateUploadI210(ByVal pintPontoDecimal As Integer) As Boolean
        Dim rsI210Config As DAO.Recordset
        Dim rsI210Modbus As DAO.Recordset
        Dim strNomeEqui As String
        Dim intIDEqui As Integer
        Dim strSQL As String

        Try

            Mod_Funbool_UpdateUploadI210 = True

            strSQL = ""
            intIDEqui = 0
            strNomeEqui = ""

            ' Opens the whole table as a dynaset, and each of its rows drives one lookup in
            ' I210_Config.
            rsI210Modbus = gdbTrab.OpenRecordset("I210_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsI210Modbus.EOF = False Then

                Do While rsI210Modbus.EOF = False

                    ' The address goes into the SQL without quotes, so it is matched as a numeric
                    ' literal, and only the first matching config row is edited below.
                    rsI210Config = gdbTrab.OpenRecordset("SELECT * FROM I210_Config WHERE Modbus_End = " & rsI210Modbus.Fields("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If rsI210Config.EOF = False Then

                        rsI210Config.Edit()
                        ' The raw word is copied first, and every later step reads it back from
                        ' this field, so the scaling works on the stored value and not on the
                        ' Modbus row.
                        rsI210Config.Fields("Valor").Value = rsI210Modbus.Fields("Valor").Value

                        'Colocar o ponto decimal nos valores tipo inteiros
                        If rsI210Config.Fields("Tempontodecimal").Value Then

                            ' A pintPontoDecimal outside 0 to 4 matches no case and leaves the
                            ' copied word unscaled. For example, in case 2 a raw 1234 becomes 1234
                            ' / 100 = 12.34, rounded to two places.
                            Select Case pintPontoDecimal
                                Case 0
                                    ' Raw values at or above 32768 take the signed branch; below
                                    ' that, the value is simply divided by the power of ten.
                                    If rsI210Config.Fields("Valor").Value < 32768 Then
                                        rsI210Config.Fields("Valor").Value = rsI210Config.Fields("Valor").Value / 1
                                    Else
                                        ' Traced for a raw 65535: the first step gives -(65536 -
                                        ' 65535) / 1 = -1, and the second gives 65536 - (-1 * -1)
                                        ' = 65535. So the stored result is 65536 plus the scaled
                                        ' signed value.
                                        rsI210Config.Fields("Valor").Value = (-1) * ((65536 - rsI210Config.Fields("Valor").Value) / 1)
                                        rsI210Config.Fields("Valor").Value = 65536 - (rsI210Config.Fields("Valor").Value * -1)
                                    End If
                                    rsI210Config.Fields("Valor").Value = System.Math.Round(rsI210Config.Fields("Valor").Value, 0)
                                Case 1
                                    If rsI210Config.Fields("Valor").Value < 32768 Then
                                        rsI210Config.Fields("Valor").Value = rsI210Config.Fields("Valor").Value / 10
                                    Else
                                        rsI210Config.Fields("Valor").Value = (-1) * ((65536 - rsI210Config.Fields("Valor").Value) / 10)
                                        rsI210Config.Fields("Valor").Value = 65536 - (rsI210Config.Fields("Valor").Value * -1)
                                    End If
                                    rsI210Config.Fields("Valor").Value = System.Math.Round(rsI210Config.Fields("Valor").Value, 1)
                                Case 2
                                    If rsI210Config.Fields("Valor").Value < 32768 Then
                                        rsI210Config.Fields("Valor").Value = rsI210Config.Fields("Valor").Value / 100
                                    Else
                                        ' With two places, a raw 65436 gives -(100) / 100 = -1 and
                                        ' then 65535. A raw 65000 gives -5.36 and then 65530.64.
                                        rsI210Config.Fields("Valor").Value = (-1) * ((65536 - rsI210Config.Fields("Valor").Value) / 100)
                                        rsI210Config.Fields("Valor").Value = 65536 - (rsI210Config.Fields("Valor").Value * -1)
                                    End If
                                    rsI210Config.Fields("Valor").Value = System.Math.Round(rsI210Config.Fields("Valor").Value, 2)
                                Case 3
                                    If rsI210Config.Fields("Valor").Value < 32768 Then
                                        rsI210Config.Fields("Valor").Value = rsI210Config.Fields("Valor").Value / 1000
                                    Else
                                        rsI210Config.Fields("Valor").Value = (-1) * ((65536 - rsI210Config.Fields("Valor").Value) / 1000)
                                        rsI210Config.Fields("Valor").Value = 65536 - (rsI210Config.Fields("Valor").Value * -1)
                                    End If
                                    rsI210Config.Fields("Valor").Value = System.Math.Round(rsI210Config.Fields("Valor").Value, 3)
                                Case 4
                                    If rsI210Config.Fields("Valor").Value < 32768 Then
                                        rsI210Config.Fields("Valor").Value = rsI210Config.Fields("Valor").Value / 10000
                                    Else
                                        rsI210Config.Fields("Valor").Value = (-1) * ((65536 - rsI210Config.Fields("Valor").Value) / 10000)
                                        rsI210Config.Fields("Valor").Value = 65536 - (rsI210Config.Fields("Valor").Value * -1)
                                    End If
                                    rsI210Config.Fields("Valor").Value = System.Math.Round(rsI210Config.Fields("Valor").Value, 4)
                            End Select
                        Else
                            ' Rows without the decimal flag keep their raw word on both branches:
                            ' for 65535 the two steps give -1 and then 65536 - 1 = 65535, and
                            ' rounding to 0 places leaves it whole.
                            If rsI210Config.Fields("Valor").Value < 32768 Then
                                rsI210Config.Fields("Valor").Value = rsI210Config.Fields("Valor").Value / 1
                            Else
                                rsI210Config.Fields("Valor").Value = (-1) * ((65536 - rsI210Config.Fields("Valor").Value))
                                rsI210Config.Fields("Valor").Value = 65536 - (rsI210Config.Fields("Valor").Value * -1)
                            End If
                            rsI210Config.Fields("Valor").Value = Math.Round(rsI210Config.Fields("Valor").Value, 0)
                        End If

                        ' Update commits the edited row, and the config recordset is closed after
                        ' each Modbus row whether or not a match was found.
                        rsI210Config.Update()

                    End If
                    rsI210Config.Close()

                    rsI210Modbus.MoveNext()
                Loop
            End If
            rsI210Modbus.Close()
        Catch ex As Exception
            Mod_Funbool_UpdateUploadI210 = False
        End Try

    End Function

    ''' <summary>
    ''' Writes one value into every I210_Config row whose Mnemonico matches. Returns 1 when Execute
    ''' raises nothing and 0 when it throws, so a mnemonic that matches no row still returns 1.
    ''' </summary>
    Function MDBFunInt_UpdateConfigI210(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try
            ' The value is written inside quotes, and single quotes in the mnemonic are doubled,
            ' so a name containing an apostrophe stays one SQL literal.
            MDBFunInt_UpdateConfigI210 = 1

            'Atualiza o valor da configura√ßao do BD trab
            gdbTrab.Execute("UPDATE I210_Config SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch ex As Exception
            MDBFunInt_UpdateConfigI210 = 0
        End Try
    End Function

    ''' <summary>
    ''' Downloads the writable configuration to the device. It reads LOCKEY back from the device,
    ''' trims the alarm-type choices for older firmware, packs every row with Escrita = -1 into
    ''' function 0x10 writes and then sends the configuration name. Returns True only after the name
    ''' write is answered; the explicit error paths show a message, close the progress display and
    ''' return False.
    ''' </summary>
    Function FunBln_DownConfigI210() As Boolean

        Dim i As Integer

        Dim arr_DownBuffer() As String

        Dim blnLOCKEY As Boolean = False
        Dim blnIdentificado As Boolean

        Dim intCount As Integer = 0
        Dim strBuffer As String
        Dim strBufAnterior As String
        Dim intLOCKEY As String
        Dim strVarValor As String

        Dim strStartAdd As String
        Dim strEndAdd As String

        Dim sngENGDP As Single

        Dim strNomeEqui As String
        Dim intIDEqui As Integer
        Dim intContaReg As Integer
        Dim shtNumEnvRetrans As Short
        Dim strStr2Send As String
        Dim strAux As String
        Dim intValor As Integer
        Dim blnPrimeiraVar As Boolean
        Dim intOffSet As Integer
        Dim intBytes As Integer
        Dim strVarName As String
        Dim strSQL As String
        Dim rsConfig As DAO.Recordset

        Const SQL_ERROR As Integer = 0
        Const SQL_SUCCESS As Integer = 1
        Const NeedToCloseConnection As Boolean = True

        Dim strData As String = 0
        Dim strHora As String = 0

        Dim strAuxData As String
        Dim strAuxHora As String

        Dim intTipoVersao As Integer = 0

        Dim VersaoFirmware As Integer = 0
        Dim strSerialNumberRTU As String = 0
        Dim strVerSoftware As String = 0
        Dim intVersiao As Integer = 0
        Dim intVersaoAux As Integer = 0
        Dim intVersAlar As Integer
        Dim intFirmNumber As Integer = 0
        Dim intRFirmMsb As Integer = 0
        Dim intRFirmLsb As Integer = 0
        Dim strConfigData As String = ""
        Dim strConfigHora As String = ""
        Dim strConfigName As String = 0
        Dim blnR As Boolean
        Dim intNumRegConfig As Integer = 0

        ' Runtime errors outside the explicit returns jump to PROBLEMA, and the result stays at
        ' the False assigned just below.
        On Error GoTo PROBLEMA

        FunBln_DownConfigI210 = False
        Application.UseWaitCursor = True

        strConfigHora = ""
        strConfigData = ""

        strConfigName = ""

        intNumRegConfig = 0

        VersaoFirmware = 0

        intRFirmMsb = 0
        intRFirmLsb = 0
        intFirmNumber = 0

        ' Fills the firmware triple intRFirmMsb, intRFirmLsb and intFirmNumber by reference. The
        ' triple decides below which alarm options are offered.
        FunGetFirmwareVersion(intRFirmMsb, intRFirmLsb, intFirmNumber)
        ' The configuration name sent at the end is the date text followed by the time text
        ' returned here.
        Sub_GetConfigurationNameAndDataTime(strConfigData, strConfigHora)

        strConfigName = strConfigData & strConfigHora

        'Pegando o nome e ID do Equipamento na Base 
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        strBuffer = ""

        intLOCKEY = 0
        ' The Offset of the LOCKEY row gives the register address to read; if the row is missing,
        ' the address stays 0.
        strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'LOCKEY' ;"
        rsConfig = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsConfig.EOF = False Then
            intLOCKEY = rsConfig.Fields("Offset").Value
        End If
        rsConfig.Close()

        blnR = FunBlnSendGenericCmd03(intLOCKEY, 1, strBuffer)


        'Atualizando a configuração no DB de IM111
        intValor = Asc(Mid(strBuffer, 4, 1)) * 256 + Asc(Mid(strBuffer, 5, 1))
        ' A function 0x03 reply has the unit ID, function and byte-count bytes before the first
        ' register, so bytes 4 and 5 hold that register, high byte first. For example, bytes 0x01
        ' and 0x2C give 300, which is written back as LOCKEY.
        If MDBFunInt_UpdateConfigI210("LOCKEY", intValor) <= 0 Then
            blnR = False
        End If

        'Desabilitar a opção 7, 8 e 9 de tempo de pulso ate nova liberacao
        If Not (intRFirmMsb > 1 Or (intRFirmMsb = 1 And intRFirmLsb > 1) Or (intRFirmMsb = 1 And intRFirmLsb = 1 And intFirmNumber >= 3)) Then

            'Tipo alarme 1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TPAL1' ;"
            ' This block runs only when the firmware triple, compared in order, is below 1, 1, 3:
            ' 1,1,2 enters it, while 1,1,3 and 1,2,0 do not. The stored alarm type 1 is read so it
            ' can be mapped onto the shorter list; if its row is missing, intVersAlar keeps its
            ' default of 0.
            rsConfig = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsConfig.EOF = False Then
                intVersAlar = rsConfig.Fields("Valor").Value

            End If
            rsConfig.Close()

            ' Values 7, 8 and 9 have no entry once the last three combo items are gone, so they
            ' fall back to 0 before being used as SelectedIndex.
            If intVersAlar = 9 Or intVersAlar = 8 Or intVersAlar = 7 Then
                intVersAlar = 0
            End If

            ' Removing indexes 9, 8 and 7 in descending order keeps each remaining index valid.
            ' The count test makes the trim happen once per form instance, so a repeated download
            ' leaves a 7-item list as it is.
            If (frmI210_Config.fcmbCondAlarme(1).Items.Count = 10) Then
                frmI210_Config.fcmbCondAlarme(1).Items.RemoveAt(9)
                frmI210_Config.fcmbCondAlarme(1).Items.RemoveAt(8)
                frmI210_Config.fcmbCondAlarme(1).Items.RemoveAt(7)
            End If

            frmI210_Config.fcmbCondAlarme(1).SelectedIndex = intVersAlar
            intValor = intVersAlar

            'Desabilitar o reset de energia 
            frmIM111_Config.configRele1.CheckState = CheckState.Unchecked
            ' For this firmware the relay options on frmIM111_Config are also unchecked and their
            ' group is hidden.
            frmIM111_Config.gbConfigRele1.Visible = False

            'Atualizando a configuração no DB de IM111
            If MDBFunInt_UpdateConfigI210("TPAL1", intValor) <= 0 Then
                blnR = False
            End If

            'Tipo alarme 2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TPAL2' ;"
            ' If the TPAL2 row is missing, intVersAlar still holds the alarm-1 value, and that
            ' value is applied to combo 2.
            rsConfig = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsConfig.EOF = False Then
                intVersAlar = rsConfig.Fields("Valor").Value

            End If
            rsConfig.Close()

            If intVersAlar = 9 Or intVersAlar = 8 Or intVersAlar = 7 Then
                intVersAlar = 0
            End If

            If (frmI210_Config.fcmbCondAlarme(2).Items.Count = 10) Then
                frmI210_Config.fcmbCondAlarme(2).Items.RemoveAt(9)
                frmI210_Config.fcmbCondAlarme(2).Items.RemoveAt(8)
                frmI210_Config.fcmbCondAlarme(2).Items.RemoveAt(7)
            End If

            frmI210_Config.fcmbCondAlarme(2).SelectedIndex = intVersAlar
            intValor = intVersAlar

            'Desabilitar o reset de energia 
            frmIM111_Config.configRele2.CheckState = CheckState.Unchecked
            frmIM111_Config.gbConfigRele2.Visible = False

            'Atualizando a configuração no DB de IM111
            If MDBFunInt_UpdateConfigI210("TPAL2", intValor) <= 0 Then
                blnR = False
            End If

            ' Firmware below 1, 1, 2 also loses items 4 to 6, leaving 4 choices. Testing for
            ' exactly 7 items makes this trim depend on the 10-item trim above having already run.
            If Not (intRFirmMsb > 1 Or (intRFirmMsb = 1 And intRFirmLsb > 1) Or (intRFirmMsb = 1 And intRFirmLsb = 1 And intFirmNumber >= 2)) Then

                If (frmI210_Config.fcmbCondAlarme(1).Items.Count = 7) Then

                    frmI210_Config.fcmbCondAlarme(1).Items.RemoveAt(6)
                    frmI210_Config.fcmbCondAlarme(1).Items.RemoveAt(5)
                    frmI210_Config.fcmbCondAlarme(1).Items.RemoveAt(4)
                End If

                If (frmI210_Config.fcmbCondAlarme(2).Items.Count = 7) Then

                    frmI210_Config.fcmbCondAlarme(2).Items.RemoveAt(6)
                    frmI210_Config.fcmbCondAlarme(2).Items.RemoveAt(5)
                    frmI210_Config.fcmbCondAlarme(2).Items.RemoveAt(4)
                End If

            End If

        End If

        strSQL = "SELECT * FROM " & strNomeEqui & "_Config Where Escrita = -1 ORDER BY Offset ASC; "
        ' With i as the last block index, the bar maximum becomes i + 2: one step for each of the
        ' i + 1 blocks and one more after the loop.
        intNumRegConfig = 2
        shtNumEnvRetrans = 0

        rsConfig = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Mostrando progress bar
        intContaReg = 0
        If rsConfig.EOF = False Then
            ' MoveLast is needed so that RecordCount counts every row of the dynaset, not only the
            ' rows visited so far.
            rsConfig.MoveLast(0)
            intContaReg = rsConfig.RecordCount()
            rsConfig.MoveFirst()
        End If
        rsConfig.Close()

        Application.UseWaitCursor = True
        frmPrgBar.Show()

        'Habilitando a imagem de RX/TX na TelaMain 
        Call sub_EnableImg(True)

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        'Pegando o valor de f√°brica do ENGDP 
        strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;"
        ' ENGDP from the working database sets how many decimal places are removed from flagged
        ' values before they are sent.
        sngENGDP = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        Dim intValorTxt As Integer
        Dim strBufferVal() As String

        intValorTxt = 0


        ' strBufferVal holds one string per run of consecutive offsets. Each string starts with
        ' the two-byte start offset, followed by two bytes per register value, high byte first.
        ReDim strBufferVal(0)

        strSQL = "SELECT * FROM " & strNomeEqui & "_Config Where Escrita = -1 ORDER BY Offset ASC; "
        rsConfig = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        blnPrimeiraVar = True

        intBytes = 0
        i = 0
        intOffSet = 0

        strStr2Send = ""
        Do While rsConfig.EOF = False
            intOffSet = rsConfig.Fields("Offset").Value

            If intOffSet = 35 Then
                intOffSet = 35
            End If

            ' A null Valor is sent as 0.
            If Not IsDBNull(rsConfig.Fields("Valor").Value) Then
                intValorTxt = rsConfig.Fields("Valor").Value
            Else
                intValorTxt = 0
            End If

            'Tratar valores TXT com ponto decimal
            If IsDBNull(rsConfig.Fields("Valor").Value) Then
                intValorTxt = 0
            ElseIf (rsConfig.Fields("Valor").Value < 32768) Then
                'Multiplica por 10, 100, 1000 ou 10000 caso tenha casa decimal
                If (rsConfig.Fields("TemPontoDecimal").Value) Then
                    ' Flagged values are multiplied by 10 to the power ENGDP to give the integer
                    ' the device holds, so Valor 12.5 with ENGDP 1 becomes 125. The Integer
                    ' conversion rounds half to even, so with ENGDP 0 the value 12.5 becomes 12.
                    ' An ENGDP outside 0 to 4 matches no case and keeps the Valor assigned above.
                    Select Case sngENGDP
                        Case 0
                            intValorTxt = rsConfig.Fields("Valor").Value * 1
                        Case 1
                            intValorTxt = rsConfig.Fields("Valor").Value * 10
                        Case 2
                            intValorTxt = rsConfig.Fields("Valor").Value * 100
                        Case 3
                            intValorTxt = rsConfig.Fields("Valor").Value * 1000
                        Case 4
                            intValorTxt = rsConfig.Fields("Valor").Value * 10000
                    End Select
                Else
                    intValorTxt = rsConfig.Fields("Valor").Value
                End If
            Else
                Dim decDownloadValor As Decimal
                decDownloadValor = 0

                ' Words of 32768 and above are treated as 16-bit two's complement: 65535 becomes
                ' (65536 - 65535) * -1 = -1 before scaling.
                decDownloadValor = (65536 - rsConfig.Fields("Valor").Value) * -1

                If (rsConfig.Fields("TemPontoDecimal").Value) Then
                    Select Case sngENGDP
                        Case 0
                            intValorTxt = decDownloadValor * 1
                        Case 1
                            intValorTxt = decDownloadValor * 10
                        Case 2
                            intValorTxt = decDownloadValor * 100
                        Case 3
                            intValorTxt = decDownloadValor * 1000
                        Case 4
                            intValorTxt = decDownloadValor * 10000
                    End Select
                    ' Adding 65536 turns the scaled negative back into an unsigned word. With
                    ' ENGDP 1, 65535 gives -1 * 10 = -10 and then 65536 - 10 = 65526, sent as
                    ' bytes 0xFF and 0xF6.
                    intValorTxt = 65536 - (intValorTxt * -1)
                Else

                    intValorTxt = CInt(decDownloadValor * 1)
                    ' Without the decimal flag the word comes back unchanged: 65535 gives -1 and
                    ' then 65535 again.
                    intValorTxt = 65536 - (intValorTxt * -1)
                End If
            End If

            'Atribuir dados ao Buffer 
            If blnPrimeiraVar = True Then
                blnPrimeiraVar = False
                ' The first row of a run puts its own offset in front as the block's start
                ' address.
                strStr2Send = Chr(intOffSet \ 256) & Chr(intOffSet Mod 256)
            End If

            strStr2Send = strStr2Send & Chr(intValorTxt \ 256) & Chr(intValorTxt Mod 256)
            ' The array element is overwritten after every append, so it always holds the block
            ' built so far.
            strBufferVal(i) = strStr2Send

            rsConfig.MoveNext()

            'Testando se eh a primeira ou a ultima variavel
            If rsConfig.EOF = True Then
                Exit Do
            End If

            ' A gap in offsets closes the block and starts a new one: offsets 10, 11, 12 and 20
            ' give one block starting at 10 with three values and one starting at 20 with one
            ' value. A repeated offset also starts a new block, since 11 after 11 is not 11 + 1.
            If Not intOffSet = rsConfig.Fields("Offset").Value - 1 Then

                i = i + 1

                ReDim Preserve strBufferVal(i)
                strStr2Send = Nothing

                intOffSet = rsConfig.Fields("Offset").Value
                strStr2Send = Chr(intOffSet \ 256) & Chr(intOffSet Mod 256)

            End If
        Loop

        'Habilitando os valores na progress bar 
        sub_SettingPartProg(1, i + intNumRegConfig)

        With frmMain
            'Mostra os status das operacoes e o valor percentual na progress bar
            .sbStatusBar_Panel3.Minimum = 0
            .sbStatusBar_Panel3.Maximum = i + intNumRegConfig
            .sbStatusBar_Panel3.Visible = True
        End With

        Dim sngValPercentTot As Long
        Dim blnResultado As Boolean

        sngValPercentTot = 0

        ' Blocks are sent in the order they were built, from index 0 to the last index i.
        For j As Integer = 0 To i

            Call sub_RxTxImg(False)

            sngValPercentTot = sngValPercentTot + 1
            sub_UpdatePrgBar(sngValPercentTot, False)

            With frmMain
                .sbStatusBar_Panel3.Value = sngValPercentTot
            End With

            Application.DoEvents()

            strStr2Send = ""
            ' The block's first two bytes give its start register. With no writable rows,
            ' strBufferVal(0) stays empty, reading its first character raises an error, and
            ' control goes to PROBLEMA.
            intValorTxt = Asc(Mid(strBufferVal(j), 1, 1)) * 256 + Asc(Mid(strBufferVal(j), 2, 1))
            ' A block with n values is 2 + 2n characters long, so Len / 2 - 1 gives n; for
            ' example, an 8-character block is 3 registers.
            intBytes = CInt(Len(strBufferVal(j)) / 2 - 1)

            ' Laid out as a Modbus write-multiple-registers request: unit ID, function 0x10, start
            ' address, register count, byte count at 2 per register, then the values that follow
            ' the block's two address bytes.
            strStr2Send = Chr(gbytID) & Chr(&H10) & Chr(intValorTxt \ 256) & Chr(intValorTxt Mod 256) & Chr(intBytes \ 256) & Chr(intBytes Mod 256) & Chr(intBytes * 2) & Mid(strBufferVal(j), 3)
            ' 8 is the length of a standard function 0x10 reply: unit ID, function, two address
            ' bytes, two count bytes and two CRC bytes.
            shtNumEnvRetrans = 8

            Threading.Thread.Sleep(10)

            strAuxData = ""
            ' Attempts run from 1 to gbytNumRetrans + 1. Only a reply of two bytes or fewer leads
            ' to another attempt, because every other failure returns at once.
            For intCount = 1 To gbytNumRetrans + 1

                'Enviar e receber o dado via interface serial, Modbus TCP ou Ethernet TCP/IP 
                blnResultado = MCO_FunboolEnvRecDado(intCount, strStr2Send, strAuxData, shtNumEnvRetrans, False, 100)

                ' A failed send or receive ends the whole download with no further attempts.
                If Not blnResultado Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Return False
                End If

                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    'Libera processamento # n√£o trava o programa 
                    Application.DoEvents()
                End If

                'Gerando o CRC para o pacote recebido
                Call MCO_Sub_GeraCRC_TCP_Com(strAuxData)

                'Checando o CRC do buffer recebido
                If Len(strAuxData) > 2 Then
                    ' A CRC-valid reply ends the retries unless its function byte is 0x90, the
                    ' exception form of 0x10. In that case the code in the third byte is shown to
                    ' the user.
                    If MCO_funbool_ComparaCRC(strAuxData) Then
                        If Not Asc(Mid(strAuxData, 2, 1)) = &H90 Then
                            Exit For
                        Else
                            If Asc(Mid(strAuxData, 2, 1)) = &H90 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strAuxData, 3, 1)) & "", MsgBoxStyle.Information)

                            End If
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Return False
                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Return False
                    End If
                End If

                'Mensagem de retransmiss√£o excedida 
                If intCount > gbytNumRetrans Then
                    ' Reached only when the last attempt still returned a reply of two bytes or
                    ' fewer.
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Return False
                End If
            Next
        Next

        ' This extra step after all blocks brings the count to the bar maximum of i + 2.
        sngValPercentTot = sngValPercentTot + 1
        sub_UpdatePrgBar(sngValPercentTot, False)

        With frmMain
            .sbStatusBar_Panel3.Value = sngValPercentTot
        End With

        ' The firmware is read again here, and this second reading chooses the format of the name
        ' write.
        blnIdentificado = FunGetFirmwareVersion(intRFirmMsb, intRFirmLsb, intFirmNumber)

        'Gravando na memoria EEPROM do IM111 
        If intRFirmMsb > 1 Or (intRFirmMsb = 1 And intRFirmLsb >= 1) Then
            ' Firmware 1.1 or newer receives the name as a function 0x10 write at register 0xAAAA,
            ' with a register count of half the name length and a byte count of the full length; a
            ' 12-character name goes as 6 registers and 12 bytes. Older firmware receives the unit
            ' ID, the character "A" and the name, with 4 passed in place of 8.
            strStr2Send = Chr(gbytID) & Chr(&H10) & Chr(&HAA) & Chr(&HAA) & Chr(Len(strConfigName) / 2 / 256) & Chr(Len(strConfigName) / 2 Mod 256) & Chr(Len(strConfigName)) & strConfigName
            shtNumEnvRetrans = 8
        Else
            strStr2Send = Chr(gbytID) & "A" & strConfigName
            shtNumEnvRetrans = 4
        End If

        intContaReg = 0

        strAuxData = ""

        ' Reuses i as the attempt counter, because the block index is no longer read after the
        ' send loop.
        For i = 1 To gbytNumRetrans + 1

            ' Enviar e receber o dado via interface serial, Modbus TCP ou Ethernet TCP/IP
            blnResultado = MCO_FunboolEnvRecDado(i, strStr2Send, strAuxData, shtNumEnvRetrans, False, 0)

            If Not blnResultado Then
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Return False
            End If

            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                'Libera processamento # n√£o trava o programa
                Application.DoEvents()
            End If

            'Gerando o CRC para o pacote recebido 
            Call MCO_Sub_GeraCRC_TCP_Com(strAuxData)

            'Checando o CRC do buffer recebido 
            If Len(strAuxData) > 2 Then
                If MCO_funbool_ComparaCRC(strAuxData) Then
                    ' Any CRC-valid reply whose second byte is neither 0xC1 nor 0x90 ends the
                    ' retries as a success. A 0xC1 reply leads to another attempt, and a 0x90
                    ' exception reply ends the download.
                    If Not (Asc(Mid(strAuxData, 2, 1)) = &HC1 Or Asc(Mid(strAuxData, 2, 1)) = &H90) Then
                        Exit For
                    Else
                        If Asc(Mid(strAuxData, 2, 1)) = &H90 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strAuxData, 3, 1)) & "", MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Return False
                        End If
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Return False
                End If
            End If

            'Mensagem de retransmiss√£o excedida
            If i > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Return False
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_DownConfigI210 = True
        Application.UseWaitCursor = False

        Exit Function

' Shows the string at index 99 plus the language offset, the same text used when retries run out,
' then closes the progress form and status bar and returns False.
PROBLEMA:
        MsgBox(GetStrings(99 + gintLanguage))

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Saves the I210 configuration form to the database only when a form named frmI210_Config is
    ''' open. The save runs on the default frmI210_Config instance, not on the loop variable, and
    ''' its result is not checked.
    ''' </summary>
    Sub Mod_AtualizaDBCanalI210()
        'Verifica se o formul√°rio frmI210_config esta carregado

        For Each frm As Form In My.Application.OpenForms()
            Select Case (frm.Name)
                Case "frmI210_Config"
                    With frmI210_Config
                        Call .FunBlnSalvarConfigDB_I210()
                    End With
                Case Else
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Uploads the device configuration. It prepares the link, reads registers in blocks of up to
    ''' 100 into the equipment's _Modbus table, then calls Mod_Funbool_UpdateUploadI210 with the
    ''' ENGDP word seen in the data. Returns True only when every block is read and that copy step
    ''' succeeds; port and communication errors return the False assigned at the start.
    ''' </summary>
    Function FunBlnUploadConfigI210() As Boolean
        'Variaveis peguem do DB
        Dim aux As Integer
        Dim i As Integer

        Dim j As Integer
        Dim CompVarUp As Integer
        Dim CompVarUpViewAdi As Integer

        Dim compIniadd As Integer
        Dim compEndadd As Integer
        Dim intIDEmpresa As Integer
        Dim intcontcicle As Integer

        Dim intIDEquiGrava As Integer
        Dim intSelAnalArrayFind As Integer
        Dim intCount As Integer
        Dim intAuxVar As Integer

        Dim valor As String
        Dim SQL_Config As String
        Dim strEnderecos() As String
        Dim blnIniciouUpload As Boolean = False
        Dim intNumRegConfig As Integer = 0
        Dim intRStartAdd As Integer = 0
        Dim intRStartMsb As Integer = 0
        Dim intRStartLsb As Integer = 0

        Dim intRNumRegs As Integer = 0
        Dim intRNumRegsMsb As Integer = 0
        Dim intRNumRegsLsb As Integer = 0
        Dim intRFirmMsb As Integer = 0
        Dim intRFirmLsb As Integer = 0
        Dim intFirmNumber As Integer = 0

        Dim tipotela As Integer = 0
        Dim ncampos As Integer = 0

        Dim strPacoteBuffer As String
        Dim rsConfig As DAO.Recordset

        Const SQL_ERROR As Integer = 0
        Const SQL_SUCCESS As Integer = 1
        Const NeedToCloseConnection As Boolean = True
        Dim strDataHoraConfig As String
        Dim bytCanalMedicao As Byte
        Dim strNumberConfig As String
        Dim intVariaveis As Integer

        Dim strBufferIn As String
        Dim intValor As Integer
        Dim intNumVars As Integer
        Dim intHOCK As Integer
        Dim strStr2Send As String
        Dim shtNumEnvRetrans As Short
        Dim strAux As String
        Dim intCANALMED As Integer
        Dim strNomeEqui As String
        Dim intIDEqui As Integer

        Dim strBuffer As String

        Dim strSQL2 As String

        Dim strSQL As String

        Dim strStringConfig As String
        Dim strNomeConfig As String
        Dim strZerosConfig As String

        Dim intENGDP As Integer

        intNumRegConfig = 0
        intRStartAdd = 0

        intRFirmMsb = 0
        intRFirmLsb = 0
        intFirmNumber = 0

        intRNumRegs = 0
        intRNumRegsMsb = 0
        intRNumRegsLsb = 0

        intcontcicle = 0
        FunBlnUploadConfigI210 = False

        strPacoteBuffer = String.Empty

        'Habilitando a variavel global de upload
        gblnUpload = True

        'determinando a configuracao da porta serial a ser utilizada na comunicacao
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            ' gstrParidade is matched without regard to case, and any value other than EVEN or ODD
            ' selects no parity.
            gstrConfigPorta = "E,8,1" ' EVEN Parity. 1 stop bit.
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1" ' ODD Parity. 1 stop bit.
        Else
            gstrConfigPorta = "N,8,1" ' No Parity. 1 stop bit.
        End If

        'setando a porta de erro na aberura para controle de overflow
        Dim blnErroNaAbertura As Boolean
        blnErroNaAbertura = False

        'string auxiliar para exibir varios blnMsgTxt
        Dim strMsg As String = Nothing

        'Checando a conexao da porta
        Call MCO_SubChecaPortaCom(blnErroNaAbertura, strMsg)

        ' A port-open failure stops before the progress form is shown and clears the polling flag.
        If blnErroNaAbertura = True Then
            MsgBox(strMsg, MsgBoxStyle.Critical, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        'Ajustando as configuracoes da porta
        If (gbytTipoConexao < tipoCONEXAO_ETHERNET) Then
            ' Serial links get the baud rate, framing and port number, an Ethernet link connects
            ' instead, and any other connection type does neither.
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If

        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Call sub_ConnectEneth()
        End If

        'Mostrando o cursor de progress bar
        Application.UseWaitCursor = True
        frmPrgBar.Show()

        'Fechando a janela caso esteja aberta 
        If MGE_CheckIsFormOpened("frmI210_Config") = True Then
            frmI210_Config.Close()
        End If

        'Habilitando a imagem de RX/TX enquanto o download esta sendo feito 
        Call sub_EnableImg(True)

        'Mostrando progress bar
        frmPrgBar.Show()
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        frmMain.sbStatusBar_Panel3.Visible = True

        'Pegando o nome e ID do Equipamento na Base 
        intIDEqui = 0
        strNomeEqui = ""

        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' Only the row count of this table decides how many registers are requested; block start
        ' addresses are 0, 100, 200 and so on, whatever offsets the rows hold.
        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] ORDER BY Offset ASC; "
        rsConfig = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Limpar buffer 
        strBuffer = ""

        'Mostrando progress bar
        intNumVars = 0
        intcontcicle = 0
        If rsConfig.EOF = False Then
            rsConfig.MoveFirst()
            rsConfig.MoveLast(0)

            intNumVars = rsConfig.RecordCount()
        End If
        rsConfig.MoveFirst()
        rsConfig.Close()

        strStr2Send = Nothing

        ' Worked examples: 250 rows give 3 cycles with a remainder of 50, while 200 rows give 3
        ' and 0, which the adjustment below turns into 2 cycles of 100.
        intcontcicle = intNumVars \ 100 + 1
        aux = intNumVars Mod 100

        'Habilitando os valores na progress bar
        sub_SettingPartProg(2, intcontcicle)

        With frmMain
            'Mostra os status das operacoes e o valor percentual na progress bar
            .sbStatusBar_Panel3.Minimum = 0
            .sbStatusBar_Panel3.Maximum = intcontcicle
        End With

        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' Zero rows keep one cycle with a remainder of 0, so a single request for 0 registers is
        ' sent.
        If aux = 0 And Not intcontcicle = 1 Then
            intcontcicle = intcontcicle - 1
            aux = 100
        End If

        'Inicio do upload
        For i = 1 To intcontcicle

            'Testa se e o Ultimo ciclo e o tamanho do
            'Ultimo ciclo e diferente de 0
            If i <= intcontcicle - 1 Then
                ' Every cycle but the last asks for 100 registers starting at (i - 1) * 100, split
                ' into high and low bytes; cycle 3, for example, starts at 200, sent as bytes 0x00
                ' and 0xC8.
                compIniadd = (i - 1) * 100 \ 256
                compEndadd = (i - 1) * 100 Mod 256
                CompVarUp = 0
                CompVarUpViewAdi = 100

                'MontagemBuffer
                strStr2Send = Chr(gbytID) & Chr(&H3) & Chr(compIniadd) & Chr(compEndadd) & Chr(CompVarUp) & Chr(CompVarUpViewAdi)

            Else

                'Ajustando o enderecamento modbus para o ultimo grupo de variaveis
                If (intcontcicle = 1 And (Not aux = 0)) Then
                    compIniadd = (i - 1) * 100 \ 256
                    compEndadd = (i - 1) * 100 Mod 256
                Else
                    compIniadd = (i - 1) * 100 \ 256
                    compEndadd = (i - 1) * 100 Mod 256
                End If

                CompVarUp = 0
                ' The last cycle asks for the remainder, which is at most 100, so the high byte of
                ' the count stays 0.
                CompVarUpViewAdi = aux

                'MontagemBuffer
                strStr2Send = Chr(gbytID) & Chr(&H3) & Chr(compIniadd) & Chr(compEndadd) & Chr(CompVarUp) & Chr(CompVarUpViewAdi)
            End If

            ' Computed as the length of a function 0x03 reply: unit ID, function and byte count,
            ' two bytes per register, then two CRC bytes. For 100 registers that is 205.
            shtNumEnvRetrans = (CompVarUp * 256 + CompVarUpViewAdi) * 2 + 5

            ' intCount starts at its default of 0, so cycle i shows progress i.
            intCount = intCount + 1

            'Atualizando Progresso na ProgressBar 
            sub_UpdatePrgBar(intCount, False)

            With frmMain
                .sbStatusBar_Panel3.Value = intCount
            End With

            ' As in the download, only a reply of two bytes or fewer leads to another attempt; any
            ' other outcome ends the block or the upload.
            For j = 1 To gbytNumRetrans + 1

                strBufferIn = Nothing

                Call sub_RxTxImg(False)

                If MCO_FunboolEnvRecDado(j, strStr2Send, strBufferIn, shtNumEnvRetrans, False, 100) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), 16, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                'Gerando o CRC para o pacote recebido
                Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

                'Checando o CRC do buffer recebido
                If Len(strBufferIn) > 2 Then
                    If MCO_funbool_ComparaCRC(strBufferIn) Then
                        ' Any CRC-valid reply other than the 0x83 exception is taken as data: byte
                        ' 3 is the byte count, and the register bytes follow it.
                        If Not Asc(Mid(strBufferIn, 2, 1)) = &H83 Then

                            compIniadd = (i - 1) * 100
                            CompVarUp = Asc(Mid(strBufferIn, 3, 1))
                            strBufferIn = Mid(strBufferIn, 4, CompVarUp)

                            'Calculo de final de endereco
                            compEndadd = compIniadd + CompVarUp / 2 - 1

                            ' For example, a 200-byte reply to the block at 100 selects offsets
                            ' 100 to 199.
                            SQL_Config = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Offset >= " & compIniadd & " AND Offset <= " & compEndadd & " ORDER BY Offset ASC ;"

                            rsConfig = gdbTrab.OpenRecordset(SQL_Config, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            'Varrendo o bufferIn atualizando o banco
                            If rsConfig.EOF = False Then
                                ' Words are given to rows in Offset order, not matched by offset
                                ' value, so the mapping is right only when the table has exactly
                                ' one row for each offset in the range.
                                intAuxVar = 1

                                Do While rsConfig.EOF = False
                                    rsConfig.Edit()

                                    If StrComp(rsConfig.Fields("Mnemonico").Value, "ENGDP", vbTextCompare) = 0 Then
                                        ' The raw ENGDP word is kept for the copy step after the
                                        ' loop; if no ENGDP row is read, 0 is passed.
                                        intENGDP = Asc(Mid(strBufferIn, intAuxVar, 1)) * 256 + Asc(Mid(strBufferIn, intAuxVar + 1, 1))
                                    End If

                                    ' Each word is big-endian, so bytes 0x01 and 0xF4 store 500.
                                    intCANALMED = Asc(Mid(strBufferIn, intAuxVar, 1)) * 256 + Asc(Mid(strBufferIn, intAuxVar + 1, 1))
                                    rsConfig.Fields("Valor").Value = intCANALMED

                                    intAuxVar = intAuxVar + 2
                                    rsConfig.Update()
                                    rsConfig.MoveNext()
                                Loop
                            End If
                            rsConfig.Close()
                            ' A successful block leaves the retry loop and moves on to the next
                            ' cycle.
                            Exit For
                        Else

                            If Asc(Mid(strBufferIn, 2, 1)) = &H83 Then
                                ' An 0x83 exception reply shows the exception code from byte 3,
                                ' logs both frames and ends the upload.
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                                frmPrgBar.Close()
                                Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False

                                'Registrando Logs de erro  
                                Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strStr2Send))
                                Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))

                                Exit Function
                            End If

                        End If
                    Else

                        ' A CRC mismatch ends the upload at once and logs both frames.
                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strStr2Send))
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                        Exit Function


                    End If
                End If

                'Mensagem de retransmiss√£o excedida 
                If j > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strStr2Send))
                    Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                    Exit Function

                End If
            Next
        Next

        'Caso NN -> Fazendo todos os calculos das constantes de conversao.
        If Not Mod_Funbool_UpdateUploadI210(intENGDP) Then

            ' If the copy step fails, an error is shown and the result is left False.
            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)
            [frmMain].sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigI210 = False
        Else
            FunBlnUploadConfigI210 = True
        End If

        ' The status label is set to Offline whichever way the copy step ended.
        frmMain.stBarLblOnOff.Text = "Offline"

        frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False

    End Function

    '###############################################################################
    ' MDBFunInt_GetOffsetI210
    ' Parametros: pstrMnemonico
    ' Retorno: Integer
    ' Funcão: Retorna o Offset de acordo com o pstrMnemonico
    ' Data: 04/02/2013
    '###############################################################################
    Function MDBFunInt_GetOffsetI210(ByVal pstrMnemonico As String) As Integer
        ' Declared outside the Try so the Catch can dispose of it.
        Dim cntPageEvents2 As OleDbConnection = Nothing
        Try
            Dim cmdPageEvents2 As OleDbCommand
            Dim rdrPageEvents2 As OleDbDataReader
            Dim State2 As ConnectionState

            'Retorno da funcao
            cntPageEvents2 = New OleDbConnection

            cmdPageEvents2 = New OleDbCommand

            'String de Conexao 
            cntPageEvents2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            State2 = cntPageEvents2.State()

            If cntPageEvents2.State = ConnectionState.Closed Then
                'Conectando ao DB 
                cntPageEvents2.Open()
            End If

            cmdPageEvents2.Connection = cntPageEvents2

            'Pegando todos os pontos de medicao 
            cmdPageEvents2.CommandText = "SELECT * FROM [I210_Config] WHERE Mnemonico = ?; "
            ' The Jet OleDb provider binds ? markers by position, so the parameter name is not
            ' used for matching, and this one parameter fills the single marker.
            cmdPageEvents2.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)
            rdrPageEvents2 = cmdPageEvents2.ExecuteReader()

            ' The result of Read is not checked, and only the first matching row is used. When no
            ' row matches, reading the Offset column throws and the Catch returns -1, the same
            ' value a null Offset gives.
            rdrPageEvents2.Read()

            If Not IsDBNull(rdrPageEvents2("Offset")) Then
                MDBFunInt_GetOffsetI210 = rdrPageEvents2("Offset")
            Else
                MDBFunInt_GetOffsetI210 = -1
            End If

            'Fechando a conexao com o BD 
            rdrPageEvents2.Close()
            cmdPageEvents2.Dispose()
            cntPageEvents2.Dispose()

        Catch Ex As Exception
            If cntPageEvents2 IsNot Nothing Then cntPageEvents2.Dispose()
            MDBFunInt_GetOffsetI210 = -1
        End Try
    End Function

End Module
