Module Mod_IM111

    ''' <summary>
    ''' Copies each raw register from IM111_Modbus into the IM111_Config row with the same
    ''' Modbus_End. Rows flagged Tempontodecimal are scaled by pintPontoDecimal (0 to 3 places), and
    ''' values of 32768 and up are treated as negative. Returns False on any exception; rows already
    ''' updated stay changed.
    ''' </summary>
    Function Mod_Funbool_UpdateUploadIM111(ByVal pintPontoDecimal As Integer) As Boolean

        Try

            Dim iConta As Integer
            Dim Rst_ModBusCanal As DAO.Recordset
            Dim Rst_ConfigIM111 As DAO.Recordset
            Dim strBufferIn, strComando As String

            ' The result stays True unless an exception occurs.
            Mod_Funbool_UpdateUploadIM111 = True

            strComando = ""
            iConta = 0
            strBufferIn = ""

            Rst_ModBusCanal = gdbTrab.OpenRecordset("IM111_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not Rst_ModBusCanal.EOF Then
                While Not Rst_ModBusCanal.EOF
                    Rst_ConfigIM111 = gdbTrab.OpenRecordset("SELECT * FROM IM111_Config WHERE Modbus_End = " & Rst_ModBusCanal!Modbus_End & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    ' A Modbus row with no matching configuration row is skipped.
                    If Not Rst_ConfigIM111.EOF Then

                        Rst_ConfigIM111.Edit()
                        Rst_ConfigIM111!Valor = Rst_ModBusCanal!Valor
                        If CBool(Rst_ConfigIM111!Tempontodecimal) = True Then
                            Select Case pintPontoDecimal
                                Case 0
                                    If Rst_ConfigIM111!Valor < 32768 Then
                                        ' Raw values below 32768 are positive and are only divided
                                        ' by the decimal setting. Example: 12345 with setting 2
                                        ' gives 123.45.
                                        Rst_ConfigIM111!Valor = Rst_ConfigIM111!Valor / 1
                                    Else
                                        ' The value is stored back as the 16-bit two's complement
                                        ' of the scaled number. Example at decimal setting 1: raw
                                        ' 65436 (-100) gives -10, then 65536 - 10 = 65526. The
                                        ' download reverses exactly this.
                                        Rst_ConfigIM111!Valor = -1 * ((65536 - Rst_ConfigIM111!Valor) / 1)
                                        Rst_ConfigIM111!Valor = (65536 - (Rst_ConfigIM111!Valor * -1))
                                    End If
                                    Rst_ConfigIM111!Valor = Math.Round(Rst_ConfigIM111!Valor, 0)
                                Case 1
                                    If Rst_ConfigIM111!Valor < 32768 Then
                                        Rst_ConfigIM111!Valor = Rst_ConfigIM111!Valor / 10
                                    Else
                                        Rst_ConfigIM111!Valor = -1 * ((65536 - Rst_ConfigIM111!Valor) / 10)
                                        Rst_ConfigIM111!Valor = (65536 - (Rst_ConfigIM111!Valor * -1))
                                    End If
                                    Rst_ConfigIM111!Valor = Math.Round(Rst_ConfigIM111!Valor, 1)
                                Case 2
                                    If Rst_ConfigIM111!Valor < 32768 Then
                                        Rst_ConfigIM111!Valor = Rst_ConfigIM111!Valor / 100
                                    Else
                                        Rst_ConfigIM111!Valor = -1 * ((65536 - Rst_ConfigIM111!Valor) / 100)
                                        Rst_ConfigIM111!Valor = (65536 - (Rst_ConfigIM111!Valor * -1))
                                    End If
                                    Rst_ConfigIM111!Valor = Math.Round(Rst_ConfigIM111!Valor, 2)
                                Case 3
                                    If Rst_ConfigIM111!Valor < 32768 Then
                                        Rst_ConfigIM111!Valor = Rst_ConfigIM111!Valor / 1000
                                    Else
                                        Rst_ConfigIM111!Valor = -1 * ((65536 - Rst_ConfigIM111!Valor) / 1000)
                                        Rst_ConfigIM111!Valor = (65536 - (Rst_ConfigIM111!Valor * -1))
                                    End If
                                    Rst_ConfigIM111!Valor = Math.Round(Rst_ConfigIM111!Valor, 3)
                                ' Any decimal setting outside 0 to 3 leaves Valor as the unscaled
                                ' raw copy and skips rounding.
                                Case Else

                            End Select

                        Else
                            If Rst_ConfigIM111!Valor < 32768 Then
                                Rst_ConfigIM111!Valor = Rst_ConfigIM111!Valor / 1
                            Else
                                Rst_ConfigIM111!Valor = -1 * (65536 - Rst_ConfigIM111!Valor)
                                Rst_ConfigIM111!Valor = (65536 - (Rst_ConfigIM111!Valor * -1))
                            End If
                            Rst_ConfigIM111!Valor = Math.Round(Rst_ConfigIM111!Valor, 0)
                        End If
                        Rst_ConfigIM111.Update()
                        Rst_ConfigIM111.Close()
                    End If
                    Rst_ModBusCanal.MoveNext()
                End While
            End If
            Rst_ModBusCanal.Close()

        Catch ex As Exception
            Mod_Funbool_UpdateUploadIM111 = False
        End Try
    End Function

    ''' <summary>
    ''' Writes a value into every IM111_Config row with the given mnemonic. Returns 1 on success and
    ''' 0 on an exception. A mnemonic that matches no row raises no error and still returns 1.
    ''' </summary>
    Function MDBFunInt_UpdateConfigIM111(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try
            MDBFunInt_UpdateConfigIM111 = 1

            Dim qdfUpdate As DAO.QueryDef
            ' Parameters keep the mnemonic and value out of the SQL text. pValor is typed Text, so
            ' Jet converts it to the field type.
            qdfUpdate = gdbTrab.CreateQueryDef("", "PARAMETERS pValor Text, pMnemonico Text; " & _
                            "UPDATE " & "IM111_Config" & _
                            " SET Valor = [pValor]" & _
                            " WHERE Mnemonico = [pMnemonico]; ")
            ' CStr formats with the current culture, so the decimal separator follows the regional
            ' settings.
            qdfUpdate.Parameters("pValor").Value = CStr(psngValue)
            qdfUpdate.Parameters("pMnemonico").Value = pstrMnemonico
            qdfUpdate.Execute()
            qdfUpdate.Close()

        Catch ex As Exception
            MDBFunInt_UpdateConfigIM111 = 0
        End Try
    End Function

    ''' <summary>
    ''' Sends every writable setting (Escrita = -1) to the device in packets of consecutive
    ''' registers, then sends the configuration name. Returns True only after every packet and the
    ''' final command succeed.
    ''' </summary>
    Function FunBln_DownConfigIM111() As Boolean
        Dim blnDownOk As Boolean = False
        Dim iConta As Integer = 0
        Dim strSQL() As String

        Dim bytTamanho As Integer
        Dim bytFunc As Integer
        Dim bytInicio As Integer
        Dim bytndados As Integer
        Dim strLEN_CP As Integer
        Dim strlen_bem As Integer

        Dim strOffSet, strBuffer As String
        Dim intLen_Aux As Integer

        Dim RstNumCh As DAO.Recordset
        Dim intConta As Integer
        Dim strQueryRele1 As String
        Dim strQueryRele2 As String
        Dim strMnem As String
        Dim intndados1 As Integer
        Dim bytOffset1 As Integer

        Dim bytComparaHex As Integer
        Dim bytRetTipoConexao As Integer = 0
        Dim strDecimalPlace As String = 0
        Dim strTempoIntegra As String = 0
        Dim intTempoIntegra As Integer = 0
        Dim bytRetQueryTam As Integer = 0
        Dim strCommandRet As String = ""
        Dim strdefsemetros As Single
        Dim CondAlarm1 As Integer
        Dim strCondAlarm1 As String
        Dim CondAlarm2 As Integer
        Dim strCondAlarm2 As String
        Dim intRes As Integer

        Dim intDecimalPlace As Integer
        Dim strQuery As String
        Dim Rst As DAO.Recordset
        Dim intOffset As Integer
        Dim bytSendUpDown As Integer
        Dim bytBufferFim As Integer
        Dim bytNumCanal As Integer
        Dim strCommand As String
        Dim bytLen As Integer
        Dim bytValor As Integer
        Dim bytValor1 As Integer

        Dim bytResult As Integer
        Dim blnFlagOffsetZero As Boolean = False
        Dim blnCheckSizePackageFirmware As Boolean
        Dim strFileName, strPath, strFileAndPath As String
        Dim strConfigName As String
        Dim strFileToSend As String
        Dim fs As Object
        Dim MyFile As Object
        Dim bytResultFirmware As Integer
        Dim bytMajor As Integer
        Dim bytMinor As Integer
        Dim bytRevision As Integer
        Dim strNumSerieCronus As String
        Dim intNumEquip As Integer
        Dim strNameEquip As String
        Dim intDecPlace As Integer
        Dim intNumCanal As Integer
        Dim intValor As Integer
        Dim bytConfiguraBit As Integer
        Dim bytRele1 As Integer
        Dim bytRele2 As Integer
        Dim bytVel3 As Integer
        Dim bytVel4 As Integer
        Dim bytVel5 As Integer
        Dim bytMin3 As Integer
        Dim bytMin4 As Integer
        Dim bytMin5 As Integer
        Dim bytModMedida As Integer
        Dim bytId As Integer
        Dim intCanal As Integer 'indica o canal atual na qual a função está processando
        Dim intEngDP As Integer 'indica o valor da casa decimal

        Dim arrDataOut() As String 'array que irá conter o sting de saída para o dispositivo em cada pacote
        Dim intCountArray As Integer = 0 'indica o tamanho do array que irá conter o comando a ser enviado ao dispositivo
        Dim rdr As System.Data.OleDb.OleDbDataReader
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim intCanalEnable As Integer 'Indica o primeiro canal que dever ser escrito em caso de leitura com ENABLE  = 0
        Dim intCountSize As Integer 'Indica o tamanho máximo da memória utilizada no array arrDataOut
        Dim strCommand1 As String = "" 'aux
        Dim strFooter As String 'vai conter o footer do arquivo para envio do CRC ao dispositivo

        Dim intCountDownload As Long 'Conta o total de canais baixados
        Dim bytDown As Integer


        bytValor = Asc(0)
        strQuery = Asc(0)
        strBuffer = Asc(0)

        ' Any runtime error jumps to fim, where the return value stays False.
        On Error GoTo fim
        FunBln_DownConfigIM111 = False
        '332794 - TROCA DA PARIDADE PARA PADRÃO NONE
        'MODIFICAÇÃO TEMPORÁRIA PARA PEGAR BEM I DA IM111...
        gstrConfigPorta = "N,8,1"

        System.Windows.Forms.Application.UseWaitCursor = True 'Mostra Hour Glass durante o processo
        strConfigName = ""
        strNumSerieCronus = "" 'caso seja serial, zera esta variável
        strFileToSend = ""

        'Aqui fazer a condição de Receber arquivo de Configuração, verificando
        'a versão do firmware do dispositivo.
        'Se versão do equipamento for igual ou posterior à 2.26, enviá
        'o arquivo de configuração...
        bytResultFirmware = 0
        bytMajor = 0
        bytMinor = 0
        bytRevision = 0

        bytResultFirmware = FunGetFirmwareVersion(bytMajor, bytMinor, bytRevision)
        Sub_GetConfigurationNameAndDataTime(strConfigName, strNumSerieCronus)
        strFileToSend = strConfigName & strNumSerieCronus 'se não for serial, envia nome do arquivo '00000000000000

        'Logo abaixo, buscarei o ID do cronus-75, para conseguir formar o
        'cabeçalho STX + ID + % + ? + FOOTER do arquivo .cfg
        'Tratarei a situação de download.
        intNumEquip = 0
        strNameEquip = ""
        Sub_GetIDandNomeEqui(intNumEquip, strNameEquip)

        strOffSet = ""

        Dim arrData() As Integer

        intRes = 0
        'Buscar OFFSET para a LOCKEY
        strQuery = "SELECT * FROM " & "[" & strNameEquip & "_Config]" & " WHERE Mnemonico = 'LOCKEY' ;"
        Rst = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not Rst.EOF Then
            strOffSet = Rst!Offset
        End If
        Rst.Close()

        ' If there is no LOCKEY row, strOffSet stays empty and CInt raises an error, which jumps
        ' to fim.
        blnDownOk = FunBlnSendGenericCmd03(CInt(strOffSet), 1, strBuffer)
        ' Bytes 4 and 5 of the reply form one big-endian register. Example: 0x01 and 0x2C give
        ' 300.
        intRes = Asc(Mid(strBuffer, 4, 1)) * &H100 + Asc(Mid(strBuffer, 5, 1))
        intRes = MDBFunInt_UpdateConfigIM111("LOCKEY", intRes)
        If intRes <= 0 Then
            blnDownOk = False
        End If

        ' The bytMajor > 1 test lets any version 2 or later pass, whatever its minor and revision.
        If bytMajor > 1 Or (bytMajor = 1 And bytMinor > 2) Or (bytMajor = 1 And bytMinor = 2 And bytRevision >= 26) Then
            'Condição para FW  >= 1.2.26

            'Bem 2 agora será representado por TPAL1
            strQuery = "SELECT * FROM " & "[" & strNameEquip & "_Config]" & " WHERE Mnemonico = 'TPAL1' ;"
            Rst = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not Rst.EOF AndAlso Not IsDBNull(Rst.Fields("Valor").Value) Then
                CondAlarm1 = CDbl(Rst!Valor)
            End If
            Rst.Close()

            'Bem 1 agora será representado por TPAL2
            strQuery = "SELECT * FROM " & "[" & strNameEquip & "_Config]" & " WHERE Mnemonico = 'TPAL2' ;"
            Rst = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not Rst.EOF AndAlso Not IsDBNull(Rst.Fields("Valor").Value) Then
                CondAlarm2 = CDbl(Rst!Valor)
            End If
            Rst.Close()

            'Acerta o combo box de condições de alarmes para o relé 1 e 2
            If CondAlarm1 = 9 Or CondAlarm1 = 8 Or CondAlarm1 = 7 Then
                CondAlarm1 = 0
            End If
            ' Items are removed only while the combo still holds all 10, so a second download does
            ' not remove more. Removal runs from the highest index down so the lower indexes keep
            ' their meaning.
            If frmIM111_Config.fcmbCondAlarme(1).Items.Count = 10 Then
                frmIM111_Config.fcmbCondAlarme(1).Items.RemoveAt(9)
                frmIM111_Config.fcmbCondAlarme(1).Items.RemoveAt(8)
                frmIM111_Config.fcmbCondAlarme(1).Items.RemoveAt(7)
            End If
            ' CondAlarm1 is an Integer, so the CDbl above is rounded on assignment. A missing
            ' TPAL1 row or a null Valor leaves it at 0.
            frmIM111_Config.fcmbCondAlarme(1).SelectedIndex = CondAlarm1
            bytValor = CondAlarm1
            strCondAlarm1 = Str(CondAlarm1)
            frmIM111_Config.configRele1.CheckState = CheckState.Unchecked
            frmIM111_Config.gbConfigRele1.Visible = False
            intRes = 0
            ' The remapped condition is written back to the table, so a stored 7, 8 or 9 goes to
            ' the device as 0.
            intRes = MDBFunInt_UpdateConfigIM111("TPAL1", bytValor)
            If intRes <= 0 Then
                blnDownOk = False
            End If

            If CondAlarm2 = 9 Or CondAlarm2 = 8 Or CondAlarm2 = 7 Then
                CondAlarm2 = 0
            End If
            If frmIM111_Config.fcmbCondAlarme(2).Items.Count = 10 Then
                frmIM111_Config.fcmbCondAlarme(2).Items.RemoveAt(9)
                frmIM111_Config.fcmbCondAlarme(2).Items.RemoveAt(8)
                frmIM111_Config.fcmbCondAlarme(2).Items.RemoveAt(7)
            End If
            frmIM111_Config.fcmbCondAlarme(2).SelectedIndex = CondAlarm2
            bytValor = CondAlarm2
            strCondAlarm2 = Str(CondAlarm2)
            frmIM111_Config.configRele2.CheckState = CheckState.Unchecked
            frmIM111_Config.gbConfigRele2.Visible = False
            intRes = 0
            intRes = MDBFunInt_UpdateConfigIM111("TPAL2", bytValor)
            If intRes <= 0 Then
                blnDownOk = False
            End If

            If bytMajor > 1 Or (bytMajor = 1 And bytMinor > 2) Or (bytMajor = 1 And bytMinor = 2 And bytRevision >= 25) Then
                'Como não faço acesso a POINT_CFG1.CfgWord1, não será removido
                'os itens: "Módulo Totalizador+A3(0)", "Módulo Totalizador-A3(1)"
                'e "Módulo Totalizador+A3 - Módulo Totalizador-A3(6)"

            Else 'Be versões menores que 1.2.25
                'Será necessário remover os itens referentes ao Módulo Totalizador
                '+ Bem A3 ; Módulo Totalizador - Bem A3 e Módulo Totalizador Bem A3.
                If frmIM111_Config.fcmbCondAlarme(1).Items.Count = 7 Then
                    frmIM111_Config.fcmbCondAlarme(1).Items.RemoveAt(6)
                    frmIM111_Config.fcmbCondAlarme(1).Items.RemoveAt(5)
                    frmIM111_Config.fcmbCondAlarme(1).Items.RemoveAt(4)
                End If
                If frmIM111_Config.fcmbCondAlarme(2).Items.Count = 7 Then
                    frmIM111_Config.fcmbCondAlarme(2).Items.RemoveAt(6)
                    frmIM111_Config.fcmbCondAlarme(2).Items.RemoveAt(5)
                    frmIM111_Config.fcmbCondAlarme(2).Items.RemoveAt(4)
                End If
            End If
        End If

        '-- Query que permite selecionar os parâmetros a serem baixados
        '-- Nesta fase, somente serão baixados os dados de setup
        strQuery = "SELECT * FROM " & strNameEquip & "_Config" & " Where " & " Escrita = -1 ORDER BY Offset ASC; " 'Antes de baixar o ESCRITA

        bytTamanho = 2
        bytFunc = 0

        Rst = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim intQueryTam As Integer = 0
        If Not Rst.EOF Then
            ' A DAO dynaset reports an accurate RecordCount only after MoveLast.
            Rst.MoveLast(0)
            intQueryTam = Rst.RecordCount
            Rst.MoveFirst()
        End If
        Rst.Close()
        gbytSendUpDown = 1 '1 = Down e 2 = UP

        System.Windows.Forms.Application.UseWaitCursor = True

        'Fornece a possibilidade de abortar o processo de Download
        frmPrgBar.Show()
        sub_EnableImg(True)

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        'Instrução em OffLine para pegar o valor "gintCasaDecimal" a ser usada com SortValue
        strQuery = "SELECT * FROM [" & strNameEquip & "_Config]" & " WHERE Mnemonico = 'ENGDP' ;"
        ' ENGDP gives the number of decimal places (0 to 3) used to scale rows flagged
        ' TemPontoDecimal back to raw register values.
        intEngDP = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
        'Inicializa variável responsável por pegar o valor do DB
        intCanal = 0
        ReDim arrDataOut(0)
        strQuery = "SELECT * FROM " & strNameEquip & "_Config" & " Where " & " Escrita = -1 ORDER BY Offset ASC; "
        Rst = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Esta variável indica o primeiro canal que se encontra com enable = 0. Será usado como offset
        'da escrita dos canais. Supoe-se que as configurações do Cronus-75 encontram-se todas juntas.
        blnFlagOffsetZero = True
        intCountSize = 0
        intCanalEnable = 0
        strFooter = ""

        ' Rows come sorted by Offset. Each run of consecutive offsets becomes one arrDataOut
        ' entry: a 2-byte start offset followed by 2 bytes per register. Example: offsets 10, 11,
        ' 12 and 20 give two entries, one starting at 10 with three values and one starting at 20
        ' with one value.
        Do While Not Rst.EOF
            'Leio campo offset
            intCanal = Rst!Offset
            If intCanal = 35 Then
                intCanal = 35
            End If

            'Leio o valor do banco
            If Not IsDBNull(Rst.Fields("Valor").Value) Then
                ' A null Valor is sent as 0.
                bytValor1 = Rst.Fields("Valor").Value
            Else
                bytValor1 = 0
            End If
            'Implementar caso onde valor é negativo (maior que 32767)
            'Será necessário o cálculo de um complemento de dois e levar em conta
            'a casa decimal.
            If IsDBNull(Rst.Fields("Valor").Value) Then
                bytValor1 = 0
            ElseIf Rst.Fields("Valor").Value < 32768 Then
                'Caso o valor seja POSITIVO... Podendo se tornar NEGATIVO com
                'a aplicação do ponto decimal, uma vez que se estiver em um
                'range de 0 a 32767, aplicando o ponto decimal, podemos obter
                'um valor entre -32.767 até 32.767
                If Rst!TemPontoDecimal Then
                    ' Example: 12.5 with ENGDP 1 becomes 125. Assigning to an Integer rounds any
                    ' leftover fraction.
                    Select Case intEngDP
                        Case 0
                            bytValor1 = Rst.Fields("Valor").Value * 1
                        Case 1
                            bytValor1 = Rst.Fields("Valor").Value * 10
                        Case 2
                            bytValor1 = Rst.Fields("Valor").Value * 100
                        Case 3
                            bytValor1 = Rst.Fields("Valor").Value * 1000
                        Case Else

                    End Select
                Else
                    bytValor1 = Rst.Fields("Valor").Value
                End If
            Else 'Caso o valor seja negativo...
                'Vamos calcular o complemento de dois, e se houver, aplicar a
                'casa decimal.
                Dim decValor As Decimal = 0
                ' For raw values from 32768 up, this undoes the encoding stored by the upload.
                ' Example at ENGDP 1: 65526 gives -10, scaled to -100, then re-encoded as 65436,
                ' which is the register value the device originally sent.
                decValor = (65536 - Rst.Fields("Valor").Value) * -1

                If Rst!TemPontoDecimal Then
                    Select Case intEngDP
                        Case 0
                            bytValor1 = decValor * 1
                        Case 1
                            bytValor1 = decValor * 10
                        Case 2
                            bytValor1 = decValor * 100
                        Case 3
                            bytValor1 = decValor * 1000
                        Case Else

                    End Select
                    bytValor1 = 65536 - (bytValor1 * -1)
                Else
                    bytValor1 = decValor * 1
                    bytValor1 = 65536 - (bytValor1 * -1)
                End If
            End If

            If blnFlagOffsetZero = True Then
                blnFlagOffsetZero = False
                ' The first row of each packet writes its own offset as two big-endian bytes.
                ' Example: 300 gives Chr(1) and Chr(44).
                strCommand1 = Chr(intCanal \ 256) & Chr(intCanal Mod 256)

            End If

            ' Values go out big-endian, so bytValor1 must stay within 0 to 65535.
            strCommand1 = strCommand1 & Chr(bytValor1 \ 256) & Chr(bytValor1 Mod 256)
            ' The current entry is rewritten on every row with the growing string. The array only
            ' gets a new slot when a gap in offsets is found.
            ReDim Preserve arrDataOut(intCountArray)
            arrDataOut(intCountArray) = strCommand1


            Rst.MoveNext()
            ' Leaving here on the last row means intCountArray is the last used index, so there
            ' are intCountArray + 1 packets.
            If Rst.EOF Then
                Exit Do
            End If

            'Caso seja a situação em que os canais escritos encontram-se sequenciados...
            'ou seja seu valor anterior + 1 = valor atual, continua incrementando...
            'se não, será necessário mudar o offset dos canais a serem escritos
            If intCanal = (Rst!Offset - 1) Then
                Continue Do
            Else
                ' A gap in offsets closes the current packet and starts a new one with its own
                ' start offset.
                intCountArray = intCountArray + 1
                ReDim Preserve arrDataOut(intCountArray)
                strCommand1 = Nothing
                intCanal = Rst!Offset
                strCommand1 = Chr(intCanal \ 256) & Chr(intCanal Mod 256)

            End If

        Loop

        sub_SettingPartProg(1, intCountArray + intQueryTam)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intCountArray + intQueryTam

        frmMain.sbStatusBar_Panel3.Visible = True
        intCountDownload = 0
        'Loop até o total de pacotes obtidos na query
        For i As Integer = 0 To intCountArray
            Sub_RxTxImg(False) 'Desliga Led

            intCountDownload = intCountDownload + 1
            Sub_UpdatePrgBar(intCountDownload, False)
            frmMain.sbStatusBar_Panel3.Value = intCountDownload

            System.Windows.Forms.Application.DoEvents()

            strCommand = ""

            ' Decodes the big-endian start offset from the first two characters of the packet
            ' string.
            intCanal = (Asc(Mid(arrDataOut(i), 1, 1)) * 256) + Asc(Mid(arrDataOut(i), 2, 1)) 'Pega e converte primeiro e segundo caracteres da string em valor decimal
            ' Example: an entry of 8 characters holds 2 offset characters plus 6 value characters,
            ' so it carries 3 registers and a byte count of 6.
            bytValor = Int(((Len(arrDataOut(i))) / 2) - 1) 'Devido a formação da string, valor está dividido por 2 e ajustado em - 1
            bytLen = (bytValor * 2)

            ' Frame layout: ID, function 16 (write multiple registers), start address high and
            ' low, register count high and low, byte count, then the data. The byte count is a
            ' single byte, so one packet can carry at most 127 registers.
            strCommand = Chr(gbytID) & Chr(16) & Chr(intCanal \ 256) & Chr(intCanal Mod 256) & Chr(bytValor \ 256) & Chr(bytValor Mod 256) & Chr(bytLen) & Mid(arrDataOut(i), 3)
            ' 8 matches the length of a function 16 reply: ID, function, address (2 bytes),
            ' quantity (2 bytes), 2-byte CRC.
            bytSendUpDown = 8

            System.Threading.Thread.Sleep(10)
            strBuffer = ""

            ' Each packet gets gbytNumRetrans + 1 attempts.
            For iConta1 As Integer = 1 To gbytNumRetrans + 1
                ' A send failure aborts at once without using the remaining retries.
                If Not MCO_FunboolEnvRecDado(CByte(iConta1), strCommand, strBuffer, bytSendUpDown, False, 100) Then

                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gintLanguage + 103)) 'Erro ao transmitir dados para o dispositivo
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else

                    ' Values below 2 are serial links and 2 is Ethernet, as in the upload's
                    ' connection setup.
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        System.Windows.Forms.Application.DoEvents() 'Processa eventos na fila para aguardar o Release do semáforo.
                    End If

                    MCO_Sub_GeraCRC_TCP_Com(strBuffer) 'Retira Stripping e ConvertCtrlSQ bytes e o CRC dos dados recebidos
                    'strBuffer=>    Variável que irá guardar o buffer do envio
                    'String(1,1)=>  Variável que indica tudo o mais que foi recebido (retirado o cabeçalho ID)
                    'String(2,1)=>  Variável que indica o tipo de erro do carta
                    'String(3,1)=>  Variável que indica o tipo de erro que trouxe o erro

                    If Len(strBuffer) > 2 Then
                        'Perguntar se comando foi feito com sucesso...
                        If MCO_funbool_ComparaCRC(strBuffer) = True Then
                            ' Any reply with a valid CRC whose function byte is not 0x90 counts as
                            ' success, and the loop moves to the next packet. 0x90 is function 16
                            ' with the exception bit set, and byte 3 holds the exception code.
                            If Asc(Mid(strBuffer, 2, 1)) <> &H90 Then
                                Exit For
                            ElseIf Asc(Mid(strBuffer, 2, 1)) = &H90 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBuffer, 3, 1)) & "") 'Status 2
                            End If
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        Else
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information) 'Erro ao receber dados do dispositivo
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    ' A reply of 2 bytes or fewer falls through to here and is retried. Once the
                    ' last retry is used, the download is abandoned.
                    If iConta1 > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information) 'Sem resposta do dispositivo irá verificar o STX
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

            Next
        Next

        ' One extra progress step for the configuration name command.
        intCountDownload = intCountDownload + 1
        Sub_UpdatePrgBar(intCountDownload, False)
        frmMain.sbStatusBar_Panel3.Value = intCountDownload

        bytResult = FunGetFirmwareVersion(bytMajor, bytMinor, bytRevision)

        ' bytMinor is never negative here, so any major version of 1 or higher takes the function
        ' 16 form.
        If bytMajor > 1 Or (bytMajor = 1 And bytMinor >= 0) Then
            ' agora reseto contadores de vazão, quer eu ta enviando o arquivo
            strCommand = Chr(gbytID) & Chr(16) & Chr(&HAA) & Chr(&HAA) & Chr(Len(strFileToSend) \ 2 \ 256) & Chr((Len(strFileToSend) \ 2) Mod 256) & Chr(Len(strFileToSend)) & strFileToSend
            bytSendUpDown = 8
        Else
            strCommand = Chr(gbytID) & "A" & strFileToSend
            bytSendUpDown = 4
        End If

        bytDown = 0
        strBuffer = ""
        For iConta = 1 To gbytNumRetrans + 1
            If Not MCO_FunboolEnvRecDado(CByte(iConta), strCommand, strBuffer, bytSendUpDown, False, 0) Then

                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gintLanguage + 103)) 'Erro ao transmitir dados para o dispositivo
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    System.Windows.Forms.Application.DoEvents() 'Processa eventos na fila para aguardar o Release do semáforo.
                End If

                MCO_Sub_GeraCRC_TCP_Com(strBuffer)
                If Len(strBuffer) > 2 Then
                    If MCO_funbool_ComparaCRC(strBuffer) = True Then
                        ' Any valid reply whose function byte is neither 0xC1 nor 0x90 ends the
                        ' retries. A reply of 0xC1 is retried like a missing reply; a 0x90
                        ' exception reply ends the download.
                        If Asc(Mid(strBuffer, 2, 1)) <> &HC1 And Asc(Mid(strBuffer, 2, 1)) <> &H90 Then
                            Exit For
                        ElseIf Asc(Mid(strBuffer, 2, 1)) = &H90 Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBuffer, 3, 1)) & "") 'Status 2
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else 'Erro ao receber dados do dispositivo
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information) 'Erro ao receber dados do dispositivo
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                If iConta > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information) 'Sem resposta do dispositivo irá verificar o STX
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_DownConfigIM111 = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' Reached only through On Error. The function result stays False.
fim:
        Dim RetVal As MsgBoxResult
        RetVal = MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

    End Function
    ''' <summary>
    ''' Saves the form's data only if the form is already open. Checking OpenForms by name keeps the
    ''' default instance from being created just to save.
    ''' </summary>
    Sub Mod_AtualizaDBCanalIM111()

        Dim frmAberto As System.Windows.Forms.Form
        For Each frmAberto In My.Application.OpenForms
            If frmAberto.Name = "frmIM111_Config" Then
                With frmIM111_Config
                    Call .FunBlnSalvarConfigDB_IM111()
                End With
            End If
        Next

    End Sub
    ''' <summary>
    ''' Reads every register listed in the equipment's _Modbus table, 100 per packet, with retries.
    ''' It then converts the values into the configuration table. Returns True only if every packet
    ''' is read and the conversion succeeds.
    ''' </summary>
    Function FunBlnUploadConfigIM111() As Boolean
        Dim blnPortError As Boolean = False
        Dim strBufferPortError As String
        Dim intConta As Integer
        Dim bytSendUpDown As Integer
        Dim bytNumCanal As Integer
        Dim strCommand As String
        Dim strBuffer As String
        Dim bytRes As Byte
        Dim bytLen11 As Integer = 0
        Dim bytLen12 As Integer = 0
        Dim bytTotalCanais As Integer = 0
        Dim bytSobra As Integer = 0
        Dim intContaFullPack As Integer = 0
        Dim intNumCanalInicial As Integer = 0
        Dim intNumCanalFim As Integer = 0
        Dim intNumCanais As Integer = 0

        Dim bytDown As Integer = 0
        Dim bytPos As Integer = 0
        Dim intProgress As Integer = 0
        Dim bytCountchar As Integer = 0
        Dim bytValuePu As Integer = 0
        Dim iConta As Integer = 0
        Dim Rstx As Integer = 0
        Dim strQueryPu, strNameEquip As String
        Dim strQuery As String
        Dim arrBytDadosCanais() As Integer
        Dim intValor As Integer = 0
        Dim intNumEquip, bytPtoCfg, intCountPrgBar As Integer

        Dim intNumRegs, intNumRegsPack, intRegIni, intRegFim As Integer
        Dim Rst As DAO.Recordset
        Dim intNumRetrans As Integer = 0
        Dim intLenAux As Integer = 0
        Dim strCommandAux As String = ""
        Dim bytcomand As Integer = 0
        Dim strEndereco As String = ""
        Dim intEngPonto As Integer = 0
        Dim bytQuantP As Integer = 0
        Dim intSecaoMatriz As Integer = 0
        Dim intNumRegPorPack As Integer = 0


        FunBlnUploadConfigIM111 = False


        gblnUpload = True

        ' 080909 - Porta EVEN
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnPortError = False
        strBufferPortError = Nothing

        MCO_SubChecaPortaCom(blnPortError, strBufferPortError)

        If blnPortError = True Then

            MsgBox(strBufferPortError, MsgBoxStyle.Critical, gcstPrgExcp)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If
        ' Values below 2 use the serial port. 2 connects over Ethernet.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then

            '08/09/09 - Porta RTS
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then

            sub_ConnectEneth()
        End If
        'Abre tela de Progress Bar


        System.Windows.Forms.Application.UseWaitCursor = True

        frmPrgBar.Show()

        ' The configuration form is closed before its table is overwritten with values read from
        ' the device.
        If MGE_CheckIsFormOpened("frmIM111_Config") Then
            frmIM111_Config.Close()
        End If
        sub_EnableImg(True)
        frmPrgBar.Show()

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        frmMain.sbStatusBar_Panel3.Visible = True

        intNumEquip = CInt(0)
        strNameEquip = ""
        Call Sub_GetIDandNomeEqui(intNumEquip, strNameEquip)

        strQueryPu = "SELECT * FROM " & "[" & strNameEquip & "_Modbus]" & " ORDER BY Offset ASC; "
        Rst = gdbTrab.OpenRecordset(strQueryPu, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not Rst.EOF Then
            Rst.MoveFirst()
            ' A DAO dynaset reports an accurate RecordCount only after MoveLast.
            Rst.MoveLast(0)
            intNumRegs = CInt(Rst.RecordCount())
        End If
        Rst.MoveFirst()
        strCommand = Nothing

        ' Registers are read in packs of 100. Example: 250 registers give 3 packets, reading 100
        ' at offset 0, 100 at offset 100 and 50 at offset 200.
        bytTotalCanais = intNumRegs \ 100 + 1
        intNumCanais = intNumRegs Mod 100

        Sub_SettingPartProg(2, bytTotalCanais)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = bytTotalCanais


        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' When the count is an exact multiple of 100, the empty extra packet is dropped and the
        ' last packet reads a full 100.
        If intNumCanais = 0 And bytTotalCanais <> 1 Then
            bytTotalCanais = bytTotalCanais - 1
            intNumCanais = 100
        End If

        For intConta = 1 To bytTotalCanais
            'Calcula Último pacote com menos de 256 variáveis
            If intConta <= bytTotalCanais - 1 Then
                ' The start address is (intConta - 1) * 100, split into big-endian bytes. Example:
                ' packet 3 gives 200, which is 0 and 200.
                bytLen11 = ((intConta - 1) * 100) \ 256
                bytLen12 = ((intConta - 1) * 100) Mod 256
                intNumRegsPack = 0
                intNumRegPorPack = 100
                ' Function 3 (read holding registers). The quantity high byte is always 0, so at
                ' most 100 are requested here.
                strCommand = Chr(gbytID) & Chr(3) & Chr(bytLen11) & Chr(bytLen12) & Chr(intNumRegsPack) & Chr(intNumRegPorPack)
            Else
                If bytTotalCanais = 1 And intNumCanais <> 0 Then
                    bytLen11 = ((intConta - 1) * 100) \ 256
                    bytLen12 = ((intConta - 1) * 100) Mod 256
                Else
                    bytLen11 = ((intConta - 1) * 100) \ 256
                    bytLen12 = ((intConta - 1) * 100) Mod 256
                End If
                intNumRegsPack = 0
                intNumRegPorPack = intNumCanais
                strCommand = Chr(gbytID) & Chr(3) & Chr(bytLen11) & Chr(bytLen12) & Chr(intNumRegsPack) & Chr(intNumRegPorPack)
            End If
            ' This is the expected reply length: ID, function and byte count, then 2 bytes per
            ' register, then a 2-byte CRC. Example: 100 registers give 205.
            bytSendUpDown = (((intNumRegsPack * 256) + intNumRegPorPack) * 2) + 5

            intCountPrgBar = intCountPrgBar + 1
            Sub_UpdatePrgBar(intCountPrgBar, False)
            frmMain.sbStatusBar_Panel3.Value = intCountPrgBar

            ' Each packet gets gbytNumRetrans + 1 attempts. A send failure aborts at once.
            For iConta1 As Integer = 1 To gbytNumRetrans + 1

                strBufferPortError = Nothing
                Sub_RxTxImg(False) 'Liga Led

                If Not MCO_FunboolEnvRecDado(CByte(iConta1), strCommand, strBufferPortError, CShort(bytSendUpDown), False, 100) Then


                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gintLanguage + 103)) 'Erro ao transmitir dados para o dispositivo
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                Else

                    MCO_Sub_GeraCRC_TCP_Com(strBufferPortError) 'Retira Stripping e ConvertCtrlSQ bytes e o CRC dos dados recebidos
                    'strBuffer=>    Variável que irá guardar o buffer do envio
                    'String(1,1)=>  Variável que indica tudo o mais que foi recebido (retirado o cabeçalho ID)
                    'String(2,1)=>  Variável que indica o tipo de erro do carta
                    'String(3,1)=>  Variável que indica o tipo de erro que trouxe o erro

                    If Len(strBufferPortError) > 2 Then
                        'Perguntar se comando foi feito com sucesso...
                        If MCO_funbool_ComparaCRC(strBufferPortError) = True Then
                            ' 0x83 is function 3 with the exception bit set. Otherwise byte 3 is
                            ' the data byte count and the data starts at byte 4.
                            If Asc(Mid(strBufferPortError, 2, 1)) <> &H83 Then
                                bytPos = ((intConta - 1) * 100)
                                bytValuePu = Asc(Mid(strBufferPortError, 3, 1))
                                strBufferPortError = Mid(strBufferPortError, 4, bytValuePu)
                                ' Last offset covered by this reply. Example: 200 data bytes at
                                ' start 100 cover offsets 100 to 199.
                                bytQuantP = bytPos + bytValuePu / 2 - 1
                                strQueryPu = "SELECT * FROM " & "[" & strNameEquip & "_Modbus]" & " WHERE " _
                                       & "Offset >= " & bytPos & " AND Offset <= " & bytQuantP & " ORDER BY Offset ASC ;"
                                Rst = gdbTrab.OpenRecordset(strQueryPu, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                ' Each row in the offset range takes the next two bytes, so the
                                ' rows must map one-to-one onto consecutive offsets with no
                                ' duplicates.
                                If Not Rst.EOF Then
                                    bytcomand = 1
                                    While Not Rst.EOF
                                        Rst.Edit()
                                        ' The raw ENGDP register is captured here because it sets
                                        ' the scaling applied to every row after all packets are
                                        ' read.
                                        If StrComp(Rst!Mnemonico, "ENGDP", CompareMethod.Text) = 0 Then
                                            intEngPonto = Asc(Mid(strBufferPortError, bytcomand, 1)) * &H100 + Asc(Mid(strBufferPortError, bytcomand + 1, 1))
                                        End If
                                        ' Stored unscaled as an unsigned big-endian value from 0
                                        ' to 65535. The sign and decimal handling happen in
                                        ' Mod_Funbool_UpdateUploadIM111.
                                        intValor = Asc(Mid(strBufferPortError, bytcomand, 1)) * &H100 + Asc(Mid(strBufferPortError, bytcomand + 1, 1))
                                        Rst.Fields("Valor").Value = intValor
                                        bytcomand = bytcomand + 2
                                        Rst.Update()
                                        Rst.MoveNext()
                                    End While
                                End If
                                Rst.Close()
                                Exit For
                            ElseIf Asc(Mid(strBufferPortError, 2, 1)) = &H83 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferPortError, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical, Nothing)
                                frmPrgBar.Close()
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Mod_SubRegistraLogError("BufferOut: " + DebugBin(strCommand))
                                Mod_SubRegistraLogError("BufferIn: " + DebugBin(strBufferPortError))
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical, Nothing) 'Erro ao receber dados do dispositivo
                            frmPrgBar.Close()
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Mod_SubRegistraLogError("BufferOut: " + DebugBin(strCommand))
                            Mod_SubRegistraLogError("BufferIn: " + DebugBin(strBufferPortError))
                            Exit Function
                        End If
                    End If

                    ' A reply of 2 bytes or fewer is retried until the attempts run out.
                    If iConta1 > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical, Nothing) 'Sem resposta do dispositivo irá verificar o STX
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_SubRegistraLogError("BufferOut: " + DebugBin(strCommand))
                        Mod_SubRegistraLogError("BufferIn: " + DebugBin(strBufferPortError))
                        Exit Function
                    End If

                End If
            Next
        Next

        ' The conversion runs once, after every packet is stored. If ENGDP was not in any range
        ' read, intEngPonto stays 0 and no decimal places are applied.
        If Not Mod_Funbool_UpdateUploadIM111(intEngPonto) Then
            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigIM111 = False
        Else
            FunBlnUploadConfigIM111 = True
        End If

        frmMain.stBarLblOnOff.Text = "Offline"

        frmPrgBar.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
    End Function
    ''' <summary>
    ''' Returns the Offset of the IM111_Config row with the given mnemonic. Returns -1 if that
    ''' Offset is null, if no row matches, or if any error occurs.
    ''' </summary>
    Function MDBFunInt_GetOffsetIM111(ByVal pstrMnemonico As String) As Integer
        Try
            Dim Cmd As New OleDb.OleDbCommand
            Dim Cnt As New OleDb.OleDbConnection
            Dim Rdr As OleDb.OleDbDataReader

            Cnt.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
                 gstrAppPathDB & "Trab.mdb"
            If Cnt.State = ConnectionState.Closed Then
                Cnt.Open()
            End If
            Cmd.Connection = Cnt

            ' OleDb parameters are positional, so the "?" takes the first added value whatever its
            ' name.
            Cmd.CommandText = "SELECT * FROM [" & "IM111_Config" & "] WHERE Mnemonico = ?; "
            Cmd.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)
            Rdr = Cmd.ExecuteReader()

            ' If no row is found, reading Offset below throws, and the Catch returns -1.
            Rdr.Read()

            If Not IsDBNull(Rdr("Offset")) Then
                MDBFunInt_GetOffsetIM111 = Rdr("Offset")
            Else
                MDBFunInt_GetOffsetIM111 = -1
            End If

            Rdr.Close()
            Cmd.Dispose()
            Cnt.Dispose()
            Exit Function
        Catch ex As Exception
            MDBFunInt_GetOffsetIM111 = -1
            Exit Function

        End Try
    End Function


End Module
