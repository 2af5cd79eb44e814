''' <summary>
''' Runs one queued online command against the connected device and shows the result on whichever
''' screens are open. MDOSub_OnlineCmdAssincrono reads the current equipment id, opens the serial
''' port when needed, and then routes by command index. Named indexes go straight to a screen or
''' module function. Any other index is either mapped by FunInt_IndiceCalib to a display slot and
''' handed to Sub_CalibrarEAtualizar, or sent as a raw frame chosen by its function byte.
''' Sub_AtualizaControleAberto pushes a value or an OK colour into every open control with a given
''' name, and errors are logged rather than raised.
''' </summary>
Module Mod_Ofline_OnLine

    ''' <summary>
    ''' Runs one entry of gAsyncCmmdSend for frmMain.tmrOnLineComm_Tick (UI thread). Screens only
    ''' queue a CommandIndex (Mod_Comm constants), a frame Buffer and a TimeOut; the exchange and the
    ''' display of the reply are done here through the screens' own FunBln_* functions.
    ''' </summary>
    Public Sub MDOSub_OnlineCmdAssincrono(ByVal pintCommandIndex As Integer, ByVal pstrBuffer As String, ByVal plngTimeOut As Long)
        ' Filled by Sub_GetIDandNomeEqui. Ids 2 and 26 send the DM310-style steps to
        ' frmXM210Calibration and all other ids to frmGeneralCalibration; the id also picks the
        ' model in Sub_CalibrarEAtualizar.
        Dim intEquip As Integer = 0
        Dim strNome As String = ""
        Dim strResp As String = ""
        ' Every handler below takes an Integer timeout, so the Long is narrowed once here. A value
        ' outside Integer range raises an overflow that the Catch logs.
        Dim intTimeOut As Integer = CInt(plngTimeOut)
        ' Out value of the 0x11 and function-03 serial reads; it stays 0 when a read fails, and
        ' the screen is then left unchanged.
        Dim intValor As Integer = 0
        ' Battery voltage from the DL200. A negative return marks a failed read.
        Dim sngValor As Single = 0
        ' Starts False so the "default sent" marks below appear only after a raw frame was sent
        ' successfully. A buffer whose second character matches none of the three raw cases also
        ' leaves it False.
        Dim blnOK As Boolean = False

        ' An exception in any handler skips the rest of the command, clears the wait cursor and
        ' logs the command index with the message.
        Try
            ' Read on every command so the id and name reflect the equipment selected at the
            ' moment the queue entry runs.
            Call Sub_GetIDandNomeEqui(intEquip, strNome)

            ' The queued frames go out on the serial port the cyclic reads left open; open it if closed.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET AndAlso Not SerialPort.IsOpen Then
                ' Only serial connection types reopen the port here. Non-numeric port text gives
                ' Val 0.
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
            End If

            ' The first matching Case wins. An index named in an explicit Case therefore never
            ' reaches the calibration mapping or the raw-frame path under Case Else.
            Select Case pintCommandIndex
                '--- Download: the queued frame is only a ping, the whole configuration is sent ---
                Case gcstAsyncOLDownloadOnline, gcstAsyncOLSendDownladPSM750A, gcstAsyncOLDownloadOnlineXM210, gcstAsyncOLDownloadOnlineKM710, gcstAsyncOLDownloadOnlineXM101, gcstAsyncOLDownloadOnlineI200, gcstAsyncOLDownloadOnlineSD3000, gcstAsyncOLDownloadOnlineC200, gcstAsyncOLDownloadOnlineIM111, gcstAsyncOLDownloadOnlineXM112, gcstAsyncOLDownloadOnlineI210, gcstAsyncOLDownloadOnlineXM210ETH, gcstAsyncOLDownloadOnlineXJ102, gcstAsyncOLDownloadOnlineXM152
                    ' The outer Case guarantees exactly one match here. The queued buffer is not
                    ' used, and serial and Ethernet XM210 share one download routine.
                    Select Case pintCommandIndex
                        Case gcstAsyncOLDownloadOnline : MCM_FunBool_Download()
                        Case gcstAsyncOLSendDownladPSM750A : FunBln_DownConfigPSM750A()
                        Case gcstAsyncOLDownloadOnlineXM210, gcstAsyncOLDownloadOnlineXM210ETH : MCM_FunBool_Download_XM210()
                        Case gcstAsyncOLDownloadOnlineKM710 : FunBln_DownConfigKM710()
                        Case gcstAsyncOLDownloadOnlineXM101 : FunBln_DownConfigXM101()
                        Case gcstAsyncOLDownloadOnlineI200 : FunBln_DownConfigI200()
                        Case gcstAsyncOLDownloadOnlineSD3000 : MCM_FunBool_Download_SD3000()
                        Case gcstAsyncOLDownloadOnlineC200 : FunBln_DownConfigC200()
                        Case gcstAsyncOLDownloadOnlineIM111 : FunBln_DownConfigIM111()
                        Case gcstAsyncOLDownloadOnlineXM112 : FunBln_DownConfigXM112()
                        Case gcstAsyncOLDownloadOnlineI210 : FunBln_DownConfigI210()
                        Case gcstAsyncOLDownloadOnlineXJ102 : FunBln_DownConfigXJ102()
                        Case gcstAsyncOLDownloadOnlineXM152 : FunBln_DownConfigXM152()
                    End Select
                    ' MnuDownload_Click checks menu and toolbar while the download is pending.
                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuDownload, Nothing, Nothing, False, frmMain._tbToolBar_Download, Nothing, Nothing, False)

                '--- Upload ---
                Case gcstAsyncOLSendUploadDM310 : frmConfigDM310.FunBlnUploadConfigDM310()
                ' Serial and Ethernet XM210 share one upload routine.
                Case gcstAsyncOLSendUploadXM210, gcstAsyncOLSendUploadXM210ETH : FunBlnUploadConfigXM210()
                Case gcstAsyncOLSendUploadKM710 : FunBlnUploadConfigKM710()
                Case gcstAsyncOLSendUploadXM101 : FunBlnUploadConfigXM101()
                Case gcstAsyncOLSendUploadI200 : FunBlnUploadConfigI200()
                Case gcstAsyncOLSendUploadSD3000 : FunBlnUploadConfigSD3000()
                Case gcstAsyncOLSendUploadC200 : FunBlnUploadConfigC200()
                Case gcstAsyncOLSendUploadIM111 : FunBlnUploadConfigIM111()
                Case gcstAsyncOLSendUploadXM112 : FunBlnUploadConfigXM112()
                Case gcstAsyncOLSendUploadI210 : FunBlnUploadConfigI210()
                Case gcstAsyncOLSendUploadXJ102 : FunBlnUploadConfigXJ102()
                Case gcstAsyncOLSendUploadXM152 : FunBlnUploadConfigXM152()

                '--- Communication parameters read by the *_Dwl_Up screens ---
                Case gcstAsyncOLSendXM210LeituraPrmComm : frmXM210_Dwl_Up.Fun_BlnReadCommPrmXM210(strNome)
                ' strNome is the equipment name returned by Sub_GetIDandNomeEqui above.
                Case gcstAsyncOLSendSD3000LeituraPrmComm : frmSD3000_Dwl_Up.Fun_BlnReadCommPrmSD3000(strNome)
                Case gcstAsyncOLSendXM210ETHLeituraPrmComm : frmXM210ETH_Dwl_Up.Fun_BlnReadCommPrmXM210ETH(strNome)

                '--- frmMain: Save (Buffer 1) / Save As (Buffer 2) and the online toggle ---
                Case gcstAsyncOLExeCmdSave
                    ' Any buffer other than "2", including an empty one, does a plain save.
                    If pstrBuffer = "2" Then frmMain.CmdFileSaveAs() Else frmMain.cmdFileSave()
                Case gcstAsyncOLExeCmdOnOffLine : frmMain.Sub_GoOnOffLine()

                '--- Monitoring "Ler", communication test and the 0x11 serial read ---
                Case gcstAsyncOLSendMonitoring : frmmonitoracao.FunBln_MonitoringRead()
                Case gcstAsyncOLSendCmdTestComm : frmTestComm.Sub_SendCmd()
                Case gcstAsyncOLSendcmd11
                    ' The serial box is updated only on a successful read. Every open form holding
                    ' a control named nUDSerial receives the value.
                    If FunBlnSendCmd11ReportId(gbytID, intValor) Then Sub_AtualizaControleAberto("nUDSerial", intValor)

                '--- PSM750 (its functions build their frames from PSM750A_Config) ---
                Case gcstAsyncOLSendAlterarSpPSM750A : frmPSM750.FunBln_TrocarSP_PSM750()
                Case gcstAsyncOLSendSenhaCalibPSM750 : frmPSM750.FunBln_SendSenha_PSM750()
                Case gcstAsyncOLSendChangeAutManual : frmPSM750.FunBln_ChangeAutManual()
                Case gcstAsyncOLSendPSM_Reles : frmPSM750.FunBln_PSM_Reles()
                Case gcstAsyncOLSendSPLocal_PSM750 : frmPSM750.FunBln_SendSPLocal_PSM750()
                Case gcstAsyncOLSendCmdCalibrarZeroAD To gcstAsyncOLSendCmdCalibrarSpanAD1 ' zero/span of AD and AD1: registers 29 to 32 (Zero_do_AD .. Span_do_AD1)
                    ' Adding 17 turns the command index into the register number, so the first
                    ' index of the range lands on register 29. The four constants must stay
                    ' consecutive for this offset to hold.
                    frmPSM750.FunBln_PSM_Calibrar(pintCommandIndex + 17)
                Case gcstAsyncOLSendCmdCalibrarLerSerial ' function 03 of one register: the serial number
                    ' Characters 3 and 4 of the queued frame are the register address, high byte
                    ' then low byte. For example, 0x00 and 0x05 give "5", which is passed as
                    ' decimal text. A buffer shorter than 4 characters raises, and the Catch logs
                    ' it.
                    If FunBlnSendGenericCmd03(CStr(Asc(Mid(pstrBuffer, 3, 1)) * 256 + Asc(Mid(pstrBuffer, 4, 1))), intValor) Then frmPSM750.nUDSerial.Value = intValor

                '--- Calibration password: each function sends the queued entries of its own index ---
                Case gcstAsyncOLSendSenhaCalibDM310
                    ' The same 2/26 split used for the zero and file commands below.
                    If intEquip = 2 Or intEquip = 26 Then frmXM210Calibration.FunBln_DM310_SendSenhaCalibrar() Else frmGeneralCalibration.FunBln_DM310_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibKM710 : frmKM710_Calibracao.FunBln_KM710_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibXM101 : frmXM101_Calibracao.FunBln_XM101_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibI200 : frmI200_Calibracao.FunBln_I200_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibSD3000 : frmSD3000_Calibracao.FunBln_SD3000_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibIM111 : frmIM111_Calibracao.FunBln_IM111_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibXM112 : frmXM112_Calibracao.FunBln_XM112_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibI210 : frmI210_Calibracao.FunBln_I210_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibXJ102 : frmXJ102_Calibracao.FunBln_XJ102_SendSenhaCalibrar()
                Case gcstAsyncOLSendSenhaCalibXM152 : frmXM152_Calibracao.FunBln_XM152_SendSenhaCalibrar()
                ' Sends the SD3000 register-unlock step through its calibration screen.
                Case gcstAsyncOLSendCalibSD3000SenhaLibReg : frmSD3000_Calibracao.FunBln_SD300_HabilitaRegs()

                '--- Calibration zeros, which read several inputs with their own frames ---
                Case gcstAsyncOLSendCalibDM310Zero
                    ' The queued timeout is forwarded because a zero reads several inputs with
                    ' frames of its own.
                    If intEquip = 2 Or intEquip = 26 Then frmXM210Calibration.FunBln_DM310_CalibrarZero(intTimeOut) Else frmGeneralCalibration.FunBln_DM310_CalibrarZero(intTimeOut)
                Case gcstAsyncOLSendCalibXM101Zero : frmXM101_Calibracao.FunBln_XM101_CalibrarZero(intTimeOut)
                Case gcstAsyncOLSendCalibXM101ZeroCurr20mA : frmXM101_Calibracao.FunBln_XM101_CalibrarZeroCurr20mA(intTimeOut)
                Case gcstAsyncOLSendCalibXM101ZeroVcc : frmXM101_Calibracao.FunBln_XM101_CalibrarZeroVcc(intTimeOut)
                Case gcstAsyncOLSendCalibXM101ZeroCurr5Ac : frmXM101_Calibracao.FunBln_XM101_CalibrarZeroCurr5Ac(intTimeOut)
                Case gcstAsyncOLSendCalibXM101ZeroVca : frmXM101_Calibracao.FunBln_XM101_CalibrarZeroVca(intTimeOut)
                Case gcstAsyncOLSendCalibI200Zero : frmI200_Calibracao.FunBln_I200_CalibrarZero(intTimeOut)
                Case gcstAsyncOLSendCalibIM111Zero : frmIM111_Calibracao.FunBln_IM111_CalibrarZero(intTimeOut)
                Case gcstAsyncOLSendCalibIM111Zero4mA : frmIM111_Calibracao.FunBln_IM111_CalibrarZero4mA(intTimeOut)
                Case gcstAsyncOLSendCalibXM112Zero : frmXM112_Calibracao.FunBln_XM112_CalibrarZero(intTimeOut)
                Case gcstAsyncOLSendCalibXM112Zero4mA : frmXM112_Calibracao.FunBln_XM112_CalibrarZero4mA(intTimeOut)
                Case gcstAsyncOLSendCalibI210Zero : frmI210_Calibracao.FunBln_I210_CalibrarZero(intTimeOut)
                Case gcstAsyncOLSendCalibI210Zero4mA : frmI210_Calibracao.FunBln_I210_CalibrarZero4mA(intTimeOut)
                Case gcstAsyncOLSendCalibXJ102Zero : frmXJ102_Calibracao.FunBln_XJ102_CalibrarZero(intTimeOut)

                '--- Calibration file download (DM310 / XM210) ---
                Case gcstAsyncOLSendDMFile
                    If intEquip = 2 Or intEquip = 26 Then frmXM210Calibration.FunBln_DwlDefaultFile() Else frmGeneralCalibration.FunBln_DwlDefaultFile()

                '--- DL200: Buffer holds the rule number, or the text command ---
                Case gcstAsyncOLSendCmdIniciarRegra1 To gcstAsyncOLSendCmdIniciarRegra4
                    ' The buffer must be the rule number as text, for example "3"; non-numeric
                    ' text raises and is logged. Only on success is Start disabled and Stop
                    ' enabled for that rule.
                    If FunBlnSendCmdIniciarRegra(CInt(pstrBuffer)) Then
                        frmDL200_Comm.SubHabilitaCmdStartRegras(CInt(pstrBuffer), False)
                        frmDL200_Comm.SubHabilitaCmdStopRegras(CInt(pstrBuffer), True)
                    End If
                Case gcstAsyncOLSendCmdPararRegra1 To gcstAsyncOLSendCmdPararRegra4
                    ' This mirrors the start case: after a successful stop, Stop is disabled and
                    ' Start is re-enabled.
                    If FunBlnSendCmdPararRegra(CInt(pstrBuffer)) Then
                        frmDL200_Comm.SubHabilitaCmdStopRegras(CInt(pstrBuffer), False)
                        frmDL200_Comm.SubHabilitaCmdStartRegras(CInt(pstrBuffer), True)
                    End If
                Case gcstAsyncOLSendCmdLerBat
                    ' A failed read leaves the voltage label showing its previous text.
                    sngValor = FunsngSendCmdLerVoltsBateria()
                    If sngValor >= 0 Then frmDL200_Comm.lblVoltsBat.Text = CStr(sngValor) & " V"
                    ' The progress form and status bar are closed whether or not the read
                    ' succeeded.
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                Case gcstAsyncOLSendCmdLerRelogio
                    ' The clock label changes only when the read returns True.
                    If FunblnSendCmdLerRelogio(strResp) Then frmDL200_Comm.lblDataHora.Text = strResp
                Case gcstAsyncOLSendCmdSyncRelogio
                    ' The buffer carries the time to set. An empty reply means the sync failed,
                    ' and the label is kept.
                    strResp = FunStrSendCmdSyncRelogio(pstrBuffer)
                    If strResp <> "" Then frmDL200_Comm.lblDataHora.Text = strResp
                Case gcstAsyncOLSendCmdDwlRegras : frmDL200_Comm.FunBlnDwlConfigRegras()
                Case gcstAsyncOLSendCmdUplRegras : frmDL200_Comm.FunBlnUplConfigRegras()
                Case gcstAsyncOLSendCmdLerMemoria : frmDL200_Comm.FunBlnSendCmdExplorarMem()
                Case gcstAsyncOLSendCmdFormatarMem : frmDL200_Comm.FunBlnSendCmdFormatarMem()
                Case gcstAsyncOLSendCmdBaixarArquivo : frmDL200_Comm.FunBlnSendCmdBaixarArquivo(pstrBuffer)
                Case gcstAsyncOLSendCmdApagarArquivo : frmDL200_Comm.FunBlnSendCmdApagarArquivo(pstrBuffer)
                Case gcstAsyncOLSendCmdBaixarTodosArquivos : frmDL200_Comm.FunBlnBaixarTodosArquivos()

                Case Else
                    ' Returns 0 for any index missing from its table, which sends the command down
                    ' the raw-frame path.
                    If FunInt_IndiceCalib(pintCommandIndex) > 0 Then
                        ' Calibration step whose reading is shown on the calibration screen.
                        Call Sub_CalibrarEAtualizar(intEquip, FunInt_IndiceCalib(pintCommandIndex), pstrBuffer, intTimeOut)
                    Else
                        ' Any other frame (relays, set/reset, setpoints, save, serial, default ...):
                        ' send it with retries and check the reply's function code.
                        Select Case Mid(pstrBuffer, 2, 1)
                            ' The second buffer character is the function code that follows the
                            ' device id. Chr(6) writes one register, Chr(16) (0x10) writes
                            ' several, and "@" frames go to the XJ102 screen for equipment 30 and
                            ' are otherwise sent as a serial change.
                            Case Chr(6) : blnOK = FunBln_EscritaComando06(pstrBuffer, intTimeOut)
                            Case Chr(16) : blnOK = FunBlnSendGenericCmd10(pstrBuffer)
                            Case "@"
                                If intEquip = 30 Then blnOK = frmXJ102_Calibracao.FunBln_XJ102_Calibrar(pstrBuffer, intTimeOut) Else blnOK = FunBlnSendCmdTrocaSerial(pstrBuffer)
                        End Select
                        ' The calibration screens load their "default sent" boxes in the error colour.
                        If blnOK Then
                            ' Only these default commands mark a box. Passing -1 makes
                            ' Sub_AtualizaControleAberto recolour it with DefColorOK instead of
                            ' writing a number.
                            Select Case pintCommandIndex
                                Case gcstAsyncOLSendCalibSD3000Default : Sub_AtualizaControleAberto("txtDefaultSent", -1)
                                Case gcstAsyncOLSendCalibIM111Default, gcstAsyncOLSendCalibXM112Default, gcstAsyncOLSendCalibI210Default, gcstAsyncOLSendCalibXJ102Default, gcstAsyncOLSendCalibXM152Default : Sub_AtualizaControleAberto("txtDefaultCalSent", -1)
                                Case gcstAsyncOLSendCalibIM111DefaultModbus, gcstAsyncOLSendCalibXM112DefaultModbus, gcstAsyncOLSendCalibI210DefaultModbus, gcstAsyncOLSendCalibXJ102DefaultModbus, gcstAsyncOLSendCalibXM152DefaultModbus : Sub_AtualizaControleAberto("txtDefaultModSent", -1)
                            End Select
                        End If
                    End If
            End Select

        Catch ex As Exception
            ' A handler may raise after setting the wait cursor, so it is cleared here. Any
            ' progress form it opened is not closed.
            Application.UseWaitCursor = False
            Mod_SubRegistraLogError("MDOSub_OnlineCmdAssincrono " & pintCommandIndex & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Index that the calibration screen's SubAtualizaValorCalib gives the step queued as
    ''' pintCommandIndex (0: the step shows no reading).
    ''' </summary>
    Private Function FunInt_IndiceCalib(ByVal pintCommandIndex As Integer) As Integer
        ' Gives each calibration command index its display slot. For example, 18 gives (18 - 16) \
        ' 2 = 1 and 26 gives 5; 29 and 31 give 6 and 7; 32 to 34 give 8 to 10; 61 gives 14; 88
        ' gives 34 and 135 gives 81.
        Select Case pintCommandIndex
            ' DM310 / XM210
            Case 18, 20, 22, 24, 26 : Return (pintCommandIndex - 16) \ 2
            Case 29, 31 : Return (pintCommandIndex - 17) \ 2
            Case 32 To 34 : Return pintCommandIndex - 24
            Case 36 : Return 12
            Case 27 : Return 13
            Case 61 To 76 : Return pintCommandIndex - 47
            Case 78 To 81 : Return pintCommandIndex - 48
            Case 88 To 135 : Return pintCommandIndex - 54
            Case 155 To 157 : Return pintCommandIndex - 121
            ' KM710
            Case 207 To 213 : Return pintCommandIndex - 206
            Case 206 : Return 8
            Case 216 : Return 9
            ' XM101
            Case 306 : Return 1
            Case 321 : Return 2
            Case 309 : Return 3
            Case 310 : Return 4
            Case 307 : Return 5
            Case 322 : Return 6
            Case 315 : Return 7
            Case 308 : Return 8
            Case 326 : Return 9
            ' 327 to 331 give slots 10 to 14.
            Case 327 To 331 : Return pintCommandIndex - 317
            Case 312 : Return 30
            Case 313 : Return 31
            Case 324 : Return 32
            Case 314 : Return 33
            ' I200
            Case 430 : Return 1
            Case 432 : Return 3
            Case 433 : Return 4
            Case 431 : Return 5
            Case 434 : Return 7
            Case 439 : Return 8
            Case 441 : Return 9
            Case 442 : Return 11
            Case 443 : Return 12
            Case 429 : Return 14
            Case 435 : Return 30
            Case 437 : Return 31
            Case 436 : Return 32
            ' SD3000
            Case 505 : Return 1
            Case 508 : Return 2
            ' 509 gives 3 and 517 gives 11; 520 and 521 give 14 and 15.
            Case 509 To 517, 520, 521 : Return pintCommandIndex - 506
            ' IM111 / XM112 / I210
            Case 806, 1208, 1306 : Return 1
            Case 816, 1210, 1316 : Return 3
            Case 813, 1211, 1313 : Return 4
            Case 810, 1209, 1310 : Return 5
            Case 1219 : Return 7
            Case 814, 1215, 1314 : Return 14
            Case 811, 1213, 1311 : Return 30
            Case 812, 1212, 1312 : Return 31
            ' XM152
            Case 1707 To 1726 : Return pintCommandIndex - 1706
        End Select
        ' Reached for any index not listed above, including the gaps inside each model's block.
        Return 0
    End Function

    ''' <summary>
    ''' Sends the calibration frame through the model's FunBln_*_Calibrar and shows the reply with
    ''' its SubAtualizaValorCalib(pintIndice, ...).
    ''' </summary>
    Private Sub Sub_CalibrarEAtualizar(ByVal pintEquip As Integer, ByVal pintIndice As Integer, ByVal pstrBuffer As String, ByVal pintTimeOut As Integer)
        ' Out values filled by the model's Calibrar function. When it fails they stay 0 and the
        ' screen is not updated.
        Dim intValor As Integer = 0
        Dim intValorAD As Integer = 0
        Dim sngValor As Single = 0

        ' An equipment id not listed here sends nothing and shows nothing, even when
        ' FunInt_IndiceCalib returned a slot for the index.
        Select Case pintEquip
            Case 1, 5, 6
                If frmGeneralCalibration.FunBln_DM310_XM210_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmGeneralCalibration.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
            Case 2, 26
                If frmXM210Calibration.FunBln_DM310_XM210_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmXM210Calibration.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
            Case 10
                If frmI200_Calibracao.FunBln_I200_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmI200_Calibracao.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
            Case 11
                If frmKM710_Calibracao.FunBln_KM710_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmKM710_Calibracao.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
            Case 12 To 15
                If frmXM101_Calibracao.FunBln_XM101_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmXM101_Calibracao.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
            Case 19, 34
                ' SD3000 replies are read as one Single, so the AD argument of the display call is
                ' 0.
                If frmSD3000_Calibracao.FunBln_SD3000_CalibrarFloat(pstrBuffer, sngValor, pintTimeOut) Then frmSD3000_Calibracao.SubAtualizaValorCalib(pintIndice, sngValor, 0)
            Case 22
                If frmIM111_Calibracao.FunBln_IM111_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmIM111_Calibracao.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
            Case 24, 25
                If frmXM112_Calibracao.FunBln_XM112_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmXM112_Calibracao.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
            Case 27
                If frmI210_Calibracao.FunBln_I210_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmI210_Calibracao.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
            Case 31
                If frmXM152_Calibracao.FunBln_XM152_Calibrar(pstrBuffer, intValor, intValorAD, pintTimeOut) Then frmXM152_Calibracao.SubAtualizaValorCalib(pintIndice, intValor, intValorAD)
        End Select
    End Sub

    ''' <summary>
    ''' Sets the control named pstrControle on the open screens: a NumericUpDown gets pdecValor,
    ''' and pdecValor -1 marks the control with DefColorOK.
    ''' </summary>
    Private Sub Sub_AtualizaControleAberto(ByVal pstrControle As String, ByVal pdecValor As Decimal)
        ' Every open form is searched, so a name used on several screens updates all of them.
        For Each frmAberto As Form In Application.OpenForms
            ' The True argument also searches controls nested inside panels and tabs.
            For Each ctlAchado As Control In frmAberto.Controls.Find(pstrControle, True)
                ' Any negative value is the OK-colour flag, so a negative number can never be
                ' written into a control.
                If pdecValor < 0 Then
                    ctlAchado.BackColor = DefColorOK
                Else
                    ' A found control that is not a NumericUpDown, or a value outside its Minimum
                    ' and Maximum, raises. The exception reaches the Catch in
                    ' MDOSub_OnlineCmdAssincrono.
                    CType(ctlAchado, NumericUpDown).Value = pdecValor
                End If
            Next
        Next
    End Sub

End Module
