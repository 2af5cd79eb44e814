' Moves a device's register settings between the device and the local Trab database over Modbus,
' using two tables prefixed with the current equipment name: _Modbus holds raw register words and
' _Config holds the settings with their offsets and decimal flags. FunBlnUploadConfigXJ102 reads
' every register in blocks of up to 100 with function 3 and stores the raw words in _Modbus. It
' then calls Mod_Funbool_UpdateUploadXJ102 to copy them into _Config, scaled by the decimal places
' read from the ENGDP register. FunBln_DownConfigXJ102 goes the other way: it groups writable
' _Config rows into runs of consecutive offsets, turns them back into raw words, writes each run
' with function 16 and finally writes a title text. Both transfers share the connection globals,
' the retry count gbytNumRetrans and the progress form, which they show at the start and close
' again on the failure and success paths they handle.
Imports System.Data.OleDb

Module Mod_XJ102

    ''' <summary>
    ''' Copies each raw word from _Modbus into the _Config row with the same Modbus_End, converting
    ''' it by that row's Tempontodecimal flag and the decimal places in pintPontoDecimal, of which
    ''' the cases below handle 0 to 3. A _Modbus row with no matching _Config row is skipped, and
    ''' only the first matching _Config row is edited. With any other pintPontoDecimal, flagged rows
    ''' keep the unscaled copy.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadXJ102(ByVal pintPontoDecimal As Integer) As Boolean
        Try

            Mod_Funbool_UpdateUploadXJ102 = True
            Dim prsTrab As DAO.Recordset
            Dim prsConfig As DAO.Recordset, pstrSQLTrab As String = ""
            Dim pintID As Integer = 0
            Dim pstrNomeEqui As String = ""

            ' Sub_GetIDandNomeEqui fills in the equipment name that prefixes every table name used
            ' in this module.
            Call Mod_Comm.Sub_GetIDandNomeEqui(pintID, pstrNomeEqui)

            ' The whole _Modbus table is walked in no stated order, which is enough because each
            ' row is handled on its own. Modbus_End is concatenated into the SQL unquoted, so it
            ' is compared as a number.
            prsConfig = gdbTrab.OpenRecordset(pstrNomeEqui & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If prsConfig.EOF <> True Then
                While prsConfig.EOF <> True
                    prsTrab = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNomeEqui & "_Config] WHERE Modbus_End = " & prsConfig("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If prsTrab.EOF <> True Then

                        ' Valor is overwritten with the raw word first, and the scaling below
                        ' reads it back from the field, so every step works on the new value.
                        prsTrab.Edit()
                        prsTrab("Valor").Value = prsConfig("Valor").Value
                        ' Only rows whose flag converts to True are scaled by pintPontoDecimal. A
                        ' null flag makes CBool throw, which ends the whole pass with False.
                        If CBool(prsTrab("Tempontodecimal").Value) = True Then
                            Select Case pintPontoDecimal
                                Case 0
                                    ' A word below 32768 is divided by 10 to the power of the
                                    ' decimal places; at 0 places the division by 1 leaves it
                                    ' unchanged.
                                    If prsTrab("Valor").Value < 32768 Then
                                        prsTrab("Valor").Value = prsTrab("Valor").Value / 1
                                    Else
                                        prsTrab("Valor").Value = -1 * ((65536 - prsTrab("Valor").Value) / 1)
                                        prsTrab("Valor").Value = 65536 - (prsTrab("Valor").Value * -1)

                                    End If
                                    prsTrab("Valor").Value = Math.Round(prsTrab("Valor").Value, 0)
                                Case 1
                                    If prsTrab("Valor").Value < 32768 Then
                                        prsTrab("Valor").Value = prsTrab("Valor").Value / 10
                                    Else
                                        ' For words of 32768 and above, the same two steps are
                                        ' used in every case. Example: 65526 gives (65536 - 65526)
                                        ' / 10 = 1, so the first step yields -1 and the second
                                        ' yields 65536 - 1 = 65535, which the rounding keeps.
                                        prsTrab("Valor").Value = -1 * ((65536 - prsTrab("Valor").Value) / 10)
                                        prsTrab("Valor").Value = 65536 - (prsTrab("Valor").Value * -1)

                                    End If
                                    ' The rounding keeps as many decimals as the divisor has
                                    ' zeros, e.g. 1234 becomes 123.4.
                                    prsTrab("Valor").Value = Math.Round(prsTrab("Valor").Value, 1)
                                Case 2
                                    If prsTrab("Valor").Value < 32768 Then
                                        prsTrab("Valor").Value = prsTrab("Valor").Value / 100
                                    Else
                                        prsTrab("Valor").Value = -1 * ((65536 - prsTrab("Valor").Value) / 100)
                                        prsTrab("Valor").Value = 65536 - (prsTrab("Valor").Value * -1)

                                    End If
                                    prsTrab("Valor").Value = Math.Round(prsTrab("Valor").Value, 2)
                                Case 3
                                    If prsTrab("Valor").Value < 32768 Then
                                        prsTrab("Valor").Value = prsTrab("Valor").Value / 1000
                                    Else
                                        prsTrab("Valor").Value = -1 * ((65536 - prsTrab("Valor").Value) / 1000)
                                        prsTrab("Valor").Value = 65536 - (prsTrab("Valor").Value * -1)

                                    End If
                                    prsTrab("Valor").Value = Math.Round(prsTrab("Valor").Value, 3)
                            End Select
                        Else

                            ' Unflagged rows keep the whole raw word, since dividing by 1 and
                            ' rounding to 0 places leaves it unchanged.
                            If prsTrab("Valor").Value < 32768 Then
                                prsTrab("Valor").Value = prsTrab("Valor").Value / 1
                            Else
                                ' These two steps cancel out, so values of 32768 and above keep
                                ' their unsigned 0..65535 form.
                                prsTrab("Valor").Value = -1 * (65536 - prsTrab("Valor").Value)
                                prsTrab("Valor").Value = 65536 - (prsTrab("Valor").Value * -1)

                            End If
                            prsTrab("Valor").Value = Math.Round(prsTrab("Valor").Value, 0)
                        End If
                        prsTrab.Update()

                    End If
                    ' prsTrab is closed for every _Modbus row, matched or not, before moving on.
                    prsTrab.Close()
                    prsConfig.MoveNext()
                End While
            End If
            prsConfig.Close()

        Catch ex As Exception
            ' Any exception, such as a missing table or a failed Edit, makes the result False.
            ' Rows updated before the failure keep their new values, as no transaction is begun
            ' here.
            Mod_Funbool_UpdateUploadXJ102 = False
        End Try

    End Function

    ''' <summary>
    ''' Runs one UPDATE that sets Valor on every _Config row whose Mnemonico matches. It returns 1
    ''' when the statement runs without an exception and 0 otherwise, so the result does not say
    ''' whether any row matched.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigXJ102(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        'Atualiza o banco (trabalho) com o valor do registrador passado (se existir)  
        '-------------------------------------------------------------------------------------------------------------------------
        Dim pintID As Integer = 0
        Dim pstrNomeEqui As String = ""

        Try

            Call Mod_Comm.Sub_GetIDandNomeEqui(pintID, pstrNomeEqui)

            MDBFunInt_UpdateConfigXJ102 = 1
            ' Doubling single quotes keeps a mnemonic that contains a quote inside its SQL
            ' literal. The Single is concatenated into a quoted literal, so the column receives
            ' its text form in the current culture's format.
            gdbTrab.Execute("UPDATE [" & pstrNomeEqui & "_Config] SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch ex As Exception
            MDBFunInt_UpdateConfigXJ102 = 0
        End Try
    End Function

    ''' <summary>
    ''' Writes every _Config row marked Escrita = -1 to the device, one function-16 frame per run of
    ''' consecutive offsets. It then writes pstrTitleAndLast, either as registers or with function
    ''' 0x41 depending on the firmware version. It returns True only when every write is
    ''' acknowledged; each failure shows a message, hides the progress displays and returns False.
    ''' </summary>
    Public Function FunBln_DownConfigXJ102() As Boolean
        '*******************************************************************************
        'Data: 09/03/09
        'Descricao: Download da config do xj102
        '*******************************************************************************

        '-------------------------------------------------------------------------------------------------------------------------
        Dim pintResp As Integer
        Dim pstrMsgTemp As String
        Dim pblnPrim As Boolean
        Dim pbytCont As Integer
        Dim pintByteHigh As Integer
        Dim pintByteLow As Integer
        Dim pintTot As Integer = 0
        Dim pintTotFinal As Integer = 0
        Dim pintReg1 As Integer = 0
        Dim pintReg2 As Integer
        Dim pfloatPontoDecimal As Single
        Dim pstrOffSet As String
        Dim pstrSQLTrab As String
        Dim pstrSQLConfig As String
        Dim pstrBytesToSend As String
        Dim pintID As Integer = 0
        Dim pstrNomeEqui As String = ""
        Dim pintStep As Integer = 0
        Dim pitemcount As Integer = 0
        Dim pintCountRegPerBlock As Integer = 0
        Dim pintTempLogHigh As Integer
        Dim pintTempLogLow As Integer
        Dim pintOffSet As Integer = 0
        Dim plngStep As Long
        Dim prsTrab As DAO.Recordset
        Dim psngPontoDecimal As Single
        Dim pintNewValue As Integer
        Dim pdecNewValue As Decimal
        Dim plngBlockCount As Integer
        Dim pintLenVelBlock As Integer
        Dim pintPointerStep As Integer
        Dim pbytLenPointer As Integer
        Dim pstrNewConfig As String
        Dim pdecValue As Decimal
        Dim pAux As Integer = 0
        Dim pMaxStep As Integer = 0

        ' Any runtime error from here on jumps to L0. The result stays False there, because it is
        ' set just below and changed only at the very end.
        On Error GoTo L0

        FunBln_DownConfigXJ102 = False

        Application.UseWaitCursor = True

        Dim pstrConfigTitle As String = ""
        Dim pstrConfigLast As String = ""
        Dim pstrTitleAndLast As String = ""
        Dim pstrModbusEnd As String = ""

        Call Mod_Comm.Sub_GetConfigurationNameAndDataTime(pstrConfigTitle, pstrConfigLast)

        ' The joined title and date text is written to the device after all register packets.
        pstrTitleAndLast = pstrConfigTitle & pstrConfigLast

        Call Mod_Comm.Sub_GetIDandNomeEqui(pintID, pstrNomeEqui)

        'Manda carregar config do XJ102 
        '------------------------------------------------------------------------------------------------
        pstrSQLConfig = "SELECT * FROM [" & pstrNomeEqui & "_Config] Where Escrita = -1 ORDER BY Offset ASC; "

        pintCountRegPerBlock = 2

        pintStep = 0

        pstrSQLTrab = "SELECT * FROM [" & pstrNomeEqui & "_Config] Where Escrita = -1 ORDER BY Offset ASC; "
        prsTrab = gdbTrab.OpenRecordset(pstrSQLTrab, DAO.RecordsetTypeEnum.dbOpenDynaset)


        pintTotFinal = 0
        If prsTrab.EOF = False Then
            prsTrab.MoveLast()
            pintTotFinal = prsTrab.RecordCount
            prsTrab.MoveFirst()
        End If

        prsTrab.Close()

        Application.UseWaitCursor = True
        frmPrgBar.Show()
        '==============================================================================
        'Alteraçao Inclusao botao LEDS TX RX 22/07/2016                              '|
        '==============================================================================
        Call sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        '==============================================================================
        'Termino Alteraçao Inclusao botao LEDS TX RX 22/07/2016                      '|
        '==============================================================================
        '======================================================
        pstrSQLTrab = "SELECT * FROM [" & pstrNomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;"

        ' The ENGDP row supplies the decimal places used below to turn edited values back into raw
        ' words. It is read once for the whole download, and the Select Case blocks handle only 0
        ' to 3.
        pfloatPontoDecimal = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSQLTrab, "Mnemonico")

        '======================================================
        Dim pintID102 As Integer
        pintID102 = 0
        ' pbytPacket holds one string per packet: two characters of big-endian start offset,
        ' followed by two characters per register value. It grows by one slot each time the offset
        ' sequence breaks.
        Dim pbytPacket() As String
        ReDim pbytPacket(0)

        Dim pintPacket As Integer = 0
        '=======================================================
        pintPacket = 0
        ' Ordering by Offset is what lets consecutive rows merge into one packet below.
        pstrSQLConfig = "SELECT * FROM " & pstrNomeEqui & "_Config Where Escrita = -1 ORDER BY Offset ASC; "

        prsTrab = gdbTrab.OpenRecordset(pstrSQLConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)
        pblnPrim = True
        pintReg1 = 0
        pintReg2 = 0
        pintNewValue = 0
        pstrBytesToSend = ""
        Dim pintLastOffSet As Integer = 0

        While prsTrab.EOF = False

            pintNewValue = 0

            'Pego o off Set
            pintOffSet = prsTrab("Offset").Value

            If pintOffSet = 20 Then
                pintOffSet = 20
            End If
            'Seleciono o que eu quero tirar do valor

            If IsDBNull(prsTrab("Valor").Value) = False Then
                ' A null Valor is sent as 0. Otherwise the row's value is the starting point, and
                ' assigning a non-whole value to this Integer rounds it.
                pintNewValue = prsTrab("Valor").Value
            Else
                pintNewValue = 0
            End If
            pdecNewValue = 0

            If IsDBNull(prsTrab("Valor").Value) = True Then
                ' A null value is sent as 0.
            ElseIf prsTrab("Valor").Value < 32768 Then

                ' Values below 32768 are non-negative words. A flagged row is multiplied by 10 to
                ' the power of the decimal places, e.g. 123.4 at one place becomes 1234.
                If CBool(prsTrab("TemPontoDecimal").Value) = True Then

                    Select Case pfloatPontoDecimal
                        Case 0
                            pintNewValue = prsTrab("Valor").Value * 1

                        Case 1
                            pintNewValue = prsTrab("Valor").Value * 10

                        Case 2
                            pintNewValue = prsTrab("Valor").Value * 100

                        Case 3
                            pintNewValue = prsTrab("Valor").Value * 1000
                    End Select
                Else
                    pintNewValue = prsTrab("Valor").Value
                End If
            Else
                ' Values of 32768 and above become negative first, as -(65536 - v), e.g. 65535
                ' gives -1.
                pdecNewValue = (65536 - prsTrab("Valor").Value) * -1

                If CBool(prsTrab("TemPontoDecimal").Value) = True Then

                    Select Case pfloatPontoDecimal
                        Case 0
                            pintNewValue = pdecNewValue * 1

                        Case 1
                            pintNewValue = pdecNewValue * 10

                        Case 2
                            pintNewValue = pdecNewValue * 100

                        Case 3
                            pintNewValue = pdecNewValue * 1000
                    End Select

                    ' Adding the scaled negative to 65536 gives an unsigned word again. Example at
                    ' one decimal place: 65535 becomes -1, then -10, then 65536 - 10 = 65526.
                    pintNewValue = 65536 - (pintNewValue * -1)

                Else

                    ' Unflagged rows go through the same two steps without scaling, which gives
                    ' back the original word: 40000 becomes -25536 and then 40000 again.
                    pintNewValue = pdecNewValue * 1
                    pintNewValue = 65536 - (pintNewValue * -1)

                End If


            End If

            ' Only the very first row writes the start-offset header here; later packets get their
            ' header where the offset sequence breaks below.
            If pblnPrim = True Then
                pblnPrim = False
                pstrBytesToSend = Chr(pintOffSet \ 256) & Chr(pintOffSet Mod 256)
            End If

            ' Each value is appended as a high byte and then a low byte, so the split assumes
            ' pintNewValue is an unsigned word from 0 to 65535.
            pstrBytesToSend = pstrBytesToSend & Chr(pintNewValue \ 256) & Chr(pintNewValue Mod 256)

            ' The current slot is overwritten with the growing string on every row, so it always
            ' holds the packet built so far.
            pbytPacket(pintPacket) = pstrBytesToSend

            prsTrab.MoveNext()
            If prsTrab.EOF = True Then
                Exit While
            End If

            ' The row just handled is compared with the next one, and a next offset exactly one
            ' higher joins the current packet. Example: offsets 10, 11, 12 and 20 give one packet
            ' starting at 10 with three values and another starting at 20 with one value. A
            ' repeated offset also starts a new packet.
            If pintOffSet = prsTrab("Offset").Value - 1 Then
                'Se o de baixo é realmente o próximo, então nao o processe.
            Else
                'Caso contrario o registro deve ser tratado diferentemente... pegamos ele e iniciamos outro pacote.
                'Reinicio o ponteiro de pacote.... 
                'aumento o contador para criar um novo ponteiro.
                pintPacket = pintPacket + 1
                ReDim Preserve pbytPacket(pintPacket)
                pstrBytesToSend = Nothing
                pintOffSet = prsTrab("Offset").Value
                pstrBytesToSend = Chr(pintOffSet \ 256) & Chr(pintOffSet Mod 256)
                'Pego o novo cabeçalho
            End If
        End While
        prsTrab.Close()

        ' There are pintPacket + 1 packets plus one step for the title write, so a range of
        ' pintPacket + 2 matches the final step count. Example: two packets take steps 1 and 2 in
        ' the loop and step 3 afterwards.
        Call Mod_Comm.sub_SettingPartProg(1, (pintPacket + pintCountRegPerBlock))

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = (pintPacket + pintCountRegPerBlock)
        frmMain.sbStatusBar_Panel3.Visible = True

        plngStep = 0

        For pintID102 = 0 To pintPacket

            Call sub_RxTxImg(False)
            plngStep = plngStep + 1
            Call Mod_Comm.sub_UpdatePrgBar(plngStep, False)

            frmMain.sbStatusBar_Panel3.Value = plngStep
            Application.DoEvents()
            pstrBytesToSend = ""

            ' The first two characters decode back into the start offset, and the rest are values
            ' at two characters per register. Example: an 8-character packet gives 8 / 2 - 1 = 3
            ' registers and 6 data bytes.
            pintOffSet = Asc(Mid(pbytPacket(pintID102), 1, 1)) * 256 + Asc(Mid(pbytPacket(pintID102), 2, 1))
            pbytLenPointer = Len(pbytPacket(pintID102)) / 2 - 1 '1 a menos
            pintLenVelBlock = pbytLenPointer * 2

            ' The frame follows the Modbus write-multiple-registers layout: slave ID, function 16,
            ' start address, register count, byte count, then data. The byte count takes a single
            ' character, so a run is expected to stay within 127 registers.
            pstrBytesToSend = Chr(Mod_Comm.gbytID) & Chr(16) & Chr(pintOffSet \ 256) & Chr(pintOffSet Mod 256) & Chr(pbytLenPointer \ 256) & Chr(pbytLenPointer Mod 256) & Chr(pintLenVelBlock) & Mid(pbytPacket(pintID102), 3)

            ' 8 matches the length of a Modbus write acknowledgement: ID, function, address, count
            ' and two CRC bytes.
            pintTotFinal = 8

            System.Threading.Thread.Sleep(10)

            pstrMsgTemp = ""
            ' The loop makes up to gbytNumRetrans + 1 attempts. Only a reply of two characters or
            ' fewer leads to another try; a send failure, a CRC mismatch or an exception reply
            ' ends the function at once.
            For pAux = 1 To gbytNumRetrans + 1

                If MCO_FunboolEnvRecDado(pAux, pstrBytesToSend, pstrMsgTemp, pintTotFinal, False, 100) = False Then

                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))

                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else

                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        Application.DoEvents()
                    End If

                    Call Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(pstrMsgTemp)
                    If Len(pstrMsgTemp) > 2 Then

                        If Mod_Comm.MCO_funbool_ComparaCRC(pstrMsgTemp) = True Then

                            ' 0x90 is function 16 with the high bit set, the Modbus exception
                            ' reply, and its third byte, the exception code, is shown to the user.
                            If Asc(Mid(pstrMsgTemp, 2, 1)) <> &H90 Then
                                'Saiu do while sem erro
                                Exit For
                            Else
                                If Asc(Mid(pstrMsgTemp, 2, 1)) = &H90 Then
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(pstrMsgTemp, 3, 1)) & "", MsgBoxStyle.Information)

                                End If

                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                End If

                ' A usable reply leaves through Exit For before this test, so passing it on the
                ' last attempt means none arrived.
                If pAux > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Next

        plngStep = plngStep + 1
        Call Mod_Comm.sub_UpdatePrgBar(plngStep, False)

        frmMain.sbStatusBar_Panel3.Value = plngStep

        Dim pintVerAt As Integer = 0
        Dim pintVerMin As Integer = 0
        Dim pintBuild As Integer = 0
        Dim pblnLibTrue As Boolean = False

        ' Only the returned version numbers choose the frame format.
        pblnLibTrue = FunGetFirmwareVersion(pintVerAt, pintVerMin, pintBuild)

        ' Because pintVerMin >= 0 holds for any non-negative minor, every major version of 1 or
        ' more, e.g. 1.0, takes this branch.
        If pintVerAt > 1 Or (pintVerAt = 1 And pintVerMin >= 0) Then
            ' The text is written as registers at address 0xAAAA, two characters per register.
            ' Example: 40 characters give a count of 20 registers and a byte count of 40, so the
            ' text is expected to have even length.
            pstrBytesToSend = Chr(Mod_Comm.gbytID) & Chr(16) & Chr(&HAA) & Chr(&HAA) & Chr(CInt(Len(pstrTitleAndLast) / 2 / 256)) & Chr(CInt(Len(pstrTitleAndLast) / 2 Mod 256)) & Chr(Len(pstrTitleAndLast)) & (pstrTitleAndLast)
            pintTotFinal = 8
        Else
            ' For older firmware, function 0x41 is followed directly by the text, with no address
            ' or count fields.
            pstrBytesToSend = Chr(Mod_Comm.gbytID) & Chr(&H41) & pstrTitleAndLast
            pintTotFinal = 4
        End If

        pAux = 0
        pstrMsgTemp = ""

        For pAux = 1 To gbytNumRetrans + 1
            If MCO_FunboolEnvRecDado(pAux, pstrBytesToSend, pstrMsgTemp, pintTotFinal, False, 0) = False Then

                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else

                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    Application.DoEvents()
                End If

                Call Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(pstrMsgTemp)

                If Len(pstrMsgTemp) > 2 Then

                    If Mod_Comm.MCO_funbool_ComparaCRC(pstrMsgTemp) = True Then
                        ' 0xC1 (0x41 with the high bit set) and 0x90 are both treated as exception
                        ' replies, which covers either frame type.
                        If Asc(Mid(pstrMsgTemp, 2, 1)) <> (&HC1) AndAlso Asc(Mid(pstrMsgTemp, 2, 1)) <> (&H90) Then
                            'Saiu do while sem erro
                            Exit For
                        Else
                            If Asc(Mid(pstrMsgTemp, 2, 1)) = (&HC1) OrElse Asc(Mid(pstrMsgTemp, 2, 1)) = (&H90) Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(pstrMsgTemp, 3, 1)) & "", MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            End If

            If pAux > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next
        ' This point is reached only after every packet and the title write were acknowledged.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_DownConfigXJ102 = True

        Application.UseWaitCursor = False

        Exit Function

