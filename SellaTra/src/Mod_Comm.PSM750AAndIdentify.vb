' Handles two exchanges with the device on the serial or Ethernet link selected by
' gbytTipoConexao, plus a hex-dump helper used for logging. FunBln_DownConfigPSM750A sends each
' shown row of the equipment's _Config table as an offset/value frame, then sends the
' configuration name and date/time two characters per frame, trying each frame up to
' gbytNumRetrans + 1 times. MolFunbln_OnLineSendingNetwork opens the link, sends a short request
' and decodes the reply into equipment type, firmware version, status and serial number, storing
' them in gtypCmdLook and timing the call in gdblTimeCycle. Both methods check each reply the same
' way: MCO_Sub_GeraCRC_TCP_Com, then MCO_funbool_ComparaCRC, then byte 2 tested against an error
' value. On failure the first method clears the cyclic-read and polling flags; the second sets
' pintTipoErro to 1 and logs both buffers through DebugBin.
Option Strict Off
Option Explicit On
Partial Module Mod_Comm
#Region "Variaveis Constantes"
#End Region
#Region "Variaveis PUBLICAS"


#End Region

#Region "Funções para comunicação com o módulo DAC"
    ''' <summary>
    ''' Returns True only after every config row and every name/date chunk was accepted. Any failure
    ''' shows a message box, sets gblnStopCyclicRead to True, sets gblnIsCyclic and IsCommPoll to
    ''' False, closes the progress form, hides the status-bar panel and returns False. Runtime
    ''' errors anywhere in the body jump to Error1, which does the same cleanup.
    ''' </summary>
    Public Function FunBln_DownConfigPSM750A() As Boolean

        Dim bytRetValue As Integer
        Dim I As Integer
        Dim intLoopDownConfig As Integer
        Dim intNumByteEnvParamEqui As Short

        Dim strBufferIn As String
        Dim strBufferOut As String
        Dim intNumDownConfig As Integer

        Dim lngCounterPrgBar As Long

        Dim strQueryConfigName As String
        Dim rstRecSetDownload As DAO.Recordset

        Dim intValueData1 As Integer
        Dim intValueData2 As Integer

        Dim intRegisterZero As Integer
        Dim bytEquipId As Integer
        Dim strStrNextID As String
        Dim strConfigurationName As String
        Dim strDateTime As String
        Dim strConfigDateTime As String
        Dim lnTampacket As Integer

        Dim intDifBytesRestantes As Integer ' controla o número de bytes utilizados no cosntrutor do buffer de envio

        ' Inicializando variável
        strBufferIn = vbNullString
        strBufferOut = vbNullString
        strQueryConfigName = vbNullString
        bytEquipId = 0
        strStrNextID = ""

        On Error GoTo Error1

        ' Set to False first so that every Exit Function before the end returns failure; only the
        ' success path at the bottom sets True.
        FunBln_DownConfigPSM750A = False
        Application.UseWaitCursor = True
        Call Sub_GetIDandNomeEqui(bytEquipId, strStrNextID)
        ' Sub_GetIDandNomeEqui fills the equipment ID and a name used as the table prefix. Only ID
        ' 4 builds a query, reading the rows of <name>_Config whose Mostrar column is -1, which is
        ' the Access value for True.
        Select Case bytEquipId
            Case 4  'para PSM750A
                strQueryConfigName = "SELECT * FROM " & strStrNextID & "_Config Where Mostrar = -1; "
        End Select

        strConfigurationName = ""
        strDateTime = ""
        strConfigDateTime = ""
        ' Chamando a função para pegar o nome da configuração e a data do download
        Call Sub_GetConfigurationNameAndDataTime(strConfigurationName, strDateTime)
        ' The name and date/time are joined into one string that is sent after all table rows, in
        ' the second loop.
        strConfigDateTime = strConfigurationName & strDateTime

        'PEGANDO O TAMANHO DA STRING DE CONFIGURAÇÃO
        'DIVIDINDO POR DOIS PORQUE CADA REGISTRO DO BUFFER CORRESPONDE A DOIS CARACTERES
        lnTampacket = Len(strConfigDateTime) \ 2 + 1

        ' Abrindo gdbtrab para download
        rstRecSetDownload = gdbTrab.OpenRecordset(strQueryConfigName, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Carregando número de registros
        intNumDownConfig = 0

        ' A DAO dynaset's RecordCount counts only the rows visited so far, so MoveLast is needed
        ' to get the full count before the progress bar is sized. MoveFirst then rewinds for the
        ' send loop. An empty result leaves the count at 0.
        If Not rstRecSetDownload.EOF Then
            rstRecSetDownload.MoveLast()
            intNumDownConfig = rstRecSetDownload.RecordCount
            rstRecSetDownload.MoveFirst()
        End If

        'INICIALIZANDO A PROGRESS BAR
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        ' The progress range is the row count plus lnTampacket, which is Len \ 2 + 1 of the
        ' name/date string. For example, 10 rows and a 20-character string give a maximum of 10 +
        ' 11 = 21.
        Call sub_SettingPartProg(1, intNumDownConfig + lnTampacket)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intNumDownConfig + lnTampacket
        frmMain.sbStatusBar_Panel3.Visible = True

        lngCounterPrgBar = 0
        intValueData2 = 0

        'laço para download dos dados no banco para o PSM750A
        If Not rstRecSetDownload.EOF Then
            Do While Not rstRecSetDownload.EOF
                Call sub_RxTxImg(False)
                lngCounterPrgBar = lngCounterPrgBar + 1
                'incrementando a progress bar
                Call sub_UpdatePrgBar(lngCounterPrgBar, False)
                frmMain.sbStatusBar_Panel3.Value = lngCounterPrgBar
                Call System.Windows.Forms.Application.DoEvents() 'Não pode ser retirado - - Sua presença no loop evitará travamentos

                'montando o buffer de envio com base no Motorola
                intValueData1 = rstRecSetDownload.Fields("Offset").Value
                ' A null Valor is sent as 0. intValueData2 is also reset here on each row, so no
                ' value carries over from the previous record.
                If Not IsDBNull((rstRecSetDownload.Fields("Valor").Value)) Then
                    intValueData2 = rstRecSetDownload.Fields("Valor").Value
                Else
                    intValueData2 = 0
                End If

                strBufferOut = vbNullString
                ' Six-byte frame: address gbytID, code 6, then offset and value. Each of the two
                ' is split into a high part (integer division by gcstOLXM101_Meter) and a low part
                ' (the remainder), so the receiver rebuilds it as high * gcstOLXM101_Meter + low.
                strBufferOut = Chr(gbytID) + Chr(6) + Chr((intValueData1) \ gcstOLXM101_Meter) + Chr((intValueData1) Mod gcstOLXM101_Meter) + Chr((intValueData2) \ gcstOLXM101_Meter) + Chr((intValueData2) Mod gcstOLXM101_Meter)


                intNumByteEnvParamEqui = 0
                bytRetValue = 0
                ' 8 is passed as the fourth argument of MCO_FunboolEnvRecDado for the row frames;
                ' the name/date frames below pass 4.
                intNumByteEnvParamEqui = 8
                strBufferIn = ""

                For I = 1 To (gbytNumRetrans + 1)
                    If Not MCO_FunboolEnvRecDado(I, strBufferOut, strBufferIn, intNumByteEnvParamEqui, False, 0) Then
                        ' The recordset is closed on each abort path inside the row loop, because
                        ' Exit Function skips the Close after the loop.
                        rstRecSetDownload.Close()
                        Call MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 + gintLanguage))
                        frmPrgBar.Close()
                        gblnStopCyclicRead = True
                        gblnIsCyclic = False
                        gblnIsCommPolling.IsCommPoll = False
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    Else
                        ' Only connection types below tipoCONEXAO_ETHERNET pump the message queue
                        ' at this point.
                        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Call System.Windows.Forms.Application.DoEvents() 'Não pode ser retirado - - Sua presença no loop evitará travamentos
                        Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
                        'Verificando os dados recebidos.
                        If Len(strBufferIn) > 2 Then
                            If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                                ' Mid is 1-based, so this reads the second byte of the reply. A
                                ' mismatch means the frame was accepted; the equality test right
                                ' after handles the rejection.
                                If Asc(Mid(strBufferIn, 2, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C15 Then
                                    'retransmissão OK
                                    Exit For
                                End If
                                If Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C15 Then
                                    rstRecSetDownload.Close()
                                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & "", MsgBoxStyle.Information)
                                    gblnStopCyclicRead = True
                                    gblnIsCyclic = False
                                    gblnIsCommPolling.IsCommPoll = False
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            Else
                                rstRecSetDownload.Close()
                                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C3 + gintLanguage), MsgBoxStyle.Information)
                                gblnIsCommPolling.IsCommPoll = False
                                Application.UseWaitCursor = False
                                gblnStopCyclicRead = True
                                gblnIsCyclic = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                        ' Reached only when the reply had two bytes or fewer. Before the last
                        ' attempt the For loop retries; on the last attempt it aborts.
                        If I > gbytNumRetrans Then
                            rstRecSetDownload.Close()
                            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
                            gblnStopCyclicRead = True
                            gblnIsCyclic = False
                            gblnIsCommPolling.IsCommPoll = False
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Next I
                'vai para o próximo
                rstRecSetDownload.MoveNext()
            Loop
        End If
        rstRecSetDownload.Close()
        ' Set to Nothing so that Error1, which closes the recordset only when it is not Nothing,
        ' does not close it a second time if the name/date loop fails.
        rstRecSetDownload = Nothing

        ' The name/date string is sent two characters per frame. The chunk count is Len \ 2 + 1,
        ' minus one when the length is even and not zero. Length 5 gives 3 chunks (2 + 2 + 1
        ' characters), length 4 gives 2 chunks (2 + 2), and length 0 gives 1 chunk that carries no
        ' text.
        intDifBytesRestantes = Len(strConfigDateTime) \ 2 + 1
        intRegisterZero = (Len(strConfigDateTime)) Mod 2
        intLoopDownConfig = 0

        If intRegisterZero = 0 And intDifBytesRestantes <> 1 Then
            intDifBytesRestantes = intDifBytesRestantes - 1
        End If

        For intLoopDownConfig = 1 To intDifBytesRestantes
            'Acrescentando a ProgressBar
            lngCounterPrgBar = lngCounterPrgBar + 1
            Call sub_UpdatePrgBar(lngCounterPrgBar, False)
            frmMain.sbStatusBar_Panel3.Value = lngCounterPrgBar
            Call System.Windows.Forms.Application.DoEvents() 'Não pode ser retirado - - Sua presença no loop evitará travamentos
            strBufferOut = Chr(gbytID) + "A"
            'preenchendo o buffer de envio para cada registro
            If intDifBytesRestantes = intLoopDownConfig And intRegisterZero = 0 Then 'SE ULTIMA LINHA FAZ ISTO
                strBufferOut = strBufferOut + Chr(2 * (intLoopDownConfig - 1)) + Mid(strConfigDateTime, 2 * (intLoopDownConfig - 1) + 1, 2)
            ElseIf intLoopDownConfig <> intDifBytesRestantes Then 'ELSE ULTIMA LINHA E SE FOR DIFERENTE DAS DEMAIAS FAZ ISTO
                strBufferOut = strBufferOut + Chr(2 * (intLoopDownConfig - 1)) + Mid(strConfigDateTime, 2 * (intLoopDownConfig - 1) + 1, 2)
            Else 'SE NAO FAZ ISTO ABAIXO
                strBufferOut = strBufferOut + Chr(2 * (intLoopDownConfig - 1)) + Mid(strConfigDateTime, 2 * (intLoopDownConfig - 1) + 1)
            End If


            intNumByteEnvParamEqui = 0
            bytRetValue = 0
            ' Passes 4 here, and gcstAsyncOLDownloadOnlineKM710 as the last argument in place of
            ' the 0 used for the row frames.
            intNumByteEnvParamEqui = 4
            strBufferIn = ""


            ' Same retry rules as the row loop, except that the error value is the literal 193 and
            ' there is no recordset left to close.
            For I = 1 To (gbytNumRetrans + 1)
                If Not MCO_FunboolEnvRecDado(I, strBufferOut, strBufferIn, intNumByteEnvParamEqui, False, gcstAsyncOLDownloadOnlineKM710) Then
                    Call MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 + gintLanguage))
                    frmPrgBar.Close()
                    gblnStopCyclicRead = True
                    gblnIsCyclic = False
                    gblnIsCommPolling.IsCommPoll = False
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Call System.Windows.Forms.Application.DoEvents() 'Não pode ser retirado - - Sua presença no loop evitará travamentos
                    Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
                    'Verificando os dados recebidos.
                    If Len(strBufferIn) > 2 Then
                        If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                            If Asc(Mid(strBufferIn, 2, 1)) <> 193 Then
                                'retransmissão OK
                                Exit For
                            End If
                            If Asc(Mid(strBufferIn, 2, 1)) = 193 Then
                                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & "", MsgBoxStyle.Information)
                                gblnStopCyclicRead = True
                                gblnIsCyclic = False
                                gblnIsCommPolling.IsCommPoll = False
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C3 + gintLanguage), MsgBoxStyle.Information)
                            gblnIsCommPolling.IsCommPoll = False
                            Application.UseWaitCursor = False
                            gblnStopCyclicRead = True
                            gblnIsCyclic = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                    If I > gbytNumRetrans Then
                        MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
                        gblnStopCyclicRead = True
                        gblnIsCyclic = False
                        gblnIsCommPolling.IsCommPoll = False
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            Next I

        Next intLoopDownConfig

        ' Success path: the UI is restored the same way as on failure, but the result is set to
        ' True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DownConfigPSM750A = True
        Application.UseWaitCursor = False
        ' Thread.Sleep takes milliseconds, so the method blocks the calling UI thread for
        ' gcstAsyncOLSendDM310CorrPT100mAC7 ms before returning True.
        System.Threading.Thread.Sleep(gcstAsyncOLSendDM310CorrPT100mAC7)
        Exit Function
