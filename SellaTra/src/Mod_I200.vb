''' <summary>
''' Reads and writes the device configuration over a serial or Ethernet link using Modbus-style
''' frames. The upload reads registers 100 at a time with function 0x03 into the equipment's
''' `_Modbus` table. It then copies them into I200_Config, converting raw words by the PD01
''' decimal-point value. The download collects writable I200_Config rows into runs of consecutive
''' offsets and sends each run with function 0x10. It then sends one last frame carrying the
''' configuration name and date. Both directions share the same global state: device ID, retry
''' count, DAO database, progress form and status bar. Both skip the four SPT*_W* offsets found
''' through MDBFunInt_GetOffsetI200.
''' </summary>
Module Mod_I200
    Public Function FunBlnUploadConfigI200() As Boolean
        Dim intI As Integer = 0
        Dim flgCheckPortaCom As Boolean = False
        Dim intNumRegInGroup As System.Int32 = 0
        Dim varPage As Int32 = 0
        Dim intQtdPages As Int32 = 0
        Dim cntunikcnt As System.Int32 = 0
        Dim unioffset As System.Int32 = 0
        Dim unipage As System.Int32 = 0
        Dim unicount As System.Int32 = 0
        Dim bytJ As Integer = 0
        Dim Offset As Integer = 0
        Dim intNumBytes As Integer = 0
        Dim Pointer As Integer = 0
        Dim intOffsetFim As Integer = 0
        Dim intValor As Integer = 0
        Dim intContGeral As Int32 = 0
        Dim intPontoDecimal As Integer = 0
        Dim strMsg As String = ""
        Dim BufferOut As String = ""
        Dim strsql As String = ""
        Dim mensagem As String = ""

        ' The result stays False unless every page is read and the scaling pass in
        ' Mod_Funbool_UpdateUploadI200 succeeds.
        FunBlnUploadConfigI200 = False
        gblnUpload = True

        'Verifica se a porta COM disponível para simular o modem discador
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            ' Port settings take the form parity,data bits,stop bits. Parity text other than EVEN
            ' or ODD, compared without regard to case, falls through to no parity.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        flgCheckPortaCom = False
        mensagem = Nothing
        MCO_SubChecaPortaCom(flgCheckPortaCom, mensagem)
        If flgCheckPortaCom Then 'Se a porta nao esta disponivel
            MsgBox(mensagem, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, gcstPrgExcp) 'exibe mensagem
            Application.UseWaitCursor = False
            'além de fechar o shell de espera e definir a variavel de sessao como false, a rotina tem que abortar
            gblnIsCommPolling.IsCommPoll = False
            Exit Function 'Aborta a rotina(nada mais precisa ser feito).
        End If

        'business of initializing the port
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then 'Se a conexão for serial
            ' Connection types numbered below the Ethernet constant are treated as serial. A type
            ' above it gets neither set-up.
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then 'Se a conexão for por ethernet
            sub_ConnectEneth()
        End If
        'start from here the cycle of data transfer
        Application.UseWaitCursor = True
        frmPrgBar.Show()

        'se o FORM estiver aberto fechá-lo
        If MGE_CheckIsFormOpened("frmI200_Config") = True Then
            frmI200_Config.Close()
        End If

        sub_EnableImg(True)
        frmPrgBar.Show()
        frmPrgBar.imgRXOff.BringToFront()

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim intIdent As Int32 = 0
        Dim strNomeEquipamento As String = ""

        Sub_GetIDandNomeEqui(intIdent, strNomeEquipamento)                     'recebe code and system type

        ' The equipment name returned above picks the table. All its rows, enabled or not, set how
        ' many registers are requested.
        strsql = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] ; "

        Dim dbx As DAO.Recordset
        dbx = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Busca todos os registros do grupo de leitura(desativados ou ativados)
        If dbx.EOF = False Then
            ' MoveLast comes before reading RecordCount because a DAO dynaset counts only the rows
            ' visited so far. An empty table leaves the count at 0.
            dbx.MoveFirst()
            dbx.MoveLast()
            intNumRegInGroup = dbx.RecordCount
        End If

        dbx.MoveFirst()
        dbx.Close()
        'seta o valor da string BufferOut como nulo
        BufferOut = Nothing

        'Unipages e numero de offsets por tela da I200
        intQtdPages = intNumRegInGroup \ 100 + 1
        varPage = intNumRegInGroup Mod 100

        sub_SettingPartProg(2, intQtdPages)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intQtdPages

        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' For an exact multiple, 200 rows first give 3 pages with a remainder of 0, so the count
        ' drops to 2. With 0 rows the count stays at 1 page and requests 100 registers.
        If varPage = 0 And intQtdPages <> 1 Then
            intQtdPages = intQtdPages - 1
        End If

        For cntunikcnt = 1 To intQtdPages

            ' Every page before the last requests a full 100 registers.
            If cntunikcnt <= intQtdPages - 1 Then

                ' The page's first register, (page - 1) * 100, is split into a high and a low
                ' byte. Page 4 starts at 300, which gives 1 and 44. The frame is ID, 0x03, start
                ' high, start low, count high (0), count low.
                unioffset = (cntunikcnt - 1) * 100 \ 256
                unipage = (cntunikcnt - 1) * 100 Mod 256
                unicount = 0
                bytJ = 100

                BufferOut = Chr(gbytID) + Chr(&H3) + Chr(unioffset) + Chr(unipage) + Chr(unicount) + Chr(bytJ)

            Else

                ' The last page starts at the same computed register. Its count is the remainder,
                ' or 100 when the remainder is 0.
                If intQtdPages = 1 And varPage <> 0 Then
                    unioffset = (cntunikcnt - 1) * 100 \ 256
                    unipage = (cntunikcnt - 1) * 100 Mod 256
                Else
                    unioffset = (cntunikcnt - 1) * 100 \ 256
                    unipage = (cntunikcnt - 1) * 100 Mod 256
                End If

                unicount = 0
                bytJ = varPage
                If bytJ = 0 Then bytJ = 100

                BufferOut = Chr(gbytID) + Chr(&H3) + Chr(unioffset) + Chr(unipage) + Chr(unicount) + Chr(bytJ)

            End If

            'envia
            Dim pintNumBytesRx As Int16
            ' The expected reply length is two bytes per register plus five framing bytes. 100
            ' registers expect 205 bytes, and 50 registers expect 105.
            pintNumBytesRx = ((unicount * 256) + bytJ) * 2 + 5
            ' Calculo p/ o numero exato de bytes de um UNIT10 ->2 Byte de Start/ + 1 byte de End/
            'Size data/ + 1 byte de Size Checksum /+1 byte de End /+2 Bytes CheckSum

            intContGeral = intContGeral + 1
            ' The progress bar advances once per page, not once per attempt.
            sub_UpdatePrgBar(intContGeral, False)
            frmMain.sbStatusBar_Panel3.Value = intContGeral

            ' Each page gets gbytNumRetrans + 1 attempts. A failed exchange aborts at once, and a
            ' bad CRC aborts as well. Only a reply of two characters or fewer falls through to the
            ' retry check below.
            For intI = 1 To gbytNumRetrans + 1

                strMsg = Nothing
                sub_RxTxImg(False)
                If MCO_FunboolEnvRecDado(intI, BufferOut, strMsg, pintNumBytesRx, False, 100) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage)) 'CRC Error, vbCritical"
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Application.UseWaitCursor = False
                    Exit Function
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(strMsg)
                If Len(strMsg) > 2 Then 'Se gerou o crc
                    If MCO_funbool_ComparaCRC(strMsg) Then 'se o crc esta ok
                        ' Byte 2 is the function code. 131 (0x83) is the exception reply to
                        ' function 0x03, with the exception code in byte 3.
                        If Asc(Mid(strMsg, 2, 1)) <> 131 Then
                            ' Data starts at character 4, after the ID, function and byte-count
                            ' bytes. On page 2, a reply of 200 bytes covers offsets 100 to 199.
                            Offset = (cntunikcnt - 1) * 100
                            intNumBytes = Asc(Mid(strMsg, 3, 1))
                            strMsg = Mid(strMsg, 4, intNumBytes)
                            intOffsetFim = Offset + intNumBytes / 2 - 1

                            ' One word is consumed per row, in ascending Offset order. Words are
                            ' therefore assigned to rows by position, not by matching offset
                            ' values.
                            strsql = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Offset >= " & Offset & " AND Offset <= " & intOffsetFim & " ORDER BY Offset ASC ;"
                            dbx = gdbTrab.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If dbx.EOF = False Then
                                Pointer = 1
                                While dbx.EOF = False
                                    dbx.Edit()
                                    If StrComp(dbx.Fields("Mnemonico").Value, "PD01", vbTextCompare) = 0 Then
                                        ' The PD01 word is kept for the scaling pass that runs
                                        ' after all pages are read.
                                        intPontoDecimal = Asc(Mid(strMsg, Pointer, 1)) * 256 + Asc(Mid(strMsg, Pointer + 1, 1))
                                    End If
                                    ' Each word is read big-endian, so bytes 0x01 0x2C give 300.
                                    ' The stored value is the raw 0..65535 word; its sign is
                                    ' handled later when scaling.
                                    intValor = Asc(Mid(strMsg, Pointer, 1)) * 256 + Asc(Mid(strMsg, Pointer + 1, 1))
                                    dbx.Fields("Valor").Value = intValor
                                    Pointer = Pointer + 2
                                    dbx.Update()
                                    dbx.MoveNext()
                                End While
                            End If
                            dbx.Close()
                            ' A stored page ends the retry loop, and the outer loop moves to the
                            ' next page.
                            Exit For
                        ElseIf Asc(Mid(strMsg, 2, 1)) = 131 Then
                            ' The exception code is shown to the user, and both frames are logged
                            ' through DebugBin before the upload stops.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strMsg, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(BufferOut))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(strMsg))
                            Exit Function
                        End If
                    Else 'se o crc esta errado
                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_SubRegistraLogError("BufferOut: " & DebugBin(BufferOut))
                        Mod_SubRegistraLogError("BufferIn: " & DebugBin(strMsg))
                        Exit Function
                    End If
                End If

                ' This point is reached only when the attempt did not end in Exit For. After the
                ' last allowed attempt, the upload stops.
                If intI > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(BufferOut))
                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(strMsg))
                    Exit Function
                End If
            Next intI

        Next cntunikcnt

        ' Scaling uses the last PD01 word read, or 0 if no page contained PD01. A failed pass
        ' still reaches the shared clean-up below.
        If Not Mod_Funbool_UpdateUploadI200(intPontoDecimal) Then
            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigI200 = False
        Else
            FunBlnUploadConfigI200 = True
        End If

        ' This clean-up runs after both the success and the failure of the scaling pass.
        frmMain.stBarLblOnOff.Text = "Offline"
        frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
    End Function


    ''' <summary>
    ''' Copies each I200_Modbus Valor into the I200_Config row with the same Modbus_End and converts
    ''' it to a display value. Raw words are divided by 10 to the power of the decimal-point value.
    ''' Words from 32768 up are treated as negative.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadI200(ByVal pintPontoDecimal As Integer) As Boolean

        Dim intImportTipoTerm As Int32
        Dim dbxConfig As DAO.Recordset
        Dim dbx4 As DAO.Recordset

        Try

            ' True is the default. Only an exception sets False, so an empty I200_Modbus table
            ' returns True.
            Mod_Funbool_UpdateUploadI200 = True
            Dim strTipoTerm As String = ""
            intImportTipoTerm = 0
            Dim strPonto As String = ""

            ''Abre a tabela de registros
            dbx4 = gdbTrab.OpenRecordset("I200_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim offsetW1Tmp As Integer
            Dim offsetW2Tmp As Integer
            Dim offsetW21Tmp As Integer
            Dim offsetW22Tmp As Integer

            If dbx4.EOF = False Then

                While dbx4.EOF = False

                    ' Only the first I200_Config row matching Modbus_End is edited. A register row
                    ' with no matching config row is skipped.
                    dbxConfig = gdbTrab.OpenRecordset("SELECT * FROM I200_Config WHERE Modbus_End = " & CType(dbx4.Fields("Modbus_End"), DAO._Field).Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If dbxConfig.EOF = False Then

                        dbxConfig.Edit()
                        CType(dbxConfig.Fields("Valor"), DAO._Field).Value = CType(dbx4.Fields("Valor"), DAO._Field).Value

                        ' The four setpoint offsets are looked up again for each row. An offset
                        ' that cannot be found comes back as -1.
                        offsetW1Tmp = MDBFunInt_GetOffsetI200("SPT1_W1")
                        offsetW2Tmp = MDBFunInt_GetOffsetI200("SPT1_W2")
                        offsetW21Tmp = MDBFunInt_GetOffsetI200("SPT2_W1")
                        offsetW22Tmp = MDBFunInt_GetOffsetI200("SPT2_W2")

                        ' The four setpoint words are checked by the register row's Offset and are
                        ' copied raw, without scaling.
                        If Not (CType(dbx4.Fields("Offset"), DAO._Field).Value = offsetW1Tmp Or CType(dbx4.Fields("Offset"), DAO._Field).Value = offsetW2Tmp Or CType(dbx4.Fields("Offset"), DAO._Field).Value = offsetW21Tmp Or CType(dbx4.Fields("Offset"), DAO._Field).Value = offsetW22Tmp) Then
                            'ajusta ponto decimal
                            If CType(dbxConfig.Fields("Tempontodecimal"), DAO._Field).Value Then
                                ' A decimal-point value outside 0 to 3 matches no Case, so the raw
                                ' copy stays. For example, raw 1234 with value 2 becomes 12.34.
                                Select Case pintPontoDecimal

                                    Case 0

                                        ' Words from 32768 up are handled as negatives. The
                                        ' magnitude 65536 - Valor is divided, and the result is
                                        ' then subtracted from 65536. For example, raw 65526 with
                                        ' one decimal gives a magnitude of 1 and stores 65535.
                                        If CType(dbxConfig.Fields("Valor"), DAO._Field).Value < 32768 Then
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = CType(dbxConfig.Fields("Valor"), DAO._Field).Value / 1
                                        Else
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = (-1) * (((65536 - CType(dbxConfig.Fields("Valor"), DAO._Field).Value) / 1))
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = 65536 - (CType(dbxConfig.Fields("Valor"), DAO._Field).Value * (-1))
                                        End If

                                        CType(dbxConfig.Fields("Valor"), DAO._Field).Value = Math.Round(CType(dbxConfig.Fields("Valor"), DAO._Field).Value, 0)

                                    Case 1

                                        If CType(dbxConfig.Fields("Valor"), DAO._Field).Value < 32768 Then
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = CType(dbxConfig.Fields("Valor"), DAO._Field).Value / 10
                                        Else
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = (-1) * (((65536 - CType(dbxConfig.Fields("Valor"), DAO._Field).Value) / 10))
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = 65536 - (CType(dbxConfig.Fields("Valor"), DAO._Field).Value * (-1))
                                        End If

                                        CType(dbxConfig.Fields("Valor"), DAO._Field).Value = Math.Round(CType(dbxConfig.Fields("Valor"), DAO._Field).Value, 1)

                                    Case 2

                                        If CType(dbxConfig.Fields("Valor"), DAO._Field).Value < 32768 Then
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = CType(dbxConfig.Fields("Valor"), DAO._Field).Value / 100
                                        Else
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = (-1) * (((65536 - CType(dbxConfig.Fields("Valor"), DAO._Field).Value) / 100))
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = 65536 - (CType(dbxConfig.Fields("Valor"), DAO._Field).Value * (-1))
                                        End If

                                        CType(dbxConfig.Fields("Valor"), DAO._Field).Value = Math.Round(CType(dbxConfig.Fields("Valor"), DAO._Field).Value, 2)

                                    Case 3

                                        If CType(dbxConfig.Fields("Valor"), DAO._Field).Value < 32768 Then
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = CType(dbxConfig.Fields("Valor"), DAO._Field).Value / 1000
                                        Else
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = (-1) * (((65536 - CType(dbxConfig.Fields("Valor"), DAO._Field).Value) / 1000))
                                            CType(dbxConfig.Fields("Valor"), DAO._Field).Value = 65536 - (CType(dbxConfig.Fields("Valor"), DAO._Field).Value * (-1))
                                        End If

                                        CType(dbxConfig.Fields("Valor"), DAO._Field).Value = Math.Round(CType(dbxConfig.Fields("Valor"), DAO._Field).Value, 3)


                                End Select
                            Else

                                ' Without the decimal flag, the two steps cancel out. 40000
                                ' becomes -25536 and then 65536 - 25536, which is 40000 again, so
                                ' the raw word is kept.
                                If CType(dbxConfig.Fields("Valor"), DAO._Field).Value < 32768 Then
                                    CType(dbxConfig.Fields("Valor"), DAO._Field).Value = CType(dbxConfig.Fields("Valor"), DAO._Field).Value / 1
                                Else
                                    CType(dbxConfig.Fields("Valor"), DAO._Field).Value = (-1) * ((65536 - CType(dbxConfig.Fields("Valor"), DAO._Field).Value))
                                    CType(dbxConfig.Fields("Valor"), DAO._Field).Value = 65536 - (CType(dbxConfig.Fields("Valor"), DAO._Field).Value * (-1))
                                End If

                                CType(dbxConfig.Fields("Valor"), DAO._Field).Value = Math.Round(CType(dbxConfig.Fields("Valor"), DAO._Field).Value, 0)

                            End If 'ajusta ponto decimal

                        End If

                        ' The edit is committed per row. Rows already updated stay changed if a
                        ' later row throws.
                        dbxConfig.Update()

                    End If 'config
                    dbxConfig.Close()

                    dbx4.MoveNext()

                End While
            End If
            dbx4.Close()


        Catch ex As Exception
            ' Any exception from the database calls ends the loop here and reports failure.
            Mod_Funbool_UpdateUploadI200 = False
        End Try



    End Function

#Region "Offset I200"

    'Função que retorna offset relativo a uma determinada propriedade
    Function MDBFunInt_GetOffsetI200(ByVal pstrMnemonico As String) As Integer

        ' Returns -1 when the mnemonic has no row, when Offset is null, or on any database error.
        ' With no row, Read returns False and the field is not read. Only the first matching
        ' row is used.
        Try
            Dim strOffset As String
            Dim dbOffset As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection
            Dim cmbOffset As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
            Dim MyReader As System.Data.OleDb.OleDbDataReader
            ' Each call opens its own Jet OLE DB connection to Trab.mdb, separate from the DAO
            ' database held in gdbTrab.
            dbOffset.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            Dim enmconStatOffSet As ConnectionState
            enmconStatOffSet = dbOffset.State
            If dbOffset.State = System.Data.ConnectionState.Closed Then dbOffset.Open()
            cmbOffset.Connection = dbOffset 'adiciona a conexao já criada no DB 
            ' OLE DB binds ? placeholders by position, so the parameter name given below is not
            ' used for matching.
            cmbOffset.CommandText = "SELECT * FROM [I200_Config] WHERE Mnemonico = ?; "
            cmbOffset.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)
            MyReader = cmbOffset.ExecuteReader()
            If MyReader.Read() AndAlso IsDBNull(MyReader("Offset")) = False Then
                MDBFunInt_GetOffsetI200 = MyReader("Offset")
            Else
                MDBFunInt_GetOffsetI200 = -1
            End If
            MyReader.Close()
            cmbOffset.Dispose()
            dbOffset.Dispose()
        Catch ex As Exception
            MDBFunInt_GetOffsetI200 = -1
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Saves the config form's data only when a form named frmI200_Config is open. Otherwise it
    ''' does nothing.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalI200()
        Dim frm As System.Windows.Forms.Form
        For Each frm In My.Application.OpenForms
            Select Case frm.Name
                Case "frmI200_Config"
                    frmI200_Config.FunBlnSalvarConfigDB_I200()
            End Select
        Next frm
    End Sub


    ''' <summary>
    ''' Returns 1 when the update runs and 0 on an exception. A mnemonic that matches no row still
    ''' returns 1.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigI200(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try

            MDBFunInt_UpdateConfigI200 = 1

            ''atualiza DB
            Dim qdfUpdate As DAO.QueryDef
            ' A QueryDef with an empty name is temporary in DAO and is not stored in the database.
            qdfUpdate = gdbTrab.CreateQueryDef("", "PARAMETERS pValor Text, pMnemonico Text; UPDATE I200_Config SET Valor = pValor WHERE Mnemonico = pMnemonico; ")
            ' CStr formats the Single with the current culture, so the decimal separator written
            ' as text follows the machine's locale.
            qdfUpdate.Parameters("pValor").Value = CStr(psngValue)
            qdfUpdate.Parameters("pMnemonico").Value = pstrMnemonico
            qdfUpdate.Execute()
            qdfUpdate.Close()

        Catch ex As Exception
            MDBFunInt_UpdateConfigI200 = 0
        End Try

    End Function


#Region "Configurações do I200 já previamente salvas na cidade do Usuário"

    ''' <summary>
    ''' Sends every writable (Escrita = -1) I200_Config value back to the device. Values are grouped
    ''' into runs of consecutive offsets, each run is sent with function 0x10, and then a frame with
    ''' the configuration name and date follows. It returns True only when every frame is
    ''' acknowledged.
    ''' </summary>
    Function FunBln_DownConfigI200() As Boolean

        Dim strPrgBarMsg As String
        Dim strMsg As String = ""
        Dim blnPortOpen As Boolean = False
        Dim bytI As Integer = 0
        Dim bytJ As Integer = 0
        Dim intI As Integer = 0
        Dim intI2 As Integer = 0
        Dim unicount As Integer = 0
        Dim ShiftArray As Int16 = 0
        Dim BufferOut As String = ""
        Dim strTempValue As String = CStr(0)
        Dim strCmdBegin As String = CStr(0)
        Dim strBufferIn As String = CStr(0)
        Dim intIdent As Int32 = 0
        Dim strnomeEquipamento As String = ""
        Dim intqteRegs As Int32
        Dim intOffset As Int32
        Dim intValor As Int32
        Dim dbx4 As DAO.Recordset
        Dim PropInicio As Integer = 0
        Dim PropFim As Integer = 0
        Dim strBufferFim As String = CStr(0)
        Dim ArrayConfig() As String

        Dim flgprimeiroitem As Boolean = True
        Dim intnext As Int32 = 0
        Dim intqteOffset As Int32 = 0
        Dim intDataRead As Int32 = 0
        Dim longshift As Int32 = 0
        Dim objValue As Int32 = 0
        Dim intpontodecimal As Single
        Dim intOffsetW1 As Int32
        Dim intOffsetW2 As Int32
        Dim intOffsetG21 As Int32
        Dim intOffsetG22 As Int32

        Dim truedate As String = CStr(0)
        Dim nameFile As String = CStr(0)
        Dim files As String = CStr(0)
        Dim shift As String = CStr(0)
        Dim shiftbin As String = CStr(0)
        Dim name As String = CStr(0)
        Dim verlinha As String = CStr(0)
        Dim pos As Int32 = 0
        Dim typeID As Integer = 0
        Dim flgbufferterminou As Boolean = False
        Dim intMajor As Integer = 0
        Dim intMinor As Integer = 0
        Dim intTinny As Integer = 0
        Dim strsql As String
        Dim strConfigDesc As String = CStr(0)                                                               'recebe string do banco de dados
        Dim strConfigName As String = CStr(0)
        Dim strConfigDate As String = CStr(0)

        ' Any runtime error jumps to MAIN_EXIT. There a message is shown and the progress display
        ' is closed, and the result stays False.
        On Error GoTo MAIN_EXIT
        FunBln_DownConfigI200 = False
        Application.UseWaitCursor = True 'inicializa espera
        strConfigName = ""
        strConfigDate = ""
        strConfigDesc = ""
        intqteRegs = 0
        ' The name and date are joined into the text sent in the final frame.
        Sub_GetConfigurationNameAndDataTime(strConfigName, strConfigDate)
        strConfigDesc = strConfigName & strConfigDate
        Sub_GetIDandNomeEqui(typeID, name)

        ' Only type 10 builds the count query. Other types leave the query text as "0".
        Select Case typeID
            Case 10
                strTempValue = "SELECT * FROM " & name & "_Config Where Escrita = -1; "
                ' This default of 2 is replaced by the PD01 value read below.
                intpontodecimal = 2
            Case Else
        End Select

        bytJ = 0

        Dim rstx As DAO.Recordset
        rstx = gdbTrab.OpenRecordset(strTempValue, DAO.RecordsetTypeEnum.dbOpenDynaset)
        intqteRegs = 0

        ' The number of writable rows is used only to size the progress bar.
        If rstx.EOF = False Then
            rstx.MoveLast()
            intqteRegs = rstx.RecordCount
            rstx.MoveFirst()
        End If
        rstx.Close()

        System.Windows.Forms.Application.UseWaitCursor = True
        frmPrgBar.Show()


        sub_EnableImg(True)

        frmPrgBar.Show()

        frmPrgBar.imgRXOff.BringToFront()

        strTempValue = "SELECT * FROM [" & name & "_Config] WHERE Mnemonico = 'PD01' ;"
        Dim ponto As Integer = 0

        ponto = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strTempValue, "Mnemonico")
        ' The PD01 value read from the configuration table sets the scaling factor used for every
        ' row below.
        intpontodecimal = ponto

        Dim pntx As Int32 = 0
        Dim m2 As DAO.Recordset
        Dim ArrWrData() As String
        ReDim ArrWrData(0)

        ' The query has no ORDER BY, so how offsets group into runs depends on the row order
        ' returned.
        strTempValue = "SELECT * FROM " & name & "_Config Where Escrita = -1; "
        m2 = gdbTrab.OpenRecordset(strTempValue, DAO.RecordsetTypeEnum.dbOpenDynaset)

        Dim flgprimeiopasso As Boolean
        flgprimeiopasso = True
        Dim i As Int32 = 0
        Dim intIni As Int32 = 0
        Dim intNewOffset As Integer = 0
        Dim strAuxData As String = ""
        Dim strWrData As String = Chr(0)

        ' Each ArrWrData entry holds a 2-byte start offset followed by 2-byte words. For example,
        ' offsets 10, 11, 12 and 20 give two entries: start 10 with three words, and start 20 with
        ' one word.
        While m2.EOF = False 'Leitura dos parametros do equipamento

            ' pntx defaults to the raw Valor, or 0 when Valor is null. The four SPT*_W* offsets
            ' and a null Valor are sent with that value unscaled.
            intNewOffset = CInt(CType((m2).Fields("Offset"), DAO._Field).Value)
            If Not IsDBNull(CType((m2).Fields("Valor"), DAO._Field).Value) Then
                pntx = CInt(CType((m2).Fields("Valor"), DAO._Field).Value)
            Else
                pntx = 0
            End If

            intOffsetW1 = MDBFunInt_GetOffsetI200("SPT1_W1")
            intOffsetW2 = MDBFunInt_GetOffsetI200("SPT1_W2")
            intOffsetG21 = MDBFunInt_GetOffsetI200("SPT2_W1")
            intOffsetG22 = MDBFunInt_GetOffsetI200("SPT2_W2")

            If Not (intNewOffset = intOffsetW1 Or intNewOffset = intOffsetW2 Or intNewOffset = intOffsetG21 Or intNewOffset = intOffsetG22 Or IsDBNull(CType((m2).Fields("Valor"), DAO._Field).Value)) Then
                If CType(m2.Fields("Valor"), DAO._Field).Value < 32768 Then

                    ' Positive values are multiplied back to raw words. 12.34 with decimal-point
                    ' value 2 gives 1234. CInt rounds halves to even.
                    If (CType(CType(m2.Fields("TemPontoDecimal"), DAO._Field).Value, Boolean)) Then  'Tem ponto decimal

                        Select Case intpontodecimal
                            Case 0
                                pntx = CInt(((CType(m2.Fields("Valor"), DAO._Field).Value * 1)))
                            Case 1
                                pntx = CInt(((CType(m2.Fields("Valor"), DAO._Field).Value * 10)))
                            Case 2
                                pntx = CInt(((CType(m2.Fields("Valor"), DAO._Field).Value * 100)))
                            Case 3
                                pntx = CInt(((CType(m2.Fields("Valor"), DAO._Field).Value * 1000)))
                        End Select

                    Else  'sem ponto decimal
                        pntx = CInt(CType(m2.Fields("Valor"), DAO._Field).Value)
                    End If

                Else
                    Dim pntAuxTemp As Decimal = 0

                    ' For values from 32768 up, the magnitude 65536 - Valor is scaled, and then
                    ' subtracted from 65536.
                    pntAuxTemp = (CType(m2.Fields("Valor"), DAO._Field).Value - 65536) * (-1)

                    ' Negative values round-trip with the upload. A stored 65535 with
                    ' decimal-point value 1 gives magnitude 1, then 10, then 65536 - 10 = 65526.
                    If (CType(CType(m2.Fields("TemPontoDecimal"), DAO._Field).Value, Boolean)) Then 'Tem ponto decimal

                        Select Case intpontodecimal
                            Case 0
                                pntx = (pntAuxTemp * 1)
                            Case 1
                                pntx = (pntAuxTemp * 10)
                            Case 2
                                pntx = (pntAuxTemp * 100)
                            Case 3
                                pntx = (pntAuxTemp * 1000)
                        End Select
                        pntx = 65536 - pntx

                    Else
                        pntx = (pntAuxTemp * 1)
                        pntx = 65536 - pntx
                    End If
                End If
            End If

            If flgprimeiopasso = True Then
                flgprimeiopasso = False
                ' The start offset is written big-endian only at the start of the first run. Later
                ' runs get their header below.
                strAuxData = Chr(intNewOffset \ 256) + Chr(intNewOffset Mod 256)
            End If

            ' Each word is split high byte then low byte. Values from 0 to 65535 fit two
            ' characters.
            strAuxData = strAuxData + Chr(pntx \ 256) + Chr(pntx Mod 256)
            ArrWrData(i) = strAuxData
            m2.MoveNext()

            If m2.EOF Then
                Exit While
            End If

            ' When the next row's Offset is exactly one higher, the loop continues into the same
            ' entry without starting a new header.
            If (intNewOffset = CType(m2.Fields("Offset"), DAO._Field).Value - 1) Then
                Continue While
            End If

            i = i + 1
            ReDim Preserve ArrWrData(i)
            ' A gap starts a new entry, headed by the next row's offset. Its value is appended on
            ' the next pass through the loop.
            strAuxData = Nothing

            intNewOffset = CInt(CType((m2).Fields("Offset"), DAO._Field).Value)
            strAuxData = Chr(intNewOffset \ 256) + Chr(intNewOffset Mod 256)

        End While
        m2.Close()
        '------------------------------------------FIM DA LEITURA DOS PARAMETROS DO EQUIPAMENTO--------------------------------------------------------------------------------

        sub_SettingPartProg(1, i + intqteRegs)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = i + intqteRegs
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim intCont As Int64 = 0

        ' i is the index of the last entry, so this sends one write frame per entry.
        For intI2 = 0 To i

            sub_RxTxImg(False)
            intCont = intCont + 1
            sub_UpdatePrgBar(intCont, False)
            frmMain.sbStatusBar_Panel3.Value = intCont
            Application.DoEvents()

            strAuxData = ""
            ' The run's start offset is rebuilt from the entry's first two characters.
            intIni = (Asc(Mid((ArrWrData(intI2)), 1, 1)) * 256) + Asc(Mid((ArrWrData(intI2)), 2, 1)) ' intOffsetInit
            ' An entry with three words is 8 characters long. That gives 4 units, a register count
            ' of 3 and 6 data bytes.
            bytJ = CInt((Len((ArrWrData(intI2))) / 2))
            intqteOffset = bytJ - 1
            unicount = intqteOffset * 2
            ' The frame is ID, 0x10, start high, start low, quantity high, quantity low, byte
            ' count, then the data, with the entry's header removed.
            BufferOut = Chr(gbytID) + Chr(&H10) + Chr(intIni \ 256) + Chr(intIni Mod 256) + Chr(intqteOffset \ 256) + Chr(intqteOffset Mod 256) + Chr(unicount) + Mid((ArrWrData(intI2)), 3)
            ' In the upload this argument is the expected reply length. A 0x10 reply of ID,
            ' function, start, quantity and CRC is 8 bytes.
            ShiftArray = 8
            strBufferIn = ""
            For intI = 1 To gbytNumRetrans + 1

                bytJ = 0

                ' A failed exchange aborts without another attempt. Only a reply of two characters
                ' or fewer reaches the retry check.
                If MCO_FunboolEnvRecDado(intI, BufferOut, strBufferIn, ShiftArray, False, 0) Then

                Else
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage)) 'CRC Error, vbCritical"
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If

                ' Message pumping here happens only on serial links.
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
                If Len(strBufferIn) > 2 Then 'Se gerou o crc

                    If MCO_funbool_ComparaCRC(strBufferIn) Then 'se o crc esta ok

                        ' 144 (0x90) is the exception reply to 0x10, with the exception code in
                        ' byte 3. Any other function byte ends the retries.
                        If Asc(Mid(strBufferIn, 2, 1)) <> 144 Then
                            Exit For
                        ElseIf Asc(Mid(strBufferIn, 2, 1)) = 144 Then
                            ' Terminal type 11 gets a dedicated message for exception code 6.
                            ' Every other case shows the code.
                            If gintTipoTerminal = 11 Then 'Novo I80
                                If Asc(Mid(strBufferIn, 3, 1)) = 6 Then
                                    MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                Else
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & "", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                End If
                            Else
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & "", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            End If

                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else 'se o crc esta errado
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' After the last allowed attempt without an accepted reply, the download stops.
                If intI > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            Next intI

        Next intI2

        ' One extra progress step covers the final name-and-date frame.
        intCont = intCont + 1
        sub_UpdatePrgBar(intCont, False)
        frmMain.sbStatusBar_Panel3.Value = intCont

        '---------------------------------------------Escreve Primeira parte do arquivo-----------------------------------------------------------------
        FunGetFirmwareVersion(intMajor, intMinor, intTinny)

        ' Firmware 1.1 or later takes the description as a 0x10 write at address 0xAAAA. Older
        ' firmware gets the ID, the letter A and the raw text.
        If intMajor > 1 Or (intMajor = 1 And intMinor >= 1) Then
            ' The quantity is half the text length and the byte count is the full length, so 20
            ' characters give 10 and 20.
            BufferOut = Chr(gbytID) + Chr(&H10) + Chr(&HAA) + Chr(&HAA) + Chr(Len(strConfigDesc) / 2 \ 256) + Chr(Len(strConfigDesc) / 2 Mod 256) + Chr(Len(strConfigDesc)) + strConfigDesc
            ShiftArray = 6
        Else
            BufferOut = Chr(gbytID) + "A" + strConfigDesc
            ' This value is passed in the same argument position as the expected reply length.
            ShiftArray = 4
        End If

        Dim unishift As Long = 0
        strBufferFim = ""

        For intI = 1 To gbytNumRetrans + 1

            If MCO_FunboolEnvRecDado(intI, BufferOut, strBufferFim, ShiftArray, False, 0) Then
            Else
                MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage)) 'CRC Error, vbCritical"
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                System.Windows.Forms.Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(strBufferFim)
            If Len(strBufferFim) > 2 Then 'Se gerou o crc

                If MCO_funbool_ComparaCRC(strBufferFim) Then 'se o crc esta ok

                    ' Any function byte other than 193 or 144 counts as an acknowledgement. 144
                    ' (0x90, the exception reply to 0x10) ends the download; 193 is tried again.
                    If Asc(Mid(strBufferFim, 2, 1)) <> 193 And Asc(Mid(strBufferFim, 2, 1)) <> 144 Then
                        Exit For 'sai do loop
                    ElseIf Asc(Mid(strBufferFim, 2, 1)) = 144 Then

                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferFim, 3, 1)) & "", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

                        Application.UseWaitCursor = False 'fecha espera
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else 'se o crc esta errado

                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If
            If intI > gbytNumRetrans Then

                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next intI

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False


        ' Only this path returns True. It exits before MAIN_EXIT, so that label runs only through
        ' On Error.
        FunBln_DownConfigI200 = True
        Application.UseWaitCursor = False
        Exit Function

MAIN_EXIT:
        ' Every runtime error shows the same message, with no detail of which step failed.
        MsgBox(GetStrings(99 + gintLanguage), vbOKOnly)
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False 'Termina com o processo de espera

    End Function
#End Region

End Module
