''' <summary>
''' Moves an XM152 device's configuration between the working Access database (gdbTrab, Trab.mdb)
''' and the device over the configured link, using Modbus frames: function 0x03 reads registers and
''' function 0x10 writes them. FunBlnUploadConfigXM152 reads every register listed in the
''' equipment's _Modbus table in packets of up to 100 and stores the raw 16-bit words. It then calls
''' Mod_Funbool_UpdateUploadXM152, which copies them into XM152_Config with the decimal point
''' applied. FunBln_DownConfigXM152 goes the other way: it rescales the writable _Config values to
''' 16-bit words, sends each run of consecutive offsets as one write, then writes the configuration
''' name. Both share the global database, the progress form, the status bar panel and the retry
''' count gbytNumRetrans, and tidy the progress form, panel and wait cursor before leaving. The
''' remaining members save an open XM152 form, or update or look up a single XM152_Config entry.
''' </summary>
Module Mod_XM152


    ''' <summary>
    ''' Copies each raw word from XM152_Modbus into the XM152_Config row with the same Modbus_End
    ''' and rescales it; pintPontoDecimal is the decimal count (0–4) applied only to rows whose
    ''' Tempontodecimal flag is set. Returns True unless an exception is raised, which stops the
    ''' walk where it was and returns False.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadXM152(ByVal pintPontoDecimal As Integer) As Boolean
        Try

            ' Set first, so finishing the loop reports success; only the Catch turns it to False.
            Mod_Funbool_UpdateUploadXM152 = True
            Dim Valor As Single = 0
            Dim TempPDPrefixo As Integer = 0
            Dim Enderecomb As Integer = 0
            Dim strSQL As String = ""
            Dim RecArqTrab As DAO.Recordset
            Dim RecArqTrabMB152 As DAO.Recordset


            ' Dynaset over every raw row read from the device, walked once from first to last.
            RecArqTrabMB152 = gdbTrab.OpenRecordset("XM152_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If RecArqTrabMB152.EOF = False Then
                While RecArqTrabMB152.EOF = False
                    ' Looks up the configuration row sharing this register's Modbus_End; only the
                    ' first match is edited.
                    RecArqTrab = gdbTrab.OpenRecordset("SELECT * FROM XM152_Config WHERE Modbus_End = " & RecArqTrabMB152("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If RecArqTrab.EOF = False Then

                        RecArqTrab.Edit()
                        ' Starts from the raw 16-bit word as read; the branches below rewrite it
                        ' in place before Update commits it.
                        RecArqTrab("Valor").Value = RecArqTrabMB152.Fields("Valor").Value
                        If CType(RecArqTrab("Tempontodecimal").Value, Boolean) = True Then
                            ' A pintPontoDecimal outside 0–4 matches no case, so the raw word is
                            ' saved unscaled.
                            Select Case pintPontoDecimal
                                Case 0

                                    ' Words below 32768 are divided by 10^decimals; in this case
                                    ' the division by 1 leaves 1234 as 1234.
                                    If RecArqTrab("Valor").Value < 32768 Then
                                        RecArqTrab("Valor").Value = RecArqTrab("Valor").Value / 1
                                    Else
                                        ' For words of 32768 and up, the two steps give 65536
                                        ' minus (65536 − word)/divisor; with the divisor 1 here,
                                        ' 65526 gives −10 and then 65526 again.
                                        RecArqTrab("Valor").Value = -1 * ((65536 - RecArqTrab("Valor").Value) / 1)
                                        RecArqTrab("Valor").Value = 65536 - (RecArqTrab("Valor").Value * -1)
                                    End If
                                    ' Rounds to as many places as the case divides by, so the
                                    ' stored value keeps at most that many decimals.
                                    RecArqTrab("Valor").Value = Math.Round(RecArqTrab("Valor").Value, 0)

                                Case 1

                                    If RecArqTrab("Valor").Value < 32768 Then
                                        ' With one decimal, 1234 becomes 123.4.
                                        RecArqTrab("Valor").Value = RecArqTrab("Valor").Value / 10
                                    Else
                                        ' Same two-step rewrite with divisor 10: a word of 65526
                                        ' gives 65536 − 10/10 = 65535.
                                        RecArqTrab("Valor").Value = -1 * ((65536 - RecArqTrab("Valor").Value) / 10)
                                        RecArqTrab("Valor").Value = 65536 - (RecArqTrab("Valor").Value * -1)
                                    End If
                                    RecArqTrab("Valor").Value = Math.Round(RecArqTrab("Valor").Value, 1)

                                Case 2

                                    If RecArqTrab("Valor").Value < 32768 Then
                                        RecArqTrab("Valor").Value = RecArqTrab("Valor").Value / 100
                                    Else
                                        RecArqTrab("Valor").Value = -1 * ((65536 - RecArqTrab("Valor").Value) / 100)
                                        RecArqTrab("Valor").Value = 65536 - (RecArqTrab("Valor").Value * -1)
                                    End If
                                    RecArqTrab("Valor").Value = Math.Round(RecArqTrab("Valor").Value, 2)


                                Case 3

                                    If RecArqTrab("Valor").Value < 32768 Then
                                        RecArqTrab("Valor").Value = RecArqTrab("Valor").Value / 1000
                                    Else
                                        RecArqTrab("Valor").Value = -1 * ((65536 - RecArqTrab("Valor").Value) / 1000)
                                        RecArqTrab("Valor").Value = 65536 - (RecArqTrab("Valor").Value * -1)
                                    End If
                                    RecArqTrab("Valor").Value = Math.Round(RecArqTrab("Valor").Value, 3)

                                Case 4

                                    If RecArqTrab("Valor").Value < 32768 Then
                                        RecArqTrab("Valor").Value = RecArqTrab("Valor").Value / 10000
                                    Else
                                        RecArqTrab("Valor").Value = -1 * ((65536 - RecArqTrab("Valor").Value) / 10000)
                                        RecArqTrab("Valor").Value = 65536 - (RecArqTrab("Valor").Value * -1)
                                    End If
                                    RecArqTrab("Valor").Value = Math.Round(RecArqTrab("Valor").Value, 4)

                            End Select

                        Else
                            ' Rows without the decimal flag keep their integer value: below 32768
                            ' it is divided by 1, and above it the two steps cancel, e.g. 65526 →
                            ' −10 → 65526.
                            If RecArqTrab("Valor").Value < 32768 Then
                                RecArqTrab("Valor").Value = RecArqTrab("Valor").Value / 1
                            Else
                                RecArqTrab("Valor").Value = -1 * (65536 - RecArqTrab("Valor").Value)
                                RecArqTrab("Valor").Value = 65536 - (RecArqTrab("Valor").Value * -1)
                            End If
                            RecArqTrab("Valor").Value = Math.Round(RecArqTrab("Valor").Value, 0)
                        End If


                        ' Commits the Edit; reached only when a config row was found.
                        RecArqTrab.Update()
                    End If
                    ' Closed each pass because a new recordset is opened for every raw row.
                    RecArqTrab.Close()

                    RecArqTrabMB152.MoveNext()
                End While
            End If

            RecArqTrabMB152.Close()

        Catch ex As Exception
            ' Rows already committed by Update before the error stay updated.
            Mod_Funbool_UpdateUploadXM152 = False
        End Try
    End Function

    ''' <summary>
    ''' Writes one value into XM152_Config by mnemonic and returns 1, or 0 if the statement raises;
    ''' a mnemonic that matches no row still returns 1.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigXM152(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        Dim MDBFunInt As Integer
        Try
            MDBFunInt = 1

            ' Quotes in the mnemonic are doubled so a name containing an apostrophe stays inside
            ' the SQL literal; the Single is concatenated in as quoted text, leaving its
            ' conversion to the Valor column to the database engine.
            gdbTrab.Execute("UPDATE XM152_Config SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch ex As Exception
            MDBFunInt = 0
        End Try
        Return MDBFunInt
    End Function

    ''' <summary>
    ''' Writes the writable rows of the current equipment's _Config table to the device, then the
    ''' configuration name, and returns True only when every write is acknowledged.
    ''' </summary>
    Function FunBln_DownConfigXM152() As Boolean

        Dim gerr As Boolean = False
        Dim nDecimais As Integer = 0
        Dim vDecimais() As Integer


        ' Every early exit and the error handler leave this False; only the final success path
        ' sets True.
        FunBln_DownConfigXM152 = False

        ' Any run-time error from here on jumps to OpenExcpHandler at the end.
        On Error GoTo OpenExcpHandler

        System.Windows.Forms.Application.UseWaitCursor = True


        Dim lNomeConfiguracao As String = String.Empty
        Dim lDataHoraConfiguracao As String = String.Empty
        Dim lNomeConfiguracaoDB As String = String.Empty
        Dim lIDEquipDB As Integer
        Dim lNomeEquipDB As String
        Dim strSQL As String
        Dim lpercent As Double
        Dim cstFwDefault As String
        Dim cstQtdRegPreset As Integer
        Dim cstMultiplicador As Integer = 1
        Dim cstDivisor As Integer = 1000
        Dim Val1 As Integer = 0
        Dim Val2 As Integer = 0
        Dim Val3 As Integer = 0
        Dim Val4 As Integer = 0

        Dim strComFirstValue As String
        Dim valor As Single

        Dim bytSizeCommand As Short
        Dim bytFirstRegister As Integer
        Dim intNumRegister As Integer
        Dim FlagFistPort As Integer
        Dim RecArqTrabDown As DAO.Recordset
        Dim strIDEquip As String
        'verifica qual a casa decimal
        Dim casa As Integer

        Dim mgstrFWVersion1 As Integer
        Dim mgstrFWVersion2 As Integer
        Dim mgstrFWVersion3 As Integer
        Dim llFirmwareBiggerThan1 As Boolean

        Dim nReg As Integer

        FlagFistPort = 0

        llFirmwareBiggerThan1 = False

        mgstrFWVersion1 = 0
        mgstrFWVersion2 = 0
        mgstrFWVersion3 = 0


        strIDEquip = 0
        cstFwDefault = 0

        strSQL = ""
        lNomeConfiguracaoDB = ""
        lIDEquipDB = 0
        lNomeEquipDB = ""

        ' The configuration name and its time stamp are joined into the string written to the
        ' device after the registers.
        Call Sub_GetConfigurationNameAndDataTime(lNomeConfiguracao, lDataHoraConfiguracao)

        lNomeConfiguracaoDB = lNomeConfiguracao & lDataHoraConfiguracao

        ' Fills the equipment ID and name; the name prefixes every table name used below.
        Call Sub_GetIDandNomeEqui(lIDEquipDB, lNomeEquipDB)

        ' Escrita = -1 is the Access value of True, so only writable rows are selected, in offset
        ' order, which the block grouping below relies on.
        strSQL = "SELECT * FROM " & lNomeEquipDB & "_Config Where Escrita = " & -1 & " ORDER BY Offset ASC; "

        ' Added to the block count to size the progress range.
        cstQtdRegPreset = 2


        bytSizeCommand = 0

        RecArqTrabDown = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        nReg = 0

        If RecArqTrabDown.EOF = False Then
            ' A DAO dynaset's RecordCount is only complete after MoveLast, hence the move before
            ' reading it.
            RecArqTrabDown.MoveLast(0)
            nReg = RecArqTrabDown.RecordCount
            RecArqTrabDown.MoveFirst()
        End If

        RecArqTrabDown.Close()


        lpercent = 0

        System.Windows.Forms.Application.UseWaitCursor = True


        ' Shown before the work; every exit below closes it again.
        frmPrgBar.Show()

        Sub_EnableImg(True)


        With frmPrgBar
            .imgRXOff.BringToFront()
        End With


        Dim ByteCount As Integer

        Dim cstLen As Integer
        Dim cstBufferSize As Integer
        cstBufferSize = 5

        RecArqTrabDown = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'variavel sera usada para armazenar o offset
        Dim OffSet1 As Integer = 0
        ' ReDim vDecimais(5) gives indices 0–5; only 0–4 are filled.
        ReDim vDecimais(cstBufferSize)

        ' Equipment 31 keeps a separate decimal count per group (PD0–PD4); any other equipment
        ' applies PD0 to every flagged row.
        If lIDEquipDB = 31 Then

            For i As Integer = 0 To 4

                strSQL = "SELECT * FROM [" & lNomeEquipDB & "_Config] WHERE Mnemonico =  'PD" & i & "'"
                ' Each PD value is read through MDBFunSng_GetValueFromConfig from Trab.mdb and
                ' converted on assignment to the Integer array.
                vDecimais(i) = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            Next
        Else
            strSQL = "SELECT * FROM [" & lNomeEquipDB & "_Config] WHERE Mnemonico = '" & "PD" & 0 & "' ;"
            nDecimais = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        End If

        Valor = 0

        Dim vetstrBufferOut() As String
        ReDim vetstrBufferOut(0)

        Dim strBufferOut As String

        'comando para conferir se e a primeira varrida de comando
        Dim QtdLen As Boolean

        'numero do vetor de string
        Dim vetString As Integer = 0
        Dim total_byte As Integer

        ' The recordset is reopened from a rebuilt query because strSQL was overwritten by the PD
        ' lookups.
        RecArqTrabDown.Close()
        strSQL = "SELECT * FROM " & lNomeEquipDB & "_Config Where Escrita = " & -1 & " ORDER BY Offset ASC; "
        RecArqTrabDown = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' True until the first row, whose offset opens the first block.
        QtdLen = True

        total_byte = 0

        Dim OffSet2 As Integer = 0

        strComFirstValue = ""
        cstLen = 0


        ' Each pass turns one row into a 16-bit word and appends it to the current block; a block
        ' is a 2-byte start offset followed by consecutive words.
        While RecArqTrabDown.EOF = False

            OffSet2 = RecArqTrabDown.Fields("Offset").Value

            ' A null value is sent as 0.
            If Not IsDBNull(RecArqTrabDown.Fields("Valor").Value) Then
                Valor = CType(RecArqTrabDown.Fields("Valor").Value, Single)
            Else
                Valor = 0
            End If


            ' Stored words of 32768 and up are taken as signed before scaling: 65526 becomes −10.
            If Valor >= 32768 Then
                Valor = (65536 - Valor) * -1

            End If


            ' Flagged rows are multiplied by 10^decimals so the device receives an integer; 12.5
            ' with one decimal becomes 125.
            If CType(RecArqTrabDown.Fields("TemPontoDecimal").Value, Boolean) = True Then
                If lIDEquipDB = 31 Then
                    'retira a quantidade de decimais do Valor Varivel
                    casa = 0

                    ' And binds tighter than Or, so each test reads as: offset within the range,
                    ' or equal to one of the listed offsets. An offset in no group keeps casa = 0.
                    If RecArqTrabDown.Fields("offset").Value >= 14 And RecArqTrabDown.Fields("offset").Value <= 24 Or RecArqTrabDown.Fields("offset").Value = 56 Or RecArqTrabDown.Fields("offset").Value = 66 Or RecArqTrabDown.Fields("offset").Value = 81 Or RecArqTrabDown.Fields("offset").Value = 91 Or RecArqTrabDown.Fields("offset").Value = 0 Then
                        casa = vDecimais(0)
                    ElseIf RecArqTrabDown.Fields("offset").Value >= 25 And RecArqTrabDown.Fields("offset").Value <= 32 Or RecArqTrabDown.Fields("offset").Value = 57 Or RecArqTrabDown.Fields("offset").Value = 67 Or RecArqTrabDown.Fields("offset").Value = 82 Or RecArqTrabDown.Fields("offset").Value = 92 Or RecArqTrabDown.Fields("offset").Value = 1 Then
                        casa = vDecimais(1)
                    ElseIf RecArqTrabDown.Fields("offset").Value >= 33 And RecArqTrabDown.Fields("offset").Value <= 40 Or RecArqTrabDown.Fields("offset").Value = 58 Or RecArqTrabDown.Fields("offset").Value = 68 Or RecArqTrabDown.Fields("offset").Value = 83 Or RecArqTrabDown.Fields("offset").Value = 93 Or RecArqTrabDown.Fields("offset").Value = 2 Then
                        casa = vDecimais(2)
                    ElseIf RecArqTrabDown.Fields("offset").Value >= 41 And RecArqTrabDown.Fields("offset").Value <= 48 Or RecArqTrabDown.Fields("offset").Value = 59 Or RecArqTrabDown.Fields("offset").Value = 69 Or RecArqTrabDown.Fields("offset").Value = 84 Or RecArqTrabDown.Fields("offset").Value = 94 Or RecArqTrabDown.Fields("offset").Value = 3 Then
                        casa = vDecimais(3)
                    ElseIf RecArqTrabDown.Fields("offset").Value >= 49 And RecArqTrabDown.Fields("offset").Value <= 52 Or RecArqTrabDown.Fields("offset").Value = 60 Or RecArqTrabDown.Fields("offset").Value = 70 Or RecArqTrabDown.Fields("offset").Value = 85 Or RecArqTrabDown.Fields("offset").Value = 95 Or RecArqTrabDown.Fields("offset").Value = 4 Then
                        casa = vDecimais(4)
                    End If
                    ' A casa outside 0–4 matches no case, leaving Valor unscaled and, if negative,
                    ' not wrapped.
                    Select Case casa
                        Case 0
                            Valor = Valor * 1
                            If Valor < 0 Then

                                ' Negative results wrap to 16-bit two's complement: −1.5 with one
                                ' decimal gives −15, then 65536 − 15 = 65521.
                                Valor = 65536 - (Valor * -1)
                            End If
                        Case 1
                            Valor = Valor * 10
                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                        Case 2
                            Valor = Valor * 100
                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                        Case 3
                            Valor = Valor * 1000
                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                        Case 4
                            Valor = Valor * 10000

                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                    End Select
                Else
                    ' Every flagged row of non-31 equipment is scaled by the single PD0 count.
                    Select Case nDecimais
                        Case 0
                            Valor = Valor * 1
                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                        Case 1
                            Valor = Valor * 10
                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                        Case 2
                            Valor = Valor * 100
                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                        Case 3
                            Valor = Valor * 1000
                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                        Case 4
                            Valor = Valor * 10000
                            If Valor < 0 Then

                                Valor = 65536 - (Valor * -1)
                            End If
                    End Select
                End If
            Else

                ' Unflagged rows go out as integers; a negative one wraps the same way, −10 →
                ' 65526.
                Valor = Valor * 1

                If Valor < 0 Then

                    Valor = 65536 - (Valor * -1)
                End If
            End If


            If QtdLen = True Then

                QtdLen = False

                ' The first row opens the first block with its offset as two bytes, high first:
                ' offset 300 gives Chr(1) & Chr(44).
                strBufferOut = Chr(OffSet2 \ 256) & Chr(OffSet2 Mod 256)

            End If

            ' Appends the word high byte first, so 1000 gives Chr(3) & Chr(232); the array slot is
            ' rewritten each pass so it always holds the block built so far.
            strBufferOut = strBufferOut & Chr(CLng(Valor \ 256)) & Chr(Valor Mod 256)
            vetstrBufferOut(vetString) = strBufferOut

            RecArqTrabDown.MoveNext()
            ' Leaving here skips the look-ahead, since Fields cannot be read at EOF.
            If RecArqTrabDown.EOF = True Then Exit While

            ' A gap in offsets closes the block: offsets 10, 11, 12, 20 give a block at 10 with
            ' three words and a new block starting at 20.
            If OffSet2 <> RecArqTrabDown.Fields("Offset").Value - 1 Then


                vetString = vetString + 1

                ReDim Preserve vetstrBufferOut(vetString)

                strBufferOut = Nothing
                OffSet2 = RecArqTrabDown.Fields("Offset").Value
                strBufferOut = Chr(OffSet2 \ 256) & Chr(OffSet2 Mod 256)
            End If

        End While

        RecArqTrabDown.Close()

        ' vetString is the last block index, so there are vetString + 1 blocks to send.
        Sub_SettingPartProg(1, vetString + cstQtdRegPreset)

        With frmMain
            .sbStatusBar_Panel3.Minimum = 0
            .sbStatusBar_Panel3.Maximum = vetString + cstQtdRegPreset
            .sbStatusBar_Panel3.Visible = True
        End With


        Dim Pacote2 As Long = 0
        Dim gbytCountVarIndex As Integer

        ' One function 0x10 write per block, in offset order.
        For gbytCountVarIndex = 0 To vetString Step 1
            sub_RxTxImg(False)
            Pacote2 += 1
            Sub_UpdatePrgBar(Pacote2, False)
            frmMain.sbStatusBar_Panel3.Value = Pacote2

            Application.DoEvents()


            strComFirstValue = ""

            ' The start register is decoded back from the block's two-byte header.
            bytFirstRegister = Asc(Mid(vetstrBufferOut(gbytCountVarIndex), 1, 1)) * 256 + Asc(Mid(vetstrBufferOut(gbytCountVarIndex), 2, 1))

            ' Despite its name, ByteCount holds the register count here: a header plus three words
            ' has length 8, giving 8/2 − 1 = 3.
            ByteCount = (Len(vetstrBufferOut(gbytCountVarIndex)) / 2) - 1

            intNumRegister = ByteCount * 2


            ' Frame: unit ID, function 0x10, start register (2 bytes), register count (2 bytes),
            ' byte count (registers × 2, one byte), then the words.
            strComFirstValue = Chr(gbytID) + Chr(&H10) + Chr(bytFirstRegister \ 256) + Chr(bytFirstRegister Mod 256) + Chr(ByteCount \ 256) + Chr(ByteCount Mod 256) + Chr(0 + ByteCount * 2) + Mid(vetstrBufferOut(gbytCountVarIndex), 3)

            ' 8 is the length of a standard function 0x10 reply with its two CRC bytes: ID,
            ' function, start, count, CRC.
            bytSizeCommand = 8


            System.Threading.Thread.Sleep(10)

            strBufferOut = ""

            'tratando de retransmissão
            For ByteCount = 1 To gbytNumRetrans + 1 Step 1

                ' ByteCount now counts attempts from 1 to gbytNumRetrans + 1 and is passed as the
                ' attempt number; its register count was already used to build the frame. A failed
                ' send aborts at once without another attempt.
                If MCO_FunboolEnvRecDado(CType(ByteCount, Byte), strComFirstValue, strBufferOut, bytSizeCommand, False, 100) = False Then

                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                Else

                    ' Connection types below Ethernet yield to the UI before the reply is checked.
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        Application.DoEvents()
                    End If
                    MCO_Sub_GeraCRC_TCP_Com(strBufferOut)

                    ' A reply of two bytes or fewer is neither accepted nor rejected, so the loop
                    ' tries again until the last-attempt check below.
                    If Len(strBufferOut) > 2 Then

                        If MCO_funbool_ComparaCRC(strBufferOut) = True Then

                            ' 0x90 is the Modbus exception reply to function 0x10 (0x10 + 0x80);
                            ' any other function byte with a valid CRC counts as acknowledged.
                            If Asc(Mid(strBufferOut, 2, 1)) <> &H90 Then
                                Exit For
                            Else

                                If Asc(Mid(strBufferOut, 2, 1)) = &H90 Then
                                    ' The third byte of an exception reply is the exception code,
                                    ' shown to the user.
                                    Call MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferOut, 3, 1)) & ".", MsgBoxStyle.Information)

                                End If

                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            ' A CRC mismatch aborts the whole download instead of retrying.
                            Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    ' Reached only after an attempt that was not accepted; on the last one the
                    ' download gives up with message 99.
                    If ByteCount > gbytNumRetrans Then
                        Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If


            Next


        Next

        ' One more progress step for the name write.
        Pacote2 += 1
        Sub_UpdatePrgBar(Pacote2, False)
        frmMain.sbStatusBar_Panel3.Value = Pacote2


        mgstrFWVersion1 = 0
        mgstrFWVersion2 = 0
        mgstrFWVersion3 = 0

        ' Obtem a versão de firmware do equipamento
        cstFwDefault = FunGetFirmwareVersion(mgstrFWVersion1, mgstrFWVersion2, mgstrFWVersion3)


        ' Major version above 1, or major 1 with minor 0 or more, takes the register write; 0.9
        ' takes the older command.
        If mgstrFWVersion1 > 1 Or (mgstrFWVersion1 = 1 And mgstrFWVersion2 >= 0) Then

            ' Writes the name to register 0xAAAA with function 0x10, two characters per register:
            ' a 20-character name gives 10 registers and a byte count of 20.
            strComFirstValue = Chr(gbytID) + Chr(&H10) + Chr(&HAA) + Chr(&HAA) + Chr((Len(lNomeConfiguracaoDB) / 2) \ 256) + Chr((Len(lNomeConfiguracaoDB) / 2) Mod 256) + Chr(Len(lNomeConfiguracaoDB)) + lNomeConfiguracaoDB

            bytSizeCommand = 8
        Else

            ' Older firmware takes the unit ID, the letter A and the name, with a 4-byte expected
            ' reply.
            strComFirstValue = Chr(gbytID) + "A" + lNomeConfiguracaoDB
            bytSizeCommand = 4
        End If

        Dim contador As Integer = 0
        strBufferOut = ""

        'tratando de retransmissão

        For ByteCount = 1 To gbytNumRetrans + 1 Step 1

            ' Same retry scheme as the block writes, passing 200 instead of 100 as the last
            ' argument.
            If MCO_FunboolEnvRecDado(CType(ByteCount, Byte), strComFirstValue, strBufferOut, bytSizeCommand, False, 200) = False Then

                Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else

                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    Application.DoEvents()
                End If
                MCO_Sub_GeraCRC_TCP_Com(strBufferOut)

                If Len(strBufferOut) > 2 Then

                    If MCO_funbool_ComparaCRC(strBufferOut) = True Then
                        ' Any reply function byte other than 0xC1 or 0x90 is accepted and ends the
                        ' retries.
                        If Asc(Mid(strBufferOut, 2, 1)) <> &HC1 And Asc(Mid(strBufferOut, 2, 1)) <> &H90 Then
                            Exit For
                        Else

                            If Asc(Mid(strBufferOut, 2, 1)) = &HC1 Or Asc(Mid(strBufferOut, 2, 1)) = &H90 Then
                                Call MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufferOut, 3, 1)) & ".", MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    Else
                        Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                If ByteCount > gbytNumRetrans Then

                    Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If

        Next


        ' Success path: every block and the name were acknowledged.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_DownConfigXM152 = True
        Application.UseWaitCursor = False
        Exit Function

