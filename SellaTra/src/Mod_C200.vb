' Moves the C200 configuration between the device and the working Access database over Modbus.
' FunBlnUploadConfigC200 reads as many registers as the equipment's _Modbus table has rows,
' starting at address 0, in function 3 packets of up to 100. It stores the raw 16-bit words and
' then calls Mod_Funbool_UpdateUploadC200, which copies them into C200_Config as scaled signed
' values using the PD01 decimal count captured during the read. FunBln_DownConfigC200 does the
' reverse for writable rows: it undoes that scaling, groups consecutive offsets into function 16
' write blocks and finally sends the configuration date and time. Both use the global link
' settings, device ID, retry count and progress forms, and both look up the four set-point offsets
' through MDBFunInt_GetOffsetC200 so that those words pass through unconverted.
Imports System.Data.OleDb
Imports DAO

Module Mod_C200

    ''' <summary>
    ''' Copies each raw word from C200_Modbus into the C200_Config row with the same Modbus_End and
    ''' turns it into the value the program edits. pintPontoDecimal is the decimal-place count read
    ''' from the PD01 register during upload, and it applies only to rows flagged Tempontodecimal.
    ''' Negative results are kept as 65536 plus the signed value, which is the form
    ''' FunBln_DownConfigC200 expects when it rebuilds the raw word. Returns False if any database
    ''' step throws, after closing the recordsets that are still open.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadC200(ByVal pintPontoDecimal As Integer) As Boolean

        Dim intControle As Integer
        Dim blnRetorno As Boolean
        Dim rstDescEqui As DAO.Recordset
        Dim rstModbus As DAO.Recordset
        Dim strSQL As String
        Dim strBuffer As String
        Dim intOffSetSTP1_W1 As Integer
        Dim intOffSetSTP1_W2 As Integer
        Dim intOffSetSTP2_W1 As Integer
        Dim intOffSetSTP2_W2 As Integer

        Try
            blnRetorno = True    'Retorna verdadeiro inicialmente, para a função tratar o erro.

            strBuffer = ""
            intControle = 0
            strSQL = ""

            'Seleciona somente o Modbus.
            rstModbus = Mod_General.gdbTrab.OpenRecordset("C200_Modbus", RecordsetTypeEnum.dbOpenDynaset)

            If rstModbus.EOF = False Then

                Do While rstModbus.EOF = False

                    'Seleciona o Valor do Config.
                    rstDescEqui = Mod_General.gdbTrab.OpenRecordset("SELECT * FROM C200_Config WHERE Modbus_End = " & rstModbus("Modbus_End").Value & ";", RecordsetTypeEnum.dbOpenDynaset)

                    ' A Modbus_End that matches no config row leaves EOF true, so that register is
                    ' skipped and nothing is written for it.
                    If rstDescEqui.EOF = False Then
                        rstDescEqui.Edit()
                        ' The raw word is copied first, and every branch below reads it back from
                        ' this same field and overwrites it, so these assignments must stay in
                        ' this order.
                        rstDescEqui("Valor").Value = rstModbus("Valor").Value

                        ' The four set-point offsets are looked up again for every row, each
                        ' through its own OleDb connection; a failed lookup yields -1.
                        intOffSetSTP1_W1 = MDBFunInt_GetOffsetC200("SPT1_W1")
                        intOffSetSTP1_W2 = MDBFunInt_GetOffsetC200("SPT1_W2")
                        intOffSetSTP2_W1 = MDBFunInt_GetOffsetC200("SPT2_W1")
                        intOffSetSTP2_W2 = MDBFunInt_GetOffsetC200("SPT2_W2")

                        ' Não deve converter os pontos de ajuste
                        If Not (rstModbus("Offset").Value = intOffSetSTP1_W1 Or rstModbus("Offset").Value = intOffSetSTP1_W2 Or rstModbus("Offset").Value = intOffSetSTP2_W1 Or rstModbus("Offset").Value = intOffSetSTP2_W2) Then
                            ' Rows flagged for a decimal point are scaled by pintPontoDecimal;
                            ' unflagged rows go to the Else branch and get only the sign handling.
                            If rstDescEqui("Tempontodecimal").Value Then
                                ' Raw values below &H8000 count as non-negative. For example, raw
                                ' 1234 with one decimal place becomes 123.4.
                                Select Case pintPontoDecimal
                                    ' The cases differ only in the divisor, which is 10 to the
                                    ' power of the case number, and in the number of rounding
                                    ' digits.
                                    Case 0
                                        ' Converte para 0 decimal
                                        If rstDescEqui("Valor").Value < &H8000 Then
                                            rstDescEqui("Valor").Value = rstDescEqui("Valor").Value / 1
                                        Else
                                            rstDescEqui("Valor").Value = -1 * ((&H10000 - rstDescEqui("Valor").Value) / 1)
                                            rstDescEqui("Valor").Value = &H10000 - rstDescEqui("Valor").Value * -1
                                        End If
                                        rstDescEqui("Valor").Value = Math.Round(rstDescEqui("Valor").Value, 0)
                                    Case 1
                                        ' Converte para 1 decimal
                                        If rstDescEqui("Valor").Value < &H8000 Then
                                            rstDescEqui("Valor").Value = rstDescEqui("Valor").Value / 10
                                        Else
                                            ' For raw 65526 with one decimal, 65536 - 65526 = 10,
                                            ' divided by 10 and negated gives -1. The next line
                                            ' computes 65536 - (-1 * -1) = 65535, so the stored
                                            ' value is 65536 plus the signed result.
                                            rstDescEqui("Valor").Value = -1 * ((&H10000 - rstDescEqui("Valor").Value) / 10)
                                            rstDescEqui("Valor").Value = &H10000 - rstDescEqui("Valor").Value * -1
                                        End If
                                        rstDescEqui("Valor").Value = Math.Round(rstDescEqui("Valor").Value, 1)
                                    Case 2
                                        ' Converte para 2 decimais
                                        If rstDescEqui("Valor").Value < &H8000 Then
                                            rstDescEqui("Valor").Value = rstDescEqui("Valor").Value / 100
                                        Else
                                            rstDescEqui("Valor").Value = -1 * ((&H10000 - rstDescEqui("Valor").Value) / 100)
                                            rstDescEqui("Valor").Value = &H10000 - rstDescEqui("Valor").Value * -1
                                        End If
                                        ' Example: raw 65531 with two decimals gives (65536 -
                                        ' 65531) / 100 = 0.05, negated to -0.05, stored as
                                        ' 65535.95, and kept at 65535.95 after rounding.
                                        rstDescEqui("Valor").Value = Math.Round(rstDescEqui("Valor").Value, 2)
                                    Case 3
                                        ' Converte para 3 decimais
                                        If rstDescEqui("Valor").Value < &H8000 Then
                                            rstDescEqui("Valor").Value = rstDescEqui("Valor").Value / 1000
                                        Else
                                            rstDescEqui("Valor").Value = -1 * ((&H10000 - rstDescEqui("Valor").Value) / 1000)
                                            rstDescEqui("Valor").Value = &H10000 - rstDescEqui("Valor").Value * -1
                                        End If
                                        rstDescEqui("Valor").Value = Math.Round(rstDescEqui("Valor").Value, 3)
                                    ' A decimal count outside 0 to 3 leaves the copied raw word
                                    ' unchanged and unrounded.
                                    Case Else
                                End Select
                            Else

                                ' Without a decimal point, raw 65535 gives -1 and then 65536 - 1 =
                                ' 65535, so the stored number keeps the 65536-plus-signed form
                                ' that the download decodes.
                                If rstDescEqui("Valor").Value < &H8000 Then
                                    rstDescEqui("Valor").Value = rstDescEqui("Valor").Value / 1
                                Else
                                    rstDescEqui("Valor").Value = -1 * (&H10000 - rstDescEqui("Valor").Value)
                                    rstDescEqui("Valor").Value = &H10000 - rstDescEqui("Valor").Value * -1
                                End If
                                rstDescEqui("Valor").Value = Math.Round(rstDescEqui("Valor").Value, 0)
                            End If
                        End If
                        ' The update is committed here, and the config recordset is closed below
                        ' whether or not a row was found.
                        rstDescEqui.Update()

                    End If
                    rstDescEqui.Close()
                    rstDescEqui = Nothing

                    rstModbus.MoveNext()
                Loop

            End If
            ' An empty C200_Modbus table comes straight here and the function returns True with
            ' nothing changed.
            rstModbus.Close()
            rstModbus = Nothing
        Catch ex As Exception
            ' rstDescEqui is reset to Nothing after each completed row, so this closes only a
            ' config recordset that was left open partway through a row.
            If rstDescEqui IsNot Nothing Then rstDescEqui.Close()
            If rstModbus IsNot Nothing Then rstModbus.Close()
            blnRetorno = False
        End Try

        Return (blnRetorno)  'Retorna verdadeiro caso sucesso na atualização.

    End Function
    ''' <summary>
    ''' Writes psngValue as text into Valor of the C200_Config row with the given mnemonic, doubling
    ''' single quotes in the mnemonic so it stays one SQL literal. Returns 1 when the statement runs
    ''' and 0 when it throws; a mnemonic that matches no row still returns 1, because the UPDATE
    ''' just affects nothing.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigC200(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try

            ' Preset to 1 so that only an exception from Execute changes the result. CStr formats
            ' the Single with the current culture, so the decimal separator written depends on
            ' regional settings.
            MDBFunInt_UpdateConfigC200 = 1

            ' Update
            gdbTrab.Execute("UPDATE C200_Config SET " & _
                            "Valor = '" & CStr(psngValue) & "'" & _
                            " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception

            MDBFunInt_UpdateConfigC200 = 0

        End Try
    End Function
    ''' <summary>
    ''' Sends the writable (Escrita = -1) configuration words to the device and returns True only if
    ''' every write block and the final date-time message are accepted. Values are turned back into
    ''' raw 16-bit words, grouped into runs of consecutive offsets, and each run is sent as one
    ''' Modbus function 16 write.
    ''' </summary>
    Public Function FunBln_DownConfigC200() As Boolean

        Dim blnReturn As Boolean = False
        Dim intControle As Integer = 0
        Dim strStartReg As String = CStr(0)
        Dim strReadQtty As String = CStr(0)
        Dim strAuth As String = CStr(0)
        Dim strBufferIn As String = CStr(0)
        Dim strBufferOut As String = CStr(0)
        Dim strComando As String = CStr(0)
        Dim strSQL As String = ""
        Dim strWords(0) As String
        Dim blnFirstAddress As Boolean = True
        Dim intRetrans As Integer = 0
        Dim bytNumRetrans As Integer = 0
        Dim intConfItens As Integer = 0
        Dim intNumCaracter As Integer = 0

        Dim rstTemp As DAO.Recordset

        Dim strValorTemp As Single
        Dim intOffSetSTP1_W1 As Integer
        Dim intOffSetSTP1_W2 As Integer
        Dim intOffSetSTP2_W1 As Integer
        Dim intOffSetSTP2_W2 As Integer
        Dim intValor As Integer
        Dim lngIntCont As Long
        Dim decNum As Decimal
        Dim intStartBlock As Integer
        Dim i As Integer
        Dim lngCommSize As Integer
        Dim lngStartReg As Integer
        Dim intNumRead As Integer
        Dim intcntcar As Integer
        Dim intcntblk As Integer
        Dim intcntcomm As Integer
        Dim intcntcomv As Integer
        Dim intIDEqui As Integer
        Dim strNomeEqui As String
        Dim intTam As Short
        Dim strGetDateTime As String
        Dim strBuffer As String
        Dim CharTime As String
        Dim CharDate As String
        Dim intOffWords As Integer

        ' Any runtime error below, database errors included, jumps to lbError with the result
        ' still False.
        On Error GoTo lbError

        FunBln_DownConfigC200 = False

        Application.UseWaitCursor = True
        CharDate = ""
        CharTime = ""

        strNomeEqui = ""
        strGetDateTime = ""

        intOffWords = 0

        ' The configuration name and timestamp are joined now but sent last, after all register
        ' blocks.
        Mod_Comm.Sub_GetConfigurationNameAndDataTime(CharTime, CharDate)
        strGetDateTime = CharTime & CharDate

        Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' Only equipment ID 10 gets a query and two extra progress steps here; the same query text
        ' is built again below for the data pass.
        Select Case intIDEqui
            Case Is = 10
                strBuffer = "SELECT * FROM " & strNomeEqui & "_Config Where Escrita = -1; "
                intOffWords = 2
        End Select

        intStartBlock = 0
        ' This first pass only counts the rows into lngCommSize.
        rstTemp = Mod_General.gdbTrab.OpenRecordset(strBuffer, RecordsetTypeEnum.dbOpenDynaset)
        lngCommSize = 0
        If (rstTemp.EOF = False) Then
            rstTemp.MoveLast()
            lngCommSize = rstTemp.RecordCount
            rstTemp.MoveFirst()
        End If
        rstTemp.Close()
        Application.UseWaitCursor = True

        frmPrgBar.Show()
        Mod_Comm.sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        ' PD01 holds the decimal-place count that the upload used to scale values; here it is read
        ' as a Single and drives the scaling back to raw words.
        strBuffer = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PD01' ;"
        strValorTemp = CSng(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strBuffer, "Mnemonico"))

        intValor = 0
        ReDim strWords(0)

        ' Block grouping below compares each row's offset with the next row's offset in the order
        ' the recordset returns them.
        strBuffer = "SELECT * FROM " & strNomeEqui & "_Config Where Escrita = -1; "
        rstTemp = Mod_General.gdbTrab.OpenRecordset(strBuffer, RecordsetTypeEnum.dbOpenDynaset)

        blnFirstAddress = True
        intcntcar = 0
        intcntblk = 0
        lngStartReg = 0
        strBufferOut = ""
        Do While rstTemp.EOF = False
            lngStartReg = rstTemp("Offset").Value
            ' A null Valor sends 0, and the null test in the next If keeps it out of the
            ' conversion.
            If Not (IsDBNull(rstTemp("Valor").Value)) Then
                intValor = rstTemp("Valor").Value
            Else
                intValor = 0
            End If
            ' Set-point offsets are fetched for every row, and their words are sent exactly as
            ' stored.
            intOffSetSTP1_W1 = Mod_C200.MDBFunInt_GetOffsetC200("SPT1_W1")
            intOffSetSTP1_W2 = Mod_C200.MDBFunInt_GetOffsetC200("SPT1_W2")
            intOffSetSTP2_W1 = Mod_C200.MDBFunInt_GetOffsetC200("SPT2_W1")
            intOffSetSTP2_W2 = Mod_C200.MDBFunInt_GetOffsetC200("SPT2_W2")

            ' Não deve converter para letras, os pontos de ajuste
            If Not (lngStartReg = intOffSetSTP1_W1 Or lngStartReg = intOffSetSTP1_W2 Or lngStartReg = intOffSetSTP2_W1 Or lngStartReg = intOffSetSTP2_W2 Or IsDBNull(rstTemp("Valor").Value)) Then
                ' Stored values below &H8000 are non-negative and, when flagged, are multiplied
                ' back by 10 to the power of PD01: 123.4 with one decimal becomes 1234.
                If rstTemp("Valor").Value < &H8000 Then
                    If rstTemp("TemPontoDecimal").Value Then
                        ' A PD01 outside 0 to 3 matches no case, so intValor keeps the unscaled
                        ' value assigned above.
                        Select Case strValorTemp
                            Case Is = 0
                                intValor = rstTemp("Valor").Value * 1
                            Case Is = 1
                                intValor = rstTemp("Valor").Value * 10
                            Case Is = 2
                                intValor = rstTemp("Valor").Value * 100
                            Case Is = 3
                                intValor = rstTemp("Valor").Value * 1000
                        End Select
                    Else
                        intValor = rstTemp("Valor").Value
                    End If
                Else
                    ' Values at or above &H8000 are in the 65536-plus-signed form written by the
                    ' upload. With one decimal, 65535 gives decNum -1, times 10 is -10, and 65536
                    ' - 10 = 65526, the original raw word.
                    decNum = 0
                    decNum = (&H10000 - rstTemp("Valor").Value) * -1
                    If rstTemp("TemPontoDecimal").Value Then
                        Select Case strValorTemp
                            Case Is = 0
                                intValor = CInt(decNum * 1)
                            Case Is = 1
                                intValor = CInt(decNum * 10)
                            Case Is = 2
                                intValor = CInt(decNum * 100)
                            Case Is = 3
                                intValor = CInt(decNum * 1000)
                        End Select

                        intValor = &H10000 - intValor * -1
                    Else
                        ' Unflagged negatives are rebuilt without scaling: 65535 gives -1 and then
                        ' 65535 again.
                        intValor = CInt(decNum * 1)
                        intValor = &H10000 - intValor * -1
                    End If
                End If
            End If
            ' Only the first block gets its two-byte big-endian start address here; later blocks
            ' get theirs when a gap is found.
            If blnFirstAddress = True Then
                blnFirstAddress = False
                strBufferOut = Chr(lngStartReg \ &H100) & Chr(lngStartReg Mod &H100)
            End If
            ' Each value is appended as two characters, high byte first, and strWords always holds
            ' the current block as built so far.
            strBufferOut = strBufferOut & Chr(intValor \ &H100) & Chr(intValor Mod &H100)
            strWords(intcntblk) = strBufferOut
            rstTemp.MoveNext()
            ' Stops before reading Offset from a position past the last row.
            If rstTemp.EOF = True Then
                Exit Do
            End If
            ' A gap in offsets closes the block. With offsets 5, 6 and 9, block 0 is address 5
            ' plus two words and block 1 is address 9 plus one word.
            If lngStartReg <> rstTemp("Offset").Value - 1 Then
                intcntblk = intcntblk + 1
                ReDim Preserve strWords(intcntblk)
                strBufferOut = Nothing
                lngStartReg = rstTemp("Offset").Value
                strBufferOut = Chr(lngStartReg \ &H100) & Chr(lngStartReg Mod &H100)
            End If
        Loop
        rstTemp.Close()

        ' With intOffWords at 2, the maximum equals the number of blocks plus one, which the block
        ' loop and the single step after it reach exactly.
        Mod_Comm.sub_SettingPartProg(1, intcntblk + intOffWords)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intcntblk + intOffWords
        frmMain.sbStatusBar_Panel3.Visible = True

        lngIntCont = 0

        For intcntcomm = 0 To intcntblk

            Mod_Comm.sub_RxTxImg(False)

            lngIntCont = lngIntCont + 1
            Mod_Comm.sub_UpdatePrgBar(lngIntCont, False)
            frmMain.sbStatusBar_Panel3.Value = lngIntCont
            System.Windows.Forms.Application.DoEvents()


            strBufferOut = ""
            ' Recovers the start address from the first two characters of the block.
            intStartBlock = Asc(Mid$(strWords(intcntcomm), 1, 1)) * &H100 + Asc(Mid$(strWords(intcntcomm), 2, 1))
            ' The register count is half the block length minus the address word. A block holding
            ' an address and two words has 6 characters, which gives 2 registers and a byte count
            ' of 4.
            intNumRead = Len(strWords(intcntcomm)) / 2 - 1
            intNumCaracter = intNumRead * 2
            ' Modbus write-multiple-registers frame: device ID, function &H10, start address and
            ' register count as two bytes each, the byte count as one byte, then the data.
            strBufferOut = Chr(gbytID) & Chr(&H10) & Chr(intStartBlock \ &H100) & Chr(intStartBlock Mod &H100) _
                                & Chr(intNumRead \ &H100) & Chr(intNumRead Mod &H100) & Chr(intNumCaracter) & Mid$(strWords(intcntcomm), 3)
            ' A normal function 16 reply is 8 bytes: ID, function, address, count and two CRC
            ' bytes.
            intTam = 8
            strBufferIn = ""
            ' Up to gbytNumRetrans + 1 attempts. Only a reply of two bytes or less leads to
            ' another attempt; a send failure, a CRC mismatch or an exception reply ends the
            ' function at once.
            For i = 1 To gbytNumRetrans + 1

                ' The attempt number is passed along with the frame; a False return means the
                ' exchange itself failed, and nothing is retried.
                If Mod_Comm.MCO_FunboolEnvRecDado(i, strBufferOut, strBufferIn, intTam, False, 50) = False Then
                    MsgBox(GetStrings(102 + Mod_General.gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + Mod_General.gintLanguage))
                    'Close the Progress Bar
                    frmPrgBar.Close()

                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before its length and CRC are
                    ' checked.
                    Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(strBufferIn)


                    If Len(strBufferIn) > 2 Then

                        If (Mod_Comm.MCO_funbool_ComparaCRC(strBufferIn) = True) Then

                            ' Any function byte other than &H90 counts as success and ends the
                            ' retries for this block. With &H90, the third byte is shown as the
                            ' error code and the write stops.
                            If Asc(Mid$(strBufferIn, 2, 1)) <> &H90 Then
                                Exit For
                            ElseIf (Asc(Mid$(strBufferIn, 2, 1)) = &H90) Then

                                ' &H90 is the Modbus exception form of function &H10 (the function
                                ' code plus &H80). For equipment ID 11, exception code 6 gets its
                                ' own message saying that another user is editing the
                                ' configuration.
                                If intIDEqui = 11 Then

                                    If (Asc(Mid$(strBufferIn, 3, 1))) = 6 Then

                                        MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", MsgBoxStyle.Information)

                                    Else
                                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strBufferIn, 3, 1)) & "", MsgBoxStyle.Information)

                                    End If

                                Else
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strBufferIn, 3, 1)) & "", MsgBoxStyle.Information)

                                End If

                                'Close the Progress Bar
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()

                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function


                            End If

                        Else
                            ' A reply whose CRC does not match aborts the write without retrying.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            'Close the Progress Bar
                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    ' Reached only when an attempt produced a reply of two bytes or less; on the
                    ' last attempt it ends the write.
                    If i > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + Mod_General.gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        'Close the Progress Bar
                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                End If
            Next
        Next

        ' One extra progress step for the date-time message.
        lngIntCont = lngIntCont + 1

        Mod_Comm.sub_UpdatePrgBar(lngIntCont, False)

        frmMain.sbStatusBar_Panel3.Value = lngIntCont
        Dim bytFirmVerMaior As Integer = 0   'verificar também a versão menor. Existem 2 bytes.
        Dim bytFirmVerMenor As Integer = 0
        Dim CodTipoEqui As Integer = 0
        Dim blnVersaoFirm As Boolean

        blnVersaoFirm = Mod_Comm.FunGetFirmwareVersion(bytFirmVerMaior, bytFirmVerMenor, CodTipoEqui)

        ' Firmware 1.1 or later gets the date-time as a function 16 write to address &HAAAA (bytes
        ' 170, 170). The register count is half the text length and the byte count the full
        ' length, so a 20-character string goes as 10 registers and 20 bytes.
        If bytFirmVerMaior > 1 Or (bytFirmVerMaior = 1 And bytFirmVerMenor >= 1) Then

            'Comando para download das datas e versões
            strBufferOut = Chr(gbytID) & Chr(&H10) & Chr(170) & Chr(170) & Chr(Len(strGetDateTime) / 2 / &H100) & Chr(Len(strGetDateTime) / 2 Mod &H100) & Chr(Len(strGetDateTime)) & strGetDateTime

            intTam = 8

        Else
            ' Older firmware takes the device ID, the letter A and the raw date-time text, and
            ' answers with 4 bytes.
            strBufferOut = Chr(gbytID) & "A" & strGetDateTime

            intTam = 4

        End If

        intcntcomv = 0

        strBufferIn = ""
        ' Same retry rules as the block writes: only a reply that is too short is sent again.
        For i = 1 To gbytNumRetrans + 1
            If (Mod_Comm.MCO_FunboolEnvRecDado(i, strBufferOut, strBufferIn, intTam, False, 0) = False) Then
                MsgBox(GetStrings(102 + Mod_General.gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + Mod_General.gintLanguage))
                'Close the Progress Bar
                frmPrgBar.Close()

                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else

                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

                If Len(strBufferIn) > 2 Then

                    ' Any function byte other than &HC1 or &H90 ends the loop as success. An
                    ' &HC1 or &H90 reply is shown as a protocol error and the write stops.
                    If (Mod_Comm.MCO_funbool_ComparaCRC(strBufferIn) = True) Then

                        'verificar o erro do protocolo
                        If (Asc(Mid$(strBufferIn, 2, 1)) <> &HC1) And (Asc(Mid$(strBufferIn, 2, 1)) <> &H90) Then
                            Exit For
                        Else

                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strBufferIn, 3, 1)) & "", MsgBoxStyle.Information)

                            Application.UseWaitCursor = False
                            'Close the Progress Bar
                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function

                        End If

                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)

                        Application.UseWaitCursor = False
                        'Close the Progress Bar
                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                If i > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + Mod_General.gintLanguage), MsgBoxStyle.Information)

                    Application.UseWaitCursor = False
                    'Close the Progress Bar
                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If

        Next

        'Close the Progress Bar
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        ' The result becomes True only on this path.
        FunBln_DownConfigC200 = True

        Application.UseWaitCursor = False

        Exit Function

