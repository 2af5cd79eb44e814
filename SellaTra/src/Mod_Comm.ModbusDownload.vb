' Builds a full instrument configuration from the working database and the global alarm arrays,
' then writes it to the device as a fixed series of Modbus Write Multiple Registers frames.
' MCM_FunBool_Download claims the shared IsCommPoll flag and checks and opens the serial port or
' Ethernet link. It then turns each _Config row into two-character register values appended to
' per-field buffers, and collects four channel bit masks along the way. Each buffer then gets a
' header whose start address comes from a row of the equipment's _Modbus table. The send loop
' transmits the blocks in step order with retries, CRC and echo checks, and can also write every
' frame to a .dmc text file. Any exit after the flag is claimed releases it and restores the
' progress form, status bar, wait cursor and menu.
Option Strict Off
Option Explicit On

Partial Module Mod_Comm

#Region "Cal"

    ''' <summary>
    ''' Takes no arguments: the unit address, connection type, port settings, retry count, alarm
    ''' arrays, database and file options all come from globals. It returns True only after the last
    ''' step of the send loop is accepted. Each of these returns False: the busy case, a port
    ''' problem, a missing MA row, a missing row in the chained _Modbus lookups, a refused frame, a
    ''' CRC mismatch, exhausted retries and any runtime error.
    ''' </summary>
    Public Function MCM_FunBool_Download() As Boolean

        ' Declared as Object, Segundos is added to and then assigned to the status bar Value
        ' through late binding, which Option Strict Off allows. It counts steps started, one per
        ' frame, and drives both progress displays.
        Dim Segundos As Object = 0
        Dim Flag As Object
        ' i is the step number of the send loop, running from 1 to TotInstrucoes, and picks the
        ' frame in the Select Case. j is the attempt number within one step and is passed to
        ' MCO_FunboolEnvRecDado.
        Dim i As Short
        Dim j As Short
        Dim Equip As Short
        ' Retorno_Renamed is only used to give the function its initial False result.
        Dim Retorno_Renamed As Boolean
        Dim strMsgErro As Boolean
        Dim dData As Date
        Dim DataProgramacao As Date
        Dim VarLinha As Integer
        Dim VarPos As Integer
        Dim ValorLido As Integer
        ' These, together with IncrementaPartida and Offset, hold the four per-channel bit masks
        ' built from Alarme_1 and Alarme_2. They start at 0, so a channel with neither alarm value
        ' leaves all its bits clear.
        Dim PartidasVermelho As Integer
        Dim PartidasAmarelo As Integer
        Dim Offset As Integer
        Dim NumCanais As Short
        ' IncrementaPartida has two jobs. It first collects the Alarme_1 = 1 mask. After that mask
        ' has been packed into StrBin_Partida_Sup it is overwritten with 8, and later with 6 or 7,
        ' the value passed to MCO_FunboolEnvRecDado with each frame. Moving the packing after the
        ' overwrite would send the wrong mask.
        Dim IncrementaPartida As Integer
        ' strBin_Buf1_in is read as the device reply after each MCO_FunboolEnvRecDado call and is
        ' what the length, CRC and second-byte checks inspect. It is also written to the error log
        ' on failure.
        Dim strBin_Buf1_in As String
        ' strBin_Dado holds the frame for the current step: unit address, function code, then the
        ' block. It keeps the last frame built, so the failure logs show the frame that was being
        ' sent.
        Dim strBin_Dado As String
        Dim tmpStrSqlKey As String
        Dim strPortaComProblema As String

        Flag = 0
        Segundos = 0

        Retorno_Renamed = False
        strMsgErro = False
        j = 0
        i = 0
        strBin_Buf1_in = ""
        strBin_Dado = ""
        tmpStrSqlKey = ""
        strPortaComProblema = ""
        Dim VetorAux(5) As String

        ' The result starts as False, and only the end of the send loop sets it to True.
        MCM_FunBool_Download = Retorno_Renamed

        ' From here on, any runtime error jumps to Fim_DownloadMODBUS, which resets the UI and the
        ' polling flag and closes file 1.
        On Error GoTo Fim_DownloadMODBUS

        ' This guards against a second download or poll while one is running. Every exit below
        ' that gives up must set IsCommPoll back to False, or later downloads will stop at this
        ' message.
        If gblnIsCommPolling.IsCommPoll Then
            ' Nothing has been claimed yet at this point, so this exit leaves the flag, the forms
            ' and the cursor as the running operation set them.
            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C9 + gintLanguage), MsgBoxStyle.Information)
            Exit Function
        End If
        ' From here to the end, every exit path sets this back to False before returning.
        gblnIsCommPolling.IsCommPoll = True
        j = 0
        i = 0
        dData = Now
        ' The progress form is shown before any database or port work, so even the earliest
        ' failure below has to close it, as each exit does.
        frmPrgBar.Show()
        Call sub_EnableImg(True)

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        With frmMain
            ' The status bar panel also serves as a second progress bar, whose range is set just
            ' before the send loop. Each exit hides it again.
            .sbStatusBar_Panel3.Visible = True
        End With

        ' The alarm loop reads PDecimal from gStrParamCanal, so the array is filled here if it
        ' does not exist yet.
        If gStrParamCanal Is Nothing Then
            Mod_Sub_AtualizarArrayConfigAlarm()
        End If

        ' janela is only the loop variable for the scan of open forms. Matching is by the form's
        ' Name text, so a form with a different Name would not trigger the refresh.
        Dim janela As Form

        ' Sub_AtualizaArrayEDataBaseDM310 runs only when frmConfigDM310 is open, and before any
        ' table below is read. It is called on the form's default instance, not on janela.
        For Each janela In My.Application.OpenForms
            Select Case janela.Name
                Case "frmConfigDM310"
                    With frmConfigDM310
                        Call .Sub_AtualizaArrayEDataBaseDM310()
                    End With
            End Select
        Next

        ' Parity text is compared without regard to case, and anything other than gcstPar or
        ' gcstImpar means no parity. Data bits are always 8 and stop bits 1.
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        ' The port check fills these two values, and the string becomes the message text when the
        ' flag comes back True.
        Dim boolPortaComProblema As Boolean = False
        strPortaComProblema = Nothing

        ' The port check runs before the port is opened. If it reports a problem, the function
        ' restores the UI and ends.
        Call MCO_SubChecaPortaCom(boolPortaComProblema, strPortaComProblema)

        If boolPortaComProblema = True Then
            ' The message body is the text returned by the check, while the title comes from the
            ' string table.
            MsgBox(strPortaComProblema, MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage))
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            gblnIsCommPolling.IsCommPoll = False
            Application.UseWaitCursor = False
            ' Each exit ends with this same menu call and the same arguments, so the menu is left
            ' in the same state after a failure as after a completed download.
            Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            Exit Function
        End If

        ' Values below 2 open the serial port, 2 connects over Ethernet, and any other value opens
        ' neither before sending.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then

            ' Val turns the port number text into a number and gives 0 for text that does not
            ' start with digits, so such a setting reaches MCO_AjustaPorta as port 0.
            ' gblnErrorPortNumber is read straight after the call, so it has to describe this
            ' attempt.
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                gblnIsCommPolling.IsCommPoll = False

                Application.UseWaitCursor = False
                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                ' This is the same cleanup as the port-check exit, since both happen after the
                ' flag is claimed but before any data is built.
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Call sub_ConnectEneth()
        End If

        ' The wait cursor is switched on only once the link is ready. The exits above switch it
        ' off anyway, so early and late exits share the same cleanup.
        Application.UseWaitCursor = True

        ' Despite their names, the per-channel buffers are filled from these _Config fields:
        ' StrBin_Alarme from TipoSensor, strBin_H101 from Offset, strBin_H201 from PDecimal,
        ' strBin_SetPoint1_Retrans from Ind_Min, strBin_TSCA from Ind_Max, StrBin_Canal_Inicial
        ' from Tipo_Retrans_PV, CondAlarmeRetrans from Tipo_Retrans_LHigh and strBin_RL01 from
        ' Tipo_Retrans_LLow. The channel-1 buffers take strBin_TR01 from Retrans_AutoOuLocal,
        ' StrBin_RRLO from Config_Modo_Reles, StrBin_MODR from Canal_Inicial and strBin_INI from
        ' Tempo_Varredura.
        Dim StrBin_Alarme As String
        Dim StrBin_Partida_Sup As String
        Dim StrBin_Partida_Inf As String
        Dim StrBin_Partida2_Sup As String
        Dim StrBin_Partida2_Inf As String
        Dim CondAlarmeRetrans As String
        Dim strBin_SetPoint1_Retrans As String
        Dim strBin_H101 As String
        Dim strBin_H201 As String
        Dim StrBin_Canal_Inicial As String
        Dim strBin_TR01 As String
        Dim strBin_RM01 As String
        Dim strBin_RL01 As String
        Dim StrBin_RRLO As String
        Dim StrBin_MODR As String
        Dim strBin_INI As String
        Dim strBin_TSCA As String
        ' These eight buffers take the alarm-1 and alarm-2 hysteresis, condition, delay and set
        ' point from gStrParamAlarm, not from _Config. They are sent in steps 11 to 18.
        Dim StrBin_Hist1 As String
        Dim StrBin_Cond1 As String
        Dim StrBin_Tempo1 As String
        Dim StrBin_SetP1 As String
        Dim StrBin_Hist2 As String
        Dim StrBin_Cond2 As String
        Dim StrBin_Tempo2 As String
        Dim StrBin_SetP2 As String
        ' StrBin_MODBUS carries the four packed bit masks as one block and is sent in step 6.
        Dim StrBin_MODBUS As String

        ' Each buffer is cleared before the _Config loop because every row appends to it. Any
        ' leftover text would shift every register after it and change the byte count.
        strBin_H101 = ""
        StrBin_MODR = ""
        strBin_INI = ""
        strBin_TSCA = ""
        StrBin_Alarme = ""
        StrBin_Partida_Sup = ""
        StrBin_Partida_Inf = ""
        StrBin_Partida2_Sup = ""
        StrBin_Partida2_Inf = ""
        CondAlarmeRetrans = ""
        strBin_SetPoint1_Retrans = ""
        strBin_H101 = ""
        strBin_H201 = ""
        StrBin_Canal_Inicial = ""
        strBin_TR01 = ""
        strBin_RM01 = ""
        strBin_RL01 = ""
        StrBin_RRLO = ""
        StrBin_MODR = ""
        strBin_INI = ""
        strBin_TSCA = ""

        ' LeituraOffset is scratch for the scaled value of the current field and is overwritten
        ' for each one. LeituraTamparet holds the start address read from the latest _Modbus row.
        ' It is a Short, so a stored Offset above 32767 raises an overflow that jumps to the error
        ' handler.
        Dim LeituraOffset As Integer
        Dim LeituraTamparet As Short
        Dim tipo As Integer
        Dim NomeEqui As String
        Dim Limite As Integer
        ' One recordset variable serves every query. On the normal path each recordset is closed
        ' before rs is pointed at the next one.
        Dim rs As DAO.Recordset

        ' NumCanal and NumParam index gStrParamAlarm and gStrParamCanal in the alarm loop. Valor
        ' holds the row count that some headers use as their register count in place of NumCanais.
        Dim NumCanal As Short
        Dim NumParam As Short
        Dim Valor As Integer

        LeituraOffset = 0
        LeituraTamparet = 0
        NumCanais = 0
        IncrementaPartida = 0

        NomeEqui = ""
        ' tipo chooses Limite just below. NomeEqui is the prefix of every table name used here,
        ' both _Config and _Modbus, so both tables come from the same equipment.
        Call Sub_GetIDandNomeEqui(tipo, NomeEqui)
        PartidasVermelho = 0
        PartidasAmarelo = 0
        Offset = 0

        Limite = 0
        ' Limite is the number of channels read from the alarm arrays. For tipo 1 and 6 it is
        ' gcstAsyncOLSendSPLocal_PSM750, for 2, 26 and 5 it is 16, and any other tipo leaves it at
        ' 0, so the alarm buffers stay empty. The alarm headers still carry NumCanais as the
        ' register count, so Limite and the number of _Config rows need to agree.
        Select Case tipo
            Case 1, 6
                Limite = gcstAsyncOLSendSPLocal_PSM750
            Case 2, 26
                Limite = 16
            Case 5
                Limite = 16
        End Select

        Dim firmvercor As Integer = 0
        Dim firmverbra As Integer = 0
        Dim firmverbet As Integer = 0

        ' For firmware below 2.08.08 the DELETE below removes the MODR rows from the working
        ' database itself, not only from this download, so they stay gone after the function
        ' returns.
        Call FunGetFirmwareVersion(firmvercor, firmverbra, firmverbet)
        ' And binds tighter than Or, so this reads as: major above 2, or major 2 with branch above
        ' 8, or exactly 2.8 with beta 8 or more. For example, 2.08.07 fails, while 2.08.08 and
        ' 2.09.00 pass. The same test is repeated before the MODR lookup and before the step
        ' count, and all three need to stay alike.
        If firmvercor > 2 Or firmvercor = 2 And firmverbra > 8 Or firmvercor = 2 And firmverbra = 8 And firmverbet >= 8 Then
            'Caso firmware seja maior ou igual a '2.08.08'
        Else
            'Deleta Modr caso firmware seja menor que '2.08.08'
            gdbTrab.Execute("DELETE * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'MODR'; ")
        End If

        ' Rows come in table order, not sorted by IndexCanal, so a channel's position inside each
        ' data block follows that order.
        rs = gdbTrab.OpenRecordset(NomeEqui & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' With no rows, both the loop and MoveLast are skipped; MoveLast on an empty DAO recordset
        ' would raise an error.
        If Not rs.EOF Then
            ' Each pass reads one channel's row and appends exactly one register to every
            ' per-channel buffer, so each of those buffers ends with two characters per row. The
            ' four channel-1 buffers get a register only from the row whose IndexCanal is 1.
            Do Until rs.EOF

                ' Every value goes out as two characters: the quotient by gcstOLXM101_Meter first,
                ' then the remainder. The high part of the register therefore comes before the low
                ' part.
                StrBin_Alarme = StrBin_Alarme & Chr(rs!TipoSensor \ gcstOLXM101_Meter) & Chr(rs!TipoSensor Mod gcstOLXM101_Meter)

                ' Below gcstOLMonitAllXM152 the value is taken as positive and multiplied up by
                ' its decimal places. A PDecimal outside 0 to 3 leaves LeituraOffset holding the
                ' previous field's value.
                If rs!Offset < gcstOLMonitAllXM152 Then
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = rs!Offset * 1
                        Case 1
                            LeituraOffset = rs!Offset * gcstAsyncOLSendSPLocal_PSM750
                        Case 2
                            LeituraOffset = rs!Offset * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                        Case 3
                            LeituraOffset = rs!Offset * 1000
                    End Select
                    strBin_H101 = strBin_H101 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                Else
                    ' In VB, a Dim without an initializer inside a loop does not reset the
                    ' variable on each pass, so the explicit 0 is what clears it. Decimal keeps
                    ' the negative product exact before it is narrowed into the Integer
                    ' LeituraOffset.
                    Dim temp321 As Decimal
                    temp321 = 0
                    ' Values from gcstOLMonitAllXM152 up are treated as a negative number held in
                    ' an unsigned 16-bit word. The word is turned back into its negative value,
                    ' scaled by the decimal places, and mapped back into 0 to 65535. Example with
                    ' PDecimal 1: stored 65526 is -10, times 10 gives -100, and 65536 - 100 =
                    ' 65436 is what goes out.
                    temp321 = (65536 - rs!Offset) * -1
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = temp321 * 1
                        Case 1
                            LeituraOffset = temp321 * 10
                        Case 2
                            LeituraOffset = temp321 * 100
                        Case 3
                            LeituraOffset = temp321 * 1000
                    End Select
                    ' LeituraOffset is negative here, so this equals 65536 + LeituraOffset and
                    ' gives the 16-bit word for the scaled value.
                    LeituraOffset = 65536 - LeituraOffset * -1
                    strBin_H101 = strBin_H101 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)

                End If

                'Adiciona ponto decimal
                strBin_H201 = strBin_H201 & Chr(rs!PDecimal \ gcstOLXM101_Meter) & Chr(rs!PDecimal Mod gcstOLXM101_Meter)

                ' Ind_Min, Ind_Max, Tipo_Retrans_LHigh and Tipo_Retrans_LLow use the same scaling
                ' and negative handling as Offset.
                If rs!Ind_Min < gcstOLMonitAllXM152 Then
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = rs!Ind_Min * 1
                        Case 1
                            LeituraOffset = rs!Ind_Min * gcstAsyncOLSendSPLocal_PSM750
                        Case 2
                            LeituraOffset = rs!Ind_Min * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                        Case 3
                            LeituraOffset = rs!Ind_Min * 1000
                    End Select
                    ' The Ind_Min registers end up in the block addressed by the IL01 row.
                    strBin_SetPoint1_Retrans = strBin_SetPoint1_Retrans & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                Else
                    Dim temp322 As Decimal
                    temp322 = 0
                    temp322 = (65536 - rs!Ind_Min) * -1
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = temp322 * 1
                        Case 1
                            LeituraOffset = temp322 * 10
                        Case 2
                            LeituraOffset = temp322 * 100
                        Case 3
                            LeituraOffset = temp322 * 1000
                    End Select
                    LeituraOffset = 65536 - LeituraOffset * -1
                    strBin_SetPoint1_Retrans = strBin_SetPoint1_Retrans & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                End If

                ' Ind_Max is scaled the same way as Ind_Min, and its registers end up in the block
                ' addressed by the IH01 row.
                If rs!Ind_Max < gcstOLMonitAllXM152 Then
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = rs!Ind_Max * 1
                        Case 1
                            LeituraOffset = rs!Ind_Max * gcstAsyncOLSendSPLocal_PSM750
                        Case 2
                            LeituraOffset = rs!Ind_Max * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                        Case 3
                            LeituraOffset = rs!Ind_Max * 1000
                    End Select
                    strBin_TSCA = strBin_TSCA & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                Else
                    Dim temp323 As Decimal
                    temp323 = 0
                    temp323 = (65536 - rs!Ind_Max) * -1
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = temp323 * 1
                        Case 1
                            LeituraOffset = temp323 * 10
                        Case 2
                            LeituraOffset = temp323 * 100
                        Case 3
                            LeituraOffset = temp323 * 1000
                    End Select
                    LeituraOffset = 65536 - LeituraOffset * -1
                    strBin_TSCA = strBin_TSCA & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                End If

                If rs!Alarme_1 = 1 Then
                    ' Each channel owns one bit, with IndexCanal 1 in bit 0. Channel 3 sets 2 ^ 2
                    ' = 4, and channels 1 and 3 together give 5. Alarme_1 = 1 goes to
                    ' IncrementaPartida and 2 goes to PartidasVermelho. Any other value leaves
                    ' both masks unchanged.
                    IncrementaPartida = IncrementaPartida Or 2 ^ (rs!IndexCanal - 1)
                ElseIf rs!Alarme_1 = 2 Then
                    ' Because this is an ElseIf, a channel sets at most one of the two Alarme_1
                    ' masks.
                    PartidasVermelho = PartidasVermelho Or 2 ^ (rs!IndexCanal - 1)
                End If

                If rs!Alarme_2 = 1 Then
                    ' Alarme_2 is split the same way, into PartidasAmarelo and the Offset mask, so
                    ' each channel sits in at most one of those two.
                    PartidasAmarelo = PartidasAmarelo Or 2 ^ (rs!IndexCanal - 1)
                ElseIf rs!Alarme_2 = 2 Then
                    ' Here Offset is the fourth bit mask, for Alarme_2 = 2, and not the record's
                    ' Offset field.
                    Offset = Offset Or 2 ^ (rs!IndexCanal - 1)
                End If

                ' Tipo_Retrans_PV is sent as stored, with no decimal scaling.
                StrBin_Canal_Inicial = StrBin_Canal_Inicial & Chr(rs!Tipo_Retrans_PV \ gcstOLXM101_Meter) & Chr(rs!Tipo_Retrans_PV Mod gcstOLXM101_Meter)
                ' Tipo_Retrans_LHigh, scaled like Offset, ends up in the block addressed by the
                ' RM01 row.
                If rs!Tipo_Retrans_LHigh < gcstOLMonitAllXM152 Then
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = rs!Tipo_Retrans_LHigh * 1
                        Case 1
                            LeituraOffset = rs!Tipo_Retrans_LHigh * gcstAsyncOLSendSPLocal_PSM750
                        Case 2
                            LeituraOffset = rs!Tipo_Retrans_LHigh * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                        Case 3
                            LeituraOffset = rs!Tipo_Retrans_LHigh * 1000
                    End Select
                    CondAlarmeRetrans = CondAlarmeRetrans & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                Else
                    Dim temp324 As Decimal
                    temp324 = 0
                    temp324 = (65536 - rs!Tipo_Retrans_LHigh) * -1
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = temp324 * 1
                        Case 1
                            LeituraOffset = temp324 * 10
                        Case 2
                            LeituraOffset = temp324 * 100
                        Case 3
                            LeituraOffset = temp324 * 1000
                    End Select
                    LeituraOffset = 65536 - LeituraOffset * -1
                    CondAlarmeRetrans = CondAlarmeRetrans & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                End If

                ' Tipo_Retrans_LLow, scaled the same way, ends up in the block addressed by the
                ' RL01 row.
                If rs!Tipo_Retrans_LLow < gcstOLMonitAllXM152 Then
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = rs!Tipo_Retrans_LLow * 1
                        Case 1
                            LeituraOffset = rs!Tipo_Retrans_LLow * gcstAsyncOLSendSPLocal_PSM750
                        Case 2
                            LeituraOffset = rs!Tipo_Retrans_LLow * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                        Case 3
                            LeituraOffset = rs!Tipo_Retrans_LLow * 1000
                    End Select
                    strBin_RL01 = strBin_RL01 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                Else
                    Dim temp325 As Decimal
                    temp325 = 0
                    temp325 = (65536 - rs!Tipo_Retrans_LLow) * -1
                    Select Case rs!PDecimal
                        Case 0
                            LeituraOffset = temp325 * 1
                        Case 1
                            LeituraOffset = temp325 * 10
                        Case 2
                            LeituraOffset = temp325 * 100
                        Case 3
                            LeituraOffset = temp325 * 1000
                    End Select
                    LeituraOffset = 65536 - LeituraOffset * -1
                    strBin_RL01 = strBin_RL01 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                End If

                ' TR01, RRLO, MODR and INI data come only from the IndexCanal = 1 row, one
                ' register each. The same fields on other channels are not sent.
                If rs!IndexCanal = 1 Then
                    ' If no row has IndexCanal 1, these four buffers stay empty and their blocks
                    ' carry a byte count of 0.
                    strBin_TR01 = strBin_TR01 & Chr(rs!Retrans_AutoOuLocal \ gcstOLXM101_Meter) & Chr(rs!Retrans_AutoOuLocal Mod gcstOLXM101_Meter)
                End If

                If rs!IndexCanal = 1 Then
                    StrBin_RRLO = StrBin_RRLO & Chr(rs!Config_Modo_Reles \ gcstOLXM101_Meter) & Chr(rs!Config_Modo_Reles Mod gcstOLXM101_Meter)
                End If

                If rs!IndexCanal = 1 Then
                    StrBin_MODR = StrBin_MODR & Chr(rs!Canal_Inicial \ gcstOLXM101_Meter) & Chr(rs!Canal_Inicial Mod gcstOLXM101_Meter)
                End If

                If rs!IndexCanal = 1 Then
                    strBin_INI = strBin_INI & Chr(rs!Tempo_Varredura \ gcstOLXM101_Meter) & Chr(rs!Tempo_Varredura Mod gcstOLXM101_Meter)
                End If

                ' MoveNext comes last in the body, so every field of the current row is read
                ' before the cursor moves.
                rs.MoveNext()
            Loop
            ' A DAO dynaset's RecordCount is complete only after MoveLast. If _Config is empty,
            ' NumCanais stays 0 and the per-channel blocks carry a count of 0 and no data.
            rs.MoveLast()
            NumCanais = rs.RecordCount
        End If
        ' The _Config recordset is closed whether or not it had rows, before rs is reused for the
        ' _Modbus lookups.
        rs.Close()
        ' The masks are packed here, after all rows have been seen, each as one register.
        StrBin_Partida_Sup = StrBin_Partida_Sup & Chr(IncrementaPartida \ gcstOLXM101_Meter) & Chr(IncrementaPartida Mod gcstOLXM101_Meter)
        StrBin_Partida_Inf = StrBin_Partida_Inf & Chr(PartidasVermelho \ gcstOLXM101_Meter) & Chr(PartidasVermelho Mod gcstOLXM101_Meter)
        StrBin_Partida2_Sup = StrBin_Partida2_Sup & Chr(PartidasAmarelo \ gcstOLXM101_Meter) & Chr(PartidasAmarelo Mod gcstOLXM101_Meter)
        StrBin_Partida2_Inf = StrBin_Partida2_Inf & Chr(Offset \ gcstOLXM101_Meter) & Chr(Offset Mod gcstOLXM101_Meter)

        ' TS01 gives the start address for the TipoSensor block. The _Modbus table is searched by
        ' Mnemonico, and only the first matching row's Offset is used.
        tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'TS01' ;"

        rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then
            LeituraTamparet = rs!Offset

            rs.Close()
            ' The three prepends run in reverse, so the finished block reads: start register (two
            ' bytes), register count NumCanais (two bytes), byte count (one byte), then the data.
            ' With 4 channels the data is 8 bytes and the byte count is 8. Every block below
            ' repeats this layout.
            StrBin_Alarme = Chr(Len(StrBin_Alarme)) & StrBin_Alarme
            ' Each row added exactly one register, so the byte count in front of this data is
            ' always twice the register count NumCanais.
            StrBin_Alarme = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_Alarme
            ' The start address comes from the Offset column of _Modbus, not from _Config, so
            ' moving a block on the device means editing its _Modbus row.
            StrBin_Alarme = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_Alarme

            ' OF01 addresses the block of scaled _Config Offset values.
            tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'OF01' ;"
            rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rs.EOF Then
                LeituraTamparet = rs!Offset
                rs.Close()
                strBin_H101 = Chr(Len(strBin_H101)) & strBin_H101
                strBin_H101 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & strBin_H101
                strBin_H101 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & strBin_H101

                ' PD01 addresses the block of PDecimal values.
                tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'PD01' ;"
                rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rs.EOF Then
                    LeituraTamparet = rs!Offset
                    rs.Close()
                    strBin_H201 = Chr(Len(strBin_H201)) & strBin_H201
                    strBin_H201 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & strBin_H201
                    strBin_H201 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & strBin_H201

                    ' IL01 addresses the Ind_Min block.
                    tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'IL01' ;"
                    rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If Not rs.EOF Then
                        LeituraTamparet = rs!Offset
                        rs.Close()
                        strBin_SetPoint1_Retrans = Chr(Len(strBin_SetPoint1_Retrans)) & strBin_SetPoint1_Retrans
                        strBin_SetPoint1_Retrans = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & strBin_SetPoint1_Retrans
                        strBin_SetPoint1_Retrans = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & strBin_SetPoint1_Retrans

                        ' IH01 addresses the Ind_Max block.
                        tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'IH01' ;"
                        rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                        If Not rs.EOF Then
                            LeituraTamparet = rs!Offset

                            rs.Close()

                            strBin_TSCA = Chr(Len(strBin_TSCA)) & strBin_TSCA
                            strBin_TSCA = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & strBin_TSCA
                            strBin_TSCA = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & strBin_TSCA

                            StrBin_MODBUS = ""
                            Valor = 0

                            ' The four mask registers are found by their rows, sorted by Offset.
                            ' The first row gives the start address and the number of rows gives
                            ' the register count. If there are no rows the function ends.
                            tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'MA11' OR Mnemonico = 'MA12' OR Mnemonico = 'MA21' OR Mnemonico = 'MA22' ORDER BY Offset ASC  ;"
                            rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If Not rs.EOF Then
                                ' ORDER BY Offset ASC makes the first row the one with the lowest
                                ' address, so the mask block starts at the smallest MA address.
                                LeituraTamparet = rs!Offset
                                rs.MoveLast()
                                ' With all four MA rows present Valor is 4, which matches the four
                                ' mask registers in the data.
                                Valor = rs.RecordCount
                            Else
                                ' rs is closed here because the Close after the If is never
                                ' reached on this path.
                                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 + gintLanguage), MsgBoxStyle.Critical)
                                rs.Close()
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                gblnIsCommPolling.IsCommPoll = False
                                Application.UseWaitCursor = False
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                Exit Function
                            End If

                            ' This Close is reached only when MA rows were found; the other path
                            ' closed rs itself before leaving.
                            rs.Close()

                            ' The four masks, one register each, give 8 data bytes when all four
                            ' rows exist.
                            StrBin_MODBUS = StrBin_Partida_Sup & StrBin_Partida_Inf & StrBin_Partida2_Sup & StrBin_Partida2_Inf

                            StrBin_MODBUS = Chr(Len(StrBin_MODBUS)) & StrBin_MODBUS
                            StrBin_MODBUS = Chr(Valor \ gcstOLXM101_Meter) & Chr(Valor Mod gcstOLXM101_Meter) & StrBin_MODBUS
                            ' Write Multiple Registers fills consecutive registers from the start
                            ' address. The masks therefore land from the lowest MA address up in
                            ' this order: IncrementaPartida, PartidasVermelho, PartidasAmarelo,
                            ' then the Offset mask.
                            StrBin_MODBUS = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_MODBUS
                            ' From here on, each block takes the start address from the row read
                            ' just before its header is built, not from its own mnemonic.
                            ' Tipo_Retrans_PV data (StrBin_Canal_Inicial) uses TR01,
                            ' Tipo_Retrans_LHigh uses RM01, Tipo_Retrans_LLow uses RL01 and
                            ' Retrans_AutoOuLocal uses RRLO. Config_Modo_Reles uses MODR,
                            ' Canal_Inicial uses INI and Tempo_Varredura uses TSCA. Moving a query
                            ' changes the address of the block that follows it.
                            tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'TR01' ;"
                            rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If Not rs.EOF Then
                                LeituraTamparet = rs!Offset

                                rs.Close()

                                strBin_RM01 = ""
                                StrBin_Canal_Inicial = Chr(Len(StrBin_Canal_Inicial)) & StrBin_Canal_Inicial
                                StrBin_Canal_Inicial = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_Canal_Inicial
                                StrBin_Canal_Inicial = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_Canal_Inicial
                                tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'RM01' ;"
                                rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                ' Unlike the earlier lookups, a missing RM01, RL01, RRLO, MODR or
                                ' INI row does not end the function. LeituraTamparet keeps the
                                ' address from the previous lookup, and the block is built with
                                ' it.
                                If Not rs.EOF Then
                                    LeituraTamparet = rs!Offset
                                End If
                                rs.Close()

                                CondAlarmeRetrans = Chr(Len(CondAlarmeRetrans)) & CondAlarmeRetrans
                                CondAlarmeRetrans = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & CondAlarmeRetrans
                                CondAlarmeRetrans = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & CondAlarmeRetrans

                                tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'RL01' ;"
                                rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not rs.EOF Then
                                    LeituraTamparet = rs!Offset
                                End If
                                rs.Close()

                                strBin_RL01 = Chr(Len(strBin_RL01)) & strBin_RL01
                                strBin_RL01 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & strBin_RL01
                                strBin_RL01 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & strBin_RL01

                                tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'RRLO' ;"
                                ' Valor is cleared before each counted lookup, so a missing row
                                ' gives a register count of 0 rather than the previous block's
                                ' count.
                                Valor = 0
                                rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                If Not rs.EOF Then
                                    LeituraTamparet = rs!Offset
                                    rs.MoveLast()
                                    ' Here, and in the MODR, INI and TSCA lookups, the register
                                    ' count is the number of matching rows, not NumCanais. One row
                                    ' gives a count of 1 for the single channel-1 register.
                                    Valor = rs.RecordCount
                                End If
                                rs.Close()

                                ' This block's register count is the number of RRLO rows, while
                                ' its data is the single channel-1 value.
                                strBin_TR01 = Chr(Len(strBin_TR01)) & strBin_TR01
                                strBin_TR01 = Chr(Valor \ gcstOLXM101_Meter) & Chr(Valor Mod gcstOLXM101_Meter) & strBin_TR01
                                strBin_TR01 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & strBin_TR01

                                ' The version is read again just before the same 2.08.08 test, so
                                ' the MODR lookup follows what FunGetFirmwareVersion returns at
                                ' this point.
                                Call FunGetFirmwareVersion(firmvercor, firmverbra, firmverbet)
                                ' MODR is looked up only for newer firmware; older firmware had
                                ' those rows deleted at the start.
                                If firmvercor > 2 Or firmvercor = 2 And firmverbra > 8 Or firmvercor = 2 And firmverbra = 8 And firmverbet >= 8 Then
                                    tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'MODR' ;"
                                    Valor = 0
                                    rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                    If Not rs.EOF Then
                                        LeituraTamparet = rs!Offset
                                        rs.MoveLast()
                                        Valor = rs.RecordCount
                                    End If
                                    rs.Close()


                                    ' The MODR address and the MODR row count head the
                                    ' Config_Modo_Reles register taken from channel 1. This block
                                    ' is the last one sent, in step 22.
                                    StrBin_RRLO = Chr(Len(StrBin_RRLO)) & StrBin_RRLO
                                    StrBin_RRLO = Chr(Valor \ gcstOLXM101_Meter) & Chr(Valor Mod gcstOLXM101_Meter) & StrBin_RRLO
                                    StrBin_RRLO = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_RRLO
                                Else
                                    ' Under Option Strict Off the number 0 is stored as the text
                                    ' 0. The step that sends StrBin_RRLO lies outside the 21 steps
                                    ' run for this firmware.
                                    StrBin_RRLO = 0
                                End If

                                ' The INI row addresses the Canal_Inicial block held in
                                ' StrBin_MODR, which is sent in step 19.
                                tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'INI' ;"
                                Valor = 0
                                rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                If Not rs.EOF Then
                                    LeituraTamparet = rs!Offset
                                    rs.MoveLast()
                                    Valor = rs.RecordCount
                                End If
                                rs.Close()
                                StrBin_MODR = Chr(Len(StrBin_MODR)) & StrBin_MODR
                                StrBin_MODR = Chr(Valor \ gcstOLXM101_Meter) & Chr(Valor Mod gcstOLXM101_Meter) & StrBin_MODR
                                StrBin_MODR = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_MODR

                                ' The TSCA row addresses the Tempo_Varredura block held in
                                ' strBin_INI, which is sent in step 20. Unlike INI and MODR, a
                                ' missing TSCA row ends in the error handler, because all
                                ' remaining work is nested inside this If.
                                tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'TSCA' ;"
                                Valor = 0
                                rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If Not rs.EOF Then
                                    LeituraTamparet = rs!Offset
                                    rs.MoveLast()
                                    Valor = rs.RecordCount

                                    rs.Close()
                                    strBin_INI = Chr(Len(strBin_INI)) & strBin_INI
                                    strBin_INI = Chr(Valor \ gcstOLXM101_Meter) & Chr(Valor Mod gcstOLXM101_Meter) & strBin_INI
                                    strBin_INI = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & strBin_INI

                                    StrBin_Hist1 = ""
                                    StrBin_Cond1 = ""
                                    StrBin_Tempo1 = ""
                                    StrBin_SetP1 = ""
                                    StrBin_Hist2 = ""
                                    StrBin_Cond2 = ""
                                    StrBin_Tempo2 = ""
                                    StrBin_SetP2 = ""

                                    ' Nothing concatenates as an empty string, so the buffers
                                    ' start empty. With Limite 0 they stay Nothing and Len returns
                                    ' 0.
                                    StrBin_Hist1 = Nothing
                                    StrBin_Cond1 = Nothing
                                    StrBin_Tempo1 = Nothing
                                    StrBin_SetP1 = Nothing
                                    StrBin_Hist2 = Nothing
                                    StrBin_Cond2 = Nothing
                                    StrBin_Tempo2 = Nothing
                                    StrBin_SetP2 = Nothing

                                    ' NumParam 1 fills the alarm-1 buffers and NumParam 2 the
                                    ' alarm-2 buffers. Within each, data runs from channel 1 up to
                                    ' Limite.
                                    For NumParam = 1 To 2

                                        ' gStrParamAlarm needs entries for every channel up to
                                        ' Limite and for NumParam 1 and 2, and gStrParamCanal
                                        ' needs one per channel. An index past either array raises
                                        ' an error that goes to the handler, and no frame is sent.
                                        For NumCanal = 1 To Limite
                                            ' The two branches differ only in the buffers they
                                            ' append to.
                                            If NumParam = 1 Then
                                                ' Here the threshold is the literal 32768, and the
                                                ' decimal places come from gStrParamCanal for the
                                                ' same channel, not from _Config. Example: Histerese
                                                ' 65531 is -5, and with PDecimal 2 that gives -5 ×
                                                ' 100 = -500, sent as 65036.
                                                If gStrParamAlarm(NumCanal, NumParam).Histerese < 32768 Then
                                                    ' As in the _Config loop, a PDecimal outside 0 to 3
                                                    ' leaves LeituraOffset holding the previous value,
                                                    ' which here may come from the previous channel.
                                                    Select Case gStrParamCanal(NumCanal).PDecimal
                                                        Case 0
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).Histerese * 1
                                                        Case 1
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).Histerese * 10
                                                        Case 2
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).Histerese * 100
                                                        Case 3
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).Histerese * 1000
                                                    End Select
                                                    StrBin_Hist1 = StrBin_Hist1 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                                                Else
                                                    ' Example with PDecimal 0: Histerese 65535 decodes
                                                    ' to -1, stays -1 after scaling, and 65536 - 1 =
                                                    ' 65535 goes out, so the stored word is unchanged.
                                                    Dim temp326 As Decimal
                                                    temp326 = 0
                                                    temp326 = ((65536 - gStrParamAlarm(NumCanal, NumParam).Histerese) * -1)
                                                    Select Case gStrParamCanal(NumCanal).PDecimal
                                                        Case 0
                                                            LeituraOffset = temp326 * 1
                                                        Case 1
                                                            LeituraOffset = temp326 * 10
                                                        Case 2
                                                            LeituraOffset = temp326 * 100
                                                        Case 3
                                                            LeituraOffset = temp326 * 1000
                                                    End Select
                                                    LeituraOffset = 65536 - LeituraOffset * -1
                                                    StrBin_Hist1 = StrBin_Hist1 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                                                End If
                                                ' The condition and delay are sent as stored,
                                                ' without decimal scaling.
                                                StrBin_Cond1 = StrBin_Cond1 & Chr(gStrParamAlarm(NumCanal, NumParam).CondAlarme \ gcstOLXM101_Meter) & Chr(gStrParamAlarm(NumCanal, NumParam).CondAlarme Mod gcstOLXM101_Meter)
                                                StrBin_Tempo1 = StrBin_Tempo1 & Chr(gStrParamAlarm(NumCanal, NumParam).Espera \ gcstOLXM101_Meter) & Chr(gStrParamAlarm(NumCanal, NumParam).Espera Mod gcstOLXM101_Meter)

                                                ' SetPoint follows the same rule. With PDecimal 1 a
                                                ' SetPoint of 250 goes out as 2500. A stored 65286
                                                ' decodes to -250, scales to -2500, and goes out as
                                                ' 65536 - 2500 = 63036.
                                                If gStrParamAlarm(NumCanal, NumParam).SetPoint < 32768 Then
                                                    Select Case gStrParamCanal(NumCanal).PDecimal
                                                        Case 0
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).SetPoint * 1
                                                        Case 1
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).SetPoint * 10
                                                        Case 2
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).SetPoint * 100
                                                        Case 3
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).SetPoint * 1000
                                                    End Select
                                                    StrBin_SetP1 = StrBin_SetP1 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                                                Else
                                                    Dim temp327 As Decimal
                                                    temp327 = 0
                                                    temp327 = ((65536 - gStrParamAlarm(NumCanal, NumParam).SetPoint) * -1)
                                                    Select Case gStrParamCanal(NumCanal).PDecimal
                                                        Case 0
                                                            LeituraOffset = temp327 * 1
                                                        Case 1
                                                            LeituraOffset = temp327 * 10
                                                        Case 2
                                                            LeituraOffset = temp327 * 100
                                                        Case 3
                                                            LeituraOffset = temp327 * 1000
                                                    End Select
                                                    LeituraOffset = 65536 - LeituraOffset * -1
                                                    StrBin_SetP1 = StrBin_SetP1 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                                                End If
                                            Else
                                                ' For NumParam 2 the same checks fill the alarm-2
                                                ' buffers, which are sent in steps 15 to 18 instead
                                                ' of 11 to 14.
                                                If gStrParamAlarm(NumCanal, NumParam).Histerese < 32768 Then
                                                    Select Case gStrParamCanal(NumCanal).PDecimal
                                                        Case 0
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).Histerese * 1
                                                        Case 1
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).Histerese * 10
                                                        Case 2
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).Histerese * 100
                                                        Case 3
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).Histerese * 1000
                                                    End Select
                                                    StrBin_Hist2 = StrBin_Hist2 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                                                Else
                                                    Dim temp328 As Decimal
                                                    temp328 = 0
                                                    temp328 = ((65536 - gStrParamAlarm(NumCanal, NumParam).Histerese) * -1)
                                                    Select Case gStrParamCanal(NumCanal).PDecimal
                                                        Case 0
                                                            LeituraOffset = temp328 * 1
                                                        Case 1
                                                            LeituraOffset = temp328 * 10
                                                        Case 2
                                                            LeituraOffset = temp328 * 100
                                                        Case 3
                                                            LeituraOffset = temp328 * 1000
                                                    End Select
                                                    LeituraOffset = 65536 - LeituraOffset * -1
                                                    StrBin_Hist2 = StrBin_Hist2 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                                                End If
                                                StrBin_Cond2 = StrBin_Cond2 & Chr(gStrParamAlarm(NumCanal, NumParam).CondAlarme \ gcstOLXM101_Meter) & Chr(gStrParamAlarm(NumCanal, NumParam).CondAlarme Mod gcstOLXM101_Meter)
                                                StrBin_Tempo2 = StrBin_Tempo2 & Chr(gStrParamAlarm(NumCanal, NumParam).Espera \ gcstOLXM101_Meter) & Chr(gStrParamAlarm(NumCanal, NumParam).Espera Mod gcstOLXM101_Meter)
                                                If gStrParamAlarm(NumCanal, NumParam).SetPoint < 32768 Then
                                                    Select Case gStrParamCanal(NumCanal).PDecimal
                                                        Case 0
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).SetPoint * 1
                                                        Case 1
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).SetPoint * 10
                                                        Case 2
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).SetPoint * 100
                                                        Case 3
                                                            LeituraOffset = gStrParamAlarm(NumCanal, NumParam).SetPoint * 1000
                                                    End Select
                                                    StrBin_SetP2 = StrBin_SetP2 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                                                Else
                                                    Dim temp329 As Decimal
                                                    temp329 = 0
                                                    temp329 = ((65536 - gStrParamAlarm(NumCanal, NumParam).SetPoint) * -1)
                                                    Select Case gStrParamCanal(NumCanal).PDecimal
                                                        Case 0
                                                            LeituraOffset = temp329 * 1
                                                        Case 1
                                                            LeituraOffset = temp329 * 10
                                                        Case 2
                                                            LeituraOffset = temp329 * 100
                                                        Case 3
                                                            LeituraOffset = temp329 * 1000
                                                    End Select
                                                    LeituraOffset = 65536 - LeituraOffset * -1
                                                    StrBin_SetP2 = StrBin_SetP2 & Chr(LeituraOffset \ gcstOLXM101_Meter) & Chr(LeituraOffset Mod gcstOLXM101_Meter)
                                                End If
                                            End If
                                        Next NumCanal
                                    Next NumParam

                                    ' The alarm blocks use the same header layout. H101/H201,
                                    ' C101/C201, T101/T201 and S101/S201 give the start addresses
                                    ' of the alarm-1 and alarm-2 hysteresis, condition, delay and
                                    ' set point blocks.
                                    tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'H101' ;"
                                    rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                    If Not rs.EOF Then
                                        LeituraTamparet = rs!Offset
                                        rs.Close()
                                        StrBin_Hist1 = Chr(Len(StrBin_Hist1)) & StrBin_Hist1
                                        StrBin_Hist1 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_Hist1
                                        StrBin_Hist1 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_Hist1

                                        tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'H201' ;"
                                        rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                        If Not rs.EOF Then
                                            LeituraTamparet = rs!Offset
                                            rs.Close()
                                            StrBin_Hist2 = Chr(Len(StrBin_Hist2)) & StrBin_Hist2
                                            StrBin_Hist2 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_Hist2
                                            StrBin_Hist2 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_Hist2

                                            tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'C101' ;"
                                            rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                            If Not rs.EOF Then
                                                LeituraTamparet = rs!Offset
                                                rs.Close()
                                                StrBin_Cond1 = Chr(Len(StrBin_Cond1)) & StrBin_Cond1
                                                StrBin_Cond1 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_Cond1
                                                StrBin_Cond1 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_Cond1

                                                tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'C201' ;"
                                                rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                                If Not rs.EOF Then
                                                    LeituraTamparet = rs!Offset
                                                    rs.Close()
                                                    StrBin_Cond2 = Chr(Len(StrBin_Cond2)) & StrBin_Cond2
                                                    StrBin_Cond2 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_Cond2
                                                    StrBin_Cond2 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_Cond2

                                                    tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'T101' ;"
                                                    rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                                    If Not rs.EOF Then
                                                        LeituraTamparet = rs!Offset
                                                        rs.Close()
                                                        StrBin_Tempo1 = Chr(Len(StrBin_Tempo1)) & StrBin_Tempo1
                                                        StrBin_Tempo1 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_Tempo1
                                                        StrBin_Tempo1 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_Tempo1

                                                        tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'T201' ;"
                                                        rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                                        If Not rs.EOF Then
                                                            LeituraTamparet = rs!Offset
                                                            rs.Close()
                                                            StrBin_Tempo2 = Chr(Len(StrBin_Tempo2)) & StrBin_Tempo2
                                                            StrBin_Tempo2 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_Tempo2
                                                            StrBin_Tempo2 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_Tempo2

                                                            tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'S101' ;"
                                                            rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                                            If Not rs.EOF Then
                                                                LeituraTamparet = rs!Offset
                                                                rs.Close()
                                                                StrBin_SetP1 = Chr(Len(StrBin_SetP1)) & StrBin_SetP1
                                                                StrBin_SetP1 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_SetP1
                                                                StrBin_SetP1 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_SetP1

                                                                tmpStrSqlKey = "SELECT * FROM [" & NomeEqui & "_Modbus] WHERE Mnemonico = 'S201' ;"
                                                                rs = gdbTrab.OpenRecordset(tmpStrSqlKey, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                                                If Not rs.EOF Then
                                                                    LeituraTamparet = rs!Offset
                                                                    rs.Close()
                                                                    StrBin_SetP2 = Chr(Len(StrBin_SetP2)) & StrBin_SetP2
                                                                    StrBin_SetP2 = Chr(NumCanais \ gcstOLXM101_Meter) & Chr(NumCanais Mod gcstOLXM101_Meter) & StrBin_SetP2
                                                                    StrBin_SetP2 = Chr(LeituraTamparet \ gcstOLXM101_Meter) & Chr(LeituraTamparet Mod gcstOLXM101_Meter) & StrBin_SetP2

                                                                    ' NomeConfig and DataConfig are filled by
                                                                    ' Sub_GetConfigurationNameAndDataTime and used only
                                                                    ' joined in StrConfigName.
                                                                    Dim NomeConfig As String = ""
                                                                    Dim DataConfig As String = ""
                                                                    Dim StrConfigName As String = ""

                                                                    ' The name and the date/time are sent together as
                                                                    ' one string in step 21.
                                                                    Call Sub_GetConfigurationNameAndDataTime(NomeConfig, DataConfig)

                                                                    ' Example: a 12-character name and an 8-character
                                                                    ' date and time give a 20-character StrConfigName,
                                                                    ' whose length sets both the register count and the
                                                                    ' byte count of step 21.
                                                                    StrConfigName = NomeConfig & DataConfig
                                                                    'Entra em programação
                                                                    IncrementaPartida = 8

                                                                    ' The second argument is the same constant used for
                                                                    ' the bar Maximum and for the step count with newer
                                                                    ' firmware.
                                                                    Call sub_SettingPartProg(1, gcstAsyncOLSendCalibDM310Span88mV)

                                                                    With frmMain
                                                                        ' Segundos starts at 0 and gains one per step, so
                                                                        ' the panel runs from 0 up to the number of steps
                                                                        ' actually run.
                                                                        .sbStatusBar_Panel3.Minimum = 0
                                                                        ' The bar range is the full step count for newer
                                                                        ' firmware. With older firmware only 21 steps run,
                                                                        ' so the bar stops short of Maximum.
                                                                        .sbStatusBar_Panel3.Maximum = gcstAsyncOLSendCalibDM310Span88mV
                                                                    End With

                                                                    j = 0
                                                                    Dim NomeArquivo As String = ""
                                                                    ' The frame file is named after the open
                                                                    ' configuration file: it uses that file's folder,
                                                                    ' and its name up to the first dot.
                                                                    NomeArquivo = gobjFileStatus.FilePath

                                                                    Dim VetorFileName() As String
                                                                    Dim TamanhoFileName As Integer
                                                                    Dim tmpFileName As String
                                                                    Dim Count As Short

                                                                    Dim strPath As String = ""
                                                                    Dim strFileName As String = ""

                                                                    ' Without a file path, the untitled name and the
                                                                    ' application folder are used instead, so the frame
                                                                    ' file is still written when gblnGeraArqCaliDM is
                                                                    ' set.
                                                                    If NomeArquivo <> Nothing Then
                                                                        ' Example: C:\cfg\Linha1.cfg splits into C:, cfg and
                                                                        ' Linha1.cfg, with upper bound 2. The folder becomes
                                                                        ' C:\cfg\ and the name Linha1, so frames go to
                                                                        ' C:\cfg\Linha1.dmc. A name such as Linha.v2.cfg
                                                                        ' keeps only Linha.
                                                                        VetorFileName = NomeArquivo.Split("\"c)
                                                                        TamanhoFileName = VetorFileName.GetUpperBound(0)
                                                                        tmpFileName = VetorFileName(TamanhoFileName)
                                                                        Count = 0
                                                                        ' Every part but the last is rejoined with a
                                                                        ' trailing backslash to rebuild the folder.
                                                                        For Count = 0 To TamanhoFileName - 1
                                                                            strPath = strPath & VetorFileName(Count) & "\"
                                                                        Next Count
                                                                        Dim VetorPath() As String
                                                                        VetorPath = tmpFileName.Split("."c)
                                                                        tmpFileName = VetorPath(0)
                                                                        strFileName = tmpFileName
                                                                    Else
                                                                        strFileName = gcstDNUntitled
                                                                        strPath = gstrAppPath
                                                                    End If

                                                                    If gblnGeraArqCaliDM Then
                                                                        ' File number 1 is fixed, and every exit closes
                                                                        ' number 1 when gblnGeraArqCaliDM is set.
                                                                        FileOpen(1, strPath & strFileName & ".dmc", OpenMode.Output)
                                                                    End If

                                                                    ' cmdConfig is the function code that the reply
                                                                    ' check expects. It starts at 16 for block writes,
                                                                    ' and only step 21 may change it.
                                                                    Dim cmdConfig As Integer = 16
                                                                    Dim TotInstrucoes As Integer = 0

                                                                    Call FunGetFirmwareVersion(firmvercor, firmverbra, firmverbet)
                                                                    If firmvercor > 2 Or firmvercor = 2 And firmverbra > 8 Or firmvercor = 2 And firmverbra = 8 And firmverbet >= 8 Then
                                                                        ' Older firmware runs 21 steps and never reaches
                                                                        ' step 22, which matches StrBin_RRLO not being built
                                                                        ' for it.
                                                                        TotInstrucoes = gcstAsyncOLSendCalibDM310Span88mV
                                                                    Else
                                                                        TotInstrucoes = 21
                                                                    End If

                                                                    ' Steps run strictly in order, and each starts only
                                                                    ' after the previous one was accepted. A failure
                                                                    ' partway therefore leaves the earlier blocks
                                                                    ' accepted and the later ones unsent.
                                                                    For i = 1 To TotInstrucoes
                                                                        Select Case i
                                                                            Case 1
                                                                                ' Every frame starts with the unit address gbytID
                                                                                ' and function 16, Modbus Write Multiple Registers,
                                                                                ' followed by one block laid out as above. The step
                                                                                ' number alone fixes the send order.
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_Alarme
                                                                            Case 2
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & strBin_H101
                                                                            Case 3
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & strBin_H201
                                                                            Case 4
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & strBin_SetPoint1_Retrans
                                                                            Case 5
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & strBin_TSCA
                                                                            Case 6
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_MODBUS
                                                                            Case 7
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_Canal_Inicial
                                                                            Case 8
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & CondAlarmeRetrans
                                                                            Case 9
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & strBin_RL01
                                                                            Case 10
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & strBin_TR01
                                                                            Case 11
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_Hist1
                                                                            Case 12
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_Cond1
                                                                            Case 13
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_Tempo1
                                                                            Case 14
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_SetP1
                                                                            Case 15
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_Hist2
                                                                            Case 16
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_Cond2
                                                                            Case 17
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_Tempo2
                                                                            Case 18
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_SetP2
                                                                            Case 19, 34
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_MODR
                                                                            Case 20
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & strBin_INI
                                                                            Case 21
                                                                                If firmvercor > 2 Or firmvercor = 2 And firmverbra >= 7 Then
                                                                                    ' The register count below uses /, which yields a
                                                                                    ' Double, and under Option Strict Off Chr receives
                                                                                    ' it rounded to even. So 21 characters give 10.5 and
                                                                                    ' a count byte of 10, while 23 characters give 11.5
                                                                                    ' and a count byte of 12.
                                                                                    cmdConfig = 16
                                                                                    ' The fixed register address bytes 170, 170 are
                                                                                    ' followed by a register count of Len/2, split high
                                                                                    ' and low by 256, then the byte count and the name.
                                                                                    ' A 20-character name gives count bytes 0 and 10 and
                                                                                    ' a byte count of 20. The byte count is a single
                                                                                    ' character. The firmware test here is 2.07 or
                                                                                    ' later, not the 2.08.08 test used elsewhere.
                                                                                    strBin_Dado = Chr(gbytID) & Chr(cmdConfig) & Chr(170) & Chr(170) & Chr(Len(StrConfigName) / 2 / 256) & Chr(Len(StrConfigName) / 2 Mod 256) & Chr(Len(StrConfigName)) & StrConfigName

                                                                                    ' IncrementaPartida now holds 6 or 7 and is passed
                                                                                    ' with this and every later frame.
                                                                                    IncrementaPartida = 6
                                                                                Else
                                                                                    ' In this mode the raw name follows the function
                                                                                    ' code. cmdConfig keeps this value afterwards, which
                                                                                    ' switches the reply check to the second branch
                                                                                    ' below.
                                                                                    cmdConfig = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C5
                                                                                    strBin_Dado = Chr(gbytID) & Chr(cmdConfig) & StrConfigName
                                                                                    IncrementaPartida = 7
                                                                                End If
                                                                            ' Step 22 runs only for newer firmware and sends the
                                                                            ' MODR-addressed Config_Modo_Reles block.
                                                                            Case 22
                                                                                strBin_Dado = Chr(gbytID) & CStr(Chr(16)) & StrBin_RRLO
                                                                        End Select

                                                                        If gblnGeraArqCaliDM Then
                                                                            ' Each frame is written once per step, before it is
                                                                            ' sent, so the file also holds frames the device
                                                                            ' later refuses.
                                                                            Dim STRBUFFER_BIN As String = ConverteBinarioTexto(strBin_Dado)
                                                                            ' The text from ConverteBinarioTexto is written as
                                                                            ' one line per step, so the file holds one line for
                                                                            ' each frame built.
                                                                            PrintLine(1, STRBUFFER_BIN)
                                                                        End If
                                                                        Call sub_RxTxImg(False)
                                                                        ' Progress moves once per step, not once per retry.
                                                                        Segundos = Segundos + 1
                                                                        ' sub_UpdatePrgBar gets the same count as the status
                                                                        ' bar, so both displays advance together.
                                                                        Call sub_UpdatePrgBar(Segundos, False)
                                                                        ' Segundos never exceeds TotInstrucoes, which is at
                                                                        ' most the Maximum set above, so this assignment
                                                                        ' stays inside the bar's range.
                                                                        frmMain.sbStatusBar_Panel3.Value = Segundos

                                                                        ' Each step gets gbytNumRetrans + 1 attempts, so
                                                                        ' with gbytNumRetrans = 2 the frame goes out at most
                                                                        ' three times. j is passed in as the attempt number.
                                                                        ' When MCO_FunboolEnvRecDado returns False the
                                                                        ' download stops at once, without using the
                                                                        ' remaining attempts.
                                                                        For j = 1 To gbytNumRetrans + 1
                                                                            ' A False return ends everything, so retries happen
                                                                            ' only when the call returns True but the checks
                                                                            ' below do not accept the reply. Each call is given
                                                                            ' the attempt number, the frame, the reply buffer
                                                                            ' and IncrementaPartida.
                                                                            If Not MCO_FunboolEnvRecDado(CByte(j), strBin_Dado, strBin_Buf1_in, CShort(IncrementaPartida), False, 500) Then
                                                                                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 + gintLanguage))
                                                                                ' File 1 is open only when gblnGeraArqCaliDM is set,
                                                                                ' so the close uses the same guard as the open.
                                                                                If gblnGeraArqCaliDM Then FileClose(1)

                                                                                frmPrgBar.Close()
                                                                                frmMain.sbStatusBar_Panel3.Visible = False
                                                                                gblnIsCommPolling.IsCommPoll = False

                                                                                Application.UseWaitCursor = False
                                                                                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                                Exit Function
                                                                            End If

                                                                            ' This runs on the raw reply before the length and
                                                                            ' CRC checks below.
                                                                            MCO_Sub_GeraCRC_TCP_Com(strBin_Buf1_in)

                                                                            ' A reply of two characters or fewer raises no error
                                                                            ' here. It only counts as a used attempt, and the
                                                                            ' same frame is sent again.
                                                                            If Len(strBin_Buf1_in) > 2 Then
                                                                                ' Only replies longer than two characters reach the
                                                                                ' CRC check. A reply that passes goes on to the echo
                                                                                ' checks, and one that fails ends the download.
                                                                                If MCO_funbool_ComparaCRC(strBin_Buf1_in) Then
                                                                                    ' cmdConfig is 16 for every block write. Only step
                                                                                    ' 21 changes it, and the new value stays for any
                                                                                    ' step after it.
                                                                                    If cmdConfig = 16 Then
                                                                                        ' A second byte equal to
                                                                                        ' gcstAsyncOLSendCalibX210CorrPT100_800_C9 means the
                                                                                        ' device refused the frame, and the third byte is
                                                                                        ' the code shown. That ends the whole download
                                                                                        ' without retrying. A second byte of 16 is the
                                                                                        ' expected echo and ends the retries for this step.
                                                                                        ' Any other second byte uses up the attempt.
                                                                                        If Asc(Mid(strBin_Buf1_in, 2, 1)) = gcstAsyncOLSendCalibX210CorrPT100_800_C9 Then
                                                                                            ' The third byte is shown as a number in the
                                                                                            ' message, so the user sees the device's refusal
                                                                                            ' code. The buffers are logged only after the UI has
                                                                                            ' been restored.
                                                                                            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBin_Buf1_in, 3, 1)) & Chr(10) & Chr(13) & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C2 + gintLanguage), MsgBoxStyle.Critical, CStr(64))
                                                                                            If gblnGeraArqCaliDM Then FileClose(1)

                                                                                            frmPrgBar.Close()
                                                                                            frmMain.sbStatusBar_Panel3.Visible = False
                                                                                            gblnIsCommPolling.IsCommPoll = False

                                                                                            Application.UseWaitCursor = False
                                                                                            Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                                            ' The outgoing frame and the refusing reply both go
                                                                                            ' to the error log through DebugBin, so the two can
                                                                                            ' be compared afterwards.
                                                                                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBin_Dado))
                                                                                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBin_Buf1_in))
                                                                                            Exit Function
                                                                                        ElseIf Asc(Mid(strBin_Buf1_in, 2, 1)) = 16 Then
                                                                                            ' Exit For leaves only the retry loop, and Next i
                                                                                            ' then moves on to the next step.
                                                                                            Exit For
                                                                                        End If
                                                                                    Else
                                                                                        ' In this mode 193 in the second byte is the
                                                                                        ' refusal, with the code in the third byte. A second
                                                                                        ' byte equal to cmdConfig is the acceptance.
                                                                                        If Asc(Mid(strBin_Buf1_in, 2, 1)) = 193 Then
                                                                                            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBin_Buf1_in, 3, 1)) & Chr(10) & Chr(13) & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C2 + gintLanguage), MsgBoxStyle.Critical, CStr(64))
                                                                                            If gblnGeraArqCaliDM Then FileClose(1)

                                                                                            frmPrgBar.Close()
                                                                                            frmMain.sbStatusBar_Panel3.Visible = False
                                                                                            gblnIsCommPolling.IsCommPoll = False

                                                                                            Application.UseWaitCursor = False
                                                                                            Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBin_Dado))
                                                                                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBin_Buf1_in))
                                                                                            Exit Function
                                                                                        ElseIf Asc(Mid(strBin_Buf1_in, 2, 1)) = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C5 Then
                                                                                            ' After an accepted reply in this mode the code
                                                                                            ' waits at least one second before the next step.
                                                                                            ' The UI thread is blocked for that second.
                                                                                            Dim tmpTimer As Single
                                                                                            ' Timer counts seconds since midnight. Adding 86400
                                                                                            ' and taking Mod 86400 keeps the elapsed time
                                                                                            ' positive across midnight. Example: a start at
                                                                                            ' 86399.5 and a reading of 0.8 give 0.8 - 86399.5 +
                                                                                            ' 86400 = 1.3, which ends the wait.
                                                                                            tmpTimer = DateAndTime.Timer
                                                                                            Do
                                                                                                ' Sleeping 10 ms per pass keeps the wait from
                                                                                                ' spinning the processor, while still ending soon
                                                                                                ' after the second has passed.
                                                                                                System.Threading.Thread.Sleep(10)
                                                                                            Loop Until (DateAndTime.Timer - tmpTimer + 86400) Mod 86400 > 1
                                                                                            ' This Exit For ends the retries for the step after
                                                                                            ' the pause, and the loop moves to the next step.
                                                                                            Exit For
                                                                                        End If
                                                                                    End If
                                                                                Else
                                                                                    ' A CRC mismatch ends the download at once and is
                                                                                    ' not retried.
                                                                                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C3 + gintLanguage) & Chr(10) & Chr(13) & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C2 + gintLanguage), MsgBoxStyle.Critical, CStr(64))
                                                                                    If gblnGeraArqCaliDM Then FileClose(1)
                                                                                    frmPrgBar.Close()
                                                                                    frmMain.sbStatusBar_Panel3.Visible = False
                                                                                    gblnIsCommPolling.IsCommPoll = False

                                                                                    Application.UseWaitCursor = False
                                                                                    Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBin_Dado))
                                                                                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBin_Buf1_in))
                                                                                    Exit Function
                                                                                End If
                                                                            End If
                                                                            ' This is reached only when the attempt did not end
                                                                            ' in Exit For. On the last attempt it ends the
                                                                            ' download; earlier attempts go round the loop and
                                                                            ' resend.
                                                                            If j > gbytNumRetrans Then
                                                                                ' This message uses the same string as the error
                                                                                ' handler, but with the critical icon. The logs
                                                                                ' record the last frame and the last reply, which
                                                                                ' may be a short one or one with an unexpected
                                                                                ' second byte.
                                                                                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage) & Chr(10) & Chr(13) & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C2 + gintLanguage), MsgBoxStyle.Critical)
                                                                                If gblnGeraArqCaliDM Then FileClose(1)
                                                                                frmPrgBar.Close()
                                                                                frmMain.sbStatusBar_Panel3.Visible = False
                                                                                gblnIsCommPolling.IsCommPoll = False

                                                                                Application.UseWaitCursor = False
                                                                                Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBin_Dado))
                                                                                Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBin_Buf1_in))
                                                                                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                                Exit Function
                                                                            End If
                                                                        Next j
                                                                    Next i

                                                                    DataProgramacao = Now
                                                                    ' The status label is set to Offline on success as
                                                                    ' well as in the error handler.
                                                                    frmMain.stBarLblOnOff.Text = "Offline"
                                                                    gblnIsCommPolling.IsCommPoll = False
                                                                    frmPrgBar.Close()
                                                                    frmMain.sbStatusBar_Panel3.Visible = False

                                                                    Application.UseWaitCursor = False

                                                                    Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                    If gblnGeraArqCaliDM Then
                                                                        Dim ArrNroArq() As Integer
                                                                        ReDim ArrNroArq(0)
                                                                        ArrNroArq(0) = 1
                                                                        ' FileClose takes an array of file numbers; only
                                                                        ' number 1 is closed.
                                                                        FileClose(ArrNroArq)
                                                                    End If
                                                                    ' The result becomes True only here, once every step
                                                                    ' has reached its Exit For.
                                                                    MCM_FunBool_Download = True
                                                                    ' Returning here keeps control from running on into
                                                                    ' the error label, whose message and logging belong
                                                                    ' to failures.
                                                                    Exit Function
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

' This label is reached on any runtime error. It is also reached when one of the chained _Modbus
' lookups (TS01, OF01, PD01, IL01, IH01, TR01, TSCA, H101, H201, C101, C201, T101, T201, S101 or
' S201) finds no row, because the nested blocks fall through to here. Only the end of the send
' loop returns before this point, so a missing row shows the same message and logs the buffers,
' and no frame is sent.
Fim_DownloadMODBUS:
        ' The handler resets the same state as the other exits, so an error anywhere after the
        ' flag was claimed still releases it for the next download.
        MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
        frmMain.stBarLblOnOff.Text = "Offline"
        gblnIsCommPolling.IsCommPoll = False
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        Application.UseWaitCursor = False

        If gblnGeraArqCaliDM Then
            Dim ArrNroArq() As Integer
            ReDim ArrNroArq(0)
            ArrNroArq(0) = 1
            FileClose(ArrNroArq)
        End If
        ' These log the last frame built and the last reply. Both may be empty if the error
        ' happened before the send loop.
        Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBin_Dado))
        Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBin_Buf1_in))
        ' The result is still the False set at the start, because only the success path sets True.
        Exit Function

    End Function
#End Region
End Module