' Reports the error with message 99 and restores the UI; the result stays False.
OpenExcpHandler:
        Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Calls FunBlnSalvarConfigDB_XM152 through the frmXM152_Config default instance once for each
    ''' open form with that name; nothing happens when none is open.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalXM152()
        Dim frmChild As Form

        For Each frmChild In My.Application.OpenForms
            Select Case frmChild.Name
                Case "frmXM152_Config"
                    With frmXM152_Config
                        Call .FunBlnSalvarConfigDB_XM152()
                    End With
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Reads every register listed in the equipment's _Modbus table from the device, stores the raw
    ''' words, then converts them into XM152_Config; returns True only when every packet and the
    ''' conversion succeed.
    ''' </summary>
    Function FunBlnUploadConfigXM152() As Boolean

        Dim gpblQuestionBefSave As Boolean = False


        Dim BytRec As String
        Dim gerr As Boolean = False
        Dim sngPosition As Single = 0
        Dim bytRecBuffer As String
        Dim strPortError As String


        FunBlnUploadConfigXM152 = False


        gblnUpload = True


        ' Parity text is matched without regard to case; anything other than EVEN or ODD gives no
        ' parity, always with 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then

            gstrConfigPorta = "E,8,1"

        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then

            gstrConfigPorta = "O,8,1"

        Else

            gstrConfigPorta = "N,8,1"
        End If

        gerr = False
        strPortError = Nothing

        ' Fills gerr and strPortError; on failure the upload stops before the port is set up.
        Call MCO_SubChecaPortaCom(gerr, strPortError)

        If gerr = True Then
            Call MsgBox(strPortError, MsgBoxStyle.Critical, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If



        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then

            ' Connection types below Ethernet get baud rate, framing and port number applied; a
            ' bad port number jumps to the end label with the result still False.
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CType(Val(gstrNumPortaCom), Short))

            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                GoTo OpenExcpHandler
            End If


        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then

            ' Ethernet opens its connection instead of configuring a COM port.
            Call sub_ConnectEneth()

        End If

        System.Windows.Forms.Application.UseWaitCursor = True

        frmPrgBar.Show()

        ' An open configuration form is closed before the upload rewrites the tables it shows.
        If Mod_General.MGE_CheckIsFormOpened("frmXM152_Config") Then frmXM152_Config.Close()

        Sub_EnableImg(True)

        frmPrgBar.Show()

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With



        frmMain.sbStatusBar_Panel3.Visible = True

        Dim IDEquip As Integer
        Dim strIDEquip As String


        Dim strSQL As String
        Dim RecArqTrab As DAO.Recordset

        Dim ByteCount As Integer
        Dim RegCount As Integer
        Dim BytesToSend As String

        Dim NumPackets As Integer
        Dim RegsRemainLastPacket As Integer
        Dim NumBytesPacket As Integer

        Dim MsbFirstReg As Integer
        Dim LsbFirstReg As Integer

        Dim MsbNumRegs As Integer
        Dim LsbNumRegs As Integer

        Dim str_Len_String As Integer

        Dim TOTAL_REGS As Integer

        Dim bytRecCount As Integer
        Dim LastRecord As Integer

        Dim strencodebuf As String
        Dim strdecodebuf As String
        Dim Valor As Integer
        Dim NumeroArray As Integer = 0
        Dim gbytCountVarIndex As Integer = 0
        bytRecCount = 0
        RegsRemainLastPacket = 0
        Dim i_valor As Integer = 0
        LastRecord = 0
        NumBytesPacket = 0
        strencodebuf = String.Empty
        strencodebuf = String.Empty
        strdecodebuf = String.Empty

        IDEquip = 0

        strSQL = ""
        strIDEquip = ""

        Call Sub_GetIDandNomeEqui(IDEquip, strIDEquip)

        ' The rows of the _Modbus table decide how many registers are read, and their offset order
        ' must line up with the received words.
        strSQL = "SELECT * FROM [" & strIDEquip & "_Modbus] ORDER BY Offset ASC; "

        RecArqTrab = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If RecArqTrab.EOF = False Then
            RecArqTrab.MoveFirst()
            RecArqTrab.MoveLast(0)
            ' Stays 0 when the table has no rows.
            TOTAL_REGS = RecArqTrab.RecordCount
        End If

        RecArqTrab.MoveFirst()
        RecArqTrab.Close()

        bytRecBuffer = Nothing

        ' Packets of 100 registers: 250 rows give 3 packets with 50 in the last; 200 rows give 3
        ' packets and 0 left, which the check below turns into 2 packets of 100.
        NumPackets = (TOTAL_REGS \ 100) + 1

        RegsRemainLastPacket = TOTAL_REGS Mod 100


        Sub_SettingPartProg(2, NumPackets)

        With frmMain
            .sbStatusBar_Panel3.Minimum = 0
            .sbStatusBar_Panel3.Maximum = NumPackets
        End With


        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' Avoids an empty last packet when the count is an exact multiple of 100.
        If RegsRemainLastPacket = 0 And NumPackets <> 1 Then

            NumPackets = NumPackets - 1
            RegsRemainLastPacket = 100

        End If

        For gbytCountVarIndex = 1 To NumPackets Step 1

            If gbytCountVarIndex <= NumPackets - 1 Then

                ' Packet n (from 1) starts at register (n − 1) × 100, split into bytes: packet 3
                ' starts at 200, giving 0 and 200.
                MsbFirstReg = ((gbytCountVarIndex - 1) * 100) \ 256
                LsbFirstReg = ((gbytCountVarIndex - 1) * 100) Mod 256

                MsbNumRegs = 0
                LsbNumRegs = 100

                ' Function 0x03 read request: unit ID, function, start register (2 bytes),
                ' register count (2 bytes).
                BytesToSend = Chr(gbytID) + Chr(&H3) + Chr(MsbFirstReg) + Chr(LsbFirstReg) + Chr(MsbNumRegs) + Chr(LsbNumRegs)

            Else

                If NumPackets = 1 And RegsRemainLastPacket <> 0 Then

                    MsbFirstReg = ((gbytCountVarIndex - 1) * 100) \ 256
                    LsbFirstReg = ((gbytCountVarIndex - 1) * 100) Mod 256

                Else

                    MsbFirstReg = ((gbytCountVarIndex - 1) * 100) \ 256
                    LsbFirstReg = ((gbytCountVarIndex - 1) * 100) Mod 256

                End If

                MsbNumRegs = 0
                LsbNumRegs = RegsRemainLastPacket

                BytesToSend = Chr(gbytID) + Chr(&H3) + Chr(MsbFirstReg) + Chr(LsbFirstReg) + Chr(MsbNumRegs) + Chr(LsbNumRegs)

            End If

            ' Expected reply length: ID, function, byte count, two bytes per register and two CRC
            ' bytes, so 100 registers give 205.
            NumBytesPacket = ((MsbNumRegs * 256) + LsbNumRegs) * 2 + 5

            'incrementando progress bar 
            RegCount += 1
            Sub_UpdatePrgBar(RegCount, False)

            frmMain.sbStatusBar_Panel3.Value = RegCount

            'tratando de retransmissão
            For ByteCount = 1 To gbytNumRetrans + 1 Step 1

                BytRec = Nothing

                sub_RxTxImg(False)

                'verifica se o sucesso do envio
                If MCO_FunboolEnvRecDado(CType(ByteCount, Byte), BytesToSend, BytRec, NumBytesPacket, False, 100) = False Then


                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Application.UseWaitCursor = False
                    Exit Function

                Else

                    '*******************************************************************************
                    'tratando resposta

                    MCO_Sub_GeraCRC_TCP_Com(BytRec)

                    If Len(BytRec) > 2 Then


                        If MCO_funbool_ComparaCRC(BytRec) = True Then


                            ' 0x83 is the exception reply to function 0x03; any other function
                            ' byte with a valid CRC is taken as data.
                            If Asc(Mid(BytRec, 2, 1)) <> &H83 Then


                                ' First offset of this packet, matching the start register
                                ' requested.
                                LastRecord = (gbytCountVarIndex - 1) * 100

                                str_Len_String = Asc(Mid(BytRec, 3, 1))

                                BytRec = Mid(BytRec, 4, str_Len_String)

                                ' The third byte is the data byte count, the data is cut out after
                                ' it, and the last offset is first + count/2 − 1: packet 2 with
                                ' 200 data bytes covers offsets 100 to 199.
                                bytRecCount = LastRecord + ((str_Len_String / 2) - 1)

                                strSQL = "SELECT * FROM [" & strIDEquip & "_Modbus] WHERE Offset >= " & LastRecord & " AND Offset <= " & bytRecCount & " ORDER BY Offset ASC ;"


                                RecArqTrab = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                If RecArqTrab.EOF = False Then

                                    i_valor = 1
                                    ' Rows are paired with words by position, not by offset: each
                                    ' row takes the next two bytes, so the range needs one row per
                                    ' offset to keep values aligned.
                                    While RecArqTrab.EOF = False

                                        RecArqTrab.Edit()

                                        ' The PD0 word is kept as the decimal count later passed
                                        ' to Mod_Funbool_UpdateUploadXM152; if no PD0 row is read
                                        ' it stays 0.
                                        If StrComp(RecArqTrab.Fields("Mnemonico").Value, "PD0", CompareMethod.Text) = 0 Then
                                            NumeroArray = (Asc(Mid(BytRec, i_valor, 1)) * 256) + Asc(Mid(BytRec, i_valor + 1, 1))

                                        End If

                                        ' Words are big-endian, so bytes 0x03 and 0xE8 give 1000;
                                        ' stored raw, with signing and scaling left to the
                                        ' conversion step.
                                        Valor = (Asc(Mid(BytRec, i_valor, 1)) * 256) + Asc(Mid(BytRec, i_valor + 1, 1))
                                        RecArqTrab.Fields("Valor").Value = Valor
                                        i_valor = i_valor + 2
                                        RecArqTrab.Update()
                                        RecArqTrab.MoveNext()

                                    End While
                                End If
                                RecArqTrab.Close()
                                ' A handled data reply ends the retries for this packet.
                                Exit For

                            Else

                                If Asc(Mid(BytRec, 2, 1)) = &H83 Then
                                    ' Shows the exception code from the third byte, then logs the
                                    ' sent and received frames through DebugBin before aborting.
                                    Call MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(BytRec, 3, 1)) & Chr(10) & Chr(13) & "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                                    frmPrgBar.Close()
                                    Application.UseWaitCursor = False
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(BytesToSend))
                                    Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(BytRec))
                                    Exit Function
                                End If
                            End If
                        Else

                            ' A CRC mismatch aborts the upload and logs both frames.
                            Call MsgBox(GetStrings(106 + gintLanguage) & Chr(10) & Chr(13) & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)

                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(BytesToSend))
                            Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(BytRec))
                            Exit Function
                        End If
                    End If

                    ' Reached only after an attempt that was not accepted; the last one gives up
                    ' and logs both frames.
                    If ByteCount > gbytNumRetrans Then

                        Call MsgBox(GetStrings(99 + gintLanguage) & Chr(10) & Chr(13) & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)

                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(BytesToSend))
                        Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(BytRec))
                        Exit Function

                    End If

                End If

            Next

        Next

        '************************************************************************************
        If Not Mod_Funbool_UpdateUploadXM152(NumeroArray) Then

            ' Conversion into XM152_Config failed; the raw words already written to the _Modbus
            ' table stay there.
            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigXM152 = False

        Else

            FunBlnUploadConfigXM152 = True
        End If

        '************************************************************************************

        frmMain.stBarLblOnOff.Text = "Offline"
        ' The success and conversion-failure paths both reach this cleanup after the link is
        ' marked Offline.
        frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False