' L0 hides the progress displays the same way the other failure paths do.
L0:

        MsgBox(GetStrings(99 + gintLanguage), vbOKOnly)

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Walks the open forms and, for one named frmXJ102_Config, calls FunBlnSalvarConfigDB_XJ102 on
    ''' the default frmXJ102_Config instance. Its result is ignored, and nothing happens when that
    ''' form is not open.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalXJ102()
        Dim frmAbrir As System.Windows.Forms.Form

        For Each frmAbrir In My.Application.OpenForms
            Select Case frmAbrir.Name
                Case "frmXJ102_Config"
                    With frmXJ102_Config
                        ' Update DB Back-End
                        .FunBlnSalvarConfigDB_XJ102()
                    End With
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Reads the registers counted in _Modbus from the device and stores each raw word there, then
    ''' fills _Config through Mod_Funbool_UpdateUploadXJ102 using the ENGDP value. It returns True
    ''' only when every block was read and that conversion succeeded. There is no error handler, so
    ''' exceptions raised here reach the caller.
    ''' </summary>
    Public Function FunBlnUploadConfigXJ102() As Boolean

        FunBlnUploadConfigXJ102 = False
        Dim pblnResp As Boolean = False
        Dim pintResp As Integer
        Dim pintTentativas As Integer = 0
        Dim pintTot As Integer = 0
        Dim pintTotReg As Integer = 0
        Dim pintNumBlocos As Integer = 0
        Dim pintNumRegBlock As Integer = 0
        Dim pintNumRegLastBlock As Integer = 0
        Dim pintNumBytesWriteBlock As Integer = 0
        Dim pintStart As Integer = 0
        Dim pintStartByteHigh As Integer = 0
        Dim pintStartByteLow As Integer = 0
        Dim pintNumRegHigh As Integer = 0
        Dim pintNumRegLow As Integer = 0
        Dim pintNumBytesHigh As Integer = 0
        Dim pintNumBytesLow As Integer = 0
        Dim plngStep As Long = 0
        Dim pintNumBytesSend As Integer = 0
        Dim pintTotBytesRet As Integer
        Dim prsTrab As DAO.Recordset
        Dim prsConfig As DAO.Recordset
        Dim pstrMsgOut As String = String.Empty
        Dim pstrMsgIn As String = String.Empty
        Dim pstrSQL As String = String.Empty
        Dim pstrCanal As String = String.Empty
        Dim pintID As Integer = 0
        Dim pstrNomeEqui As String = String.Empty
        Dim pVelocidade As Integer = 0
        Dim pMemTemp As Integer = 0
        Dim pintPontoDecimal As Integer
        Dim pstrSQLTrab As String
        Dim pintBlockOffSetCount As Integer
        Dim pintReal As Integer
        Dim pintByteIndex As Integer = 0
        Dim pintValor As Integer = 0

        Dim pstrConfigTitle As String = ""
        Dim pstrConfigLast As String = ""
        Dim pstrTitleAndLast As String = ""
        Dim pstrModbusEnd As String = ""

        ' The port setting is parity, 8 data bits and 1 stop bit. Any parity text other than EVEN
        ' or ODD, compared without regard to case, gives no parity.
        gblnUpload = True 'True = Upload False = Download
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim blnErrorPortNumber As Boolean = False
        Dim strswMsg As String = Nothing

        ' Port problems come back through the ByRef arguments. On error the polling flag is
        ' cleared and the function returns False before any progress UI is shown.
        MCO_SubChecaPortaCom(blnErrorPortNumber, strswMsg)
        If blnErrorPortNumber = True Then
            MsgBox(strswMsg, MsgBoxStyle.Critical, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        Else
            ' Serial links reconfigure the port and Ethernet connects; connection types above
            ' Ethernet do neither. gblnErrorPortNumber is checked after MCO_AjustaPorta to stop on
            ' a failed port setup.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Call Mod_Comm.MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
                If gblnErrorPortNumber = True Then
                    gblnIsCommPolling.IsCommPoll = False
                    Exit Function
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                Call sub_ConnectEneth()
            End If

            Application.UseWaitCursor = True
            frmPrgBar.Show()

            If MGE_CheckIsFormOpened("frmXJ102_Config") = True Then
                frmXJ102_Config.Close()
            End If
            '==============================================================================
            'Alteraçao Inclusao botao LEDS TX RX 22/07/2016                              '|
            '==============================================================================
            Call sub_EnableImg(True)
            '==============================================================================
            'Termino Alteraçao Inclusao botao LEDS TX RX 22/07/2016                      '|
            '==============================================================================

            frmPrgBar.Show()

            With frmPrgBar
                .imgRXOff.BringToFront()
            End With
            frmMain.sbStatusBar_Panel3.Visible = True

            pintID = 0
            pstrNomeEqui = ""
            Call Mod_Comm.Sub_GetIDandNomeEqui(pintID, pstrNomeEqui)
            '-----------------------------------------------------------------------------------------------------------------------
            pstrSQL = "SELECT * FROM [" & pstrNomeEqui & "_Modbus] ORDER BY Offset ASC; "

            ' Only the row count is used here. Blocks always start at offset 0 and step by 100, so
            ' the rows are expected to cover offsets 0 to count - 1.
            prsConfig = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If prsConfig.EOF = False Then
                prsConfig.MoveFirst()
                prsConfig.MoveLast()
                pintNumRegLastBlock = prsConfig.RecordCount
            End If
            prsConfig.MoveFirst()
            prsConfig.Close()
            pstrMsgOut = Nothing
            ' Example: 250 rows give 250 \ 100 + 1 = 3 blocks, with 50 registers in the last one.
            ' 200 rows give 3 blocks and 0, which the check below turns into 2 blocks of 100.
            pintNumBlocos = CInt(pintNumRegLastBlock \ 100) + 1
            pintNumRegLastBlock = pintNumRegLastBlock Mod 100

            Call sub_SettingPartProg(2, pintNumBlocos)

            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = pintNumBlocos
            frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage) 'Realizando Upload das configurações!

            ' An empty table stays as one block of 0 registers, because the adjustment applies
            ' only when there is more than one block.
            If pintNumRegLastBlock = 0 And pintNumBlocos <> 1 Then
                pintNumBlocos = pintNumBlocos - 1
                pintNumRegLastBlock = 100
            End If

            For pintBlockOffSetCount = 1 To pintNumBlocos
                If pintBlockOffSetCount <= pintNumBlocos - 1 Then
                    ' The start address is (block - 1) * 100, split into high and low bytes; e.g.
                    ' block 3 starts at 200, which is high 0 and low 200.
                    pintStartByteHigh = ((pintBlockOffSetCount - 1) * 100) \ 256
                    pintStartByteLow = ((pintBlockOffSetCount - 1) * 100) Mod 256
                    pintNumRegHigh = 0
                    pintNumRegLow = 100
                    pstrMsgOut = Chr(gbytID) & Chr(3) & Chr(pintStartByteHigh) & Chr(pintStartByteLow) & Chr(pintNumRegHigh) & Chr(pintNumRegLow)
                Else

                    If pintNumBlocos = 1 And pintNumRegLastBlock <> 0 Then
                        pintStartByteHigh = ((pintBlockOffSetCount - 1) * 100) \ 256
                        pintStartByteLow = ((pintBlockOffSetCount - 1) * 100) Mod 256
                    Else
                        pintStartByteHigh = ((pintBlockOffSetCount - 1) * 100) \ 256
                        pintStartByteLow = ((pintBlockOffSetCount - 1) * 100) Mod 256
                    End If

                    pintNumRegHigh = 0
                    pintNumRegLow = pintNumRegLastBlock
                    pstrMsgOut = Chr(gbytID) & Chr(3) & Chr(pintStartByteHigh) & Chr(pintStartByteLow) & Chr(pintNumRegHigh) & Chr(pintNumRegLow)

                End If

                ' A read reply holds ID, function, byte count, two bytes per register and two CRC
                ' bytes, e.g. 100 registers give 205 bytes.
                pintNumBytesSend = ((((pintNumRegHigh * 256) + pintNumRegLow) * 2) + 5)
                ' pintReal starts at 0 and counts the blocks sent, driving both progress displays.
                pintReal = pintReal + 1
                Call sub_UpdatePrgBar(pintReal, False)

                frmMain.sbStatusBar_Panel3.Value = pintReal

                For pintTot = 1 To gbytNumRetrans + 1
                    pstrMsgIn = Nothing
                    Call sub_RxTxImg(False)
                    pblnResp = MCO_FunboolEnvRecDado(pintTot, pstrMsgOut, pstrMsgIn, pintNumBytesSend, False, 100)

                    If pblnResp = False Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Title:=GetStrings(103 + gintLanguage)) 'Erro no Upload da configuração!
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        Exit Function
                    Else
                        Call MCO_Sub_GeraCRC_TCP_Com(pstrMsgIn)
                        If Len(pstrMsgIn) > 2 Then
                            If MCO_funbool_ComparaCRC(pstrMsgIn) = True Then
                                ' Any function byte other than 0x83 is taken as data; 0x83 is
                                ' function 3 with the high bit set, the Modbus exception reply.
                                If Asc(Mid(pstrMsgIn, 2, 1)) <> (&H83) Then

                                    'Saiu do while sem erro
                                    pMemTemp = (pintBlockOffSetCount - 1) * 100
                                    ' The third byte is the data byte count and the data starts at
                                    ' the fourth character. pintTotReg is the last offset the data
                                    ' covers, e.g. 200 data bytes in block 2 cover offsets 100 to
                                    ' 199.
                                    pintTotBytesRet = Asc((Mid(pstrMsgIn, 3, 1)))
                                    pstrMsgIn = Mid(pstrMsgIn, 4, pintTotBytesRet)
                                    pintTotReg = CInt(pMemTemp + ((pintTotBytesRet / 2) - 1))
                                    pstrSQLTrab = "SELECT * FROM [" & pstrNomeEqui & "_Modbus] WHERE Offset >= " & pMemTemp & " AND Offset <= " & pintTotReg & " ORDER BY Offset ASC ;"
                                    prsTrab = gdbTrab.OpenRecordset(pstrSQLTrab, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                    If prsTrab.EOF = False Then
                                        ' Word pairs go to the rows in Offset order, not by each
                                        ' row's own offset, so the rows in the range are expected
                                        ' to have no gaps or repeats.
                                        pintByteIndex = 1
                                        'Enquanto nao for Final de arquivo
                                        While (prsTrab.EOF = False)

                                            prsTrab.Edit()

                                            ' The ENGDP word is also kept as the decimal places
                                            ' for the conversion that runs after all blocks. If no
                                            ' block contains it, pintPontoDecimal keeps its
                                            ' default of 0.
                                            If StrComp(prsTrab("Mnemonico").Value, "ENGDP", CompareMethod.Text) = 0 Then
                                                pintPontoDecimal = (Asc(Mid(pstrMsgIn, pintByteIndex, 1)) * 256) + Asc(Mid(pstrMsgIn, pintByteIndex + 1, 1))
                                            End If

                                            pintValor = (Asc(Mid(pstrMsgIn, pintByteIndex, 1)) * 256) + Asc(Mid(pstrMsgIn, pintByteIndex + 1, 1))


                                            ' The raw unsigned word, 0 to 65535, is stored as it
                                            ' is; signed and decimal handling happens later in
                                            ' Mod_Funbool_UpdateUploadXJ102.
                                            prsTrab("Valor").Value = pintValor
                                            pintByteIndex = pintByteIndex + 2
                                            prsTrab.Update()

                                            prsTrab.MoveNext()
                                        End While
                                    End If
                                    prsTrab.Close()

                                    Exit For
                                Else
                                    If Asc(Mid(pstrMsgIn, 2, 1)) = (&H83) Then
                                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(pstrMsgIn, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                                        frmPrgBar.Close()

                                        Application.UseWaitCursor = False
                                        frmMain.sbStatusBar_Panel3.Visible = False
                                        ' The sent and received frames are logged through DebugBin
                                        ' before returning, as on the other read failures.
                                        Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(pstrMsgOut))
                                        Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(pstrMsgIn))
                                        Exit Function
                                    End If
                                End If
                            Else
                                MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                                frmPrgBar.Close()

                                Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(pstrMsgOut))
                                Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(pstrMsgIn))
                                Exit Function
                            End If
                        End If
                    End If
                    ' Only a reply of two characters or fewer reaches this test without leaving
                    ' the loop or the function. After the last attempt, the upload stops with
                    ' False.
                    If pintTot > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                        frmPrgBar.Close()

                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_General.Mod_SubRegistraLogError("BufferOut: " & DebugBin(pstrMsgOut))
                        Mod_General.Mod_SubRegistraLogError("BufferIn: " & DebugBin(pstrMsgIn))
                        Exit Function
                    End If
                Next
            Next

            ' The conversion runs once, after all blocks, because the ENGDP value it needs can
            ' arrive in any block. If it fails, the raw words stay in _Modbus and the result is
            ' False.
            If Mod_Funbool_UpdateUploadXJ102(pintPontoDecimal) = False Then
                MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)

                frmMain.sbStatusBar_Panel3.Visible = False
                FunBlnUploadConfigXJ102 = False

            Else
                FunBlnUploadConfigXJ102 = True

            End If

            ' The status text is set to Offline whichever way the conversion ended.
            frmMain.stBarLblOnOff.Text = "Offline"
            frmPrgBar.Close()
            Application.UseWaitCursor = False
            frmMain.sbStatusBar_Panel3.Visible = False
        End If

    End Function

    ''' <summary>
    ''' This returns the register offset for a mnemonic. It returns -1 when the offset is null, when
    ''' no row matches, or when any other error occurs.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetXJ102(ByVal pstrMnemonico As String) As Integer
        ' Uses its own OleDb connection to Trab.mdb rather than gdbTrab. The mnemonic is passed as
        ' a positional ? parameter, while the table name is concatenated because SQL cannot take
        ' it as a parameter.
        Try
            '-------------------------------------------------------------------------------------------------------------------------
            Dim comTrab As OleDbCommand
            Dim conTrab As OleDbConnection
            Dim rstSystem As OleDbDataReader
            Dim conStatus As ConnectionState
            Dim pID As Integer = 0
            Dim pstrNomeEqui As String = ""

            Call Mod_Comm.Sub_GetIDandNomeEqui(pID, pstrNomeEqui)

            conTrab = New OleDbConnection
            comTrab = New OleDbCommand
            conTrab.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            conStatus = conTrab.State
            If conTrab.State = ConnectionState.Closed Then conTrab.Open()
            comTrab.Connection = conTrab

            comTrab.CommandText = "SELECT * FROM [" & pstrNomeEqui & "_Config] WHERE Mnemonico = ?; "
            comTrab.Parameters.AddWithValue("?", pstrMnemonico)

            rstSystem = comTrab.ExecuteReader

            If rstSystem.Read() = False Then
                MDBFunInt_GetOffsetXJ102 = -1
            ElseIf IsDBNull(rstSystem!Offset) = False Then
                MDBFunInt_GetOffsetXJ102 = rstSystem!Offset
            Else
                MDBFunInt_GetOffsetXJ102 = -1
            End If

            rstSystem.Close()
            comTrab.Dispose()
            conTrab.Dispose()
        Catch ex As Exception
            MDBFunInt_GetOffsetXJ102 = -1
        End Try
    End Function
End Module