Error1:
        ' Reached on any runtime error in the body. It closes the recordset only while it is still
        ' assigned, then performs the same flag and UI reset as the other failure paths, leaving
        ' the result False.
        If Not rstRecSetDownload Is Nothing Then rstRecSetDownload.Close()
        Call MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage))
        gblnStopCyclicRead = True
        gblnIsCyclic = False
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False
        Application.UseWaitCursor = False
        Exit Function
    End Function
#End Region

#Region "Funções para verificar se uma comunicação com o micro foi bem sucedida"

    ''' <summary>
    ''' Opens the configured link, sends a two-byte request (gbytID, then 17) and decodes the reply
    ''' into gtypCmdLook. Returns True with pintTipoErro 0 on success, and also when the reported
    ''' equipment type has no decoding branch. Every failure returns False with pintTipoErro 1; all
    ''' failures except the two port checks log the request and reply as hex through DebugBin.
    ''' </summary>
    Public Function MolFunbln_OnLineSendingNetwork(ByRef pintTipoErro As Integer) As Boolean

        Dim tmrAux As Single            'guarda o clock da máquina no início da rotina
        Dim I As Integer
        Dim strBufferIn As String = ""
        Dim strBufferOut As String = ""
        Dim strMensagem As String = ""
        Dim blnErrorPortNumber As Boolean
        Dim intModuloEquip As Integer ' Indica o módulo do equipamento

        Dim strDescModuloEquip As String ' Descrição do módulo do equipamento
        Dim intAddMenuMaint As Integer

        'INICIALIZAÇÃO DAS VARIÁVEIS
        MolFunbln_OnLineSendingNetwork = True
        ' ********* FIM DAS INICIALIZAÇÕES ***************

        On Error GoTo error1
        ' Timer gives seconds since midnight as a Single. The difference is stored in
        ' gdblTimeCycle on both the success path and the error1 path.
        tmrAux = DateAndTime.Timer()

        'configuração para o SPC 027 USB
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            ' The parity name is compared without regard to case. Even maps to E, odd to O and
            ' anything else to N, always with 8 data bits and 1 stop bit, in the mode-string form
            ' passed to MCO_AjustaPorta.
            If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
                gstrConfigPorta = "E,8,1"
            ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
                gstrConfigPorta = "O,8,1"
            Else
                gstrConfigPorta = "N,8,1"
            End If

            'Se a porta não são especificas
            blnErrorPortNumber = False
            strMensagem = vbNullString
            ' MCO_SubChecaPortaCom reports through its ByRef arguments whether the selected port
            ' is usable. An unusable port shows the returned text and fails before anything is
            ' sent.
            Call MCO_SubChecaPortaCom(blnErrorPortNumber, strMensagem)
            'Verifica se a porta selecionada é real
            If blnErrorPortNumber Then
                Call MsgBox(strMensagem, vbCritical, gcstPrgExcp)
                MolFunbln_OnLineSendingNetwork = False
                pintTipoErro = 1
                Exit Function
            End If
            'Ajustando a porta

            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            ' MCO_AjustaPorta reports failure through the global gblnErrorPortNumber rather than a
            ' return value, so the global is tested right after the call. This path shows no
            ' message and writes no log.
            If gblnErrorPortNumber Then
                MolFunbln_OnLineSendingNetwork = False
                pintTipoErro = 1
                Exit Function
            End If

        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            ' Only the Ethernet type connects here. A connection type above tipoCONEXAO_ETHERNET
            ' takes neither branch and goes straight to sending.
            Call sub_ConnectEneth()
        End If

        'ESCREVENDO A PRIMEIRA PARTE DA MENSAGEM PARA LEITURA DE VERSAO
        strBufferOut = vbNullString
        strBufferOut = Chr(gbytID) + Chr(17)

        intModuloEquip = 0
        strDescModuloEquip = ""
        Call Sub_GetIDandNomeEqui(intModuloEquip, strDescModuloEquip)

        intAddMenuMaint = 0

        ' The equipment ID from Sub_GetIDandNomeEqui selects the constant passed as the fourth
        ' argument of MCO_FunboolEnvRecDado. ID 3 leaves it at 0, and any unlisted ID uses
        ' gcstAsyncOLSendCmdCalibrarSpanAD.
        Select Case intModuloEquip
            Case 1, 5, 6
                intAddMenuMaint = gcstAsyncOLSendCmdCalibrarSpanAD1
            Case 2, 26
                intAddMenuMaint = gcstAsyncOLSendCmdCalibrarSpanAD1
            Case 3
            Case 4
                intAddMenuMaint = gcstAsyncOLSendCmdCalibrarSpanAD
            Case 10
                intAddMenuMaint = gcstAsyncOLSendCmdCalibrarSpanAD1
            Case 11
                intAddMenuMaint = gcstAsyncOLSendCalibDM310Zero
            Case 12, 13, 14, 15
                intAddMenuMaint = gcstAsyncOLSendCmdCalibrarSpanAD1
            Case Else
                intAddMenuMaint = gcstAsyncOLSendCmdCalibrarSpanAD
        End Select


        ' Each attempt clears strBufferIn first. A send/receive failure, a bad CRC or the error
        ' value in byte 2 fails at once, and a valid reply exits the loop after decoding. Only a
        ' reply of two bytes or fewer reaches the gblnStopLooking and last-attempt checks below,
        ' so only that case is retried.
        For I = 1 To (gbytNumRetrans + 1)

            strBufferIn = vbNullString

            If Not MCO_FunboolEnvRecDado(I, strBufferOut, strBufferIn, intAddMenuMaint, False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Then
                MolFunbln_OnLineSendingNetwork = False
                Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                pintTipoErro = 1
                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
            'Verificando os dados recebidos
            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                    If Asc(Mid(strBufferIn, 2, 1)) <> gcstAsyncOLSendCalibX210CorrPT100_800_C10 Then
                        Dim intByteResposta As Integer
                        Dim intTamanhoResposta As Integer
                        Dim strNomeVersao As String
                        Dim intInstrumento As Integer
                        Dim intTipoEquipamento As Integer
                        Dim intNumeroSerie As Integer
                        Dim intVersion2 As Integer
                        Dim intbuild1 As Integer
                        Dim intVersion4 As Integer
                        Dim strVersion As String
                        Dim rstTable As DAO.Recordset
                        Dim strQuery As String
                        Dim strConfiguration As String
                        Dim strDataHora As String
                        Dim intStatus As Integer
                        intInstrumento = 0
                        intTipoEquipamento = 0
                        strNomeVersao = ""
                        intVersion2 = 0
                        intbuild1 = 0
                        intVersion4 = 0
                        strVersion = ""
                        intNumeroSerie = 0
                        strConfiguration = ""
                        strDataHora = ""
                        intStatus = 0
                        strQuery = String.Empty

                        'Analisa a Resposta
                        intByteResposta = Asc(Mid(strBufferIn, 4, 1))
                        ' Byte 4 must be 222 and the length in byte 3 must be at least 8.
                        ' Otherwise GoTo error1 treats the poll as failed: it returns False, sets
                        ' pintTipoErro to 1 and logs both buffers.
                        If intByteResposta <> 222 Then
                            GoTo error1
                        End If

                        intTamanhoResposta = Asc(Mid(strBufferIn, 3, 1))
                        If intTamanhoResposta < 8 Then
                            GoTo error1
                        End If

                        'TIPO DE INSTRUMENTO
                        intInstrumento = Asc(Mid(strBufferIn, 5, 1))

                        'TIPO DE EQUIPAMENTO
                        intTipoEquipamento = Asc(Mid(strBufferIn, 6, 1)) * gcstOLXM101_Meter + Asc(Mid(strBufferIn, 7, 1))

                        'VERSAO
                        intVersion2 = Asc(Mid(strBufferIn, 8, 1))
                        ' Bytes 8 and 9 hold the first two version parts. The equipment type above
                        ' is bytes 6 and 7 joined as high * gcstOLXM101_Meter + low.
                        intbuild1 = Asc(Mid(strBufferIn, 9, 1))

                        'Concatenando os bytes da versao
                        If intTipoEquipamento = 1 Or intTipoEquipamento = 4 Or intTipoEquipamento = 5 Or intTipoEquipamento = 6 Then
                            intVersion4 = -1

                            If intVersion2 >= 2 And intbuild1 >= 1 Then
                                intVersion4 = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarZeroAD, 1))
                            End If

                            If intVersion2 < gcstAsyncOLSendSPLocal_PSM750 Then
                                strVersion = "0" & intVersion2.ToString
                            Else
                                strVersion = intVersion2.ToString
                            End If

                            If intbuild1 < gcstAsyncOLSendSPLocal_PSM750 Then
                                strVersion = strVersion & ".0" & intbuild1.ToString
                            Else
                                strVersion = strVersion & "." & intbuild1.ToString
                            End If

                            If Not intVersion4 = -1 Then
                                If intVersion4 < gcstAsyncOLSendSPLocal_PSM750 Then
                                    strVersion = strVersion & ".0" & intVersion4.ToString
                                Else
                                    strVersion = strVersion & "." & intVersion4.ToString
                                End If
                            End If
                        ElseIf intTipoEquipamento = 2 Or intTipoEquipamento = gcstAsyncOLSendSPLocal_PSM750 Or intTipoEquipamento = gcstAsyncOLSendCmdCalibrarZeroAD Then
                            ' These types always read a third version part and also a status byte.
                            ' The byte positions of both are the constants used as Mid indexes.
                            intVersion4 = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarZeroAD, 1))

                            If intVersion2 < gcstAsyncOLSendSPLocal_PSM750 Then
                                strVersion = "0" & intVersion2.ToString
                            Else
                                strVersion = intVersion2.ToString
                            End If

                            If intbuild1 < gcstAsyncOLSendSPLocal_PSM750 Then
                                strVersion = strVersion & ".0" & intbuild1.ToString
                            Else
                                strVersion = strVersion & "." & intbuild1.ToString
                            End If

                            If intVersion4 < gcstAsyncOLSendSPLocal_PSM750 Then
                                strVersion = strVersion & ".0" & intVersion4.ToString
                            Else
                                strVersion = strVersion & "." & intVersion4.ToString
                            End If
                            'Checar se é o mode do X200
                            intStatus = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarSpanAD, 1))
                        ElseIf intTipoEquipamento = gcstAsyncOLSendUploadDM310 Then
                            ' Builds the same three-part version and status as the branch above.
                            ' It also sets two globals: a menu index from bytes 14 and 15 (high *
                            ' gcstOLXM101_Meter + low) and an alarm status from byte 16.
                            intVersion4 = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarZeroAD, 1))

                            If intVersion2 < gcstAsyncOLSendSPLocal_PSM750 Then 'Adicionar zeros se o tamanho da string for 1 byte
                                strVersion = "0" & intVersion2.ToString
                            Else
                                strVersion = intVersion2.ToString
                            End If

                            If intbuild1 < gcstAsyncOLSendSPLocal_PSM750 Then
                                strVersion = strVersion & ".0" & intbuild1.ToString
                            Else
                                strVersion = strVersion & "." & intbuild1.ToString
                            End If

                            If intVersion4 < gcstAsyncOLSendSPLocal_PSM750 Then
                                strVersion = strVersion & ".0" & intVersion4.ToString
                            Else
                                strVersion = strVersion & "." & intVersion4.ToString
                            End If

                            intStatus = Asc(Mid(strBufferIn, gcstAsyncOLSendCmdCalibrarSpanAD, 1))

                            gintIndexMenuKM710 = Asc(Mid(strBufferIn, 14, 1)) * gcstOLXM101_Meter + Asc(Mid(strBufferIn, 15, 1))
                            gintStatusAlarmeKM710 = Asc(Mid(strBufferIn, 16, 1))
                        Else
                            ' The cyclic poll also runs for the other types (e.g. 19, 27): they end
                            ' it as a success, leaving gtypCmdLook as it was.
                            Exit For
                        End If
                        ' The type number is looked up in the Equipamento table of gdbConst, and
                        ' the name becomes Nome & "/V" & Versao. For example, a row with Nome "AB"
                        ' and Versao 3 gives "AB/V3". No matching row leaves the name empty, but
                        ' the poll still succeeds.
                        strQuery = "SELECT * FROM Equipamento WHERE Id = " & intTipoEquipamento & " ;"

                        rstTable = gdbConst.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

                        If Not rstTable.EOF Then
                            strNomeVersao = rstTable.Fields("Nome").Value.ToString & "/V" & rstTable.Fields("Versao").Value.ToString
                        End If
                        rstTable.Close()

                        'NUMERO DE SERIE
                        intNumeroSerie = Asc(Mid(strBufferIn, gcstAsyncOLSendSPLocal_PSM750, 1)) * gcstOLXM101_Meter + Asc(Mid(strBufferIn, gcstAsyncOLSendUploadDM310, 1))


                        ' ** CARREGAR VARIÁVEIS GLOBAIS PARA SE USADAS
                        gtypCmdLook.intID = gbytID
                        ' gtypCmdLook is written only on this path, so a failed poll, or a type
                        ' without a decoding branch, leaves the previous values in place. The
                        ' serial number above is the two bytes at the constant positions, joined
                        ' as high * gcstOLXM101_Meter + low.
                        gtypCmdLook.strTipoEquipamento = strNomeVersao
                        gtypCmdLook.intTipoEquipamento = intTipoEquipamento
                        gtypCmdLook.strLANNETOR = "LANNETOR"
                        gtypCmdLook.strFirmwareVersion = strVersion
                        gtypCmdLook.intSerialNumber = intNumeroSerie
                        gtypCmdLook.strConfiguration = strConfiguration  ' Ainda não está sendo recuperado
                        gtypCmdLook.strDataHora = strDataHora
                        gtypCmdLook.intStatus = intStatus

                        Exit For
                    End If
                    ' A CRC-valid reply whose byte 2 equals this value fails without a retry.
                    If Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibX210CorrPT100_800_C10 Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        MolFunbln_OnLineSendingNetwork = False
                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                        pintTipoErro = 1
                        Exit Function
                    End If
                Else
                    ' A CRC mismatch fails at once rather than being retried.
                    System.Windows.Forms.Application.UseWaitCursor = False
                    MolFunbln_OnLineSendingNetwork = False
                    Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                    Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                    pintTipoErro = 1
                    Exit Function
                End If
            End If

            ' Tested only after a reply of two bytes or fewer. When the flag is set, the poll
            ' fails instead of trying again.
            If gblnStopLooking = True Then
                MolFunbln_OnLineSendingNetwork = False
                Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                pintTipoErro = 1
                Exit Function

            End If

            If I > gbytNumRetrans Then
                System.Windows.Forms.Application.UseWaitCursor = False
                MolFunbln_OnLineSendingNetwork = False
                Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                pintTipoErro = 1
                Exit Function
            End If
        Next I

        ' Tested again after the loop, so the flag still turns a decoded reply into a failure. In
        ' that case gtypCmdLook has already been updated.
        If gblnStopLooking = True Then
            MolFunbln_OnLineSendingNetwork = False
            Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
            Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
            pintTipoErro = 1
            Exit Function
        End If

        System.Windows.Forms.Application.UseWaitCursor = False

        pintTipoErro = 0

        ' Elapsed seconds for the whole call, including port setup and retries.
        gdblTimeCycle = DateAndTime.Timer() - tmrAux

        Exit Function
