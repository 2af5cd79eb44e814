''' <summary>
''' Moves the XM112 configuration between the Access working database and the device over Modbus, in
''' both directions. Upload reads holding registers in blocks of up to 100 into the equipment's
''' _Modbus table. Mod_Funbool_UpdateUploadXM112 then copies each word into the _Config row with the
''' same Modbus_End, scaling it by the ENGDP decimal places captured during the read. Download goes
''' the other way: writable _Config rows are turned back into raw 16-bit words, grouped into runs of
''' consecutive offsets, and each run is sent as a write-multiple-registers frame, followed by a
''' closing message with the configuration name and date. Every table name is prefixed with the
''' equipment name from Sub_GetIDandNomeEqui, and both transfers drive the shared progress form and
''' status bar, trying each frame up to gbytNumRetrans + 1 times.
''' </summary>
Module Mod_XM112
    ''' <summary>
    ''' Copies every row of the equipment's _Modbus table into the _Config row whose Modbus_End
    ''' matches. For rows flagged Tempontodecimal it divides the raw word by 10 to the power
    ''' pintPontoDecimal and rounds to that many places. Returns True unless any step throws; in
    ''' that case both recordsets are closed and False is returned. A pintPontoDecimal outside 0 to
    ''' 3 falls to Case Else, which leaves the copied raw word unscaled and unrounded.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadXM112(ByVal pintPontoDecimal As Integer) As Boolean

        Dim rsReg As DAO.Recordset
        Dim rsRegOff As DAO.Recordset
        Dim strSQL As String
        Dim intID_EQ As Integer
        Dim strNome_Eqp As String

        Try

            Mod_Funbool_UpdateUploadXM112 = True
            strSQL = ""
            intID_EQ = 0
            strNome_Eqp = ""
            ' The _Modbus and _Config table names below are both built from the equipment name
            ' this fills in.
            Call Sub_GetIDandNomeEqui(intID_EQ, strNome_Eqp)

            ' The whole table is read with no ORDER BY. Each row is matched to _Config by its
            ' Modbus_End value rather than by position, so the order in which rows come back does
            ' not change the result.
            rsRegOff = gdbTrab.OpenRecordset(strNome_Eqp & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsRegOff.EOF Then
                While Not rsRegOff.EOF

                    ' Modbus_End is concatenated without quotes, so it must hold a number. When no
                    ' _Config row has that address, the Modbus value is not copied anywhere. When
                    ' several rows match, only the first one is edited.
                    rsReg = gdbTrab.OpenRecordset("SELECT * FROM [" & strNome_Eqp & "_Config] WHERE Modbus_End = " & rsRegOff("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If Not rsReg.EOF Then
                        rsReg.Edit()

                        rsReg("Valor").Value = rsRegOff("Valor").Value
                        ' Example with one decimal place: raw 1234 becomes 123.4. Raw 65526
                        ' becomes -(10 / 10) = -1 and then 65536 - 1 = 65535. With the same
                        ' decimal setting, FunBln_DownConfigXM112 turns 65535 back into 65526 when
                        ' downloading.
                        If rsReg("Tempontodecimal").Value Then
                            Select Case pintPontoDecimal
                                Case 0
                                    If rsReg("Valor").Value < 32768 Then
                                        rsReg("Valor").Value = rsReg("Valor").Value / 1
                                    Else
                                        ' Raw values from 32768 up are read as negative 16-bit
                                        ' numbers. Together the two lines give 65536 - (65536 -
                                        ' raw) / divisor, so the scaled negative is stored still
                                        ' offset by 65536.
                                        rsReg("Valor").Value = (-1 * ((65536 - rsReg("Valor").Value) / 1))
                                        rsReg("Valor").Value = (65536 - (rsReg("Valor").Value * -1))
                                    End If
                                    ' Rounding to pintPontoDecimal places trims any binary
                                    ' fraction left by the division before the value is stored.
                                    rsReg("Valor").Value = Math.Round(rsReg("Valor").Value, 0)
                                Case 1
                                    If rsReg("Valor").Value < 32768 Then
                                        rsReg("Valor").Value = rsReg("Valor").Value / 10
                                    Else
                                        rsReg("Valor").Value = (-1 * ((65536 - rsReg("Valor").Value) / 10))
                                        rsReg("Valor").Value = (65536 - (rsReg("Valor").Value * -1))
                                    End If
                                    rsReg("Valor").Value = Math.Round(rsReg("Valor").Value, 1)
                                Case 2
                                    If rsReg("Valor").Value < 32768 Then
                                        rsReg("Valor").Value = rsReg("Valor").Value / 100
                                    Else
                                        rsReg("Valor").Value = (-1 * ((65536 - rsReg("Valor").Value) / 100))
                                        rsReg("Valor").Value = (65536 - (rsReg("Valor").Value * -1))
                                    End If
                                    rsReg("Valor").Value = Math.Round(rsReg("Valor").Value, 2)
                                Case 3
                                    If rsReg("Valor").Value < 32768 Then
                                        rsReg("Valor").Value = rsReg("Valor").Value / 1000
                                    Else
                                        rsReg("Valor").Value = (-1 * ((65536 - rsReg("Valor").Value) / 1000))
                                        rsReg("Valor").Value = (65536 - (rsReg("Valor").Value * -1))
                                    End If
                                    rsReg("Valor").Value = Math.Round(rsReg("Valor").Value, 3)
                                Case Else
                            End Select
                        Else
                            ' Unflagged rows keep the raw word. For 65526 the two lines compute
                            ' -10 and then 65536 - 10 = 65526 again, and values below 32768 are
                            ' only divided by 1.
                            If rsReg("Valor").Value < 32768 Then
                                rsReg("Valor").Value = rsReg("Valor").Value / 1
                            Else
                                rsReg("Valor").Value = (-1 * (65536 - rsReg("Valor").Value))
                                rsReg("Valor").Value = (65536 - (rsReg("Valor").Value * -1))
                            End If
                            rsReg("Valor").Value = Math.Round(rsReg("Valor").Value, 0)
                        End If

                        ' Update with type 1 is DAO's regular update without forcing; it commits
                        ' the edit made to this _Config row.
                        rsReg.Update(1, False)
                    End If
                    ' Closed on every pass, whether or not a match was found, because a new
                    ' recordset is opened for the next _Modbus row.
                    rsReg.Close()
                    rsReg = Nothing
                    rsRegOff.MoveNext()
                End While
            End If
            rsRegOff.Close()
            rsRegOff = Nothing

        Catch ex As Exception

            ' Either recordset may still be open when the exception occurs, so both are closed
            ' before False is returned.
            If rsReg IsNot Nothing Then rsReg.Close()
            If rsRegOff IsNot Nothing Then rsRegOff.Close()
            Mod_Funbool_UpdateUploadXM112 = False

        End Try

    End Function

    '#####################################################################################################

    Public Function MDBFunInt_UpdateConfigXM112(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Dim lintID_EQ As Integer
        Dim lstrNome_Eqp As String

        ' Writes one value into the _Config row for a mnemonic. Returns 1 when the statement ran
        ' and 0 when anything throws.
        Try
            lintID_EQ = 0
            lstrNome_Eqp = ""

            'obtém o ID do equipamento selecionado 
            Call Sub_GetIDandNomeEqui(lintID_EQ, lstrNome_Eqp)

            ' Set before the statement runs, so 1 only means that Execute raised no error. A
            ' mnemonic that matches no row still returns 1.
            MDBFunInt_UpdateConfigXM112 = 1

            ' Valor is written as a quoted text literal made from the Single. Single quotes inside
            ' the mnemonic are doubled so it stays inside its literal. The table name is bracketed
            ' but not escaped.
            gdbTrab.Execute("UPDATE [" & lstrNome_Eqp & "_Config] SET Valor = '" & psngValue & "'" &
                                " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch ex As Exception

            MDBFunInt_UpdateConfigXM112 = 0

        End Try

    End Function

    '#####################################################################################################

    Public Function FunBln_DownConfigXM112() As Boolean

        ' Sends every writable _Config row to the device as register writes, then a closing
        ' message with the configuration name and date. Returns True only when every frame was
        ' acknowledged. Each early Exit Function, and the TrataErro handler, first shows a message
        ' and hides the progress display, and leaves the False that is set at the start.
        Dim x As Integer
        Dim lintMensagem As Integer
        Dim lstrBuffer() As String
        Dim lblnRetorno As Boolean = False
        Dim lintCount As Integer = 0
        Dim lblnPrimeiro As Boolean
        Dim lbytTamanho As Short
        Dim lintEndereco As Integer
        Dim lintTemp2 As Integer
        Dim lintMSB As Integer
        Dim lintLSB As Integer
        Dim lintOffset As Integer = 0
        Dim lintPontoDecimal1 As Integer = 0
        Dim lintTPAL As Integer
        Dim lintAutoScroll As Integer
        Dim lblnOperation As Boolean
        Dim lrsReg As DAO.Recordset
        Dim lintmaxConfig As Integer
        Dim sngPontoDecimal As Single
        Dim IndexPonteiro As Integer
        Dim lngIndexProgBar As Long
        Dim bytTemp As Decimal
        Dim lstrResposta As String = Chr(0)
        Dim lstrMensagem As String = Chr(0)
        Dim strSQL As String
        Dim lstrCfgName As String
        Dim lstrDataTime As String
        Dim lstrConsulta As String = Chr(0)
        Dim lstrAux As String = Chr(0)
        Dim laux As Boolean = False
        Dim lintCondAlarme As Integer = 0
        Dim lintCPU_Ver As Integer = 0
        Dim lintLoader_Ver As Integer = 0
        Dim lintInfo_Ver As Integer = 0

        'pega a versao do Firmware
        Call FunGetFirmwareVersion(lintCPU_Ver, lintLoader_Ver, lintInfo_Ver)

        Dim lintID_EQ As Integer = 0
        Dim strNome_Eqp As String = ""

        ' From here on, any runtime error jumps to TrataErro, which shows message 99 and returns
        ' False. The firmware read above runs before this handler is in place.
        On Error GoTo TrataErro

        'seta o erro para retornar false
        FunBln_DownConfigXM112 = False

        'mostra ampulheta e barra de progresso
        System.Windows.Forms.Application.UseWaitCursor() = True
        lstrCfgName = ""
        lstrDataTime = ""
        strSQL = ""
        lintEndereco = 0

        'obtém o nome do arquivo de configuração
        Call Sub_GetConfigurationNameAndDataTime(lstrCfgName, lstrDataTime)
        ' strSQL holds the configuration name followed by its date and time, not a query. It
        ' becomes the payload of the closing message sent after the registers.
        strSQL = lstrCfgName & lstrDataTime

        'obtem id do equipamanto
        Call Sub_GetIDandNomeEqui(lintID_EQ, strNome_Eqp)

        ' Holds when the CPU version is below 1, or when it is 1 with a loader version below 2 (or
        ' a loader of 2 with a negative info version). For this firmware, TPAL1 values 4, 5 and 6
        ' are forced to 0 and the alarm-condition combo keeps only its first four choices.
        If Not (lintCPU_Ver > 1 Or (lintCPU_Ver = 1 And lintLoader_Ver > 2) Or (lintCPU_Ver = 1 And lintLoader_Ver = 2 And lintInfo_Ver >= 0)) Then

            lstrConsulta = "SELECT * FROM [" & strNome_Eqp & "_Config] WHERE Mnemonico = 'TPAL1' ;"
            lrsReg = gdbTrab.OpenRecordset(lstrConsulta, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' If TPAL1 has no row, lintTPAL keeps its default of 0.
            If Not lrsReg.EOF Then
                lintTPAL = lrsReg("Valor").Value
            End If
            lrsReg.Close()

            If lintTPAL = 6 Or lintTPAL = 5 Or lintTPAL = 4 Then
                lintTPAL = 0
            End If

            'Remove os itens do combobox
            If frmXM112_Config.fcmbCondAlarme(1).Items.Count = 7 Then
                frmXM112_Config.fcmbCondAlarme(1).Items.RemoveAt(6)
                frmXM112_Config.fcmbCondAlarme(1).Items.RemoveAt(5)
                frmXM112_Config.fcmbCondAlarme(1).Items.RemoveAt(4)
            End If

            'seta o valor padrão do combo de tpal
            frmXM112_Config.fcmbCondAlarme(1).SelectedIndex = lintTPAL
            lintCondAlarme = lintTPAL

            'atualiza o checkbox
            frmXM112_Config.configRele.CheckState = CheckState.Unchecked
            frmXM112_Config.gbConfigRele.Visible = False

            ' The possibly reset alarm condition is stored in TPAL1 before the writable rows are
            ' queried below, so the download reads the reset value from _Config.
            If MDBFunInt_UpdateConfigXM112("TPAL1", lintCondAlarme) <= 0 Then
                laux = False
            End If
        End If

        'obtem as informacoes de configuracao do banco 
        lstrConsulta = "SELECT * FROM [" & strNome_Eqp & "_Config] Where Escrita = -1 ORDER BY Offset ASC; "
        'endereço inicial 
        lintEndereco = &H2
        lbytTamanho = 0
        'lista de configuração do banco
        lrsReg = gdbTrab.OpenRecordset(lstrConsulta, DAO.RecordsetTypeEnum.dbOpenDynaset)
        lintmaxConfig = 0

        'checa se existe as configurações e pegua o max valor
        If Not lrsReg.EOF Then
            ' A DAO dynaset only reports its full RecordCount after MoveLast.
            lrsReg.MoveLast(0)
            'obtem o ultimo registro para pode gerar o pacote 
            lintmaxConfig = lrsReg.RecordCount
            lrsReg.MoveFirst()
        End If

        lrsReg.Close() 'fecha a base 

        System.Windows.Forms.Application.UseWaitCursor() = True
        'mostra a barra de progresso
        frmPrgBar.Show()
        'mosta os leds
        sub_EnableImg(True)
        'mostra progresso
        frmPrgBar.imgRXOff.BringToFront()

        'obtém o numero de pontos decimais
        lstrConsulta = "SELECT * FROM [" & strNome_Eqp & "_Config] WHERE Mnemonico = 'ENGDP' ;"
        ' ENGDP gives the number of decimal places used to scale flagged values back into whole
        ' register words. A value outside 0 to 3 matches no Case below and leaves the raw value
        ' unchanged.
        sngPontoDecimal = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrConsulta, "Mnemonico")

        'inicializa variavel para armazenar valor a ser transmitido
        lintTemp2 = 0

        'dimensiona a cerca
        ReDim lstrBuffer(0)
        ' Same writable rows in ascending Offset order. The loop depends on this order to detect
        ' runs of consecutive register addresses.
        lstrConsulta = "SELECT * FROM " & strNome_Eqp & "_Config Where Escrita = -1 ORDER BY Offset ASC; "
        'lista de configuração do banco
        lrsReg = gdbTrab.OpenRecordset(lstrConsulta, DAO.RecordsetTypeEnum.dbOpenDynaset)
        'indexPonteiro Inicial
        lblnPrimeiro = True
        x = 0
        IndexPonteiro = 0
        lintMensagem = 0
        lstrMensagem = ""

        ' Each lstrBuffer entry becomes one write frame: two bytes of starting offset followed by
        ' two big-endian bytes per register. A new entry starts whenever the next row's Offset is
        ' not the current one plus 1. For example, offsets 10, 11, 12 and 20 give one entry
        ' starting at 10 with three words and a second entry starting at 20 with one word.
        While Not lrsReg.EOF

            ' lintMensagem holds the current row's offset, so the gap check after MoveNext
            ' compares the next row against it.
            lintMensagem = lrsReg("Offset").Value
            If lintMensagem = &H58 Then
                lintMensagem = &H58
            End If
            '-----------------------------------------------------------------------------------------
            ' Conversão para o valor adaptável de acordo com o Nº de casas decimais

            If Not IsDBNull(lrsReg("Valor").Value) Then
                lintTemp2 = lrsReg("Valor").Value
            Else
                lintTemp2 = 0
            End If

            ' Values below 32768 are positive. Flagged ones are multiplied by 10 to the ENGDP
            ' power, so 123.4 with one decimal place becomes 1234, and unflagged ones go out as
            ' stored.
            If IsDBNull(lrsReg("Valor").Value) Then
                'valor nulo é enviado como 0
            ElseIf lrsReg("Valor").Value < &H8000 Then

                'seta o numero de pontos decinais
                If lrsReg("TemPontoDecimal").Value Then

                    'mostra quantidades de pontos decimais
                    Select Case sngPontoDecimal
                        Case 0  '0 ponto decimal
                            lintTemp2 = (lrsReg("Valor").Value * 1)
                        Case 1  '1 ponto decimal
                            lintTemp2 = (lrsReg("Valor").Value * 10)
                        Case 2  '2 pontos decimais
                            lintTemp2 = (lrsReg("Valor").Value * 100)
                        Case 3  '3 pontos decimais
                            lintTemp2 = (lrsReg("Valor").Value * 1000)
                    End Select

                Else    'sem pontos decimais

                    lintTemp2 = (lrsReg("Valor").Value)

                End If

            Else  'MSB (1000 0000 0000 0000) é anulado para sempre gerar numero positivo

                ' Values of 32768 and above are the offset negatives stored by upload. bytTemp
                ' becomes the negative distance from 65536, that distance is scaled, and 65536 is
                ' added back. With one decimal place, 65535 gives -1, then -10, then 65526, which
                ' is the word originally read.
                bytTemp = ((65536 - lrsReg("Valor").Value) * -1)

                If lrsReg("TemPontoDecimal").Value Then
                    'mostra quantidades de pontos decimais
                    Select Case sngPontoDecimal
                        Case 0  '0 ponto decimal
                            lintTemp2 = Convert.ToInt32(bytTemp * 1)
                        Case 1  '1 ponto decimal
                            lintTemp2 = Convert.ToInt32(bytTemp * 10)
                        Case 2  '2 pontos decimais
                            lintTemp2 = Convert.ToInt32(bytTemp * 100)
                        Case 3  '3 pontos decimais
                            lintTemp2 = Convert.ToInt32(bytTemp * 1000)
                    End Select

                    lintTemp2 = 65536 - lintTemp2 * -1

                Else    'sem pontos decimais

                    lintTemp2 = Convert.ToInt32(bytTemp * 1)
                    lintTemp2 = 65536 - lintTemp2 * -1

                End If

            End If

            'checa se é o primeiro elemento 
            If lblnPrimeiro Then
                'seta a variavel para falso 
                lblnPrimeiro = False
                ' Header of the first run: its starting offset as the high byte and then the low
                ' byte.
                lstrMensagem = Chr(lintMensagem \ 256) & Chr(lintMensagem Mod 256)
            End If

            ' The register word is appended high byte first; for example, 65526 gives the bytes
            ' 255 and 246.
            lstrMensagem = lstrMensagem & Chr(lintTemp2 \ 256) & Chr(lintTemp2 Mod 256)

            ' Rewritten on every row, so the current entry always holds the run built so far. The
            ' array only grows when a gap is found.
            lstrBuffer(IndexPonteiro) = lstrMensagem

            lrsReg.MoveNext()
            'checa se o recordset pode se movimentar
            If lrsReg.EOF Then
                ' Leaving here after the last row skips the gap check below, which would otherwise
                ' read Offset from a recordset already at EOF.
                Exit While
            End If

            'Emita a mensagem de escrita do banco de dados teste do Registrador
            If Not (lintMensagem = (lrsReg("Offset").Value - 1)) Then
                IndexPonteiro = IndexPonteiro + 1
                ReDim Preserve lstrBuffer(IndexPonteiro)
                lstrMensagem = Nothing
                lintMensagem = lrsReg("Offset").Value
                ' The new run's header is the next row's offset. That row's value is appended on
                ' the next pass of the loop.
                lstrMensagem = Chr(lintMensagem \ 256) & Chr(lintMensagem Mod 256)
            End If
        End While
        lrsReg.Close()

        ' The progress range is the number of entries (IndexPonteiro + 1) plus one for the closing
        ' message.
        sub_SettingPartProg(1, IndexPonteiro + lintEndereco)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = (IndexPonteiro + lintEndereco)
        frmMain.sbStatusBar_Panel3.Visible = True

        'inicializa contador para barra de progresso
        lngIndexProgBar = 0

        For x = 0 To IndexPonteiro
            'adiciona uma mensagem para a barra de progresso
            sub_RxTxImg(False)
            lngIndexProgBar = lngIndexProgBar + 1
            sub_UpdatePrgBar(lngIndexProgBar, False)
            frmMain.sbStatusBar_Panel3.Value = lngIndexProgBar
            System.Windows.Forms.Application.DoEvents()
            lstrMensagem = ""

            ' The starting address is rebuilt from the entry's two header bytes, and the rest of
            ' the string is data. For an entry at offset 10 with three words (8 characters),
            ' lintMSB is 3 registers and lintLSB is 6 data bytes.
            lintTemp2 = Asc(Mid$(lstrBuffer(x), 1, 1)) * 256 + Asc(Mid$(lstrBuffer(x), 2, 1))
            lintMSB = Len(lstrBuffer(x)) / 2 - 1
            lintLSB = lintMSB * 2

            'gera o pacote
            lstrMensagem = Chr(gbytID) & Chr(&H10) & Chr(lintTemp2 \ 256) & Chr(lintTemp2 Mod 256) & Chr(lintMSB \ 256) & Chr(lintMSB Mod 256) & Chr(lintLSB) & Mid$(lstrBuffer(x), 3)
            ' The frame above is a Modbus write-multiple-registers request: device id, function
            ' 0x10, start address, register count, byte count, then the data. The value 8 matches
            ' the length of the reply to that function, including its two CRC bytes.
            lbytTamanho = 8
            'inicializa o atraso do sistema iinicial 
            System.Threading.Thread.Sleep(10)

            ' Attempts run from 1 to gbytNumRetrans + 1. A reply of two characters or fewer falls
            ' through to the last-attempt check and is otherwise retried with the same frame.
            lstrResposta = ""
            'realiza a transmissão
            For lintCount = 1 To gbytNumRetrans + 1
                ' A send or receive failure ends the whole download at once instead of retrying.
                If Not MCO_FunboolEnvRecDado(lintCount, lstrMensagem, lstrResposta, lbytTamanho, False, 100) Then

                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    'fecha a barra de progresso
                    frmPrgBar.Close()
                    'não mostra progresso
                    System.Windows.Forms.Application.UseWaitCursor() = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else

                    'updata led de RX
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then System.Windows.Forms.Application.DoEvents()
                    'Converter para String e Gerar o CRC
                    MCO_Sub_GeraCRC_TCP_Com(lstrResposta)

                    'Checa o tamanho da Mensagem e CRC
                    If Len(lstrResposta) > 2 Then

                        'verifica a integridade da mensagem
                        If MCO_funbool_ComparaCRC(lstrResposta) Then

                            ' 0x90 is function 0x10 with the Modbus exception bit set. Any other
                            ' function byte with a good CRC counts as acknowledged and moves on to
                            ' the next entry. On an exception, the code in the third byte is shown
                            ' and the download stops.
                            If Asc(Mid$(lstrResposta, 2, 1)) <> &H90 Then
                                Exit For
                            Else
                                If (Asc(Mid$(lstrResposta, 2, 1)) = &H90) Then

                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(lstrResposta, 3, 1)) & "", MsgBoxStyle.Information)
                                End If

                                'mostra progresso
                                System.Windows.Forms.Application.UseWaitCursor() = False

                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else

                            ' A CRC mismatch also ends the download without a retry.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            'mostra progresso
                            System.Windows.Forms.Application.UseWaitCursor() = False

                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    ' Reached only when no usable reply arrived. On the final attempt the download
                    ' is abandoned; on earlier attempts the For loop sends the same frame again.
                    If lintCount > gbytNumRetrans Then

                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                        'mostra progresso
                        System.Windows.Forms.Application.UseWaitCursor() = False

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            Next
        Next

        'adiciona uma mensagem na barra de progresso

        lngIndexProgBar = lngIndexProgBar + 1
        sub_UpdatePrgBar(lngIndexProgBar, False)
        frmMain.sbStatusBar_Panel3.Value = lngIndexProgBar

        'pega a versao do Firmware
        lblnOperation = FunGetFirmwareVersion(lintCPU_Ver, lintLoader_Ver, lintInfo_Ver)

        ' For a CPU above 1, or CPU 1 with any non-negative loader, the name and date go as a 0x10
        ' write to address 0xAA 0xAA, with a register count of half the string length and a byte
        ' count equal to its length. Older firmware gets a short frame of the id, the letter A and
        ' the string, with an expected reply length of 4.
        If (lintCPU_Ver > 1 Or (lintCPU_Ver = 1 And lintLoader_Ver >= 0)) Then
            lstrMensagem = Chr(gbytID) & Chr(&H10) & Chr(&HAA) & Chr(&HAA) & Chr(Len(strSQL) / 2 / 256) _
                        & Chr(Len(strSQL) / 2 Mod 256) & Chr(Len(strSQL)) & strSQL
            lbytTamanho = 8
        Else

            lstrMensagem = Chr(gbytID) & "A" & strSQL
            lbytTamanho = 4
        End If

        lintAutoScroll = 0
        lstrResposta = ""
        'mostra resposta
        For lintCount = 1 To gbytNumRetrans + 1
            ' Uses the same retry scheme as the register writes. Here a function byte of either
            ' 0xC1 or 0x90 counts as a refusal and stops the download, showing the code from the
            ' third byte.
            If Not MCO_FunboolEnvRecDado(lintCount, lstrMensagem, lstrResposta, lbytTamanho, False, 0) Then
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor() = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else

                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then System.Windows.Forms.Application.DoEvents()

                'Converter para String e Gerar o CRC
                MCO_Sub_GeraCRC_TCP_Com(lstrResposta)

                'Checa o tamanho da Mensagem e CRC
                If Len(lstrResposta) > 2 Then

                    If MCO_funbool_ComparaCRC(lstrResposta) Then

                        'checa msg NAO Confirmar
                        If Asc(Mid$(lstrResposta, 2, 1)) <> &HC1 AndAlso Asc(Mid$(lstrResposta, 2, 1)) <> &H90 Then
                            Exit For
                        ElseIf (Asc(Mid$(lstrResposta, 2, 1)) = &HC1) OrElse (Asc(Mid$(lstrResposta, 2, 1)) = &H90) Then

                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(lstrResposta, 3, 1)) & "", MsgBoxStyle.Information)

                            'mostra progresso
                            System.Windows.Forms.Application.UseWaitCursor() = False

                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function
                        End If
                    Else

                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)

                        'mostra progresso
                        System.Windows.Forms.Application.UseWaitCursor() = False

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                If lintCount > gbytNumRetrans Then

                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    'mostra progresso
                    System.Windows.Forms.Application.UseWaitCursor() = False

                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
        Next

        ' Reached only after every register run and the closing message were acknowledged.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        'retorna sempre verdadeiro
        FunBln_DownConfigXM112 = True
        'mostra progresso
        System.Windows.Forms.Application.UseWaitCursor() = False
        Exit Function

' Runtime errors raised anywhere after On Error land here. The function still returns the False
' set at the start.
TrataErro:
        'exibe msg de erro
        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
        'fecha a barra de progresso
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        'mostra progresso
        System.Windows.Forms.Application.UseWaitCursor() = False
        Exit Function

    End Function

    '#####################################################################################################

    Public Sub Mod_AtualizaDBCanalXM112()

        Dim frm As Form

        ' Scans the open forms. When one is named frmXM112_Config, FunBlnSalvarConfigDB_XM112 is
        ' called on that form's default instance rather than on frm, and its result is discarded.
        ' Nothing happens when the form is not open.
        For Each frm In My.Application.OpenForms

            Select Case frm.Name

                Case "frmXM112_Config"
                    With frmXM112_Config
                        Call .FunBlnSalvarConfigDB_XM112()
                    End With
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Reads the equipment's registers from the device in blocks of up to 100, using Modbus
    ''' read-holding-registers requests, and stores each word in a _Modbus row. It then passes the
    ''' captured ENGDP value to Mod_Funbool_UpdateUploadXM112 to fill _Config. Returns True only
    ''' when the port check, every block and that copy all succeed; every other path returns False.
    ''' </summary>
    Public Function FunBlnUploadConfigXM112() As Boolean 'Modbus

        Dim i As Integer
        Dim laux As Boolean = False
        Dim lintCount As Integer = 0
        Dim lintNumPart As Integer = 0
        Dim lintResto As Integer = 0
        Dim lintW1 As Integer = 0
        Dim lintHW As Integer = 0
        Dim lintW2 As Integer = 0
        Dim lintLW As Integer = 0
        Dim lintEndereco As Integer = 0
        Dim lintQuant As Integer = 0
        Dim lintTamanho As Integer = 0
        Dim lintOffset As Integer = 0
        Dim lintProgBar As Integer = 0
        Dim lintRecebido As Integer = 0
        Dim lintTemp1 As Integer = 0
        Dim lintTemp2 As Integer = 0
        Dim lintPontoDecimal As Integer
        Dim lintID_EQ As Integer
        Dim lrsRegOff As DAO.Recordset
        Dim BufferString As String = String.Empty
        Dim strSQL As String = String.Empty
        Dim TempString As String = String.Empty
        Dim lstrNome_Eqp As String

        Debug.Print("FunBlnUploadConfigMod")
        FunBlnUploadConfigXM112 = False
        'seta que é upload
        gblnUpload = True

        ' Parity names are compared without regard to case. Any setting other than EVEN or ODD
        ' selects no parity. Data bits and stop bits are always 8 and 1.
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else : gstrConfigPorta = "N,8,1"
        End If

        'Abre Porta Serial/Confere se Porta está OK
        laux = False
        TempString = Nothing
        'checa a porta com
        Call MCO_SubChecaPortaCom(laux, TempString)
        If laux Then
            MsgBox(TempString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, gcstPrgExcp)
            'updata cursor
            System.Windows.Forms.Application.UseWaitCursor() = False
            gblnIsCommPolling.IsCommPoll = False

            Exit Function

        Else

            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
                ' A bad port number leaves through Label1 before the progress display is shown,
                ' returning False.
                If gblnErrorPortNumber Then
                    gblnIsCommPolling.IsCommPoll = False
                    GoTo Label1
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                Call sub_ConnectEneth()
            End If

            'updata cursor
            System.Windows.Forms.Application.UseWaitCursor() = True
            'mostra progresso
            frmPrgBar.Show()
            'checa se o form esta aberto
            If MGE_CheckIsFormOpened("frmXM112_Config") Then
                ' The config form is closed before the _Modbus and _Config tables are rewritten
                ' below.
                frmXM112_Config.Close()
            End If
            'Acrescentado para habiltar os led no upload
            sub_EnableImg(True)
            frmPrgBar.Show()
            frmPrgBar.imgRXOff.BringToFront()
            frmMain.sbStatusBar_Panel3.Visible = True

            i = 0
            lintNumPart = 0
            lintW1 = 0
            lintHW = 0
            lintW2 = 0
            lintLW = 0

            'upload
            lintID_EQ = 0
            lstrNome_Eqp = ""
            Call Sub_GetIDandNomeEqui(lintID_EQ, lstrNome_Eqp)

            strSQL = "SELECT * FROM [" & lstrNome_Eqp & "_Modbus] ORDER BY Offset ASC; "
            lrsRegOff = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not lrsRegOff.EOF Then
                lrsRegOff.MoveFirst()
                ' MoveLast is needed for DAO to report the full RecordCount. lintCount stays 0 for
                ' an empty table.
                lrsRegOff.MoveLast(0)
                lintCount = lrsRegOff.RecordCount
                lrsRegOff.MoveFirst()
            End If
            lrsRegOff.Close()
            TempString = Nothing

            ' Splits the rows into reads of 100 registers. 250 rows give 3 parts with 50 in the
            ' last one. 200 rows give 3 parts with remainder 0, which is corrected below to 2
            ' parts of 100. With no rows, one request for 0 registers is still sent.
            lintNumPart = lintCount \ 100 + 1
            lintResto = lintCount Mod 100
            Call sub_SettingPartProg(2, lintNumPart)
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = lintNumPart
            frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

            'verifica o resto
            If (lintResto = 0) And (lintNumPart <> 1) Then
                lintNumPart = lintNumPart - 1
                lintResto = 100
            End If

            For i = 1 To lintNumPart
                ' Every part except the last asks for 100 registers starting at address (i - 1) *
                ' 100; the last part asks for the remainder. The two branches below compute the
                ' same address.
                If (i <= (lintNumPart - 1)) Then
                    lintEndereco = (i - 1) * 100
                    lintW1 = lintEndereco \ 256
                    lintW2 = lintEndereco Mod 256
                    lintHW = 0
                    lintLW = 100
                    ' Frame layout: id, function 0x03 (read holding registers), start address high
                    ' and low bytes, then the register count as a high byte (always 0) and a low
                    ' byte.
                    TempString = Chr(gbytID) & Chr(&H3) & Chr(lintW1) & Chr(lintW2) & Chr(lintHW) & Chr(lintLW)
                Else
                    If (lintNumPart = 1) And (lintResto <> 0) Then
                        lintEndereco = (i - 1) * 100
                        lintW1 = lintEndereco \ 256
                        lintW2 = lintEndereco Mod 256
                    Else
                        lintEndereco = (i - 1) * 100
                        lintW1 = lintEndereco \ 256
                        lintW2 = lintEndereco Mod 256
                    End If
                    lintHW = 0
                    lintLW = lintResto
                    TempString = Chr(gbytID) & Chr(&H3) & Chr(lintW1) & Chr(lintW2) & Chr(lintHW) & Chr(lintLW)
                End If

                ' Expected reply length: id, function, byte count, two bytes per register and two
                ' CRC bytes. For 100 registers this is 205.
                lintTamanho = ((lintHW * 256) + lintLW) * 2 + 5

                lintProgBar = lintProgBar + 1
                sub_UpdatePrgBar(lintProgBar, False)
                frmMain.sbStatusBar_Panel3.Value = lintProgBar

                'enviar o pacote
                'obtém a resposta
                For lintCount = 1 To gbytNumRetrans + 1

                    BufferString = Nothing
                    sub_RxTxImg(False)

                    ' A send or receive failure ends the upload immediately through Label1.
                    If Not MCO_FunboolEnvRecDado(CByte(lintCount), TempString, BufferString, CShort(lintTamanho), False, 100) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        System.Windows.Forms.Application.UseWaitCursor() = False
                        GoTo Label1
                    End If

                    'Converter para String e Gerar o CRC
                    MCO_Sub_GeraCRC_TCP_Com(BufferString)

                    'Checa o tamanho da Mensagem e CRC
                    If Len(BufferString) > 2 Then

                        'Se Retorno está Correto
                        If MCO_funbool_ComparaCRC(BufferString) Then

                            'Se Uploado com Sucesso

                            If Asc(Mid$(BufferString, 2, 1)) <> &H83 Then

                                ' Any function byte other than 0x83 (function 0x03 with the
                                ' exception bit set) with a good CRC is treated as data. The byte
                                ' count in the third byte limits how much data is taken, starting
                                ' from the fourth byte.
                                lintOffset = (i - 1) * 100
                                lintQuant = Asc(Mid$(BufferString, 3, 1))

                                'limpa o segundo e terceiro byte da resposta
                                BufferString = Mid$(BufferString, 4, lintQuant)

                                ' lintTamanho is reused as the last Offset covered: 200 data bytes
                                ' read from offset 100 give 100 + 99 = 199.
                                lintTamanho = lintOffset + (lintQuant / 2 - 1)

                                strSQL = "SELECT * FROM [" & lstrNome_Eqp & "_Modbus] WHERE Offset >= " & lintOffset & " AND Offset <= " & lintTamanho & " ORDER BY Offset ASC ;"
                                lrsRegOff = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                If Not lrsRegOff.EOF Then
                                    ' Rows are filled in Offset order from consecutive byte pairs,
                                    ' high byte first. The nth row in the range gets the nth
                                    ' register of the reply, whatever its own Offset is.
                                    lintRecebido = 1
                                    Do While Not lrsRegOff.EOF
                                        lrsRegOff.Edit()
                                        If StrComp(lrsRegOff("Mnemonico").Value, "ENGDP", vbTextCompare) = 0 Then
                                            ' The raw ENGDP word is kept for the decimal scaling
                                            ' done after all parts are read. If ENGDP is not among
                                            ' the rows read, lintPontoDecimal stays at its default
                                            ' of 0.
                                            lintPontoDecimal = (Asc(Mid$(BufferString, lintRecebido, 1)) * 256) + (Asc(Mid$(BufferString, lintRecebido + 1, 1)))
                                        End If
                                        'seta o valor para o campo
                                        lintTemp1 = (Asc(Mid$(BufferString, lintRecebido, 1)) * 256) + (Asc(Mid$(BufferString, lintRecebido + 1, 1)))
                                        lrsRegOff("Valor").Value = lintTemp1
                                        'incrementa as casas 
                                        lintRecebido = lintRecebido + 2
                                        'atualiza a base
                                        Call lrsRegOff.Update(1, 0)
                                        lrsRegOff.MoveNext()
                                    Loop
                                End If

                                lrsRegOff.Close()
                                ' The block is stored, so the retry loop is left and the next part
                                ' is requested.
                                Exit For

                            Else
                                ' Exception reply: its code is shown, and both frames are logged
                                ' in DebugBin form before the upload is aborted.
                                If Asc(Mid$(BufferString, 2, 1)) = &H83 Then
                                    MsgBox(GetStrings(104 + gintLanguage) + " " + CStr(Asc(Mid$(BufferString, 3, 1))) + vbLf + vbCr + "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                                    'fecha a barra de progresso
                                    frmPrgBar.Close()
                                    'não mostra progresso
                                    System.Windows.Forms.Application.UseWaitCursor() = False
                                    frmMain.sbStatusBar_Panel3.Visible = False

                                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(TempString))
                                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(BufferString))
                                    GoTo Label1
                                End If
                            End If
                        Else

                            ' A bad CRC aborts without a retry, after logging the frame sent and
                            ' the reply received.
                            MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                            'fecha a barra de progresso
                            frmPrgBar.Close()
                            'não mostra progresso
                            System.Windows.Forms.Application.UseWaitCursor() = False
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(TempString))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(BufferString))
                            GoTo Label1

                        End If

                    End If

                    ' Only a reply of two characters or fewer gets here. The last attempt gives up
                    ' and logs both frames; earlier attempts resend the same frame.
                    If lintCount > gbytNumRetrans Then

                        MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                        'fecha a barra de progresso
                        frmPrgBar.Close()
                        'não mostra progresso
                        System.Windows.Forms.Application.UseWaitCursor() = False
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Mod_SubRegistraLogError("BufferOut: " & DebugBin(TempString))
                        Mod_SubRegistraLogError("BufferIn: " & DebugBin(BufferString))
                        GoTo Label1

                    End If
                Next
            Next

            'atualiza os dados
            If Not Mod_Funbool_UpdateUploadXM112(lintPontoDecimal) Then

                ' The copy into _Config failed, so False is returned even though every block was
                ' read from the device.
                MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)

                frmMain.sbStatusBar_Panel3.Visible = False
                FunBlnUploadConfigXM112 = False
            Else
                FunBlnUploadConfigXM112 = True
            End If

            ' The status bar shows Offline after the upload, whether the copy into _Config
            ' succeeded or not.
            frmMain.stBarLblOnOff.Text = "Offline"
            'fecha a barra de progresso
            frmPrgBar.Close()
            'não mostra progresso
            System.Windows.Forms.Application.UseWaitCursor() = False
            frmMain.sbStatusBar_Panel3.Visible = False
        End If
' Every abort lands here with the function value still at the False set at the start.
Label1:
    End Function

    ''' <summary>
    ''' Looks up the Offset of the first _Config row with the given mnemonic, using a new OleDb Jet
    ''' connection to Trab.mdb. Returns -1 when that Offset is null or when anything throws. When no
    ''' row matches, Read returns False and reading the column then throws, so that case also
    ''' returns -1.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetXM112(ByVal pstrMnemonico As String) As Integer

        Dim objCMD As System.Data.OleDb.OleDbCommand
        Dim objCnn As System.Data.OleDb.OleDbConnection
        Dim sdr As System.Data.OleDb.OleDbDataReader
        Dim con As System.Data.ConnectionState
        Dim lintID_EQ As Integer
        Dim lstrNome_Eqp As String

        Try
            lintID_EQ = 0
            lstrNome_Eqp = ""

            'obtém o ID do equipamento selecionado
            Call Sub_GetIDandNomeEqui(lintID_EQ, lstrNome_Eqp)

            objCnn = New System.Data.OleDb.OleDbConnection
            objCMD = New System.Data.OleDb.OleDbCommand

            objCnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            con = objCnn.State
            If objCnn.State = ConnectionState.Closed Then objCnn.Open()

            objCMD.Connection = objCnn

            objCMD.CommandText = "SELECT * FROM [" & lstrNome_Eqp & "_Config] WHERE Mnemonico = ?; "
            ' The mnemonic is bound as a positional parameter; only the table name is concatenated
            ' into the query text.
            objCMD.Parameters.AddWithValue("?", pstrMnemonico)
            sdr = objCMD.ExecuteReader()
            sdr.Read()

            'testa se o campo está vazio
            If Not IsDBNull(sdr.Item("Offset")) Then
                MDBFunInt_GetOffsetXM112 = sdr.Item("Offset")
            Else
                MDBFunInt_GetOffsetXM112 = -1
            End If
            'fecha a tabela
            sdr.Close()
            'libera a conexão
            objCMD.Dispose()
            ' Disposing the connection also closes it, so nothing is left open on the success
            ' path.
            objCnn.Dispose()

        Catch ex As Exception

            ' Whichever of the reader, command and connection were created before the failure are
            ' released here before -1 is returned.
            If sdr IsNot Nothing Then sdr.Close()
            If objCMD IsNot Nothing Then objCMD.Dispose()
            If objCnn IsNot Nothing Then objCnn.Dispose()
            MDBFunInt_GetOffsetXM112 = -1

        End Try

    End Function

End Module
