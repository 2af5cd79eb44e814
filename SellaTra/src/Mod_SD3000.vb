''' <summary>
''' Moves SD3000 configuration between a local Jet database, reached mostly through the shared
''' gdbTrab DAO database, and the device over a Modbus-framed serial or Ethernet link. Upload reads
''' blocks of registers with function 3 into the &lt;name&gt;_Modbus table, then copies and rescales
''' them into &lt;name&gt;_Config. Download packs edited _Config values into function 16 frames,
''' then sends the configuration name and date-time and refreshes the tables. The Pertence and
''' Escrita columns pick which rows take part, so the calibration helpers that flip Pertence change
''' what both transfers touch. Bit &amp;H200 of the STS status word drives those helpers and the
''' config form's controls.
''' </summary>
Module Mod_SD3000
    ''' <summary>
    ''' Copies each member register (Pertence = -1) from the _Modbus table into the matching _Config
    ''' row and rescales it with the decimal setting. FunBlnUploadConfigSD3000 calls it last,
    ''' passing the PDMA value read during the upload and the table prefix it already resolved.
    ''' Returns True unless an exception stops the loop, in which case rows already updated stay
    ''' changed.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadSD3000(ByVal pintPontoDecimal As Integer, ByVal pstrNome As String) As Boolean
        'OBJETIVO : Replico dos dados recebidos da Field para o canal
        Try
            Dim prs As DAO.Recordset
            Dim intOffset As Integer

            ' Set before any work so only the Catch can turn the result to False; an empty _Modbus
            ' selection still returns True.
            Mod_Funbool_UpdateUploadSD3000 = True

            Dim prsModbus As DAO.Recordset

            Dim strNome As String = ""
            Dim intID As Integer = 0
            Dim strSql As String = ""

            ' Rows are walked in Offset order. pstrNome is spliced into the table name, so it must
            ' be the prefix of existing _Modbus and _Config tables, or OpenRecordset throws and
            ' the function returns False.
            prsModbus = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Modbus] WHERE Pertence = -1 ORDER BY Offset ASC", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If prsModbus.EOF = False Then
                Do Until prsModbus.EOF
                    ' The _Config row is matched on Modbus_End, not on Offset; if several rows
                    ' share it, only the first in Offset order is edited. Modbus_End is
                    ' concatenated unquoted, so it has to hold a numeric value.
                    prs = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Config] WHERE Modbus_End = " & prsModbus.Fields("Modbus_End").Value & " ORDER BY Offset ASC ;", DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If prs.EOF = False Then
                        prs.Edit()
                        ' The raw register is copied first, and every branch below reads it back
                        ' from the field, so the scaling works on the stored value.
                        prs.Fields("Valor").Value = prsModbus.Fields("Valor").Value
                        If prs.Fields("Tempontodecimal").Value Then
                            ' Values below 32768 are divided by ten to the power of the
                            ' decimal-point setting, so raw 1234 with setting 2 is stored as
                            ' 12.34. A setting outside 0 to 3 leaves the copied raw value.
                            Select Case pintPontoDecimal
                                Case 0
                                    If prs.Fields("Valor").Value < 32768 Then
                                        prs.Fields("Valor").Value = prs.Fields("Valor").Value / 1
                                    Else
                                        ' Raw values from 32768 up take two steps: first the
                                        ' negative gap to 65536 divided by one, then 65536 minus
                                        ' the size of that result. With a divisor of 1 this gives
                                        ' back the raw number, e.g. 65530 becomes -6 and then
                                        ' 65530 again.
                                        prs.Fields("Valor").Value = -1 * ((65536 - (prs.Fields("Valor").Value)) / 1)
                                        prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                                    End If
                                Case 1
                                    If prs.Fields("Valor").Value < 32768 Then
                                        prs.Fields("Valor").Value = prs.Fields("Valor").Value / 10
                                    Else
                                        ' With one decimal place, raw 65526 gives -(10 / 10) = -1
                                        ' in the first step and 65536 - 1 = 65535 in the second.
                                        prs.Fields("Valor").Value = -1 * ((65536 - (prs.Fields("Valor").Value)) / 10)
                                        prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                                    End If
                                Case 2
                                    If prs.Fields("Valor").Value < 32768 Then
                                        prs.Fields("Valor").Value = prs.Fields("Valor").Value / 100
                                    Else
                                        prs.Fields("Valor").Value = -1 * ((65536 - (prs.Fields("Valor").Value)) / 100)
                                        prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                                    End If
                                Case 3
                                    If prs.Fields("Valor").Value < 32768 Then
                                        prs.Fields("Valor").Value = prs.Fields("Valor").Value / 1000
                                    Else
                                        prs.Fields("Valor").Value = -1 * ((65536 - (prs.Fields("Valor").Value)) / 1000)
                                        prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                                    End If
                            End Select
                        Else
                            ' Without TemPontoDecimal the value is not scaled: below 32768 it is
                            ' divided by 1, and from 32768 up the two steps cancel out, so the
                            ' stored value equals the raw register.
                            If prs.Fields("Valor").Value < 32768 Then
                                prs.Fields("Valor").Value = prs.Fields("Valor").Value / 1
                            Else
                                prs.Fields("Valor").Value = -1 * (65536 - (prs.Fields("Valor").Value))
                                prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                            End If
                        End If
                        ' Update commits the Edit begun above; closing the recordset without it
                        ' would drop every change made to this row.
                        prs.Update()
                    End If
                    ' A fresh _Config recordset is opened for each _Modbus row, so it is closed
                    ' here before moving on.
                    prs.Close()
                    prsModbus.MoveNext()
                Loop
            End If
            prsModbus.Close()
        Catch ex As Exception
            Mod_Funbool_UpdateUploadSD3000 = False
        End Try
    End Function
    ''' <summary>
    ''' Runs the same copy-and-rescale pass as Mod_Funbool_UpdateUploadSD3000, but resolves the
    ''' table prefix itself through Sub_GetIDandNomeEqui. MCM_FunBool_Download_SD3000 calls it after
    ''' Funbln_UpdateTabelaModbusCmd03 succeeds, passing the PDMA setting that scaled the download.
    ''' </summary>
    Public Function Mod_Funbool_UpdateConfigAposDownloadSD3000(ByVal pintPontoDecimal As Integer) As Boolean
        'OBJETIVO : Replico dos dados recebidos da Field para o canal
        Try
            Dim prs As DAO.Recordset
            Dim intOffset As Integer

            Mod_Funbool_UpdateConfigAposDownloadSD3000 = True

            Dim prsModbus As DAO.Recordset
            Dim prsCalc As DAO.Recordset
            Dim strNome As String = ""
            Dim intID As Integer = 0
            Dim strSql As String = ""
            ' Fills intID and strNome by reference; strNome becomes the prefix of the _Modbus and
            ' _Config tables used below.
            Call Sub_GetIDandNomeEqui(intID, strNome)

            prsModbus = gdbTrab.OpenRecordset("SELECT * FROM [" & strNome & "_Modbus] WHERE Pertence = -1 ORDER BY Offset ASC", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If prsModbus.EOF = False Then
                Do Until prsModbus.EOF
                    ' As in the upload pass, only the first _Config row with this Modbus_End is
                    ' edited.
                    prs = gdbTrab.OpenRecordset("SELECT * FROM [" & strNome & "_Config] WHERE Modbus_End = " & prsModbus.Fields("Modbus_End").Value & " ORDER BY Offset ASC ;", DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If prs.EOF = False Then
                        prs.Edit()
                        prs.Fields("Valor").Value = prsModbus.Fields("Valor").Value
                        If prs.Fields("Tempontodecimal").Value Then
                            ' Settings 0 to 3 divide values below 32768 by 1, 10, 100 or 1000; any
                            ' other setting keeps the raw copy.
                            Select Case pintPontoDecimal
                                Case 0
                                    If prs.Fields("Valor").Value < 32768 Then
                                        prs.Fields("Valor").Value = prs.Fields("Valor").Value / 1
                                    Else
                                        prs.Fields("Valor").Value = -1 * ((65536 - (prs.Fields("Valor").Value)) / 1)
                                        prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                                    End If
                                Case 1
                                    If prs.Fields("Valor").Value < 32768 Then
                                        prs.Fields("Valor").Value = prs.Fields("Valor").Value / 10
                                    Else
                                        prs.Fields("Valor").Value = -1 * ((65536 - (prs.Fields("Valor").Value)) / 10)
                                        prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                                    End If
                                Case 2
                                    If prs.Fields("Valor").Value < 32768 Then
                                        prs.Fields("Valor").Value = prs.Fields("Valor").Value / 100
                                    Else
                                        prs.Fields("Valor").Value = -1 * ((65536 - (prs.Fields("Valor").Value)) / 100)
                                        prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                                    End If
                                Case 3
                                    If prs.Fields("Valor").Value < 32768 Then
                                        prs.Fields("Valor").Value = prs.Fields("Valor").Value / 1000
                                    Else
                                        prs.Fields("Valor").Value = -1 * ((65536 - (prs.Fields("Valor").Value)) / 1000)
                                        prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                                    End If
                            End Select
                        Else
                            If prs.Fields("Valor").Value < 32768 Then
                                prs.Fields("Valor").Value = prs.Fields("Valor").Value / 1
                            Else
                                prs.Fields("Valor").Value = -1 * (65536 - (prs.Fields("Valor").Value))
                                prs.Fields("Valor").Value = 65536 - (prs.Fields("Valor").Value * -1)
                            End If
                        End If
                        ' Commits the rescaled Valor; an exception from Edit or Update lands in
                        ' the Catch and the function returns False.
                        prs.Update()
                        prs.Close()
                    End If
                    prsModbus.MoveNext()
                Loop
            End If
            prsModbus.Close()
        Catch ex As Exception
            Mod_Funbool_UpdateConfigAposDownloadSD3000 = False
        End Try
    End Function
    ''' <summary>
    ''' Sets the Escrita flag for six mnemonics in a database and table chosen by the caller. The
    ''' download query keeps only rows with Escrita = -1, so this adds those rows to the next
    ''' download or drops them from it. Each call catches its own exception, so one failing update
    ''' does not stop the rest.
    ''' </summary>
    Sub MDB_Sub_AtualizaValorDA(ByVal pdbDatabase As DAO.Database, ByVal pstrTable As String, ByVal pblnStatus As Boolean)
        Dim blnError As Boolean = False

        blnError = MDBFunInt_AtualizaPrmTabelaSD3000(pdbDatabase, pstrTable, "MXS", pblnStatus)
        blnError = MDBFunInt_AtualizaPrmTabelaSD3000(pdbDatabase, pstrTable, "DA1", pblnStatus)
        blnError = MDBFunInt_AtualizaPrmTabelaSD3000(pdbDatabase, pstrTable, "DA2", pblnStatus)
        blnError = MDBFunInt_AtualizaPrmTabelaSD3000(pdbDatabase, pstrTable, "DA4", pblnStatus)
        blnError = MDBFunInt_AtualizaPrmTabelaSD3000(pdbDatabase, pstrTable, "FILD", pblnStatus)
        blnError = MDBFunInt_AtualizaPrmTabelaSD3000(pdbDatabase, pstrTable, "ERRD", pblnStatus)
    End Sub
    ''' <summary>
    ''' Writes psngValue into Valor of the _Config row for the mnemonic. Returns 1 when the
    ''' statement runs and 0 on any exception; a mnemonic with no row updates nothing and still
    ''' returns 1.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigSD3000(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        'OBJETIVO : Realiza a alteração de qualquer valor de parâmetro contido no frame da modbus
        'PARÂMETROS :   pstrMnemonico = Mnemonico do Parametro
        Dim intID As Integer
        Dim strNome As String
        Try
            intID = 0
            strNome = ""

            Call Sub_GetIDandNomeEqui(intID, strNome)
            ' Set to 1 before Execute, so an exception from the statement leaves 0 through the
            ' Catch.
            MDBFunInt_UpdateConfigSD3000 = 1
            ' The Single is turned into text by VB string concatenation and written quoted; every
            ' quote in the mnemonic is doubled, as Jet SQL needs.
            gdbTrab.Execute("UPDATE [" & strNome & "_Config] SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch e As Exception
            MDBFunInt_UpdateConfigSD3000 = 0
        End Try
    End Function

    ''' <summary>
    ''' Sets Pertence for a mnemonic in the table whose name is the equipment prefix followed by
    ''' pstrTabela. pstrTabela must therefore carry the leading underscore, as in "_Config". Returns
    ''' 1 unless Execute throws.
    ''' </summary>
    Public Function MDBFunInt_UpdatePrmTabelaSD3000(ByVal pstrTabela As String, ByVal pstrMnemonico As String, ByVal pblnStatus As Boolean) As Integer
        Dim intID As Integer
        Dim strNome As String
        Try
            intID = 0
            strNome = ""

            Call Sub_GetIDandNomeEqui(intID, strNome)
            MDBFunInt_UpdatePrmTabelaSD3000 = 1
            ' A VB Boolean concatenates as True or False, which Jet SQL reads as boolean literals.
            ' True is stored as -1, the value the upload and download queries test Pertence
            ' against.
            gdbTrab.Execute("UPDATE [" & strNome & pstrTabela & "] SET Pertence = " & pblnStatus & " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch e As Exception
            MDBFunInt_UpdatePrmTabelaSD3000 = 0
        End Try
    End Function

    ''' <summary>
    ''' Works like MDBFunInt_UpdatePrmTabelaSD3000 but targets Escrita, in a database and full table
    ''' name given by the caller instead of gdbTrab and the equipment prefix.
    ''' </summary>
    Public Function MDBFunInt_AtualizaPrmTabelaSD3000(ByVal pdbDatabase As DAO.Database, ByVal pstrTabela As String, ByVal pstrMnemonico As String, ByVal pblnStatus As Boolean) As Integer

        Try
            MDBFunInt_AtualizaPrmTabelaSD3000 = 1
            pdbDatabase.Execute("UPDATE [" & pstrTabela & "] SET Escrita = " & pblnStatus & " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch e As Exception
            MDBFunInt_AtualizaPrmTabelaSD3000 = 0
        End Try
    End Function
    ''' <summary>
    ''' Shows or hides the calibration group by setting Pertence on eight mnemonics in both _Config
    ''' and _Modbus. Upload reads only rows with Pertence = -1, and download writes only rows where
    ''' both Pertence and Escrita are -1. So hiding the group also removes those registers from both
    ''' transfers.
    ''' </summary>
    Public Function fun_blnCtrlShowRegCalibSD3000(ByVal pblnStatus As Boolean)
        'OBJETIVO : Configurar as propriedades nos bancos de dados de configuração, de forma a mostrar ou não, os parametros do grupo de calibração
        'PARAMETROS: pblnStatus = true para mostrar / false para esconder
        Dim strConfig As String = ""
        Dim blnError As Boolean = False

        ' Index 0 selects the _Config suffix and index 1 the _Modbus suffix, so both tables get
        ' the same flag for every mnemonic.
        For intIndice As Short = 0 To 1
            If intIndice = 0 Then
                strConfig = "_Config"
            ElseIf intIndice = 1 Then
                strConfig = "_Modbus"
            End If

            ' Each helper call catches its own failure, so a missing table or mnemonic does not
            ' stop the rest of the list.
            blnError = MDBFunInt_UpdatePrmTabelaSD3000(strConfig, "TMASS", pblnStatus)
            blnError = MDBFunInt_UpdatePrmTabelaSD3000(strConfig, "MXS", pblnStatus)
            blnError = MDBFunInt_UpdatePrmTabelaSD3000(strConfig, "DA1", pblnStatus)
            blnError = MDBFunInt_UpdatePrmTabelaSD3000(strConfig, "DA2", pblnStatus)
            blnError = MDBFunInt_UpdatePrmTabelaSD3000(strConfig, "DA3", pblnStatus)
            blnError = MDBFunInt_UpdatePrmTabelaSD3000(strConfig, "DA4", pblnStatus)
            blnError = MDBFunInt_UpdatePrmTabelaSD3000(strConfig, "FILD", pblnStatus)
            blnError = MDBFunInt_UpdatePrmTabelaSD3000(strConfig, "ERRD", pblnStatus)
        Next
    End Function
    ''' <summary>
    ''' Sends edited configuration to the device. _Config rows with Escrita and Pertence at -1 are
    ''' scaled to 16-bit words, grouped into runs of consecutive offsets, and each run goes out as
    ''' function 16 frames of up to 50 registers, with retries. The configuration name and date-time
    ''' follow, and then the tables are refreshed and _Config is rescaled. On failure it shows a
    ''' message and closes the progress form.
    ''' </summary>
    Public Function MCM_FunBool_Download_SD3000() As Boolean
        'OBJETIVO : Envia valores editados para o equipamento.
        Dim blnStatus As Boolean = False

        Dim intMensagem As Integer = 0

        'Declaração de variáveis do GetConfigRemota
        Dim bytNumberImpulsos As Integer = 0
        Dim intValorPonto As Integer = 0
        Dim sngValorConvertido As Single = 0

        Dim strValorConvertido As String = 0
        Dim intID As Integer = 0

        Dim prsConfig As DAO.Recordset
        Dim prsModbus As DAO.Recordset

        Dim strValor As String = 0

        Dim strSqlConfig As String = 0
        Dim strSqlModbus As String = 0

        Dim strIdentificferro As String = 0
        Dim cRet As String = 0
        Dim intOffset As Integer = 0
        Dim strNomeTabela As String = ""

        Dim stRetorno As String = ""
        Dim strArrayMsg() As String
        Dim blnTimeOut, blnPacket As Boolean
        Dim sngTemPulso As Single
        Dim intsizelen As Short
        Dim intSpot, intSpot1, intSpot2, intSpot3, intSpot4, intMemPos, intLenBlk, intValor As Integer
        Dim intxIndice As Long

        Dim strIDEquipamento As String = ""
        Dim strDataTimeHora As String = ""
        Dim strCodigoFerro As String = ""
        Dim intContCnfg As Integer = 0

        Dim intTotalCnfg As Integer = 0

        Dim decValorDec As Decimal

        Dim inii, iniSize, intIniOffSet As Integer
        Dim intTotalSdesSD, intRestoSdesSD, intVetAux As Integer

        Dim intTim8Reset, intAux As Integer
        Dim blnResetTimerTemp As Boolean = False

        Dim isp = 0

        Try
            ' Starts as False so every Exit Function on an error path returns failure; only the
            ' end of the success path sets True.
            MCM_FunBool_Download_SD3000 = False
            Application.UseWaitCursor = True

            Dim strName As String = ""
            Dim strDateTime As String = ""
            Dim strAllNameDatetime As String = ""

            intTotalCnfg = 0

            ' Name and date-time are joined into one string, which is sent after all the register
            ' runs.
            Call Sub_GetConfigurationNameAndDataTime(strName, strDateTime)
            'Inicia String com os nomes 
            strAllNameDatetime &= strName
            strAllNameDatetime &= strDateTime

            'Definindo Quantidade de parametros de configuração
            Call Sub_GetIDandNomeEqui(intID, strNomeTabela)
            strSqlConfig = "SELECT * FROM " & strNomeTabela & "_Config Where Escrita = -1 AND Pertence = -1; "

            ' A fixed number of extra steps, added beside the run count to form the progress bar
            ' maximum.
            intTotalCnfg = 6

            Dim sngTempoPp As Single

            Dim intFlowCmd As Integer = 0

            Dim intNumColmns As Integer

            intNumColmns = 0

            prsConfig = gdbTrab.OpenRecordset(strSqlConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intFlowCmd = 0

            If prsConfig.EOF = False Then
                ' MoveLast is needed before RecordCount reports the full number of rows of a DAO
                ' dynaset.
                prsConfig.MoveLast(0)
                intFlowCmd = prsConfig.RecordCount
                prsConfig.MoveFirst()
            End If
            prsConfig.Close()

            'INICIO DA ROTINA DE DOWNLOAD

            Application.UseWaitCursor = True
            frmPrgBar.Show()
            Call sub_EnableImg(True)
            With frmPrgBar
                .imgRXOff.BringToFront()
            End With

            strSqlConfig = "SELECT * FROM [" & strNomeTabela & "_Config] WHERE Mnemonico = 'PDMA' ;"
            ' PDMA holds the decimal setting that scales every TemPontoDecimal value below;
            ' MDBFunSng_GetValueFromConfig reads it from Trab.mdb.
            sngTempoPp = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlConfig, "Mnemonico")

            intNumColmns = 0
            Dim strMessageToSend(0) As String

            ' Rows arrive in Modbus_End order, and the grouping below finds runs by comparing each
            ' row's Offset with the Offset of the next row.
            strSqlConfig = "SELECT * FROM " & strNomeTabela & "_Config Where Escrita = -1 AND Pertence = -1 ORDER BY Modbus_End ASC; "

            prsConfig = gdbTrab.OpenRecordset(strSqlConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim blnStartFirst As Boolean = True
            Dim intStartOffset As Integer = 0
            Dim intQtdColmn As Integer = 0
            Dim bytAddress As Integer = 0
            Dim strValorTratado As String = ""

            While prsConfig.EOF = False
                'Início da Rotina
                bytAddress = prsConfig.Fields("Offset").Value

                ' A null Valor leaves 0, so the register is sent as zero.
                If Not IsDBNull(prsConfig.Fields("Valor").Value) Then
                    intValorPonto = prsConfig.Fields("Valor").Value
                Else
                    intValorPonto = 0
                End If

                If Not IsDBNull(prsConfig.Fields("Valor").Value) Then
                ' Values below 32768 are multiplied by 10 to the power of the PDMA setting, e.g.
                ' Valor 12.34 with setting 2 gives 1234. A setting outside 0 to 3 keeps the
                ' unscaled value assigned above.
                If prsConfig.Fields("Valor").Value < 32768 Then
                    If prsConfig.Fields("TemPontoDecimal").Value Then
                        Select Case sngTempoPp
                            Case 0
                                intValorPonto = prsConfig.Fields("Valor").Value * 1
                            Case 1
                                intValorPonto = prsConfig.Fields("Valor").Value * 10
                            Case 2
                                intValorPonto = prsConfig.Fields("Valor").Value * 100
                            Case 3
                                intValorPonto = prsConfig.Fields("Valor").Value * 1000
                        End Select
                    Else
                        intValorPonto = prsConfig.Fields("Valor").Value
                    End If
                Else
                    ' From 32768 up, dec is minus the gap to 65536. It is scaled and then 65536 is
                    ' added back, giving a 16-bit two's-complement word. E.g. Valor 65535 with
                    ' setting 1 gives dec -1, then -10, then 65526.
                    Dim dec As Decimal = 0
                    dec = (65536 - prsConfig.Fields("Valor").Value) * -1

                    If prsConfig.Fields("TemPontoDecimal").Value Then
                        Select Case sngTempoPp
                            Case 0
                                intValorPonto = CInt(dec * 1)
                            Case 1
                                intValorPonto = CInt(dec * 10)
                            Case 2
                                intValorPonto = CInt(dec * 100)
                            Case 3
                                intValorPonto = CInt(dec * 1000)
                        End Select
                        intValorPonto = 65536 - (intValorPonto * -1)
                    Else
                        intValorPonto = CInt(dec * 1)
                        intValorPonto = 65536 - (intValorPonto * -1)
                    End If
                End If
                End If

                'ACOPLAR INTERRUPÇÃO PARA A PRIMEIRA VEZ QUANDO OFFSET FOR IGUAL À SEQUENCIA
                If blnStartFirst = True Then
                    blnStartFirst = False
                    ' Integer division and Mod by &H100 split a number into its high and low byte;
                    ' only values from 0 to 65535 fit in these two characters.
                    strValorTratado = Chr(bytAddress \ &H100) & Chr(bytAddress Mod &H100) & Chr(intValorPonto \ &H100) & Chr(intValorPonto Mod &H100)
                Else
                    strValorTratado = strValorTratado & Chr(intValorPonto \ &H100) & Chr(intValorPonto Mod &H100)
                End If

                ' The current run's string is written back into its slot after every row, so the
                ' last slot always holds the run built so far.
                strMessageToSend(intNumColmns) = strValorTratado

                prsConfig.MoveNext()
                If prsConfig.EOF = True Then
                    Exit While
                Else
                    ' A match means the next row's Offset is one higher, so that row joins the
                    ' current run. Otherwise a new slot is added and opened with the next row's
                    ' address. E.g. offsets 10, 11, 12 and 20 give a run at 10 with three words
                    ' and a run at 20 with one.
                    If bytAddress = prsConfig.Fields("Offset").Value - 1 Then

                    Else
                        intNumColmns = intNumColmns + 1
                        ReDim Preserve strMessageToSend(intNumColmns)
                        strValorTratado = Nothing
                        bytAddress = prsConfig.Fields("Offset").Value
                        strValorTratado = Chr(bytAddress \ &H100) & Chr(bytAddress Mod &H100)
                    End If
                End If
            End While
            prsConfig.Close()

            Dim idxx As Integer
            Dim strPacketRecebimento, strMensagem, strMensagemSalva As String
            Dim intComandoleitura, intStartPoint, intQtd, inte, intCounterPacket, intCounterCurrent As Integer
            Dim IntOffSetContador As Integer

            ' intNumColmns is the last array index, one less than the number of runs.
            Call sub_SettingPartProg(1, intNumColmns + intTotalCnfg)

            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = intNumColmns + intTotalCnfg
            frmMain.sbStatusBar_Panel3.Visible = True

            Dim sing2 As Long = 0

            ' Each pass handles one run: it reads the run's start address, drops the two address
            ' characters, and sends the remaining words in pieces of at most 100 characters, or 50
            ' registers.
            For ink = 0 To intNumColmns
                Application.DoEvents()
                strMensagemSalva = ""

                ' The start address is rebuilt as high byte * 256 + low byte, reversing the split
                ' made when the run was opened.
                intStartPoint = (Asc(Mid(strMessageToSend(ink), 1, 1)) * 256) + Asc(Mid(strMessageToSend(ink), 2, 1))

                ' Two characters per word, minus the address pair, e.g. a 14-character run holds 6
                ' registers.
                intQtd = (Len(strMessageToSend(ink)) / 2) - 1
                inte = intQtd * 2
                strMessageToSend(ink) = Mid(strMessageToSend(ink), 3)

                ' Example: 120 characters (60 registers) give two pieces, 100 characters written
                ' at the start address and 20 at start + 50. An even 100 characters counts 2, then
                ' drops to one piece below.
                IntOffSetContador = Len(strMessageToSend(ink)) \ 100 + 1
                intCounterPacket = Len(strMessageToSend(ink)) Mod 100
                intCounterCurrent = 0

                If intCounterPacket = 0 And IntOffSetContador <> 1 Then
                    IntOffSetContador = IntOffSetContador - 1
                End If

                For intCounterCurrent = 1 To IntOffSetContador
                    Try
                        Call sub_RxTxImg(False)
                        sing2 += 1
                        Call sub_UpdatePrgBar(CInt(sing2), False)
                        frmMain.sbStatusBar_Panel3.Value = sing2

                    Catch ex As Exception

                    End Try
                    Application.DoEvents()
                    intFlowCmd = 0
                    ' The three branches differ only in how the piece is cut: 100 characters for
                    ' middle pieces and for a last piece when the length divides evenly, the
                    ' remainder otherwise. Each frame is unit ID, function 16, start address,
                    ' register count, byte count and data.
                    If IntOffSetContador = intCounterCurrent And intCounterPacket = 0 Then
                        strMensagemSalva = Mid(strMessageToSend(ink), 100 * (intCounterCurrent - 1) + 1, 100)
                        ' Each earlier piece covered 50 registers, so the second piece of a run
                        ' starting at 10 is written at 60.
                        intFlowCmd = intStartPoint + ((intCounterCurrent - 1) * 50)
                        strArrayMsg = {Chr(gbytID), Chr(16), Chr(intFlowCmd \ 256), Chr(intFlowCmd Mod 256), Chr((Len(strMensagemSalva) / 2) \ 256), Chr((Len(strMensagemSalva) / 2) Mod 256), Chr(Len(strMensagemSalva)), strMensagemSalva}
                        strMensagemSalva = String.Concat(strArrayMsg)
                    ElseIf intCounterCurrent <> IntOffSetContador Then
                        strMensagemSalva = Mid(strMessageToSend(ink), 100 * (intCounterCurrent - 1) + 1, 100)
                        intFlowCmd = intStartPoint + ((intCounterCurrent - 1) * 50)
                        strArrayMsg = {Chr(gbytID), Chr(16), Chr(intFlowCmd \ 256), Chr(intFlowCmd Mod 256), Chr((Len(strMensagemSalva) / 2) \ 256), Chr((Len(strMensagemSalva) / 2) Mod 256), Chr(Len(strMensagemSalva)), strMensagemSalva}
                        strMensagemSalva = String.Concat(strArrayMsg)
                    Else
                        strMensagemSalva = Mid(strMessageToSend(ink), 100 * (intCounterCurrent - 1) + 1)
                        intFlowCmd = intStartPoint + ((intCounterCurrent - 1) * 50)
                        strArrayMsg = {Chr(gbytID), Chr(16), Chr(intFlowCmd \ 256), Chr(intFlowCmd Mod 256), Chr((Len(strMensagemSalva) / 2) \ 256), Chr((Len(strMensagemSalva) / 2) Mod 256), Chr(Len(strMensagemSalva)), strMensagemSalva}
                        strMensagemSalva = String.Concat(strArrayMsg)
                    End If
                    strMensagem = ""
                    ' The reply size the send routine is told to expect for a function 16
                    ' acknowledgement.
                    intSizeLen = 8
                    Threading.Thread.Sleep(10)

                    strMensagem = ""
                    ' Up to gbytNumRetrans + 1 attempts. A False from MCO_FunboolEnvRecDado ends
                    ' the download at once. A valid reply that is not an exception leaves the
                    ' loop, and a reply of two characters or fewer falls through to the
                    ' retry-limit check.
                    For intTentativas = 1 To gbytNumRetrans + 1
                        If MCO_FunboolEnvRecDado(intTentativas, strMensagemSalva, strMensagem, intSizeLen, False, 200) = False Then
                            MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage))
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        Else

                            ' A reply whose first four bytes are all zero gets one resend of the
                            ' same frame within this attempt, with a timeout of 1000 instead of
                            ' 200.
                            If Len(strMensagem) >= 4 AndAlso (Asc(Mid(strMensagem, 1, 1)) = 0 And Asc(Mid(strMensagem, 2, 1)) = 0 And Asc(Mid(strMensagem, 3, 1)) = 0 And Asc(Mid(strMensagem, 4, 1)) = 0) Then
                                strMensagem = ""
                                Threading.Thread.Sleep(10)
                                If MCO_FunboolEnvRecDado(intTentativas, strMensagemSalva, strMensagem, intSizeLen, False, 1000) = False Then
                                    MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage))
                                    frmPrgBar.Close()
                                    Application.UseWaitCursor = False
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                        End If

                        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                            Application.DoEvents()
                        End If

                        ' MCO_Sub_GeraCRC_TCP_Com is applied to the reply before
                        ' MCO_funbool_ComparaCRC checks it.
                        Call MCO_Sub_GeraCRC_TCP_Com(strMensagem)

                        If Len(strMensagem) > 2 Then
                            If MCO_funbool_ComparaCRC(strMensagem) = True Then
                                ' &H90 is function 16 with the high bit set, the Modbus exception
                                ' reply. Its third byte, the exception code, is shown to the user
                                ' and the download stops.
                                If Asc(Mid(strMensagem, 2, 1)) <> &H90 Then
                                    Exit For
                                ElseIf Asc(Mid(strMensagem, 2, 1)) = &H90 Then
                                    If intID = intCfgFerro Then
                                        ' Only when the ID equals intCfgFerro does exception code
                                        ' 6 get its own message; all other codes and IDs get the
                                        ' generic text followed by the code.
                                        If Asc(Mid(strMensagem, 3, 1)) = 6 Then
                                            MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", vbInformation + vbOKOnly)
                                        Else
                                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strMensagem, 3, 1)), vbInformation + vbOKOnly)
                                        End If
                                    Else
                                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strMensagem, 3, 1)), vbInformation + vbOKOnly)
                                    End If

                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            Else
                                MsgBox(GetStrings(106 + gintLanguage), vbInformation + vbOKOnly)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If

                        ' When the last attempt passes without an accepted reply, the download
                        ' stops with the retry-exhausted message.
                        If intTentativas > gbytNumRetrans Then
                            MsgBox(GetStrings(99 + gintLanguage), vbInformation + vbOKOnly)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Next
                Next

            Next
            ' One final progress step marks the end of the register phase.
            sing2 += 1
            Call sub_UpdatePrgBar(CInt(sing2), False)
            frmMain.sbStatusBar_Panel3.Value = sing2

            Dim intComp As Integer = 0
            Dim bytTipoEquipamento As Integer = 0
            Dim bytVersaoFirmware As Integer = 0
            Dim bytRevisaoFirmWare As Integer = 0
            Dim blnIsVersion As Boolean = False
            Dim isIdFerro As Integer = 0

            ' FunGetFirmwareVersion fills the type, version and revision by reference.
            blnIsVersion = FunGetFirmwareVersion(bytTipoEquipamento, bytVersaoFirmware, bytRevisaoFirmWare)

            ' Device type and firmware from FunGetFirmwareVersion choose how the configuration
            ' name and date-time are sent. Newer devices get a function 16 frame with Chr(170) &
            ' Chr(170) as the address. Others get unit ID, "A" and the text. The expected reply
            ' length is 8 for the first form and 4 for the second.
            If bytTipoEquipamento > 1 Or (bytTipoEquipamento = 1 And bytVersaoFirmware >= 0) Then
                strArrayMsg = {Chr(gbytID), Chr(16), Chr(170), Chr(170), Chr((Len(strAllNameDatetime) / 2) / 256), Chr((Len(strAllNameDatetime) / 2) Mod 256), Chr(Len(strAllNameDatetime)), strAllNameDatetime}
                strMensagemSalva = String.Concat(strArrayMsg)
                intSizeLen = 8
            Else
                Dim blnStatusCommand As Boolean
                strMensagemSalva = Chr(gbytID) & "A" & strAllNameDatetime
                intSizeLen = 4
            End If

            intComp = 0
            strMensagem = ""
            ' Same retry pattern as the register frames, with a timeout argument of 0.
            For intTentativas = 1 To gbytNumRetrans + 1
                If MCO_FunboolEnvRecDado(intTentativas, strMensagemSalva, strMensagem, intSizeLen, False, 0) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        Application.DoEvents()
                    End If

                    MCO_Sub_GeraCRC_TCP_Com(strMensagem)

                    If Len(strMensagem) > 2 Then
                        If MCO_funbool_ComparaCRC(strMensagem) = True Then
                            ' &HC1 is "A", Chr(&H41), with the high bit set, so either form of the
                            ' frame can come back as an exception; either code ends the download
                            ' with the code shown.
                            If Asc(Mid(strMensagem, 2, 1)) <> &HC1 And Asc(Mid(strMensagem, 2, 1)) <> &H90 Then
                                Exit For
                            ElseIf Asc(Mid(strMensagem, 2, 1)) = &HC1 Or Asc(Mid(strMensagem, 2, 1)) = &H90 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strMensagem, 3, 1)), vbInformation + vbOKOnly)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage), vbInformation + vbOKOnly)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    ' Reaching the attempt limit without a valid reply ends the download with the
                    ' retry-exhausted message.
                    If intTentativas > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), vbInformation + vbOKOnly)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            Next
            Dim intIdFerro As Integer = 0
            Dim blnUpdateLoc As Boolean

            ' Runs only after the name frame is accepted. If Funbln_UpdateTabelaModbusCmd03
            ' returns True, _Config is rebuilt from _Modbus with the PDMA setting used for this
            ' download; the Single is converted to the Integer parameter.
            blnUpdateLoc = Funbln_UpdateTabelaModbusCmd03(intIdFerro)

            If blnUpdateLoc = True Then
                Mod_Funbool_UpdateConfigAposDownloadSD3000(sngTempoPp)
            End If

            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            MCM_FunBool_Download_SD3000 = True
            Application.UseWaitCursor = False
        Catch cep As Exception
            ' Any unexpected exception shows the retry-exhausted text and restores the cursor and
            ' progress display; the result stays False.
            MsgBox(GetStrings(99 + gintLanguage), vbOKOnly)
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Application.UseWaitCursor = False
        End Try
    End Function
	'OBJETIVO : Quando o botão emergência for pressionado, deverá atualizar na tela a lista com os nomes no banco de dados e os configurados na modbus
    Public Sub Mod_AtualizaDBCanalSD3000()
        Dim frm As Form
        ' Looks through the open forms for frmSD3000_Config and stops after the first match;
        ' nothing happens if it is not open.
        For Each frm In My.Application.OpenForms
            Select Case frm.Name
                Case "frmSD3000_Config"
                    ' Members are reached through the frmSD3000_Config default instance rather
                    ' than the loop variable.
                    With frmSD3000_Config
                        ' When online, frmSD3000_Dwl_Up is either flagged through
                        ' gblnShowfrmSD3000_Dwl_Up to be shown later, or closed and shown again if
                        ' it is already open.
                        If gintOnLineStatus <> 0 Then
                            If MGE_CheckIsFormOpened("frmSD3000_Dwl_Up") = False Then
                                gblnShowfrmSD3000_Dwl_Up = True
                            Else
                                frmSD3000_Dwl_Up.Close()
                                frmSD3000_Dwl_Up.Show()
                            End If
                        End If

                        ' Saves the config form's data to the database whether or not the device
                        ' is online.
                        .FunBlnSalvarConfigDB_SD3000()
                    End With
                    Exit For
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Reads STS from the local _Modbus table and reacts to bit &amp;H200 in the opposite sense to
    ''' Funbln_CheckStatusCalibSD3000. A set bit hides the control group, labels the button to
    ''' enable adjustments and hides the calibration registers; a clear bit shows them. Nothing
    ''' happens when the config form is closed.
    ''' </summary>
    Public Function Funbln_CheckStatusAfterCmdCalibSD3000() As Boolean
        'OBJETIVO: este método será responsável por verificar se o Field liberou ou desliberou a config de calib., se veio de comando digital.
        Dim intIdFerro As Integer
        Dim strTable As String = ""
        Dim intSTS As Integer
        Dim intIdFerro1 As Integer
        Dim strTable1 As String = ""
        Dim intSTS1 As Integer
        Dim strSqlConfig As String = ""
        Dim intIdFerro2 As Integer
        Dim strTable2 As String = ""
        Dim intSTS2 As Integer
        Dim sngTempoPp2 As Single
        Dim strCodigoFerro2 As String = ""

        If MGE_CheckIsFormOpened("frmSD3000_Config") Then
            intIdFerro = 0
            strTable = ""
            Call Sub_GetIDandNomeEqui(intIdFerro, strTable)
            strSqlConfig = "SELECT * FROM [" & strTable & "_Modbus] WHERE Mnemonico = 'STS' ;"

            ' The Single returned by the lookup is converted to Integer; -1 ends the call with
            ' False before any form or table change.
            intSTS = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlConfig, "Mnemonico")

            If intSTS <> -1 Then
                ' &H200 is bit 9 of the status word, e.g. 0x0205 has it set and 0x0005 does not.
                If (intSTS And &H200) = &H200 Then
                    frmSD3000_Config.gbPrmControle.Visible = False
                    frmSD3000_Config.cmdPassword.Text = "Habilita Ajustes"
                    Call fun_blnCtrlShowRegCalibSD3000(False)
                Else
                    frmSD3000_Config.gbPrmControle.Visible = True
                    frmSD3000_Config.cmdPassword.Text = "Desabilita Ajustes"
                    Call fun_blnCtrlShowRegCalibSD3000(True)
                End If
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Reads STS from the local _Modbus table. Bit &amp;H200 set shows the control group and
    ''' calibration registers and sets pblnIsRegShow to True; clear hides them and sets it to False.
    ''' When the config form is closed, pblnIsRegShow keeps the caller's value.
    ''' </summary>
    Public Function Funbln_CheckStatusCalibSD3000(Optional ByRef pblnIsRegShow As Boolean = False) As Boolean
        'PARÂMETROS:        pblnIsRegShow = Valor retornado por referencia. Se é para esconder os regs de calibração ou não.
        'RETORNO:           True = Apresentar as configs de calibração
        '                   False = Não apresentar as configs de calibração
        Dim intIdFerro As Integer
        Dim strTable As String = ""
        Dim intSTS As Integer
        Dim strSqlConfig As String = ""

        If MGE_CheckIsFormOpened("frmSD3000_Config") Then
            intIdFerro = 0
            strTable = ""
            Call Sub_GetIDandNomeEqui(intIdFerro, strTable)
            strSqlConfig = "SELECT * FROM [" & strTable & "_Modbus] WHERE Mnemonico = 'STS' ;"

            ' -1 from the lookup ends the call with False and leaves pblnIsRegShow unchanged.
            intSTS = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlConfig, "Mnemonico")

            If intSTS <> -1 Then
                If (intSTS And &H200) = &H200 Then
                    frmSD3000_Config.gbPrmControle.Visible = True
                    frmSD3000_Config.cmdPassword.Text = "Desabilita Ajustes"
                    Call fun_blnCtrlShowRegCalibSD3000(True)
                    pblnIsRegShow = True
                Else
                    frmSD3000_Config.gbPrmControle.Visible = False
                    frmSD3000_Config.cmdPassword.Text = "Habilita Ajustes"
                    Call fun_blnCtrlShowRegCalibSD3000(False)
                    pblnIsRegShow = False
                End If
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Makes the same show-or-hide decision as Funbln_CheckStatusCalibSD3000, but reads the status
    ''' word from the device through FunBlnSendGenericCmd03 instead of the local table.
    ''' </summary>
    Public Function Funbl_GetValueToCheckStatusCalibSD3000(ByRef pblnIsRegShow As Boolean) As Boolean
        Dim intIdFerro As Integer = 0
        Dim strTable1 As String = ""
        Dim intValue As Integer
        'PARÂMETROS:        pblnIsRegShow = Valor retornado por referencia. Se é para esconder os regs de calibração ou não.
        'RETORNO:           True = Apresentar as configs de calibração
        '                   False = Não apresentar as configs de calibração
        pblnIsRegShow = False

        If MGE_CheckIsFormOpened("frmSD3000_Config") Then
            Dim intId As Integer = 0
            Dim strNome As String = ""
            ' A failed read returns False before any form or table change.
            If FunBlnSendGenericCmd03(intCfgFerro, intValue) = False Then Return False

            If (intValue And &H200) = &H200 Then
                frmSD3000_Config.gbPrmControle.Visible = True
                frmSD3000_Config.cmdPassword.Text = "Desabilita Ajustes"
                Call fun_blnCtrlShowRegCalibSD3000(True)
                pblnIsRegShow = True
            Else
                frmSD3000_Config.gbPrmControle.Visible = False
                frmSD3000_Config.cmdPassword.Text = "Habilita Ajustes"
                Call fun_blnCtrlShowRegCalibSD3000(False)
                pblnIsRegShow = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Reads the device configuration. It checks and opens the port, closes the config form, and
    ''' reads the member registers in function 3 blocks of up to 100, storing each word in
    ''' _Modbus.Valor. Last, it rescales into _Config using the PDMA word found in the data. It
    ''' returns True once every block is read; a failed rescale is reported only by message.
    ''' </summary>
    Public Function FunBlnUploadConfigSD3000() As Boolean
        'OBJETIVO : Realiza a leitura da configuração remota do equipamento
        'RETORNO    :  False = Falha ao realizar a leitura da configurção remota
        '             True = Configuração Download com Sucesso
        Dim intTentativas As Integer = 0
        Dim blnStatus As Boolean = False
        Dim i As Integer

        Dim intTotalMessageRX As Integer = 0
        Dim intRestoMsgs As Integer = 0

        Dim n As Integer
        Dim l As Integer
        Dim intOffsetUpload As Integer = 0
        Dim intSizeLenUpload As Integer = 0
        Dim intTotalMsgsUpload As Integer = 0

        Dim intItemIndexUpload As Integer = 0
        Dim intItemCountUpload As Integer = 0
        Dim intFCUpload As Integer = 0
        Dim intMvUpload As Integer = 0
        Dim k As Integer = 0

        Dim intSizeLen As Short

        Dim intTotalDroppedBytes As Integer = 0

        Dim intFC As Integer = 0
        Dim strsql2 As String = ""
        Dim prsConfig As DAO.Recordset

        Dim strPacketRX As String = ""
        Dim strMensagem As String = ""
        Dim intMemPos As Integer = 0
        Dim intValor As Integer = 0
        Dim intCfgCalOffset As Integer = 0
        Dim intCfgCalTempo As Integer = 0
        Dim intName As Integer = 0
        Dim strName As String = ""
        Dim strNome As String = ""
        Dim blnIsApply As Boolean = False
        Dim strstr As String = String.Empty
        Dim strTexto As String = String.Empty
        Dim strMessageTX As String = String.Empty

        FunBlnUploadConfigSD3000 = False
        gblnUpload = True

        ' Compare mode 1 makes the parity test case-insensitive. Anything other than EVEN or ODD
        ' selects no parity; the port always gets 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, "EVEN", 1) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", 1) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        blnIsApply = False
        strNome = vbNullString

        ' Fills blnIsApply and a message by reference; True means the port cannot be used, and the
        ' upload stops before anything is sent.
        Call MCO_SubChecaPortaCom(blnIsApply, strNome)
        If blnIsApply = True Then
            MsgBox(strNome, vbCritical + vbOKOnly, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        Else
            ' Serial connections are configured here, and a port-number error stops the upload;
            ' Ethernet connects instead.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
                If gblnErrorPortNumber = True Then
                    gblnIsCommPolling.IsCommPoll = False
                    Exit Function
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                Call sub_ConnectEneth()
            End If

            Application.UseWaitCursor = True
            frmPrgBar.Show()

            If MGE_CheckIsFormOpened("frmSD3000_Config") Then
                ' The config form is closed before its tables are rewritten.
                frmSD3000_Config.Close()
            End If

            Call sub_EnableImg(True)
            frmPrgBar.Show()

            With frmPrgBar
                .imgRXOff.BringToFront()
            End With

            frmMain.sbStatusBar_Panel3.Visible = True

            Dim strSqlConfig As String = ""
            Dim strNomeTabela As String = ""
            Dim intID As Integer = 0

            Call Sub_GetIDandNomeEqui(intID, strNomeTabela)
            ' Only the number of member rows is used here; it sets how many blocks are requested,
            ' and register addresses come from the block number, not from row offsets.
            strsql2 = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Pertence = -1; "
            prsConfig = gdbTrab.OpenRecordset(strsql2, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If prsConfig.EOF = False Then
                prsConfig.MoveFirst()
                prsConfig.MoveLast(0)
                intTotalMessageRX = prsConfig.RecordCount
                prsConfig.MoveFirst()
            End If
            prsConfig.Close()

            strMessageTX = vbNullString

            ' Example: 230 rows give 3 blocks with remainder 30, read as 100, 100 and 30. 200 rows
            ' give 3 with remainder 0, corrected below to 2 blocks of 100.
            intTotalMsgsUpload = (intTotalMessageRX \ 100) + 1
            intRestoMsgs = intTotalMessageRX Mod 100

            Call sub_SettingPartProg(2, intTotalMsgsUpload)

            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = intTotalMsgsUpload
            frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

            ' Without this, an exact multiple of 100 would request an empty last block. With zero
            ' rows the count stays 1 with remainder 0, so one request for 0 registers is sent.
            If intRestoMsgs = 0 And intTotalMsgsUpload <> 1 Then
                intTotalMsgsUpload -= 1
                intRestoMsgs = 100
            End If

            For n = 1 To intTotalMsgsUpload
                ' Every block but the last asks for 100 registers. The start (n - 1) * 100 is
                ' split into high and low bytes, e.g. block 3 starts at 200 and is sent as 0 and
                ' 200. The frame is unit ID, function 3, start address, then quantity high (always
                ' 0 here) and low.
                If n <= intTotalMsgsUpload - 1 Then
                    intOffsetUpload = ((n - 1) * 100) \ 256
                    intMemPos = ((n - 1) * 100) Mod 256
                    intMvUpload = 0
                    intSizeLenUpload = 100
                    strMessageTX = Chr(gbytID) & Chr(3) & Chr(intOffsetUpload) & Chr(intMemPos) & Chr(intMvUpload) & Chr(intSizeLenUpload)
                Else
                    If intTotalMsgsUpload = 1 And intRestoMsgs <> 0 Then
                        intOffsetUpload = ((n - 1) * 100) \ 256
                        intMemPos = ((n - 1) * 100) Mod 256
                    Else
                        intOffsetUpload = ((n - 1) * 100) \ 256
                        intMemPos = ((n - 1) * 100) Mod 256
                    End If
                    intMvUpload = 0
                    intSizeLenUpload = intRestoMsgs
                    strMessageTX = Chr(gbytID) & Chr(3) & Chr(intOffsetUpload) & Chr(intMemPos) & Chr(intMvUpload) & Chr(intSizeLenUpload)
                End If

                ' Two bytes per register plus five for ID, function, byte count and two CRC bytes,
                ' so 100 registers expect 205.
                intSizeLen = (intMvUpload * 256 + intSizeLenUpload) * 2 + 5
                l += 1
                Call sub_UpdatePrgBar(l, False)

                frmMain.sbStatusBar_Panel3.Value = l

                ' Same retry scheme as the download: a send failure aborts, a stored block leaves
                ' the loop, and a short reply counts as a failed attempt.
                For intTentativas = 1 To gbytNumRetrans + 1
                    strPacketRX = vbNullString
                    Call sub_RxTxImg(False)
                    If MCO_FunboolEnvRecDado(intTentativas, strMessageTX, strPacketRX, intSizeLen, False, 100) = False Then
                        MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        Exit Function
                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strPacketRX)

                    If Len(strPacketRX) > 2 Then
                        If MCO_funbool_ComparaCRC(strPacketRX) = True Then
                            ' Any valid reply other than the &H83 exception is taken as data: the
                            ' third byte is the byte count and the data starts at the fourth.
                            If Asc(Mid(strPacketRX, 2, 1)) <> &H83 Then

                                intTotalDroppedBytes = (n - 1) * 100
                                intTotalMessageRX = Asc(Mid(strPacketRX, 3, 1))
                                strPacketRX = Mid(strPacketRX, 4, intTotalMessageRX)
                                ' The last offset of the block, e.g. block 2 with 200 data bytes
                                ' covers offsets 100 to 199.
                                intCfgCalOffset = (intTotalDroppedBytes + intTotalMessageRX / 2) - 1

                                strstr = "SELECT * FROM [" & strNomeTabela & "_Modbus] WHERE Offset >= " & intTotalDroppedBytes & " AND Offset <= " & intCfgCalOffset & " ORDER BY Offset ASC ;"

                                prsConfig = gdbTrab.OpenRecordset(strstr, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If prsConfig.EOF = False Then
                                    intFC = 1
                                    ' Rows in range take the next two bytes as a big-endian word,
                                    ' in Offset order. Values are assigned by position, so a gap
                                    ' in offsets moves later rows onto the following words.
                                    Do Until prsConfig.EOF = True
                                        prsConfig.Edit()

                                        ' The PDMA word is kept as the decimal setting for the
                                        ' rescale step; if no block contains PDMA it stays 0,
                                        ' which means no scaling.
                                        If StrComp(prsConfig.Fields("Mnemonico").Value, "PDMA", CompareMethod.Text) = 0 Then
                                            intCfgCalTempo = (Asc(Mid(strPacketRX, intFC, 1)) * 256) + Asc(Mid(strPacketRX, intFC + 1, 1))
                                        End If

                                        intValor = (Asc(Mid(strPacketRX, intFC, 1)) * 256) + Asc(Mid(strPacketRX, intFC + 1, 1))
                                        prsConfig.Fields("Valor").Value = intValor
                                        intFC = intFC + 2
                                        prsConfig.Update()
                                        prsConfig.MoveNext()
                                    Loop
                                End If
                                prsConfig.Close()
                                ' Ends the retry loop once the block is stored, moving on to the
                                ' next block.
                                Exit For
                            ElseIf Asc(Mid(strPacketRX, 2, 1)) = &H83 Then
                                'Cancelar solicitação de Upload pela falha
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strPacketRX, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", vbCritical, Nothing)
                                ' &H83 is function 3 with the high bit set; the exception code is
                                ' shown and the upload stops.
                                frmPrgBar.Close()
                                Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                ' Both the sent and the received frames are written to the error
                                ' log through DebugBin.
                                Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMessageTX))
                                Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strPacketRX))
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), vbCritical, Nothing)
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMessageTX))
                            Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strPacketRX))
                            Exit Function
                        End If
                    End If

                    If intTentativas > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), vbCritical, Nothing)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMessageTX))
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strPacketRX))
                        Exit Function
                    End If
                Next
            Next
            ' PDMA read from the device becomes the decimal setting for copying _Modbus into
            ' _Config.
            If Mod_Funbool_UpdateUploadSD3000(intCfgCalTempo, strNomeTabela) = False Then
                MsgBox(GetStrings(110 + gintLanguage), vbCritical + vbOKOnly)
                frmMain.sbStatusBar_Panel3.Visible = False
            End If

            ' The status bar is set to Offline once the upload has finished.
            frmMain.stBarLblOnOff.Text = "Offline"

            frmPrgBar.Close()
            Application.UseWaitCursor = False
            frmMain.sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigSD3000 = True
        End If
    End Function
    ''' <summary>
    ''' Returns the Offset of the first _Config row with the mnemonic. Returns -1 when that Offset
    ''' is null, when no row exists, or on any other
    ''' exception.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetSD3000(ByVal pstrMnemonico As String) As Integer
        'OBJETIVO: Retorna o offset
        'PARAMETROS: Mnemonico correspondente
        'RETORNO: Valor do Offset
        Try
            ' Uses its own OleDb connection to Trab.mdb instead of the shared gdbTrab DAO
            ' database, and disposes it at the end of the normal path.
            Dim connDAo As New OleDb.OleDbConnection
            Dim comm As New OleDb.OleDbCommand
            Dim dtr As OleDb.OleDbDataReader
            Dim strSql As String
            Dim intOffset As Integer

            connDAo.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            Dim conState As ConnectionState = connDAo.State
            If connDAo.State = ConnectionState.Closed Then connDAo.Open()

            Dim intID As Integer = 0
            Dim strNome As String = ""
            Call Sub_GetIDandNomeEqui(intID, strNome)

            comm.Connection = connDAo
            ' The mnemonic goes in as a positional ? parameter, so quotes need no escaping;
            ' Nothing becomes an empty string. Only the first row read is used.
            comm.CommandText = "SELECT * FROM [" & strNome & "_Config] WHERE Mnemonico = ?; "
            comm.Parameters.AddWithValue("@Mnemonico", If(pstrMnemonico, ""))

            dtr = comm.ExecuteReader
            ' AndAlso keeps the Offset column from being read when there is no row.
            If dtr.Read() AndAlso Not IsDBNull(dtr("Offset")) Then
                MDBFunInt_GetOffsetSD3000 = dtr("Offset")
            Else
                MDBFunInt_GetOffsetSD3000 = -1
            End If

            dtr.Close()
            comm.Dispose()
            connDAo.Dispose()

        Catch eError As Exception
            MDBFunInt_GetOffsetSD3000 = -1
        End Try
    End Function
End Module