error1:

        ' Reached from any runtime error and from the two reply checks through GoTo. It also
        ' records gdblTimeCycle, so failed polls are timed as well.
        System.Windows.Forms.Application.UseWaitCursor = False

        MolFunbln_OnLineSendingNetwork = False
        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))


        pintTipoErro = 1
        gdblTimeCycle = DateAndTime.Timer() - tmrAux
        Exit Function

    End Function

    ''' <summary>
    ''' Builds a hex dump for the error log. Each character becomes two upper-case hex digits
    ''' followed by two spaces, with a CRLF after every 16 characters. For example, Chr(1) &amp; "A"
    ''' gives "01  41  ", and 17 characters give 16 entries, a line break and one more entry. An
    ''' empty string returns a fixed message instead.
    ''' </summary>
    Public Function DebugBin(ByVal pstrByteString As String) As String
        Dim intI As Short
        Dim intJ As Short
        Dim intLen As Short
        Dim tmpStr As String
        Dim tmpStrTot As String

        intLen = Len(pstrByteString)
        If intLen > 0 Then
            intI = 1 'Começar do primeiro caracter (normal)
            intJ = 0
            Do
                intJ = intJ + 1 '1 - Contador de caracteres na linha

                tmpStr = Hex(Asc(Mid(pstrByteString, intI, 1))) '2 - Ascii value - Monta linha de valores Hex

                ' Hex drops leading zeros, so values below 16 are padded to keep every entry two
                ' characters wide.
                If Len(tmpStr) = 1 Then '3 - Zeros não significativos
                    tmpStr = "0" & tmpStr
                End If
                tmpStrTot = tmpStrTot & tmpStr & "  " '4 - Monta string (HEX Format) total

                intI = intI + 1 '5 - Próximo caracter

                If intJ >= 16 Then 'Ao atingir o fim de linha...
                    intJ = 0 '6 - Pronto para começar uma nova linha
                    tmpStrTot = tmpStrTot & vbCrLf '7 - Fim de linha
                End If

            Loop Until intI > intLen
        Else
            tmpStrTot = "- Null String !!!" & vbCrLf & "  Try again..."
        End If

        DebugBin = tmpStrTot
    End Function
#End Region

End Module
