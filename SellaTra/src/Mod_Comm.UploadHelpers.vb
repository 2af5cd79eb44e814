' Uploads a device's identification reply over serial or Ethernet and stores its configuration tag
' and download date in the first Equipamento record of the working database. It also copies
' uploaded Modbus register values into per-model configuration tables, with scaling, and rebuilds
' the working database from a blank template when a configuration is closed. The upload routine
' reads the expected equipment id through Sub_GetIDandNomeEqui before sending, so that the reply
' can be matched against it. Every routine except the name lookup uses the shared gdbTrab handle,
' and MCO_SubCloseConfigUpl replaces that handle with a newly opened one. The name lookup for
' messages uses the separate gdbConst database.
Option Strict Off
Option Explicit On


Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module Mod_Comm


    ''' <summary>
    ''' Sends one request frame and retries up to gbytNumRetrans extra times. The result is True
    ''' whenever the function leaves early: a port error, a send failure, the
    ''' gcstAsyncOLSendCalibKM710Span4mA reply code, an error trapped by On Error, or a rejected
    ''' reply on the last attempt. It is False once the loop is left, either after a matched reply
    ''' has been stored or after every attempt got a reply of two characters or fewer.
    ''' </summary>
    Public Function MCO_FunBoolUploadNomeConfigEData() As Boolean
        On Error GoTo fim
        Dim strNmrSerie As String
        Dim blnRetorno As Boolean
        Dim blnErrPortaCom As Boolean
        MCO_FunBoolUploadNomeConfigEData = True
        frmMain.stBarLblOnOff.Text = "Online"
        ' The parity setting picks the port framing string (even, odd or no parity, each with 8
        ' data bits and 1 stop bit). Any unrecognized parity text falls back to no parity.
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        blnErrPortaCom = False
        ' MCO_SubChecaPortaCom reports a port problem through the flag and puts the message text
        ' into strNmrSerie, which is shown before giving up.
        Call MCO_SubChecaPortaCom(blnErrPortaCom, strNmrSerie)
        If blnErrPortaCom Then
            MsgBox(strNmrSerie, MsgBoxStyle.Critical)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        ' Connection types 0 and 1 open the serial port with the baud rate, framing and port
        ' number, and the Ethernet type connects instead. Any other type does neither.
        If gbytTipoConexao = 0 Or _
           gbytTipoConexao = 1 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Call sub_ConnectEneth()
        End If
        'rotina de conexão com ethernet
        System.Windows.Forms.Application.UseWaitCursor = True
        ' Lets the form repaint with the wait cursor before the exchange begins.
        System.Windows.Forms.Application.DoEvents()

        frmPrgBar.Show()
        Call sub_EnableImg(True)

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        frmMain.sbStatusBar_Panel3.Visible = True
        Dim i As Short
        Dim intSSens As Integer
        Dim intReadSSens As Integer
        Dim intId As Integer
        Dim strNome As String
        Dim strDadosTx As String
        Dim strDateDwl As String
        Dim dtmDate As Date
        Dim i_dummy As Integer

        Dim varFech As Integer
        Dim intIdNumber As Integer
        Dim varFechc As Integer
        Dim varFechd As Integer
        Dim varFeche As Integer
        Dim varFechf As Integer

        Dim intSinal As Integer
        Dim intPNCentesimalH As Integer

        Dim strTabela As String
        Dim strNumeroSerie As String
        Dim rsqst As DAO.Recordset

        intId = 0
        strNome = ""
        ' If the Equipamento table is empty or the read fails, intId stays 0, so only a reply
        ' whose two id bytes are both 0 would match.
        Call Sub_GetIDandNomeEqui(intId, strNome)


        strDadosTx = ""
        Call sub_SettingPartProg(2, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmPrgBar.lblStatus.Text = GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C5 + gintLanguage)

        ' The request is the device id byte followed by "Q".
        strDadosTx = Chr(gbytID) & "Q"
        i = gcstAsyncOLSendDM310CorrPT100mAC1
        ' intSSens starts at 0, so the progress bar is moved to 1, the maximum set just above.
        intSSens = intSSens + 1
        Call sub_UpdatePrgBar(intSSens, False)
        frmMain.sbStatusBar_Panel3.Value = intSSens
        ' With gbytNumRetrans = 2 the loop makes up to 3 attempts.
        For i_dummy = 1 To (gbytNumRetrans + 1)

            strNumeroSerie = vbNullString
            Call sub_RxTxImg(False)
            ' MCO_FunboolEnvRecDado sends strDadosTx and fills strNumeroSerie with the reply. A
            ' False result ends the upload at once.
            blnRetorno = MCO_FunboolEnvRecDado(i_dummy, strDadosTx, strNumeroSerie, i, False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
            If blnRetorno = False Then
                Exit Function
            Else
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If

            ' The CRC step runs on the raw reply before the length check. Replies of two
            ' characters or fewer skip all parsing, and the loop moves to the next attempt.
            Call MCO_Sub_GeraCRC_TCP_Com(strNumeroSerie)
            If Len(strNumeroSerie) > 2 Then
                blnRetorno = MCO_funbool_ComparaCRC(strNumeroSerie)
                If blnRetorno = True Then
                    ' The second character is the reply code. A code equal to
                    ' gcstAsyncOLSendCalibKM710Span4mA ends the function without storing anything.
                    If Asc(Mid(strNumeroSerie, 2, 1)) <> gcstAsyncOLSendCalibKM710Span4mA Then
                        varFech = Asc(Mid(strNumeroSerie, 4, 1))
                        ' Only a reply whose fourth character is 222 is parsed. Any other value
                        ' falls through to the last-attempt check below.
                        If varFech = 222 Then
                            ' Characters 5 and 6 form the equipment id as the first byte times
                            ' gcstOLXM101_Meter plus the second byte. A reply for a different id
                            ' is not stored and goes to the last-attempt check.
                            intIdNumber = (Asc(Mid(strNumeroSerie, 5, 1)) * gcstOLXM101_Meter) + Asc(Mid(strNumeroSerie, 6, 1))
                            If intIdNumber = intId Then
                                intReadSSens = Asc(Mid(strNumeroSerie, 3, 1))
                                ' Only the first Equipamento record is edited.
                                rsqst = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not rsqst.EOF Then
                                    rsqst.Edit()
                                    ' Characters 7 to 38 carry a 32-character tag padded with
                                    ' Chr(0). The padding is trimmed before the tag goes into
                                    ' TagEquip and gstrArquivoConfigAtual.
                                    strTabela = Mid(strNumeroSerie, 7, 32)
                                    If strTabela.Length > 0 Then
                                        gstrArquivoConfigAtual = strTabela.TrimEnd(Chr(0))
                                        rsqst.Fields("TagEquip").Value = gstrArquivoConfigAtual
                                    End If
                                    strDateDwl = ""
                                    ' Characters 39 to 44 hold the year (two digits), month, day,
                                    ' hour, minute and second as single bytes. If all six are
                                    ' zero, no date is written and the date fields keep their
                                    ' previous values.
                                    intSinal = Asc(Mid(strNumeroSerie, 39, 1))
                                    intPNCentesimalH = Asc(Mid(strNumeroSerie, 40, 1))
                                    varFechc = Asc(Mid(strNumeroSerie, 41, 1))
                                    varFeche = Asc(Mid(strNumeroSerie, 42, 1))
                                    varFechd = Asc(Mid(strNumeroSerie, 43, 1))
                                    varFechf = Asc(Mid(strNumeroSerie, 44, 1))

                                    If intSinal = 0 And intPNCentesimalH = 0 And varFechc = 0 And varFeche = 0 And varFechd = 0 And varFechf = 0 Then
                                    Else
                                        ' Two-digit year window: 95 becomes 1995 and 24 becomes
                                        ' 2024, so only 90 to 99 map to the 1900s.
                                        If intSinal >= 90 Then
                                            intSinal = intSinal + 1900
                                        Else
                                            intSinal = intSinal + 2000
                                        End If
                                        ' DateSerial rolls over out-of-range parts, so year 24,
                                        ' month 13, day 1 gives 1 January 2025. The joined text is
                                        ' converted back to a Date under Option Strict Off, using
                                        ' the current culture's date format.
                                        strDateDwl = DateSerial(intSinal, intPNCentesimalH, varFechc) & " " & TimeSerial(varFeche, varFechd, varFechf)
                                        dtmDate = strDateDwl
                                        VB6.Format(dtmDate, "d/mm/yy hh:mm:ss")
                                        ' DataDwl and DataInicial always get the same timestamp.
                                        If IsDate(dtmDate) Then
                                            rsqst.Fields("DataDwl").Value = dtmDate
                                            rsqst.Fields("DataInicial").Value = dtmDate
                                        Else
                                            rsqst.Fields("DataDwl").Value = Now
                                            rsqst.Fields("DataInicial").Value = Now
                                        End If
                                    End If
                                    ' A single Update writes the tag and, when present, both
                                    ' dates.
                                    rsqst.Update()
                                End If
                                rsqst.Close()
                                ' Exit For skips the remaining attempts and reaches the False
                                ' result below.
                                Exit For
                            End If
                        ElseIf Asc(Mid(strNumeroSerie, 2, 1)) = gcstAsyncOLSendCalibKM710Span4mA Then
                            Exit Function
                        End If
                    Else

                        Exit Function
                    End If
                End If 'If blnRetorno = True Then

                ' A reply rejected on the final attempt (bad CRC, wrong marker or wrong id) ends
                ' the function with True. On earlier attempts the loop tries again.
                If i_dummy > gbytNumRetrans Then
                    Exit Function
                End If
            End If 'If Len(strNumeroSerie) > 2 Then
        Next i_dummy

        ' Reached after a stored reply or after all attempts returned replies too short to parse.
        MCO_FunBoolUploadNomeConfigEData = False
        Exit Function

fim:
    End Function
    ''' <summary>
    ''' Copies each PSM750A_Modbus row's Valor, unchanged, into the PSM750A_Config row with the same
    ''' Modbus_End. Rows without a match are skipped. Any error ends the function with False;
    ''' otherwise it returns True, including when the source table is empty.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadPSM750A() As Boolean
        Dim strErrorLog As String = ""
        Dim blnSuccess As Boolean = True
        Dim intPDC As Integer = 0
        On Error GoTo Catch_Exception_Afx_Open_Data
        Dim rsqstDevice_UpdateUploadPSM750A As DAO.Recordset
        Dim rsqstReadPSM750A_Modbus_UpdateUploadPSM750A As DAO.Recordset

        Dim strQuery As String = ""

        rsqstReadPSM750A_Modbus_UpdateUploadPSM750A = gdbTrab.OpenRecordset("PSM750A_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsqstReadPSM750A_Modbus_UpdateUploadPSM750A.EOF Then

            Do While Not rsqstReadPSM750A_Modbus_UpdateUploadPSM750A.EOF

                ' Modbus_End passes through CLng, so the query text holds a plain integer. A null
                ' or non-numeric address raises an error that goes to the handler.
                strQuery = "SELECT * " & _
                "FROM PSM750A_Config " & _
                "WHERE Modbus_End = " & CLng(rsqstReadPSM750A_Modbus_UpdateUploadPSM750A.Fields("Modbus_End").Value) & ";"
                rsqstDevice_UpdateUploadPSM750A = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' If several config rows share the address, only the first is updated.
                If Not rsqstDevice_UpdateUploadPSM750A.EOF Then
                    rsqstDevice_UpdateUploadPSM750A.Edit()

                    rsqstDevice_UpdateUploadPSM750A.Fields("Valor").Value = rsqstReadPSM750A_Modbus_UpdateUploadPSM750A.Fields("Valor").Value

                    rsqstDevice_UpdateUploadPSM750A.Update()
                End If
                rsqstDevice_UpdateUploadPSM750A.Close()
                rsqstReadPSM750A_Modbus_UpdateUploadPSM750A.MoveNext()
            Loop

        End If
        rsqstReadPSM750A_Modbus_UpdateUploadPSM750A.Close()
        Return blnSuccess
Catch_Exception_Afx_Open_Data:
        Mod_Funbool_UpdateUploadPSM750A = False
    End Function
    ''' <summary>
    ''' Performs the same copy as the PSM750A routine for the KM710 tables, then rescales each
    ''' value. pintPDCO gives the decimal places for IHCO and ILCO, and pintPDCI gives them for
    ''' every other mnemonic.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadKM710(ByVal pintPDCI As Integer, ByVal pintPDCO As Integer) As Boolean
        Dim strErrorLog As String = ""
        Dim blnSuccess As Boolean = True
        Dim intPDC As Integer = 0
        Dim intVal1 As Integer = 0
        On Error GoTo Catch_Exception_Afx_Open_Data
        Dim rsqstDevice_UpdateUploadMCom As DAO.Recordset
        Dim rsqstReadMCom_Modbus_Param_UpdateUploadMCom As DAO.Recordset


        Dim strQuery As String = ""

        rsqstReadMCom_Modbus_Param_UpdateUploadMCom = gdbTrab.OpenRecordset("KM710_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsqstReadMCom_Modbus_Param_UpdateUploadMCom.EOF Then

            Do While Not rsqstReadMCom_Modbus_Param_UpdateUploadMCom.EOF

                strQuery = "SELECT * " & _
                    "FROM KM710_Config " & _
                    "WHERE Modbus_End = " & CLng(rsqstReadMCom_Modbus_Param_UpdateUploadMCom.Fields("Modbus_End").Value) & ";"
                rsqstDevice_UpdateUploadMCom = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rsqstDevice_UpdateUploadMCom.EOF Then
                    rsqstDevice_UpdateUploadMCom.Edit()

                    ' SPA and HIS values are divided by gcstAsyncOLSendSPLocal_PSM750 as they are
                    ' copied, before the decimal-place scaling below.
                    If rsqstReadMCom_Modbus_Param_UpdateUploadMCom.Fields("Mnemonico").Value = "SPA" Or _
                        rsqstReadMCom_Modbus_Param_UpdateUploadMCom.Fields("Mnemonico").Value = "HIS" Then

                        rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = rsqstReadMCom_Modbus_Param_UpdateUploadMCom.Fields("Valor").Value / gcstAsyncOLSendSPLocal_PSM750

                    Else
                        rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = rsqstReadMCom_Modbus_Param_UpdateUploadMCom.Fields("Valor").Value
                    End If

                    If rsqstReadMCom_Modbus_Param_UpdateUploadMCom.Fields("Mnemonico").Value = "IHCO" Or _
                        rsqstReadMCom_Modbus_Param_UpdateUploadMCom.Fields("Mnemonico").Value = "ILCO" Then
                        intVal1 = pintPDCO
                    Else
                        intVal1 = pintPDCI
                    End If

                    ' Scaling applies only when the config row's Tempontodecimal flag is set.
                    ' Cases 0 to 3 divide by 1, gcstAsyncOLSendSPLocal_PSM750,
                    ' gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 and 1000. A decimal count
                    ' outside 0 to 3 leaves the copied value as it is.
                    If rsqstDevice_UpdateUploadMCom.Fields("Tempontodecimal").Value Then
                        Select Case intVal1
                            Case 0
                                If rsqstDevice_UpdateUploadMCom.Fields("Valor").Value < 32768 Then
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = rsqstDevice_UpdateUploadMCom.Fields("Valor").Value / 1
                                Else
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = -1 * ((65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value) / 1)
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = 65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value * -1
                                End If
                            Case 1
                                If rsqstDevice_UpdateUploadMCom.Fields("Valor").Value < 32768 Then
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = rsqstDevice_UpdateUploadMCom.Fields("Valor").Value / gcstAsyncOLSendSPLocal_PSM750
                                Else
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = -1 * ((65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value) / gcstAsyncOLSendSPLocal_PSM750)
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = 65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value * -1
                                End If
                            Case 2
                                If rsqstDevice_UpdateUploadMCom.Fields("Valor").Value < 32768 Then
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = rsqstDevice_UpdateUploadMCom.Fields("Valor").Value / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                                Else
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = -1 * ((65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value) / gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = 65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value * -1
                                End If
                            Case 3
                                If rsqstDevice_UpdateUploadMCom.Fields("Valor").Value < 32768 Then
                                    ' Example: a raw value of 1234 with three decimal places
                                    ' becomes 1234 / 1000 = 1.234.
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = (rsqstDevice_UpdateUploadMCom.Fields("Valor").Value / 1000)
                                Else
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = -1 * ((65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value) / (1000))
                                    rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = 65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value * -1
                                End If
                        End Select
                    Else
                        ' Without the flag, values below 32768 are stored unchanged.
                        If rsqstDevice_UpdateUploadMCom.Fields("Valor").Value < 32768 Then
                            rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = rsqstDevice_UpdateUploadMCom.Fields("Valor").Value / 1
                        Else
                            rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = -1 * (65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value)
                            rsqstDevice_UpdateUploadMCom.Fields("Valor").Value = 65536 - rsqstDevice_UpdateUploadMCom.Fields("Valor").Value * -1
                        End If
                    End If

                    rsqstDevice_UpdateUploadMCom.Update()
                End If
                rsqstDevice_UpdateUploadMCom.Close()
                rsqstReadMCom_Modbus_Param_UpdateUploadMCom.MoveNext()
            Loop

        End If
        rsqstReadMCom_Modbus_Param_UpdateUploadMCom.Close()
        Return blnSuccess
Catch_Exception_Afx_Open_Data:
        Mod_Funbool_UpdateUploadKM710 = False
    End Function
    ''' <summary>
    ''' Closes the working database, deletes Trab.mdb, and rebuilds it by compacting the blank
    ''' template Branco.mdb into that path. It then reopens gdbTrab on the new file and resets the
    ''' main form's title, status labels and menus.
    ''' </summary>
    Public Sub MCO_SubCloseConfigUpl()

        Dim strTempFile As String = ""
        Dim strBaseFile As String
        Dim strTrabFile As String
        'rotina de quando um equipamento eh reconhecido e fecha-se o arquivo de configuração
        strTempFile = Dir(gstrAppPathDB & "Trab.mdb")
        ' The database has to be closed before its file can be deleted.
        gdbTrab.Close()

        If StrComp(strTempFile, "Trab.mdb", CompareMethod.Text) = 0 Then
            Kill(gstrAppPathDB & "Trab.mdb")
        End If

        strBaseFile = gstrAppPathDB & "Branco.mdb" & ""
        strTrabFile = gstrAppPathDB & "Trab.mdb" & ""
        ' CompactDatabase writes a new file and fails if the destination already exists, which is
        ' why Trab.mdb is deleted first.
        DAODBEngine_definst.CompactDatabase(strBaseFile, strTrabFile)

        ' gdbTrab now points to a fresh copy, so every table holds what Branco.mdb holds.
        gdbTrab = DAODBEngine_definst.OpenDatabase(strTrabFile)

        frmMain.Sub_EnableMenusStart(False)

        frmMain.Sub_IndicarMudanca(False)

        frmMain.Text = "SellaTra"
        frmMain.stBarTitle.Text = vbNullString
        frmMain.stBarLblEquip.Text = vbNullString
        frmMain.stBarLblOnOff.Text = vbNullString
        ' Marks that no configuration file is open.
        gobjFileStatus.FileOpened = False

    End Sub

    ''' <summary>
    ''' Reads EqId and Nome from the first Equipamento record into the ByRef arguments. An empty
    ''' table or a null id leaves the caller's values as they were. Any exception is swallowed, so
    ''' callers set defaults first, as the upload routine does with 0 and an empty name.
    ''' </summary>
    Public Sub Sub_GetIDandNomeEqui(ByRef pintID As Integer, ByRef pstrNome As String)
        Try

            Dim rsReadId_Nome As DAO.Recordset 'Procura o nome do equipamento para a visualizaçao em janelas de Mensagens
            rsReadId_Nome = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsReadId_Nome.EOF Then
                If Not IsDBNull(rsReadId_Nome.Fields("EqId").Value) Then
                    pintID = rsReadId_Nome.Fields("EqId").Value
                End If
                If Not IsDBNull(rsReadId_Nome.Fields("Nome").Value.ToString) Then
                    pstrNome = rsReadId_Nome.Fields("Nome").Value.ToString  ' Não precisa adicionar os nomes dos equipamento na mensagem pois já estão sendo chamados pelo listview.
                End If
            End If
            rsReadId_Nome.Close()
        Catch Exc As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads TagEquip and DataFinal from the first Equipamento record, and an empty table leaves
    ''' both arguments unchanged. Unlike Sub_GetIDandNomeEqui, it has no exception handler, so
    ''' errors reach the caller.
    ''' </summary>
    Public Sub Sub_GetFileTagAndDateTime(ByRef pstrTag As String, ByRef pstrDateTime As String)
        Dim rsqstEquip As Recordset
        Dim intVal As Integer = 0
        Dim strCmd As String = ""

        rsqstEquip = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsqstEquip.EOF Then
            If Not IsDBNull(rsqstEquip.Fields("TagEquip").Value) Then pstrTag = rsqstEquip.Fields("TagEquip").Value
            If Not IsDBNull(rsqstEquip.Fields("DataFinal").Value.ToString) Then pstrDateTime = rsqstEquip.Fields("DataFinal").Value.ToString
        End If
        rsqstEquip.Close()
    End Sub
    ''' <summary>
    ''' Looks up the name by Id in the constants database rather than the working one. Returns an
    ''' empty string when no row matches.
    ''' </summary>
    Public Function Funstr_GetNameDeviceFromConst(ByRef pintID As Integer) As String 'Procura o nome do equipamento para a visualizaçao em janelas de Mensagens
        Dim strnome As String
        Dim rsqstValueName_MsgSt As DAO.Recordset
        Dim strSQL As String = ""

        strSQL = "SELECT * FROM Equipamento WHERE Id = " & pintID & "  ; "
        rsqstValueName_MsgSt = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsqstValueName_MsgSt.EOF Then
            strnome = rsqstValueName_MsgSt.Fields("Nome").Value
        Else
            rsqstValueName_MsgSt.Close()
            Return ""
        End If
        rsqstValueName_MsgSt.Close()
        Return strnome
    End Function

End Module