lbError:
        ' Shows the same text as when retries run out, then closes the progress display.
        MsgBox(GetStrings(99 + Mod_General.gintLanguage))
        'Close the Progress Bar
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function
    ''' <summary>
    ''' The save runs on the default instance frmC200_Config, not on the loop variable, once for
    ''' each open form with that name.
    ''' </summary>
    Sub Mod_AtualizaDBCanalC200()

        'Função para verificar se a tela de configurações do C200 está aberta, para atualizar a mesma com os novos dados.

        Dim i As System.Windows.Forms.Form

        For Each i In My.Application.OpenForms

            Select Case i.Name

                Case "frmC200_Config"
                    'Salva o Modbus do C200
                    Call frmC200_Config.FunBlnSalvarConfigDB_C200()

            End Select

        Next

    End Sub
    ''' <summary>
    ''' Reads the C200 register map from the device into the equipment's _Modbus table, then
    ''' converts it into C200_Config through Mod_Funbool_UpdateUploadC200. Registers are read from
    ''' address 0 in function 3 packets of up to 100, one packet per progress step. Sets gblnUpload
    ''' at the start and returns True only when every packet is stored and the conversion succeeds.
    ''' </summary>
    Public Function FunBlnUploadConfigC200() As Boolean
        'esta função deve fazer a leitura dos dados do equipamento

        Dim lngTotReg As Integer
        Dim lngNumPac As Integer
        Dim lngNumRest As Integer
        Dim lngStartAddr As Integer
        Dim lngIniRead As Integer
        Dim lngCurrent As Integer
        Dim lngNumRead As Integer
        Dim lngTotBytes As Integer
        Dim strBufferIn As String
        Dim strComando As String
        Dim lngCont As Integer
        Dim rstTemp As Recordset
        Dim intTamRXTx As Short
        Dim lngValor As Integer
        Dim lngNumMnemonicos As Integer
        Dim intRetrans As Integer
        Dim strSQL As String
        Dim lngNumPalavra As Integer
        Dim blnPortOpen As Boolean
        Dim strErrorMsg As String
        Dim intIDEqui As Integer
        Dim strNomeEqui As String
        Dim intDecPoints As Integer
        Dim i As Integer

        lngTotReg = 0
        lngNumPac = 0
        lngTotBytes = 0
        lngStartAddr = 0
        lngNumRest = 0
        lngIniRead = 0
        lngCurrent = 0
        lngNumRead = 0
        lngCont = 0
        lngValor = 0
        intDecPoints = 0
        strBufferIn = String.Empty
        strComando = String.Empty
        strSQL = String.Empty
        strErrorMsg = String.Empty
        intRetrans = 0
        lngNumPalavra = 0
        lngNumMnemonicos = 0

        blnPortOpen = False
        FunBlnUploadConfigC200 = False
        gblnUpload = True

        ' Parity text maps to a port setting with 8 data bits and 1 stop bit. Anything other than
        ' EVEN or ODD, compared case-insensitively, means no parity.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnPortOpen = False
        strErrorMsg = Nothing

        ' A True flag from this check is treated as a failure: its message is shown, nothing is
        ' read, and the result stays False.
        MCO_SubChecaPortaCom(blnPortOpen, strErrorMsg)
        If blnPortOpen Then
            MsgBox(strErrorMsg, MsgBoxStyle.Critical, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False

        Else

            ' Serial links are configured from the global baud rate and port number, while
            ' Ethernet links connect instead. A bad port number ends the function with False.
            If (gbytTipoConexao < tipoCONEXAO_ETHERNET) Then
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

                If gblnErrorPortNumber = True Then
                    gblnIsCommPolling.IsCommPoll = False
                    Exit Function
                End If
            ElseIf (gbytTipoConexao = tipoCONEXAO_ETHERNET) Then
                sub_ConnectEneth()
            End If

            Application.UseWaitCursor = True

            frmPrgBar.Show()

            'Se o formulário de configurações estiver aberto, fecha...
            If MGE_CheckIsFormOpened("frmC200_Config") Then

                ' The settings form is closed before the tables it shows are rewritten.
                frmC200_Config.Close()

            End If

            Mod_Comm.sub_EnableImg(True)

            'Exibe o formulário
            frmPrgBar.Show()
            With frmPrgBar
                .imgRXOff.BringToFront()
            End With

            frmMain.sbStatusBar_Panel3.Visible = True

            'Obtém o ID do equipamento
            intIDEqui = 0
            strNomeEqui = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            ' The row count of this table decides how many registers are requested, starting at
            ' address 0.
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] ; "
            rstTemp = Mod_General.gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            'Query para pegar o número de Mnemônicos
            If (rstTemp.EOF = False) Then

                ' MoveLast is needed before RecordCount reports the full count of a dynaset.
                rstTemp.MoveFirst()

                rstTemp.MoveLast()

                lngNumMnemonicos = rstTemp.RecordCount

            End If

            rstTemp.MoveFirst()
            rstTemp.Close()

            strComando = Nothing

            'Número de Packs por Porta
            lngNumPac = lngNumMnemonicos \ 100 + 1

            'Número de registros da última porta que são menos de 100
            lngNumRest = lngNumMnemonicos Mod 100

            'Arruma o Progress Bar
            sub_SettingPartProg(2, lngNumPac)

            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = lngNumPac
            frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

            ' 250 rows give 3 packets of 100, 100 and 50. 200 rows first give 3 packets with a
            ' remainder of 0, and this step cuts that to 2 packets with 100 in the last. 0 rows
            ' keep 1 packet that asks for 0 registers.
            If (lngNumRest = 0) And Not (lngNumPac = 1) Then
                lngNumPac = lngNumPac - 1
                lngNumRest = 100
            End If

            For i = 1 To lngNumPac

                If (i <= lngNumPac - 1) Then
                    ' The start register (i - 1) * 100 is split into high and low bytes, so packet
                    ' 4 starts at 300, sent as 1 and 44. The quantity high byte is always 0, and
                    ' the low byte is 100 here or the remainder in the last packet.
                    lngStartAddr = ((i - 1) * 100) \ 256
                    lngIniRead = ((i - 1) * 100) Mod 256
                    lngNumRead = 0
                    lngNumPalavra = &H64
                    strComando = Chr(gbytID) & Chr(&H3) & Chr(lngStartAddr) & Chr(lngIniRead) & Chr(lngNumRead) & Chr(lngNumPalavra)

                Else
                    If (lngNumPac = 1) And Not (lngNumRest = 0) Then
                        lngStartAddr = ((i - 1) * 100) \ 256
                        lngIniRead = ((i - 1) * 100) Mod 256

                    Else
                        lngStartAddr = ((i - 1) * 100) \ 256
                        lngIniRead = ((i - 1) * 100) Mod 256
                    End If
                    lngNumRead = 0
                    lngNumPalavra = lngNumRest
                    strComando = Chr(gbytID) & Chr(&H3) & Chr(lngStartAddr) & Chr(lngIniRead) & Chr(lngNumRead) & Chr(lngNumPalavra)

                End If

                ' Expected reply length is the ID, function and byte count, two bytes per register
                ' and two CRC bytes: 205 for a full packet.
                intTamRXTx = CShort((lngNumRead * &H100 + lngNumPalavra) * 2 + 5)

                'Soma Contador
                lngCont = lngCont + 1

                sub_UpdatePrgBar(lngCont, False)
                frmMain.sbStatusBar_Panel3.Value = lngCont

                'Faz um laço para o número de Retransmissões
                For intRetrans = 1 To gbytNumRetrans + 1

                    strBufferIn = Nothing

                    sub_RxTxImg(False)

                    ' Only a failed exchange, a CRC mismatch or an &H83 exception (function 3 plus
                    ' &H80) ends the upload. A reply of two bytes or less is retried until the
                    ' attempts run out.
                    If MCO_FunboolEnvRecDado(intRetrans, strComando, strBufferIn, intTamRXTx, False, 100) = False Then
                        MsgBox(GetStrings(102 + Mod_General.gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + Mod_General.gintLanguage))

                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False

                        Application.UseWaitCursor = False

                        Exit Function
                    End If

                    MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

                    'Verifica se o pacote de comunicação possui o tamanho mínimo
                    If Len(strBufferIn) > 2 Then

                        'Verifica se o CRC confere com o pacote de retorno
                        If (MCO_funbool_ComparaCRC(strBufferIn) = True) Then

                            'verificar o erro do protocolo
                            If (Asc(Mid$(strBufferIn, 2, 1)) <> &H83) Then

                                Dim intaux As Integer

                                ' Offset of the first register in this packet; the data covers
                                ' that offset up to the offset plus the number of words minus one.
                                lngTotBytes = ((i - 1) * 100)
                                ' The third byte is the data byte count, and the data itself
                                ' starts at the fourth character.
                                intaux = Asc(Mid$(strBufferIn, 3, 1))

                                'arrumar tamanho
                                strBufferIn = Mid$(strBufferIn, 4, intaux)

                                ' With 200 data bytes in packet 2, rows with Offset 100 through
                                ' 199 are selected.
                                lngTotReg = (lngTotBytes + (intaux / 2 - 1))
                                strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Offset >= " & _
                                                  lngTotBytes & " AND Offset <= " & lngTotReg & " ORDER BY Offset ASC ;"

                                rstTemp = Mod_General.gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                                If rstTemp.EOF = False Then

                                    lngCurrent = 1

                                    ' Rows take the data two bytes at a time, big-endian, in
                                    ' ascending offset order.
                                    Do While rstTemp.EOF = False

                                        rstTemp.Edit()

                                        ' The PD01 word is also kept as the decimal-place count
                                        ' for the conversion step; if PD01 is never read, the
                                        ' count stays 0.
                                        If StrComp(rstTemp("Mnemonico").Value, "PD01", CompareMethod.Text) = 0 Then
                                            intDecPoints = Asc(Mid$(strBufferIn, lngCurrent, 1)) * 256 + Asc(Mid$(strBufferIn, lngCurrent + 1, 1))

                                        End If

                                        lngValor = Asc(Mid$(strBufferIn, lngCurrent, 1)) * 256 + Asc(Mid$(strBufferIn, lngCurrent + 1, 1))

                                        rstTemp("Valor").Value = lngValor
                                        lngCurrent = lngCurrent + 2

                                        rstTemp.Update()
                                        rstTemp.MoveNext()

                                    Loop

                                End If
                                rstTemp.Close()

                                ' A stored packet ends its retry loop.
                                Exit For

                            ElseIf (Asc(Mid$(strBufferIn, 2, 1)) = &H83) Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strBufferIn, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                                'Finaliza o ProgressBar
                                frmPrgBar.Close()

                                Application.UseWaitCursor = False

                                frmMain.sbStatusBar_Panel3.Visible = False
                                ' Both the command sent and the reply received are logged through
                                ' DebugBin.
                                Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strComando))
                                Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))


                                Exit Function

                            End If
                        Else
                            ' A CRC mismatch cancels the upload at once, without retrying.
                            MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                            'Finaliza o ProgressBar
                            frmPrgBar.Close()

                            Application.UseWaitCursor = False

                            frmMain.sbStatusBar_Panel3.Visible = False
                            Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strComando))
                            Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                            Exit Function
                        End If
                    End If
                    ' Reached only when the final attempt produced a reply of two bytes or less.
                    If intRetrans > gbytNumRetrans Then

                        MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                        'Finaliza o ProgressBar
                        frmPrgBar.Close()

                        Application.UseWaitCursor = False

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(strComando))
                        Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                        Exit Function
                    End If

                Next intRetrans  ' fim do for intRetrans

            Next

            'Finaliza update do dados bd
            If Not Mod_Funbool_UpdateUploadC200(intDecPoints) Then
                ' Raw words already written to the _Modbus table stay there, but the upload is
                ' reported as failed.
                MsgBox(GetStrings(110 + Mod_General.gintLanguage), MsgBoxStyle.Critical)
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBlnUploadConfigC200 = False
            Else
                FunBlnUploadConfigC200 = True
            End If

            'Online / Offline
            frmMain.stBarLblOnOff.Text = "Offline"

            'Finaliza o ProgressBar
            frmPrgBar.Close()

            Application.UseWaitCursor = False
            frmMain.sbStatusBar_Panel3.Visible = False

        End If
    End Function
    ''' <summary>
    ''' Returns the Offset stored for a mnemonic in C200_Config, or -1 when the row is missing, its
    ''' Offset is null or any database step throws. Each call opens and disposes its own OleDb
    ''' connection, apart from the DAO database used elsewhere.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetC200(ByVal pstrMnemonico As String) As Integer

        Try

            Dim objConnection As New OleDb.OleDbConnection
            Dim objCommand As New OleDbCommand
            Dim objMyDataReader As OleDbDataReader

            objConnection.ConnectionString = _
                "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            Dim sADOState As ConnectionState
            sADOState = objConnection.State
            If objConnection.State = ConnectionState.Closed Then
                objConnection.Open()
            End If

            objCommand.Connection = objConnection
            ' OleDb binds ? placeholders by position, so the parameter name given below plays no
            ' part in the binding.
            objCommand.CommandText = "SELECT * FROM [C200_Config] WHERE Mnemonico = ?; "
            objCommand.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)
            objMyDataReader = objCommand.ExecuteReader
            ' With no matching row, reading Offset after Read throws, and the Catch returns -1.
            objMyDataReader.Read()

            If Not IsDBNull(objMyDataReader("Offset")) Then
                MDBFunInt_GetOffsetC200 = CInt(objMyDataReader("Offset"))
            Else
                MDBFunInt_GetOffsetC200 = -1
            End If

            objMyDataReader.Close()
            objCommand.Dispose()
            objConnection.Dispose()

        Catch ex As Exception
            MDBFunInt_GetOffsetC200 = -1
        End Try

    End Function
End Module