' Target of the bad-port GoTo, reached with the result still False and none of the cleanup above
' run; normal flow also falls through to it.
OpenExcpHandler:

    End Function

    ''' <summary>
    ''' Returns the Offset stored for a mnemonic in XM152_Config, or −1 when that value is null, no
    ''' row matches or any error occurs.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetXM152(ByVal pstrMnemonico As String) As Integer
        Dim objCn As New OleDb.OleDbConnection
        Dim objCmd As New OleDb.OleDbCommand
        Dim objRs As OleDb.OleDbDataReader
        Try
            ' Opens its own Jet OLE DB connection to Trab.mdb instead of going through gdbTrab.
            objCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            If objCn.State = ConnectionState.Closed Then
                objCn.Open()
            End If

            objCmd.Connection = objCn
            ' OLE DB binds ? placeholders by position, so the parameter name added below is only a
            ' label.
            objCmd.CommandText = "SELECT * FROM [XM152_Config] WHERE Mnemonico = ?; "
            objCmd.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)
            objRs = objCmd.ExecuteReader
            ' Only the first matching row is used; with no row, reading Offset raises and the
            ' Catch returns −1.
            objRs.Read()
            If Not IsDBNull(objRs("Offset")) Then
                MDBFunInt_GetOffsetXM152 = objRs("Offset")
            Else
                MDBFunInt_GetOffsetXM152 = -1
            End If
            objRs.Close()
            objCmd.Dispose()
            objCn.Dispose()

        Catch ex As Exception
            MDBFunInt_GetOffsetXM152 = -1
            ' objRs is Nothing when the failure came before ExecuteReader.
            If objRs IsNot Nothing Then objRs.Close()
            objCmd.Dispose()
            objCn.Dispose()
        End Try

    End Function

End Module
