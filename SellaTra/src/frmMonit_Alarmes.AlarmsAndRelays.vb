' Reads three alarm and relay status words (MSA1, MSA2 and SR01) of the equipment and queues relay
' commands to it, all driven by rows of the equipment's "_Modbus" table in gdbTrab, whose name
' comes from Sub_GetIDandNomeEqui. Sub_ReadAlarmesDM310 asks the device directly with a Modbus
' function 3 read and retries on empty replies, while funbln_GetStatusAlarm takes the values
' already stored in the table's Valor column, and funblnUpdateStatusALarm passes those to
' AtualizaLeds. The read button toggles the gcstOLUpdateStatusAlarm bit of gintOnLineStatus
' together with fblnStop, which Sub_ReadAlarmesDM310 checks before restarting tmrDM310Alarme. The
' four relay buttons look up the R101 row's Offset, build a six-byte function 6 frame and append
' it to the global gAsyncCmmdSend queue instead of sending it. On every failure, and after a relay
' command while gblnReadDM310AL is set, polling goes back from tmrDM310Alarme to
' frmMain.tmrOnLineComm.
Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends a single request for 3 registers per MSA1 row, starting at that row's Offset, and
    ''' decodes the first three 16-bit words of the reply into the ByRef arguments in the order
    ''' MSA1, MSA2, SR01, so these three registers must sit one after another in the device. Each
    ''' failure path shows a message, disables tmrDM310Alarme, re-enables frmMain.tmrOnLineComm,
    ''' clears gblnIsCommPolling.IsCommPoll and the wait cursor.
    ''' </summary>
    Public Sub Sub_ReadAlarmesDM310(ByRef pintVlrMSA1 As Integer, ByRef pintVlrMSA2 As Integer, ByRef pintSR01 As Integer)

        Dim bytTentativas As Integer
        Dim blnRepetida As Boolean

        bytTentativas = 0

        ' Any run-time error below, from DAO, the send or the byte decoding, jumps to
        ' ErroReadDM310 and is reported with the same message as a reply that never came.
        On Error GoTo ErroReadDM310

        Dim bytNumRegLidos As Integer
        Dim bytNumRegRetornados As Integer
        Dim bytAux1 As Integer, bytAux2 As Integer

        Dim intQtdReg As Integer
        Dim intOffset As Integer
        Dim bytAddrSlav As Integer
        Dim bytFunCode As Integer
        Dim bytSize As Short
        Dim Reponse() As Byte

        Dim intQtdRegTag As Integer
        Dim strMensagem As String
        Dim strBuffer As String
        Dim strRegistroRetorno As String

        Dim varTotalFalhas As Integer

        Dim rstModBus As DAO.Recordset

        Dim Ret As Integer
        Dim strSql As String
        Dim strCommStatus As String
        Dim intAuxTempo As Integer

        Dim intControle As Integer
        Dim blnHorarioOk As Boolean, blnFlagHorario As Boolean

        Dim intNumReg As Integer
        Dim intNumOffset As Integer
        Dim intAddrEquipedDM310 As Integer
        Dim strNomeEquipDM310 As String
        Dim bRet As Boolean
        Dim strMsgLog As String

        varTotalFalhas = 0
        bytNumRegLidos = 0    ' Inicializa a quantidade de registros lidos para identificar quando a última leitura terminar
        bytNumRegRetornados = 0    ' Inicializa a quantidade de registros retornados

        bytFunCode = 0    'Inicializa o function code do Modbus
        intOffset = 0
        intQtdRegTag = 0
        blnFlagHorario = False

        intNumReg = 0
        intNumOffset = 0
        intAddrEquipedDM310 = 0
        strNomeEquipDM310 = ""
        strMensagem = ""
        strCommStatus = ""
        strSql = ""
        intAuxTempo = 0

        ' The equipment name returned here becomes the table prefix, so a name N makes the query
        ' below read table [N_Modbus].
        Call Sub_GetIDandNomeEqui(intAddrEquipedDM310, strNomeEquipDM310)

        strSql = "SELECT * FROM [" & strNomeEquipDM310 & "_Modbus]" & " Where Mnemonico = " & "'MSA1'" & " ; "

        rstModBus = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        intNumReg = 0

        ' A DAO dynaset's RecordCount only counts rows visited so far, so MoveLast comes first to
        ' get the full count; one MSA1 row gives intNumReg = 1 * 3 = 3 registers.
        If rstModBus.EOF = False Then
            rstModBus.MoveLast()
            intNumReg = rstModBus.RecordCount
            intNumReg = intNumReg * 3
            rstModBus.MoveFirst()
            intNumOffset = rstModBus.Fields("Offset").Value
        Else
            ' Leaves before the timer or any polling flag is touched, so nothing has to be
            ' restored on this path.
            MsgBox("Erro de leitura", MsgBoxStyle.Critical)
            Exit Sub
        End If

        rstModBus.MoveFirst()

        strBuffer = vbNullString
        blnFlagHorario = False

        ' The alarm timer is stopped for the length of the request; blnFlagHorario remembers that
        ' it was running so it can be restarted after a successful read.
        If tmrDM310Alarme.Enabled Then
            blnFlagHorario = True
            tmrDM310Alarme.Stop()
        End If

        'Monta String de leitura com o Address, FunCode, Offset e Quantidade de Regs
        strBuffer = Chr(gbytID) & Chr(&H3) & Chr(intNumOffset \ 256) & Chr(intNumOffset Mod 256) & Chr(intNumReg \ 256) & Chr(intNumReg Mod 256)

        ' The request frame built above is six bytes: slave gbytID, function 3, offset high and
        ' low, count high and low; for Offset 300 and 3 registers that is gbytID, 0x03, 0x01,
        ' 0x2C, 0x00, 0x03, since 300 \ 256 = 1 and 300 Mod 256 = 44.
        bytSize = 0
        intQtdRegTag = 0

        'Para o modbus é necessário alterar o tamanho pois o tamanho da Response não é igual ao buffer recebido
        bytSize = 9

        ' Read after each call as the reply of that attempt; it is cleared here so that a call
        ' that returns nothing counts as empty on the length test.
        strRegistroRetorno = ""

        ' Gives gbytNumRetrans + 1 attempts. Only an empty reply moves on to the next attempt. A
        ' send failure, exception reply, bad CRC or short data ends the sub at once. If every
        ' attempt comes back empty, the last one shows the no-reply message and ends the sub like
        ' the other failures.
        For bytTentativas = 1 To gbytNumRetrans + 1 Step 1

            ' Lets the form repaint and handle clicks between attempts, since the loop runs on the
            ' UI thread.
            Application.DoEvents()

            ' The attempt number goes in as a Byte, so gbytNumRetrans + 1 must stay within 255.
            If MCO_FunboolEnvRecDado(CByte(bytTentativas), strBuffer, strRegistroRetorno, bytSize, False, 0) = False Then

                ' After a failure, polling is handed to frmMain.tmrOnLineComm and tmrDM310Alarme
                ' stays disabled, whatever blnFlagHorario recorded.
                tmrDM310Alarme.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True

                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                gblnIsCommPolling.IsCommPoll = False
                Application.UseWaitCursor = False
                Exit Sub
            End If

            ' The status bar shows receive on and transmit off after every completed call, even
            ' when the reply later turns out empty or bad.
            frmMain.sbarLbl_Rx.Image = My.Resources.CommLightOn1
            frmMain.sbarLbl_Tx.Image = My.Resources.CommLightOff1

            ' Connection types numerically below tipoCONEXAO_ETHERNET get one more message pump
            ' after the exchange.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If

            ' This runs on the reply before the length and CRC tests, so those tests see the reply
            ' as it stands after this call.
            Call MCO_Sub_GeraCRC_TCP_Com(strRegistroRetorno)

            ' A reply of two characters or fewer counts as empty; on any attempt but the last the
            ' loop simply goes round again with no delay.
            If Len(strRegistroRetorno) <= 2 Then

                'Retorno vazio
                If bytTentativas > gbytNumRetrans Then
                    tmrDM310Alarme.Enabled = False

                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    frmMain.tmrOnLineComm.Enabled = True
                    gblnIsCommPolling.IsCommPoll = False
                    Application.UseWaitCursor = False
                    Exit Sub
                End If
            Else
                ' A Modbus reply here is slave, function, byte count, data, CRC; a function byte
                ' of 0x83 is function 3 with the high bit set, the Modbus exception reply, whose
                ' third byte holds the exception code.
                If MCO_funbool_ComparaCRC(strRegistroRetorno) = True Then
                    If Asc(Mid(strRegistroRetorno, 2, 1)) <> &H83 Then
                        ' The byte count in the third byte says how much data follows; a count of
                        ' 6 keeps bytes 4 to 9, three registers, and drops the header and the CRC.
                        intQtdRegTag = Asc(Mid(strRegistroRetorno, 3, 1))
                        strRegistroRetorno = Mid(strRegistroRetorno, 4, intQtdRegTag)

                        'Catch row
                        intControle = 0
                        bytAux1 = 1

                        ' More than two data bytes are needed to go beyond the first register; a
                        ' shorter reply is reported with message 232 and ends the sub.
                        If Len(strRegistroRetorno) > 2 Then
                            intControle = 1
                            ' The loop makes three passes and bytAux1 stays 1, so each pass reads
                            ' a fixed word: bytes 1-2 for MSA1, 3-4 for MSA2, 5-6 for SR01.
                            Do While intControle <= 3
                                If intControle = 1 Then
                                    ' Words are big-endian, high*256 + low, and bit 15 marks a
                                    ' negative two's-complement value: 0xFF 0xFE gives 65534, then
                                    ' -(65536 - 65534) = -2, while 0x00 0x05 stays 5.
                                    intNumOffset = Asc(Mid(strRegistroRetorno, bytAux1, 1)) * 256 + Asc(Mid(strRegistroRetorno, bytAux1 + 1, 1))
                                    If ((intNumOffset And &H8000) = &H8000) Then
                                        pintVlrMSA1 = (-1 * (&H10000 - intNumOffset))
                                    Else
                                        pintVlrMSA1 = intNumOffset
                                    End If

                                ElseIf intControle = 2 Then
                                    intNumOffset = Asc(Mid(strRegistroRetorno, bytAux1 + 2, 1)) * 256 + Asc(Mid(strRegistroRetorno, bytAux1 + 3, 1))
                                    If ((intNumOffset And &H8000) = &H8000) Then
                                        pintVlrMSA2 = (-1 * (&H10000 - intNumOffset))
                                    Else
                                        pintVlrMSA2 = intNumOffset
                                    End If
                                Else
                                    intNumOffset = Asc(Mid(strRegistroRetorno, bytAux1 + 4, 1)) * 256 + Asc(Mid(strRegistroRetorno, bytAux1 + 5, 1))
                                    If ((intNumOffset And &H8000) = &H8000) Then
                                        pintSR01 = (-1 * (&H10000 - intNumOffset))
                                    Else
                                        pintSR01 = intNumOffset
                                    End If
                                End If
                                intControle = intControle + 1
                            Loop
                            ' Leaves the attempt loop after a good decode; this is the only path
                            ' that reaches the timer restart below.
                            Exit For
                        Else
                            tmrDM310Alarme.Enabled = False

                            frmMain.tmrOnLineComm.Enabled = True
                            MsgBox(GetStrings(232 + gintLanguage), MsgBoxStyle.Information)
                            gblnIsCommPolling.IsCommPoll = False
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                    ElseIf Asc(Mid(strRegistroRetorno, 2, 1)) = &H83 Then
                        tmrDM310Alarme.Enabled = False
                        frmMain.tmrOnLineComm.Enabled = True

                        ' The exception code from the third reply byte is shown as a number after
                        ' message 104.
                        MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strRegistroRetorno, 3, 1))) & "", MsgBoxStyle.Information)
                        gblnIsCommPolling.IsCommPoll = False
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If
                Else
                    'CRC invalido
                    tmrDM310Alarme.Enabled = False

                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    frmMain.tmrOnLineComm.Enabled = True
                    gblnIsCommPolling.IsCommPoll = False
                    Application.UseWaitCursor = False
                    Exit Sub
                End If
            End If
        Next

        ' The timer restarts only if it was running on entry and the read button has not set
        ' fblnStop meanwhile.
        If Not fblnStop Then

            If blnFlagHorario Then
                tmrDM310Alarme.Start()
            End If

        End If

        Application.UseWaitCursor = False

        Exit Sub

' Same cleanup as the failure paths inside the loop, so the alarm timer stays off and
' frmMain.tmrOnLineComm takes over.
ErroReadDM310:

        tmrDM310Alarme.Enabled = False

        MsgBox(GetStrings(99 + gintLanguage))
        frmMain.tmrOnLineComm.Enabled = True
        gblnIsCommPolling.IsCommPoll = False
        Application.UseWaitCursor = False
        Exit Sub
    End Sub


    ''' <summary>
    ''' Takes the stored Valor of the MSA1, MSA2 and SR01 rows without talking to the device. An
    ''' argument whose mnemonic has no row keeps the caller's value, and with duplicate rows the
    ''' last one read wins. Returns True when at least one row matched, and False when none did or
    ''' when any exception occurs.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintVlrMSA2 As Integer, ByRef pintSR01 As Integer) As Boolean
        Dim rstModBus As DAO.Recordset = Nothing

        Try

            Dim intAddrEquipedDM310 As Integer
            Dim strNomeEquipDM310 As String
            Dim strSql As String

            strSql = ""
            intAddrEquipedDM310 = 0
            strNomeEquipDM310 = ""

            Call Sub_GetIDandNomeEqui(intAddrEquipedDM310, strNomeEquipDM310)

            strSql = "SELECT * FROM [" & strNomeEquipDM310 & "_Modbus]" & " Where Mnemonico = " & "'MSA1'" & " or Mnemonico = " & "'MSA2'" & " or Mnemonico = " & "'SR01'" & " ; "

            rstModBus = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rstModBus.EOF = False Then

                Do While rstModBus.EOF = False

                    ' Each row lands in the argument matching its Mnemonico, so the rows may come
                    ' back in any order.
                    Select Case rstModBus.Fields("Mnemonico").Value
                        Case "MSA1"
                            pintVlrMSA1 = rstModBus.Fields("Valor").Value
                        Case "MSA2"
                            pintVlrMSA2 = rstModBus.Fields("Valor").Value
                        Case "SR01"
                            pintSR01 = rstModBus.Fields("Valor").Value
                        Case Else
                    End Select

                    rstModBus.MoveNext()
                Loop
            Else

                ' With no rows the recordset is closed here and GoTo skips the second Close below.
                rstModBus.Close()
                funbln_GetStatusAlarm = False
                GoTo ExitFunc
            End If

            rstModBus.Close()

            funbln_GetStatusAlarm = True
            Exit Function

        Catch ex As Exception
            ' Closes only if OpenRecordset got as far as returning a recordset.
            If rstModBus IsNot Nothing Then rstModBus.Close()
            funbln_GetStatusAlarm = False
        End Try

