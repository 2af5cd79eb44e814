' Prepares the working database for a newly chosen piece of equipment and exchanges request/reply
' frames with it over a serial port or TCP. Sub_IniciaNovaConfiguracao copies the chosen equipment
' row from gdbConst into gdbTrab, builds or copies the tables named after that equipment, then
' enables the main form for editing. For communication, MCO_FunboolEnvRecDado sends a frame and
' then calls MCO_FunboolRecebeDado, which picks the serial reader MCO_FunStrBufferEntrada or the
' TCP reader MCO_fun0PegaDadoTCP according to gbytTipoConexao. State is shared through
' module-level globals such as SerialPort, tcpClient, networkStream and the DL200 flags, and the
' TCP reader closes the connection before it returns.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Win32
Imports System.Net.Sockets
Imports System.Text

Partial Module Mod_Comm


    '---------------------------------------------------------
    'Forma Comunicação
    'ComunicaBITS ---- ComunicaCTM

#Region " PROCEDIMENTOS AUXILIARES "

    ''' <summary>
    ''' Rebuilds the working copy for the equipment named in gArrayScan(1); when that string is
    ''' empty nothing at all happens. The order matters: the Equipamento row must be written to
    ''' gdbTrab first, because the Id read back from it selects which per-equipment tables are
    ''' prepared.
    ''' </summary>
    Public Sub Sub_IniciaNovaConfiguracao()

        Dim rs As DAO.Recordset
        Dim rsTrab As DAO.Recordset
        Dim stSql As String = String.Empty
        Dim fstNome As String = String.Empty
        Dim fstDescricao As String = String.Empty
        Dim stTipo As String = String.Empty
        Dim intIndex As Short = 0
        Dim stLocal As String = ""
        Dim stVers As String = String.Empty
        Dim i As Integer = 0
        Dim intAtual As Short
        Dim intEquiId As Short
        Dim intChi As Short
        Dim intNumAnaEntra As Short
        Dim intNumAlarmes As Short
        'Copia tabela Equipamento Banco de Dados Const para Tabela Equipamento Banco de Dados Trab
        If gArrayScan(1).Length > 0 Then
            gstrEquip = gArrayScan(1)
            ' The text before the first slash is the equipment name and the last slash-separated
            ' segment carries the version.
            Dim aux() As String = gArrayScan(1).Split("/")
            'ajusta o equipamento selecionado para acesso posterior
            stVers = aux(aux.GetUpperBound(0))
            ' The version is the second character of the last segment; for example, a last segment
            ' "V3" gives "3", and CShort turns it into 3 for the query.
            stVers = stVers.Substring(1, 1)
            i = CShort(stVers)
            ' Single quotes in the name are doubled so the name stays inside the SQL string
            ' literal.
            stSql = "SELECT * FROM Equipamento WHERE Nome = '" & Replace(aux(0).ToString(), "'", "''") & "' AND Versao = " & i & " ; "
            rs = gdbConst.OpenRecordset(stSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' The query must find a row; reading Fields on an empty recordset raises an error.
            fstNome = rs.Fields("Nome").Value
            fstDescricao = rs.Fields("Descricao").Value
            '-----------------------------------------------------------------------
            'definindo obj de rec da tabela Equipamento do banco de dados de trabalho
            '-----------------------------------------------------------------------
            rsTrab = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' limpando a tabela
            If Not rsTrab.EOF Then
                ' Only the current record, the first one, is removed, so the working Equipamento
                ' table ends up holding the new row with EqIndex 1.
                rsTrab.Delete()
            End If
            'Atualizando minha cópia com dados selecionados no banco de consulta
            rsTrab.AddNew()
            rsTrab.Fields("EqIndex").Value = 1
            ' EqId keeps the Id from the constant database, and the Select Case below branches on
            ' that value.
            rsTrab.Fields("EqId").Value = rs.Fields("Id").Value
            rsTrab.Fields("Nome").Value = rs.Fields("Nome").Value
            rsTrab.Fields("Descricao").Value = rs.Fields("Descricao").Value
            rsTrab.Fields("Versao").Value = rs.Fields("Versao").Value
            ' The second argument of DAO Update is Force; passing False keeps the normal
            ' write-conflict checks.
            rsTrab.Update(, False)

            'fechando os objetos de recordset
            rsTrab.Close()
            rs.Close()
            ' fstNome is cleared and then reloaded from the working table, so the title and table
            ' names come from the stored copy; if that table is empty, fstNome stays Nothing and
            ' intEquiId stays 0.
            fstNome = Nothing
            '-------------------------------------------------------------------
            'abrindo a tabela já ajustada para pegar o Id do Equipamento
            '-------------------------------------------------------------------
            rsTrab = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rsTrab.EOF Then
                intEquiId = rsTrab.Fields("EqId").Value
                fstNome = rsTrab.Fields("Nome").Value.ToString
            End If
            rsTrab.Close()
            '----------------------------------------------------------------------------------
            'monta nome de tela título do MDI
            '-----------------------------------------------------------------------------------
            frmMain.Text = "Equipamento - [" & fstNome & "]"
            '-------------------------------------------------
            ' pegando dados para verificar o equipamento
            '-------------------------------------------------
            stSql = "SELECT * FROM Equipamento WHERE Id = " & intEquiId & ";"
            ' The channel and alarm counts come from the constant database; if the Id is not
            ' found, both stay 0 and the DL200 loops below add no rows.
            rs = gdbConst.OpenRecordset(stSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rs.EOF Then
                intNumAnaEntra = rs.Fields("QtdeAnaEntradas").Value
                intNumAlarmes = rs.Fields("QtdeAlarmesCanal").Value
            End If
            rs.Close()

            'condicao do equipamento a ser definido
            Select Case intEquiId
                ' Ids not listed here fall through with no per-equipment tables prepared, and Id 3
                ' behaves the same; only the screen tables copied after the Select run for them.
                Case 1, 2, 5, 6, 26
                    'DL200
                    Dim stConfigDL200 As String
                    Dim stAlarmDL200 As String
                    Dim rsAlarm As DAO.Recordset
                    Dim rsConfig As DAO.Recordset
                    Dim stAuxNome As String
                    Dim intAuxIndex As Object
                    Dim ModbusDL200 As String

                    ' Every per-equipment table name is the equipment name plus a suffix; a name
                    ' "ABC" gives "ABC_Config", "ABC_Alarm" and "ABC_Modbus".
                    stConfigDL200 = fstNome & "_Config"
                    stAlarmDL200 = fstNome & "_Alarm"
                    ModbusDL200 = fstNome & "_Modbus"

                    'deleta todos os canais das tabelas _Config e _Alarm
                    stSql = "DELETE * FROM [" & stConfigDL200 & "] ;"
                    ' Brackets around the table name let names with spaces work in the DELETE.
                    gdbTrab.Execute(stSql)
                    Try
                        rsConfig = gdbTrab.OpenRecordset(stConfigDL200, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    Catch ex As Exception
                        stAuxNome = ""
                    End Try
                    ' One _Config row is added per analog input, numbered from 1; other fields
                    ' keep their table defaults.
                    For intChi = 1 To intNumAnaEntra
                        ' Here's where all the records are added
                        rsConfig.AddNew()
                        rsConfig.Fields("IndexCanal").Value = intChi
                        rsConfig.Update(, False)
                    Next
                    rsConfig.Close()

                    stSql = "DELETE * FROM [" & stAlarmDL200 & "] ;"
                    gdbTrab.Execute(stSql)
                    rsAlarm = gdbTrab.OpenRecordset(stAlarmDL200, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' One _Alarm row is added per channel and alarm pair; for example, 4 inputs
                    ' and 2 alarms give 8 rows: (1,1), (1,2), (2,1) up to (4,2).
                    For intChi = 1 To intNumAnaEntra
                        For intAuxIndex = 1 To intNumAlarmes
                            rsAlarm.AddNew()
                            rsAlarm.Fields("IndexCanal").Value = intChi
                            rsAlarm.Fields("Alarme").Value = intAuxIndex
                            rsAlarm.Update(, False)
                        Next
                    Next
                    rsAlarm.Close()

                    ' Unlike _Config and _Alarm, the _Modbus table is copied whole from gdbConst
                    ' into Trab.mdb under the same name.
                    ModSub_CopiaTabela(ModbusDL200, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusDL200)

                Case 3
                    'DL350

                Case 4
                    'DL750
                    Dim ModbusDL750 As String
                    Dim ConfigDL750 As String

                    ModbusDL750 = fstNome & "_Modbus"
                    ConfigDL750 = fstNome & "_Config"

                    ' For this and the following Ids, the tables are copied from the constant
                    ' database instead of being generated row by row.
                    ModSub_CopiaTabela(ModbusDL750, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusDL750)
                    ModSub_CopiaTabela(ConfigDL750, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigDL750)
                Case 10
                    'PSM750

                    Dim ModbusPSM750 As String
                    Dim ConfigPSM750 As String
                    Dim linPSM750 As String

                    ModbusPSM750 = fstNome & "_Modbus"
                    ConfigPSM750 = fstNome & "_Config"
                    linPSM750 = fstNome & "_LIN"

                    ModSub_CopiaTabela(ModbusPSM750, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusPSM750)
                    ModSub_CopiaTabela(ConfigPSM750, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigPSM750)
                    ModSub_CopiaTabela(linPSM750, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", linPSM750)
                Case 11
                    ' DR2000

                    Dim ModbusDR2000 As String
                    Dim ConfigDR2000 As String

                    ModbusDR2000 = fstNome & "_Modbus"
                    ConfigDR2000 = fstNome & "_Config"

                    ModSub_CopiaTabela(ModbusDR2000, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusDR2000)
                    ModSub_CopiaTabela(ConfigDR2000, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigDR2000)
                Case 12, 13, 14, 15
                    'DMR300
                    Dim ModbusDMR300 As String
                    Dim ConfigDMR300 As String

                    ModbusDMR300 = fstNome & "_Modbus"
                    ConfigDMR300 = fstNome & "_Config"

                    ModSub_CopiaTabela(ModbusDMR300, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusDMR300)
                    ModSub_CopiaTabela(ConfigDMR300, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigDMR300)

                Case 19, 34
                    'DM310
                    Dim ModbusDM310 As String
                    Dim ConfigDM310 As String

                    ModbusDM310 = fstNome & "_Modbus"
                    ConfigDM310 = fstNome & "_Config"

                    ModSub_CopiaTabela(ModbusDM310, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusDM310)
                    ModSub_CopiaTabela(ConfigDM310, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigDM310)
                Case 21
                    'XM101
                    Dim CommXM101 As String
                    Dim ConfigXM101 As String

                    CommXM101 = fstNome & "_Comm"
                    ConfigXM101 = fstNome & "_Config"

                    ModSub_CopiaTabela(CommXM101, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", CommXM101)
                    ModSub_CopiaTabela(ConfigXM101, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigXM101)
                    ' inicializando o timer na configuração calendário
                    Dim tsTempo As New TimeSpan(5, 0, 0)
                    ' intEquiId is reused here as the Regra counter 1 to 4; it is not read again
                    ' after this loop.
                    For intEquiId = 1 To 4
                        stSql = "SELECT * FROM " & fstNome & "_Config WHERE Regra = " & intEquiId & " ;"
                        ' The query reads the _Config table just copied into gdbTrab, so the copy
                        ' above has to run first.
                        rs = gdbTrab.OpenRecordset(stSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                        ' A rule that has no row is skipped; each row found gets a start of today
                        ' at the current time and an end five hours later.
                        If Not rs.EOF Then
                            rs.Edit()
                            rs.Fields("Data_Inicial").Value = Date.Today
                            rs.Fields("Hora_Inicial").Value = Now
                            rs.Fields("Data_Final").Value = Date.Today
                            rs.Fields("Hora_Final").Value = Now + tsTempo
                            rs.Update(, False)
                        End If
                        rs.Close()
                    Next
                Case 22
                    'MRX300
                    Dim ModbusMRX300 As String
                    Dim ConfigMRX300 As String

                    ModbusMRX300 = fstNome & "_Modbus"
                    ConfigMRX300 = fstNome & "_Config"

                    ModSub_CopiaTabela(ModbusMRX300, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusMRX300)
                    ModSub_CopiaTabela(ConfigMRX300, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigMRX300)
                Case 24, 25
                    'TK
                    Dim ModbusTK As String
                    Dim ConfigTK As String

                    ModbusTK = fstNome & "_Modbus"
                    ConfigTK = fstNome & "_Config"

                    ModSub_CopiaTabela(ModbusTK, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusTK)
                    ModSub_CopiaTabela(ConfigTK, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigTK)
                Case 27
                    'MI302
                    Dim ModbusMI302 As String
                    Dim ConfigMI302 As String

                    ModbusMI302 = fstNome & "_Modbus"
                    ConfigMI302 = fstNome & "_Config"

                    ModSub_CopiaTabela(ModbusMI302, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusMI302)
                    ModSub_CopiaTabela(ConfigMI302, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigMI302)

                Case 30
                    'UPC200
                    Dim ModbusUPC200 As String
                    Dim ConfigUPC200 As String

                    ModbusUPC200 = fstNome & "_Modbus"
                    ConfigUPC200 = fstNome & "_Config"

                    ModSub_CopiaTabela(ModbusUPC200, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusUPC200)
                    ModSub_CopiaTabela(ConfigUPC200, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigUPC200)
                Case 31
                    'PM130
                    Dim ModbusDR300 As String
                    Dim ConfigDR300 As String

                    ModbusDR300 = fstNome & "_Modbus"
                    ConfigDR300 = fstNome & "_Config"

                    ModSub_CopiaTabela(ModbusDR300, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ModbusDR300)
                    ModSub_CopiaTabela(ConfigDR300, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", ConfigDR300)

            End Select


            ' abre telas do novo equipamento juntamente com as telas sobre a opçao 
            Dim stTela As String

            ' Both screen-definition tables, TelaControleDef and then TelasDef, are copied for
            ' every equipment type.
            For intAtual = 1 To 2
                stTela = ""
                If intAtual = 1 Then stTela = "TelaControleDef" Else stTela = "TelasDef"
                ModSub_CopiaTabela(stTela, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", stTela)
            Next intAtual
            'ajustando a barra de titulo do mdi formulario
            frmMain.stBarLblEquip.Text = fstNome
            ' The document starts untitled, which the title bar shows with gcstDNUntitled.
            frmMain.stBarTitle.Text = gcstDNUntitled
            frmMain.Sub_EnableMenusStart(True)
            ' setando o objeto de filestatus para true para que a opção salvar
            ' seja habilitado, o mesmo acontece com o espaço escondido na barra de títulos
            ' do formulário
            gobjFileStatus.FileOpened = True
            gintFlagControl = 0
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            'mostra o show do formulário de acordo com o equipamento escolhido
            frmMain.Show()

        End If


    End Sub

    ''' <summary>
    ''' Returns the analog input count (QtdeAnaEntradas) for an equipment Id from the constant
    ''' database, or 0 when the Id has no row.
    ''' </summary>
    Public Function MCO_FunInt_GetTotalInput(ByVal pintID As Integer) As Integer
        Dim rs As DAO.Recordset
        Dim stSql As String = "SELECT * FROM Equipamento WHERE Id = " & pintID & ";"

        rs = gdbConst.OpenRecordset(stSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            MCO_FunInt_GetTotalInput = rs.Fields("QtdeAnaEntradas").Value
        Else
            MCO_FunInt_GetTotalInput = 0
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Sends pstrBufferOut, then waits for the reply in pstrBufferIn. Returns False only when
    ''' sending fails, because the receive call always reports success; callers have to check the
    ''' buffer itself.
    ''' </summary>
    Public Function MCO_FunboolEnvRecDado(ByVal pbytIteration As Byte, ByVal pstrBufferOut As String, ByRef pstrBufferIn As String, ByVal pintMinlen As Short, Optional ByVal pblnCheckOnline As Boolean = False, Optional ByRef plngAditionalTimeOut As Integer = 0) As Boolean
        'FUNÇÃO: Envia um pedido de leitura e recebe o dado em retorno
        Dim strComando As String
        ' The reply buffer is cleared before sending, so a failed send leaves it as Nothing.
        pstrBufferIn = Nothing
        strComando = pstrBufferOut
        'Envia pedido de leitura
        If Not MCO_FunboolEnviaDado(strComando) Then
            MCO_FunboolEnvRecDado = False
        Else
            If pintMinlen > 0 Then
                pstrBufferIn = Nothing
                ' The wait grows with the retry number: elapse = (pbytIteration + 1) ×
                ' gcstAsyncOLSendDM310CorrPT100mAC7; for example, iteration 2 gives three times
                ' the constant.
                If Not MCO_FunboolRecebeDado(pstrBufferIn, pintMinlen, pbytIteration * gcstAsyncOLSendDM310CorrPT100mAC7 + gcstAsyncOLSendDM310CorrPT100mAC7, plngAditionalTimeOut) Then
                    MCO_FunboolEnvRecDado = False
                    Exit Function
                End If
            Else
                ' With no minimum length given, gcstOLXM101_Meter is used as the minimum byte
                ' count.
                If Not MCO_FunboolRecebeDado(pstrBufferIn, gcstOLXM101_Meter, pbytIteration * gcstAsyncOLSendDM310CorrPT100mAC7 + gcstAsyncOLSendDM310CorrPT100mAC7, plngAditionalTimeOut) Then
                    MCO_FunboolEnvRecDado = False
                    Exit Function
                End If
            End If
            MCO_FunboolEnvRecDado = True
        End If
    End Function

    ''' <summary>
    ''' Sends the receive request to the reader for the current link type. It returns True on every
    ''' path, so an empty or missing reply shows up only as Nothing or an empty string in
    ''' pstrBufferIn.
    ''' </summary>
    Public Function MCO_FunboolRecebeDado(ByRef pstrBufferIn As String, ByVal pintMinlen As Short, ByVal plngElapse As Integer, ByVal plngAddTimeOut As Integer) As Boolean
        Dim strBufferIn As String
        Dim intLen As Integer
        ' The serial path gets this sum as its timeout, and the find-id mode in
        ' MCO_FunStrBufferEntrada can replace it. The TCP reader gets both the sum and
        ' plngAddTimeOut again, so its ReceiveTimeout includes the extra time twice; for example,
        ' 1000 + 500 gives 1500, and 1500 + 500 + constant.
        Dim lngTimeOut As Integer = glngTimeOutUser + plngAddTimeOut
        Dim blnLocalStopLooking As Boolean = False

        Select Case gbytTipoConexao
            'CTM ou BITS
            Case 0, 1
                pstrBufferIn = MCO_FunStrBufferEntrada(pintMinlen, plngElapse, lngTimeOut)
            Case Else

                strBufferIn = MCO_fun0PegaDadoTCP(pintMinlen, plngElapse, lngTimeOut, plngAddTimeOut)
                intLen = Len(strBufferIn)
                Dim intIDEqpto As Integer = 0
                Dim strIDEqpto As String = ""
                ' The current equipment Id is looked up so the reply can be trimmed per equipment.
                Sub_GetIDandNomeEqui(intIDEqpto, strIDEqpto)
                ' For Id 21 outside the online form, the TCP reply is passed through whole.
                If intIDEqpto = 21 And Not MGE_CheckIsFormOpened("frmOnline") Then
                    pstrBufferIn = strBufferIn
                ElseIf (intLen > 6) Then
                    ' Otherwise the first six characters are dropped; a 10-character reply keeps
                    ' its last 4, and 6 or fewer characters give Nothing.
                    pstrBufferIn = Right(strBufferIn, intLen - 6)
                Else
                    pstrBufferIn = Nothing
                End If
        End Select
        MCO_FunboolRecebeDado = True
    End Function

    ''' <summary>
    ''' Checks that the last two characters equal MCO_Fun0GeraCRC computed over everything before
    ''' them. The input needs at least two characters, because Left gets a negative length
    ''' otherwise.
    ''' </summary>
    Public Function MCO_funbool_ComparaCRC(ByVal pstrString As String) As Boolean
        'ROTINA DE OFFLINE Verifica se o CRC recebido := CRC através do dado
        If Right(pstrString, 2) = MCO_Fun0GeraCRC(Left(pstrString, Len(pstrString) - 2)) Then
            MCO_funbool_ComparaCRC = True
        Else
            MCO_funbool_ComparaCRC = False
        End If

    End Function

    ''' <summary>
    ''' Reads one reply from tcpClient and networkStream, decoding bytes as Windows-1252. Every exit
    ''' path closes both the stream and the client, so each call uses up the connection.
    ''' </summary>
    Private Function MCO_fun0PegaDadoTCP(ByVal pintMinInBufferCount As Short, ByVal plngElapse As Integer, ByVal plngTimeOut As Integer, ByVal plngAddTimeOut As Integer) As String
        ' Procedimento que recebe Dado via TCP

        Dim previousBytes As Long = 0
        ' Buffer for reading data
        Dim inStream() As Byte
        Dim ReceivedData As String = ""

        ' Buffer for reading data
        Dim bytes() As Byte
        Dim sSocket As StringBuilder
        Dim lngTotal As Integer

        Try
            'tamanho de buffer padrao enviado pela maquina
            tcpClient.ReceiveBufferSize = 512

            '###############################################################
            'Espera sincronizada' essa tem que ser escrita antes da leitura
            '###############################################################
            tcpClient.ReceiveTimeout = plngTimeOut + plngAddTimeOut + gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
            'Error Handling and Data Validation

            'Leitura de Dado
            '-----------------
            lngTotal = tcpClient.Available
            bytes = New Byte(gcstAsyncOLSendCalibSD3000ZeroAD1 - 1) {}
            Dim ReadLen2 As Integer
            sSocket = New StringBuilder
            ReadLen2 = 0
            ' In DL200 direct-command mode, chunks are collected into ReceivedData until 30
            ' consecutive idle checks pass, each followed by a sleep of gintAjusteTCPDL200 ms; a
            ' read that returned data resets the idle count on the next pass.
            If gblnDL200CmdDir Then
                Dim readbuffer2 As String
                Dim intReadCont As Short
                intReadCont = 0
                Dim lgnCount As Long = 0
                Dim blnPrepareExit As Boolean = False
                readbuffer2 = ""
                If networkStream.CanRead Then
                    Do
                        If ReadLen2 > 0 Then intReadCont = 0
                        ' If this Read times out, the outer Catch returns the text collected so
                        ' far when the error number matches and gblnDL200CmdDir is set.
                        ReadLen2 = networkStream.Read(bytes, 0, bytes.Length)

                        readbuffer2 = System.Text.Encoding.GetEncoding(1252).GetString(bytes, 0, ReadLen2)
                        lgnCount += 1

                        ReceivedData &= readbuffer2
                        ' DoEvents keeps the UI responsive during a long collection.
                        Application.DoEvents()

                        If networkStream.DataAvailable = False Then
                            System.Threading.Thread.Sleep(gintAjusteTCPDL200)
                            intReadCont += 1
                            If intReadCont >= 30 Then
                                Exit Do
                            End If
                        End If
                    Loop
                End If
            End If

            inStream = New Byte(gcstAsyncOLSendCalibSD3000ZeroAD1 - 1) {}
            Dim returndata As String = String.Empty
            Dim numberOfBytesRead As Integer = 0
            Try
                ' A failed read closes the connection and returns Nothing instead of reaching the
                ' outer handler.
                numberOfBytesRead = networkStream.Read(inStream, 0, inStream.Length)
            Catch ex As Exception
                networkStream.Close()
                tcpClient.Close()
                Return Nothing
            End Try
            returndata = System.Text.Encoding.GetEncoding(1252).GetString(inStream, 0, numberOfBytesRead)
            networkStream.Close()
            'os dados não são voláteis ... logo o fechamento se faz aqui....
            tcpClient.Close()
            ' A read of zero bytes, meaning the peer closed the connection, gives Nothing rather
            ' than an empty string.
            If numberOfBytesRead > 0 Then
                Return returndata
            Else
                Return Nothing
            End If

            '   Leitura de Status de Close File  -  Baixar Arquivo ......
        Catch exTcp As Exception
            networkStream.Close()
            tcpClient.Close()
            ' During a file download, this error counts as success when "File closed." is found in
            ' gstrArquivoDL200. In that case the progress bar is filled to the total frame count
            ' and "OK" is returned.
            If Err.Number = gcstAsyncOLSendDM310CorrPT100mAC14 And gblnBaixarArquivoDL200 Then
                If Funbln_IsTextExist("File closed.", gstrArquivoDL200) Then
                    Try
                        ' Progress-bar errors are ignored so that they cannot turn a completed
                        ' download into a failure.
                        frmMain.sbStatusBar_Panel3.Value = CInt(glngNumFramesDL200BaixarArquivo)
                        sub_UpdatePrgBar(CInt(glngNumFramesDL200BaixarArquivo), False)
                    Catch ex As Exception
                    End Try
                    Return "OK"
                Else
                    Return Nothing
                End If

            ElseIf Err.Number = gcstAsyncOLSendDM310CorrPT100mAC14 And gblnDL200CmdDir Then
                Return ReceivedData
            Else
                Return Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Callback for an asynchronous read: it ends the pending read, appends the bytes to a Static
    ''' StringBuilder that keeps its text across calls, and starts the next read on itself.
    ''' </summary>
    Private Sub DoRead(ByVal ar As IAsyncResult)
        Static StringBuider As New StringBuilder

        Dim readbytes As Integer
        Dim readText As String
        Try
            readbytes = tcpClient.GetStream.EndRead(ar)
            ' A read of zero bytes means the stream is closed, so the chain stops without starting
            ' another read; an exception stops it as well, because BeginRead is not reached.
            If readbytes < 1 Then
                Exit Sub
            End If
            readText = System.Text.Encoding.ASCII.GetString(readBuffer, 0, Math.Max(readbytes - 2, 0))
            StringBuider.AppendFormat("{0}", System.Text.Encoding.ASCII.GetString(readBuffer, 0, readbytes))
            tcpClient.GetStream.BeginRead(readBuffer, 0, READ_BUFFER_SIZE, _
                AddressOf DoRead, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Waits until at least pintMinInBufferCount bytes are queued on SerialPort or the timeout runs
    ''' out, then does one read of up to 1025 bytes and decodes it as Windows-1252.
    ''' </summary>
    Private Function MCO_FunStrBufferEntrada(ByVal pintMinInBufferCount As Short, ByVal plngElapse As Integer, ByVal plngTimeOut As Integer) As String
        'Trata a entrada de dados com o buffer de entrada
        Dim buffer() As Byte
        Dim strReadData As String = Nothing
        'se o número de bytes recebidos < pintMinInBufferCount aguarda até o timeout
        'Procura o inicio da String no buffer
        With SerialPort

            If .BytesToRead < pintMinInBufferCount Then

                'CALCULA NOVO TIMEOUT sobre parametros de entrada
                'Bit Rate é bit por segundo e tem de transformar pra caracteres (11 bits por char)
                If gblnComeFromFindId Then
                    ' Baud rate is in bits per second and each character takes 11 bits, so this
                    ' gives characters per second.
                    Dim dblbaudrate As Double = CInt(gstrBaudRate) / 11 'caracteres por segundo
                    If gstrBaudRate = "1200" Then
                        'tempo necessário pra mandar os caracteres em milisegundos.
                        plngTimeOut = ((1 / dblbaudrate) * pintMinInBufferCount * 1000) + 150
                        ' delay adicional de 150 milisegundos... pois caso contrário não dá pra fazer enquetação
                    Else
                        ' The timeout is transmission time plus a margin; for example, at 9600
                        ' baud with 20 bytes: 9600 / 11 ≈ 872.7 chars/s, 20 / 872.7 × 1000 ≈ 22.9
                        ' ms, plus 120 gives about 143 ms.
                        plngTimeOut = ((1 / dblbaudrate) * pintMinInBufferCount * 1000) + 120
                    End If

                    ' The find-id flag is cleared here, so the computed timeout applies only to
                    ' this one call.
                    gblnComeFromFindId = False
                Else
                    'apenas acerta o timeout
                    If plngTimeOut < gcstAsyncOLSendDMFile Then
                        ' Outside find-id mode, the timeout is only raised to the
                        ' gcstAsyncOLSendDMFile floor, never lowered.
                        plngTimeOut = gcstAsyncOLSendDMFile
                    End If
                End If

                'guarda tempo total
                Dim varInterval As Single = DateAndTime.Timer
                Dim dRileTime As Date = TimeOfDay()
                Dim intcounter As Integer = Second(Now)
                'enquanto o número de bytes no serial for menor que o pretendido
                Do Until .BytesToRead >= pintMinInBufferCount Or DateAndTime.Timer - varInterval > (plngTimeOut / 1000)
                    ' A stop request leaves the function without reading, so the result is
                    ' Nothing.
                    If gblnStopLooking Then
                        Exit Function
                    End If


                    ' Cria contador para apresentar no status
                    If (gintOnLineStatus And gcstOLCalibration) = gcstOLCalibration Then
                        'tira a msgbox para agilizar
                        If frmPrgBar.Visible Then
                            'evita mensagem de erro quando se para a aquisição
                            If (Second(Now) - intcounter) > -1 Then
                                ' The seconds counter comes from Second(Now) and goes negative
                                ' after a minute rollover; the check above skips those values
                                ' instead of showing them.
                                frmPrgBar.lblTimer.Text = "Tempo: " & (Second(Now) - intcounter) & " s"
                            End If

                            frmPrgBar.Refresh()
                        End If
                    End If
                Loop
            End If
            ' The read happens whether the wait ended because enough bytes arrived or because time
            ' ran out.
            ReDim buffer(1024)
            MCO_FunStrBufferEntrada = String.Empty


            ' The pause lets the rest of the frame arrive before the single Read call.
            Thread.Sleep(gcstAsyncOLSendSPLocal_PSM750)
            Dim szc As Integer = 0

            SerialPort.ReadTimeout = gcstAsyncOLDownloadOnlineKM710

            Try
                ' A read timeout sets szc to the full buffer length, so the whole 1025-byte buffer
                ' is decoded in that case.
                szc = SerialPort.Read(buffer, 0, buffer.Length)
            Catch ex As Exception
                'se passar o tempo retorna buffer.Length caracteres (para XM101)
                szc = buffer.Length
            End Try

            MCO_FunStrBufferEntrada = System.Text.Encoding.GetEncoding(1252).GetString(buffer, 0, szc)
            strReadData = MCO_FunStrBufferEntrada

        End With

    End Function

#End Region

    ''' <summary>
    ''' Blocks for at least plngDelayMS milliseconds by spinning on a Cls_Timer without yielding, so
    ''' the calling thread does nothing else for the whole delay.
    ''' </summary>
    Public Sub MCO_Sub_Pausa(ByVal plngDelayMS As Integer, Optional ByRef pvarTotalTime As Object = Nothing)
        'Subrotina:      MCO_Sub_Pausa
        'Finalidade:
        'Entrada:        plngDelayMS    ==> Time Delay em mS
        'Saída:          plngTotMS      ==> Tempo de Delay solicitado em mS
        '                'Permite pausar rotina para acerto de tempo ou espera
        'entre comandos seriais ou não ?
        Dim objPausei As Cls_Timer

        Dim plngTotMS As Integer
        'Inicializa objeto para permitir pausa
        objPausei = New Cls_Timer
        'Começa a contar tempo
        With objPausei
            .StartTimer()
            ' The loop ends only after ElapsedTime exceeds plngDelayMS.
            Do While .ElapsedTime <= plngDelayMS
            Loop
            .StopTimer(plngTotMS)
            ' pvarTotalTime is written only when the caller passed a value that is not Nothing; an
            ' omitted argument, or a variable that holds Nothing, is left unchanged.
            If Not IsNothing(pvarTotalTime) Then
                'Altera variável passada somente se parâmetro foi usado ?
                pvarTotalTime = plngTotMS
            End If
        End With

        'Dereferencia objeto auxiliar
        objPausei = Nothing
    End Sub

End Module