ExitFunc:

    End Function

    ''' <summary>
    ''' Switches between updating and stopped. When online and the caption is string 77, it sets the
    ''' gcstOLUpdateStatusAlarm bit, shows string 127, clears fblnStop and disables Close so the
    ''' form stays open while updating. Otherwise, and always when offline, it clears the bit,
    ''' restores caption 77, sets fblnStop and enables Close again.
    ''' </summary>
    Private Sub cmdRead_Click(sender As Object, e As EventArgs) Handles cmdLeitura.Click

        Dim intAddrEquipedDM310 As Integer
        Dim strNomeEquipDM310 As String

        intAddrEquipedDM310 = 0
        strNomeEquipDM310 = ""

        Call Sub_GetIDandNomeEqui(intAddrEquipedDM310, strNomeEquipDM310)

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
                ' Or sets just this bit and And Not below clears just this bit, leaving the other
                ' bits of gintOnLineStatus untouched.
                gintOnLineStatus = gintOnLineStatus Or gcstOLUpdateStatusAlarm
                cmdLeitura.Text = GetStrings(127 + gintLanguage)

                fblnStop = False
                cmdClose.Enabled = False

            Else
                gintOnLineStatus = gintOnLineStatus And (Not gcstOLUpdateStatusAlarm)
                cmdLeitura.Text = GetStrings(77 + gintLanguage)
                fblnStop = True

                cmdClose.Enabled = True
            End If
        Else
            gintOnLineStatus = gintOnLineStatus And (Not gcstOLUpdateStatusAlarm)
            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            fblnStop = True

            cmdClose.Enabled = True
        End If

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Values start at 0, so when only some rows exist the missing ones reach AtualizaLeds as 0;
    ''' when none exist AtualizaLeds is not called and False is returned.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean

        Dim intVlrMSA1 As Integer
        Dim intVlrMSA2 As Integer
        Dim intVlrSR01 As Integer

        intVlrMSA1 = 0
        intVlrMSA2 = 0
        intVlrSR01 = 0

        If funbln_GetStatusAlarm(intVlrMSA1, intVlrMSA2, intVlrSR01) Then
            AtualizaLeds(intVlrMSA1, intVlrMSA2, intVlrSR01)
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Close is only enabled while the read button is in its stopped state.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues a function 6 write of value 1 to the R101 register and does nothing at all when
    ''' offline. The frame is not sent here; it joins gAsyncCmmdSend with a TimeOut of 1000 and its
    ''' own CommandIndex.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click

        Dim lngPtrAsync As Long
        Dim strBuffer As String

        lngPtrAsync = 0    'Inicializa apontador de transação em background

        strBuffer = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            ' The new command takes the index one past the current last entry, and ReDim Preserve
            ' keeps every command already queued.
            lngPtrAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPtrAsync)

            Dim intAddrEquipedDM310 As Integer
            Dim strNomeEquipDM310 As String
            Dim rstModBus As DAO.Recordset
            Dim strSql As String
            Dim intOffSet As Integer

            strSql = ""
            intAddrEquipedDM310 = 0
            strNomeEquipDM310 = ""

            Call Sub_GetIDandNomeEqui(intAddrEquipedDM310, strNomeEquipDM310)

            strSql = "SELECT * FROM [" & strNomeEquipDM310 & "_Modbus]" & " Where Mnemonico = " & "'R101'" & " ; "

            rstModBus = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intOffSet = 0

            If rstModBus.EOF = False Then
                intOffSet = rstModBus.Fields("Offset").Value
            Else

                rstModBus.Close()
                ' Gives back the slot reserved above, so a missing R101 row leaves the queue as it
                ' was.
                ReDim Preserve gAsyncCmmdSend(lngPtrAsync - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The frame built next is gbytID, 6, offset high, offset low, 0x00, 0x01; with Offset
            ' 10 that is gbytID, 0x06, 0x00, 0x0A, 0x00, 0x01. The four relay buttons differ only
            ' in this last byte (1, 2, 4, 8) and in CommandIndex.
            rstModBus.Close()

            'Monta String de leitura com o Address, FunCode, Offset e Quantidade de Regs
            strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffSet \ 256) & Chr(intOffSet Mod 256) & Chr(&H0) & Chr(&H1)

            gAsyncCmmdSend(lngPtrAsync).Buffer = strBuffer
            gAsyncCmmdSend(lngPtrAsync).TimeOut = 1000
            gAsyncCmmdSend(lngPtrAsync).CommandIndex = gcstAsyncOLSendCmdDM310ResetRele1

            ' While gblnReadDM310AL is set, the alarm timer is stopped and frmMain.tmrOnLineComm
            ' is enabled, the same handover the read failures make.
            If gblnReadDM310AL Then

                tmrDM310Alarme.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True

            End If

        End If


    End Sub

    ''' <summary>
    ''' Same steps as cmdResetRele1_Click, also on the R101 register, but writes value 2 with
    ''' gcstAsyncOLSendCmdDM310ResetRele2.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click

        Dim lngPtrAsync As Long
        Dim strBuffer As String

        lngPtrAsync = 0    'Inicializa apontador de transação em background

        strBuffer = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngPtrAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPtrAsync)

            Dim intAddrEquipedDM310 As Integer
            Dim strNomeEquipDM310 As String
            Dim rstModBus As DAO.Recordset
            Dim strSql As String
            Dim intOffSet As Integer

            strSql = ""
            intAddrEquipedDM310 = 0
            strNomeEquipDM310 = ""

            Call Sub_GetIDandNomeEqui(intAddrEquipedDM310, strNomeEquipDM310)

            strSql = "SELECT * FROM [" & strNomeEquipDM310 & "_Modbus]" & " Where Mnemonico = " & "'R101'" & " ; "

            rstModBus = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intOffSet = 0

            If rstModBus.EOF = False Then
                intOffSet = rstModBus.Fields("Offset").Value
            Else

                rstModBus.Close()
                ReDim Preserve gAsyncCmmdSend(lngPtrAsync - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rstModBus.Close()

            'Monta String de leitura com o Address, FunCode, Offset e Quantidade de Regs
            strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffSet \ 256) & Chr(intOffSet Mod 256) & Chr(&H0) & Chr(&H2)

            gAsyncCmmdSend(lngPtrAsync).Buffer = strBuffer
            gAsyncCmmdSend(lngPtrAsync).TimeOut = 1000
            gAsyncCmmdSend(lngPtrAsync).CommandIndex = gcstAsyncOLSendCmdDM310ResetRele2

            If gblnReadDM310AL Then

                tmrDM310Alarme.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True

            End If

        End If
    End Sub

    ''' <summary>
    ''' Empty handler; entering this group box does nothing.
    ''' </summary>
    Private Sub GroupBox19_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbAlarme2Canal3.Enter

    End Sub

    ''' <summary>
    ''' Empty handler; entering this group box does nothing.
    ''' </summary>
    Private Sub GroupBox13_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbAlarme2Canal9.Enter

    End Sub


    ''' <summary>
    ''' Empty handler; loading this widget does nothing.
    ''' </summary>
    Private Sub VbWidgetRele2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetRele2.Load

    End Sub

    ''' <summary>
    ''' Same steps as cmdResetRele1_Click on the R101 register, but writes value 4 with
    ''' gcstAsyncOLSendCmdForceRele1.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click

        Dim lngPtrAsync As Long
        Dim strBuffer As String

        lngPtrAsync = 0    'Inicializa apontador de transação em background

        strBuffer = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngPtrAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPtrAsync)

            Dim intAddrEquipedDM310 As Integer
            Dim strNomeEquipDM310 As String
            Dim rstModBus As DAO.Recordset
            Dim strSql As String
            Dim intOffSet As Integer

            strSql = ""
            intAddrEquipedDM310 = 0
            strNomeEquipDM310 = ""

            Call Sub_GetIDandNomeEqui(intAddrEquipedDM310, strNomeEquipDM310)

            strSql = "SELECT * FROM [" & strNomeEquipDM310 & "_Modbus]" & " Where Mnemonico = " & "'R101'" & " ; "

            rstModBus = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intOffSet = 0

            If rstModBus.EOF = False Then
                intOffSet = rstModBus.Fields("Offset").Value
            Else

                rstModBus.Close()
                ReDim Preserve gAsyncCmmdSend(lngPtrAsync - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rstModBus.Close()

            'Monta String de leitura com o Address, FunCode, Offset e Quantidade de Regs
            strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffSet \ 256) & Chr(intOffSet Mod 256) & Chr(&H0) & Chr(&H4)

            gAsyncCmmdSend(lngPtrAsync).Buffer = strBuffer
            gAsyncCmmdSend(lngPtrAsync).TimeOut = 1000
            gAsyncCmmdSend(lngPtrAsync).CommandIndex = gcstAsyncOLSendCmdForceRele1

            If gblnReadDM310AL Then

                tmrDM310Alarme.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True

            End If

        End If
    End Sub

    ''' <summary>
    ''' Same steps as cmdResetRele1_Click on the R101 register, but writes value 8 with
    ''' gcstAsyncOLSendCmdForceRele2.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click

        Dim lngPtrAsync As Long
        Dim strBuffer As String

        lngPtrAsync = 0    'Inicializa apontador de transação em background

        strBuffer = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngPtrAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPtrAsync)

            Dim intAddrEquipedDM310 As Integer
            Dim strNomeEquipDM310 As String
            Dim rstModBus As DAO.Recordset
            Dim strSql As String
            Dim intOffSet As Integer

            strSql = ""
            intAddrEquipedDM310 = 0
            strNomeEquipDM310 = ""

            Call Sub_GetIDandNomeEqui(intAddrEquipedDM310, strNomeEquipDM310)

            strSql = "SELECT * FROM [" & strNomeEquipDM310 & "_Modbus]" & " Where Mnemonico = " & "'R101'" & " ; "

            rstModBus = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intOffSet = 0

            If rstModBus.EOF = False Then
                intOffSet = rstModBus.Fields("Offset").Value
            Else

                rstModBus.Close()
                ReDim Preserve gAsyncCmmdSend(lngPtrAsync - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rstModBus.Close()

            'Monta String de leitura com o Address, FunCode, Offset e Quantidade de Regs
            strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffSet \ 256) & Chr(intOffSet Mod 256) & Chr(&H0) & Chr(&H8)

            gAsyncCmmdSend(lngPtrAsync).Buffer = strBuffer
            gAsyncCmmdSend(lngPtrAsync).TimeOut = 1000
            gAsyncCmmdSend(lngPtrAsync).CommandIndex = gcstAsyncOLSendCmdForceRele2

            ' As in the other relay buttons, the queued command is left in gAsyncCmmdSend, and
            ' only the timers change here.
            If gblnReadDM310AL Then

                tmrDM310Alarme.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True

            End If

        End If
    End Sub

End Class
