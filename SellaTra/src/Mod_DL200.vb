' Talks to a DL200 device over the shared TCP connection and keeps its IP settings in the DAO
' database gdbTrab. Each command routine builds a text command, sends it through
' MCO_FunboolEnvRecDado and then checks or parses the reply. On a send failure the routine shows a
' message, closes frmPrgBar and clears the wait cursor, and most routines also hide
' frmMain.sbStatusBar_Panel3. The upload routine works differently: it reads raw chunks from
' networkStream, appends them to the file named in gstrArquivoDL200 and reports progress through a
' background worker on frmMain. The module-level fields carry state between these routines and
' their callers, such as the parsed status in gstrArrayStatus.
Imports DAO
Imports System.Text


Module Mod_DL200
    ''' <summary>
    ''' Read by the upload routine's error handler, where it decides whether a receive error
    ''' numbered 57 counts as success.
    ''' </summary>
    Public gblnBaixarArquivoDL200 As Boolean = False
    ''' <summary>
    ''' Path of the file the upload routine appends to. It must be set before that routine runs, and
    ''' because every write appends, any existing content stays in front of the new data.
    ''' </summary>
    Public gstrArquivoDL200 As String = ""
    ''' <summary>
    ''' Filled by FunBln_DL200_MonitStatus with the comma-separated fields of the last non-empty
    ''' status reply.
    ''' </summary>
    Public gstrArrayStatus() As String
    Public gblnDL200CmdDir As Boolean = False
    Public glngNumFramesDL200BaixarArquivo As Long = 0
    Private _gProIntIndexArquivo As Integer
    Public gstructBaixarTodosArquivos() As DadosArquivosDL200
    ''' <summary>
    ''' Receives the whole first chunk when its ninth character is neither "E" nor "N", and in that
    ''' case nothing is written to the file.
    ''' </summary>
    Public gstrDL200BufferDwlFile As String = ""
    Public gstrIPAddress As String = ""
    Public gstrMask As String = ""
    Public gstrGateway As String = ""
    Public gstrMac As String = ""
    Public gintAjusteTCPDL200 As Integer = 100
    
    ''' <summary>
    ''' One entry of gstructBaixarTodosArquivos, holding a name, a path and a size.
    ''' </summary>
    Public Structure DadosArquivosDL200
        Dim Nome As String
        Dim Caminho As String
        Dim slngTamanho As Long
    End Structure

    ''' <summary>
    ''' Public accessor over the private _gProIntIndexArquivo, with no range check on the value.
    ''' </summary>
    Public Property MDL200_ProIntIndexArquivo() As Integer
        Get
            Return _gProIntIndexArquivo
        End Get
        Set(ByVal value As Integer)
            _gProIntIndexArquivo = value
        End Set
    End Property
    'Func~ao que recupera o IP salvo no DB.
    Public Sub Sub_GeIPfromDB(ByRef pstrIP As String, ByRef pstrMask As String)

        ' Copies the IP and Mask columns of the first row of DL200_Comm into the ByRef arguments.
        ' When the table is empty or a column is null, the matching argument keeps whatever value
        ' the caller passed in, so callers should preset their defaults.
        Dim objtableTemp As Recordset
        Dim strsqlSelect As String
        Dim strIP As String
        Dim strMask As String

        strsqlSelect = "SELECT * FROM DL200_Comm ;"
        strIP = ""
        strMask = ""

        objtableTemp = gdbTrab.OpenRecordset(strsqlSelect, RecordsetTypeEnum.dbOpenDynaset)

        If Not objtableTemp.EOF Then
            If objtableTemp.Fields("IP").Value IsNot DBNull.Value Then
                pstrIP = objtableTemp.Fields("IP").Value
            End If
            If objtableTemp.Fields("Mask").Value IsNot DBNull.Value Then
                pstrMask = objtableTemp.Fields("Mask").Value
            End If
        End If

        objtableTemp.Close()

    End Sub

    'FUNCTION: FunBln_DL200_MonitStatus
    'VERSAO  : 4.4.0 - DL 200
    'OBJETVO : Função para retornar o Status do DL200.
    '--------------------------------------------------------------
    Public Function FunBln_DL200_MonitStatus() As Boolean

        ' Sends "DL200 STATUS" up to gbytNumRetrans + 1 times and stops at the first non-empty
        ' reply, returning True. A failed exchange shows an error, closes frmPrgBar and returns
        ' False at once, while an empty reply simply moves on to the next attempt. For example,
        ' with gbytNumRetrans = 2 there are three attempts, and only after the third empty reply
        ' is the progress form closed; False is then returned and gstrArrayStatus keeps its
        ' earlier contents.
        Dim intIDConfEnl As Integer
        Dim strNomeConEnl As String
        Dim bytCountRetrans As Integer
        Dim conta As Integer
        Dim strStatusDL200 As String
        Dim strDescriCMD As String
        Dim strCMD As String

        strNomeConEnl = ""
        intIDConfEnl = 0
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDConfEnl, strNomeConEnl)

        FunBln_DL200_MonitStatus = False
        bytCountRetrans = 1
        conta = 0
        Dim intTimeout As Short
        intTimeout = 0
        intTimeout = 300
        strStatusDL200 = ""
        strDescriCMD = "DL200 STATUS"

        For bytCountRetrans = 1 To gbytNumRetrans + 1

            strStatusDL200 = Nothing
            sub_RxTxImg(False)
            If Not (MCO_FunboolEnvRecDado(CByte(bytCountRetrans), strDescriCMD, strStatusDL200, intTimeout, False, 50)) Then
                MsgBox("Erro comunicação!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                Exit Function
            End If

            If strStatusDL200 <> "" Then

                ' Split on "," with no limit, so empty fields between commas are kept and every
                ' field stays at a fixed index in gstrArrayStatus.
                gstrArrayStatus = strStatusDL200.Split(",")
                FunBln_DL200_MonitStatus = True
                Exit For

            ElseIf bytCountRetrans > gbytNumRetrans Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
            End If

        Next

    End Function


    ''' <summary>
    ''' Reads the device stream in chunks of up to 1025 bytes, since bytData(1024) has indexes 0 to
    ''' 1024, and appends each decoded chunk to gstrArquivoDL200. The ninth character of the first
    ''' chunk picks the mode: "E" means the text is transformed character by character before
    ''' writing, "N" means it is written as is, and anything else is stored in
    ''' gstrDL200BufferDwlFile with nothing written.
    ''' </summary>
    Public Function FunBlnDL200GetUploadFile() As Boolean
        Try

            Dim lngData As Long = 0
            Dim sngTimeoutAck As Integer
            Dim bytData(1024) As Byte
            Dim lngbytesLidos As Integer
            Dim sngCont As Short
            Dim mstBuffer1 As New StringBuilder
            Dim strTempBuffer As String
            Dim lngCnt As Long
            Dim bolSofreuConversao As Boolean = False
            Dim intValue As Integer
            Dim intNovaPos As Integer
            Dim intNumEspaco As Integer

            ' Each Read blocks for at most 2000 ms. If nothing arrives in that time, the exception
            ' goes to the Catch below, which closes both the stream and the client.
            tcpClient.ReceiveBufferSize = 1024
            tcpClient.ReceiveTimeout = 2000

            sngTimeoutAck = tcpClient.Available

            If networkStream.CanRead Then
                Do
                    lngbytesLidos = networkStream.Read(bytData, 0, bytData.Length)
                    ' sngCont counts consecutive idle checks, and any read that returns bytes
                    ' resets it to zero.
                    If lngbytesLidos > 0 Then
                        sngCont = 0
                    End If

                    ' Only the first lngbytesLidos bytes are decoded, so bytes left over in
                    ' bytData from a larger earlier read are ignored.
                    strTempBuffer = System.Text.Encoding.Default.GetString(bytData, 0, lngbytesLidos)

                    lngCnt += 1
                    If lngCnt = 1 Then
                        ' Mid is 1-based, so this tests the ninth character, and only of the first
                        ' chunk.
                        If Mid(strTempBuffer, 9, 1) = "E" Then

                            bolSofreuConversao = True
                            ' The first ten characters of the first chunk are left untouched but
                            ' are still written to the file. Each later character has 10
                            ' subtracted from its code and is then XORed with Asc("3").
                            For intNovaPos = 11 To strTempBuffer.Length
                                intValue = Asc(Mid(strTempBuffer, intNovaPos, 1)) - 10
                                intValue = intValue Xor Asc("3")
                                Mid(strTempBuffer, intNovaPos, 1) = Chr(intValue)
                            Next
                        ElseIf Mid(strTempBuffer, 9, 1) = "N" Then
                            bolSofreuConversao = False
                        Else
                            gstrDL200BufferDwlFile = strTempBuffer
                            Exit Function
                        End If
                    ElseIf bolSofreuConversao Then
                        ' Once the first chunk has chosen "E", every character of each later chunk
                        ' gets the same transform, starting from position 1.
                        For intNovaPos = 1 To strTempBuffer.Length
                            intValue = Asc(Mid(strTempBuffer, intNovaPos, 1)) - 10
                            intValue = intValue Xor Asc("3")
                            Mid(strTempBuffer, intNovaPos, 1) = Chr(intValue)
                        Next
                    End If

                    My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, strTempBuffer, True)

                    ' The progress value is the running chunk count. Any error raised while
                    ' reporting is swallowed, so the transfer continues.
                    Try
                        lngData += 1
                        frmMain.bgwThread_Comm_Upload_DL200.ReportProgress(lngData)
                    Catch ex As Exception

                    End Try

                    ' The next Read blocks until data arrives or the 2000 ms timeout passes, so
                    ' this count reaches 30 only while reads keep returning, for example with zero
                    ' bytes once the remote side has closed. Leaving the loop this way returns
                    ' False, because the function value is set only in the Catch.
                    If Not networkStream.DataAvailable Then
                        Threading.Thread.Sleep(100)
                        sngCont += 1
                        If sngCont >= 30 Then
                            Exit Do
                        End If
                    End If

                Loop
            End If

        Catch exc As Exception
            networkStream.Close()
            tcpClient.Close()
            ' Returns True only when the error number is 57 and gblnBaixarArquivoDL200 is set, and
            ' False for every other error. The stream and client are closed in both cases, so a
            ' new connection is needed before any further command.
            If Err.Number = 57 And gblnBaixarArquivoDL200 = True Then
                FunBlnDL200GetUploadFile = True
            Else
                FunBlnDL200GetUploadFile = False
            End If
        End Try

    End Function
    'FUNCTION: FunBlnSendCmdIniciarRegra
    'OBJETVO : Função que envia Comando para o DL200 e dar sta de Iniciar regra.
    '        : DL200 CAPTURE<regra>
    '--------------------------------------------------------------
    Public Function FunBlnSendCmdIniciarRegra(ByVal pintRegra As Integer) As Boolean

        ' Sends "DL200 CAPTURE" followed by the rule number in a single pass, because the loop
        ' runs 1 To 1; for example, rule 3 gives "DL200 CAPTURE3". Success is either the exact
        ' reply "Start Log3 Append OK." or the fixed text "Log1 already it was initiated.", which
        ' names Log1 whatever rule was sent. Any other reply returns False, and the error message
        ' is shown only when gbytNumRetrans is below 1.
        Dim bytCountRetrans As Integer
        Dim strStatusDL200 As String
        Dim strDescriCMD As String
        Dim strCMD As String
        Dim intTimeout As Short

        FunBlnSendCmdIniciarRegra = False
        intTimeout = 0
        intTimeout = 300
        Application.UseWaitCursor = True
        strStatusDL200 = ""
        strDescriCMD = "DL200 CAPTURE" & pintRegra

        bytCountRetrans = 0
        For bytCountRetrans = 1 To 1

            strStatusDL200 = Nothing
            sub_RxTxImg(False)
            If Not (MCO_FunboolEnvRecDado(CByte(bytCountRetrans), strDescriCMD, strStatusDL200, intTimeout, False, 4000)) Then
                MsgBox("Erro Enviar comando Iniciar captura!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            End If

            If strStatusDL200 = "Start Log" & pintRegra & " Append OK." Then
                FunBlnSendCmdIniciarRegra = True

                Exit For
            ElseIf strStatusDL200 = "Log1 already it was initiated." Then
                FunBlnSendCmdIniciarRegra = True
                Exit For
            ElseIf bytCountRetrans > gbytNumRetrans Then
                MsgBox("Erro Enviar comando Iniciar captura!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If
        Next
        Application.UseWaitCursor = False
    End Function

    'FUNCTION: FunBlnSendCmdPararRegra
    'OBJETVO : Função que envia Comando para o DL200 e dar sta de Parar regra.
    '        : DL200 STOP<regra>
    '--------------------------------------------------------------
    Public Function FunBlnSendCmdPararRegra(ByVal pintRegra As Integer) As Boolean

        ' Mirrors the start routine using "DL200 STOP" plus the rule number. Success needs the
        ' exact reply "Stop Log" & rule & " OK.", for example "Stop Log2 OK." for rule 2. After
        ' the retry-limit message it does not exit early, but with a single pass the loop ends
        ' there anyway.
        Dim bytCountRetrans As Integer
        Dim strStatusDL200 As String
        Dim strDescriCMD As String
        Dim strCMD As String
        Dim intTimeout As Short

        FunBlnSendCmdPararRegra = False
        intTimeout = 0
        intTimeout = 300
        strStatusDL200 = ""
        strDescriCMD = "DL200 STOP" & pintRegra

        bytCountRetrans = 0
        Application.UseWaitCursor = True
        For bytCountRetrans = 1 To 1

            strStatusDL200 = Nothing
            sub_RxTxImg(False)
            If Not (MCO_FunboolEnvRecDado(CByte(bytCountRetrans), strDescriCMD, strStatusDL200, intTimeout, False, 1000)) Then
                MsgBox("Erro Enviar comando Stop captura!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            End If

            If strStatusDL200 = "Stop Log" & pintRegra & " OK." Then
                FunBlnSendCmdPararRegra = True

                Exit For
            ElseIf bytCountRetrans > gbytNumRetrans Then
                MsgBox("Erro Enviar comando Stop captura!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
            End If
        Next
        Application.UseWaitCursor = False
    End Function

    'FUNCTION: FunBlnSendCmdLerRelogio
    'OBJETVO : Função que envia Comando para o DL200 e ler o Relógio interno.
    '        : DL200 GET TIME
    '--------------------------------------------------------------
    Public Function FunblnSendCmdLerRelogio(ByRef pstrDataHora As String) As Boolean

        ' Sends "DL200 GET TIME" once. A reply starting with "DL200" is split on "=", and its
        ' second and third pieces are joined, so a reply of the form "DL200 A=x=y" sets
        ' pstrDataHora to "Time: x y". A matching reply with fewer than two "=" signs raises an
        ' index error that passes to the caller, and pstrDataHora is left untouched whenever False
        ' is returned.
        Dim bytCountRetrans As Integer
        Dim strStatusDL200 As String
        Dim strDescriCMD As String
        Dim strCMD As String
        Dim intTimeout As Short

        Dim arrDataHoraDL200() As String
        FunblnSendCmdLerRelogio = False
        intTimeout = 0
        intTimeout = 300
        strStatusDL200 = ""
        strDescriCMD = "DL200 GET TIME"

        bytCountRetrans = 0
        For bytCountRetrans = 1 To 1

            strStatusDL200 = Nothing
            sub_RxTxImg(False)
            If Not (MCO_FunboolEnvRecDado(CByte(bytCountRetrans), strDescriCMD, strStatusDL200, intTimeout, False, 100)) Then
                MsgBox("Erro Enviar comando Ler Data/Hora!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            End If

            If Mid(strStatusDL200, 1, 5) = "DL200" Then
                arrDataHoraDL200 = strStatusDL200.Split("=")
                pstrDataHora = "Time: " & arrDataHoraDL200(1) & " " & arrDataHoraDL200(2)
                FunblnSendCmdLerRelogio = True
                Exit For
            ElseIf bytCountRetrans > gbytNumRetrans Then
                MsgBox("Erro Enviar comando Data/Hora!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
            End If
        Next
        Application.UseWaitCursor = False
    End Function



    'FUNCTION: FunStrSendCmdSyncRelogio
    'OBJETVO : Função que envia Comando para o DL200 e sincronzar o Relógio interno
    '        : DL200 SYNC=ano/mês/dia hora:minuto:segundo
    '        : DL200 SYNC=2013/02/18 20:52:36
    '        : DL200 SYNC=yyyy/mm/dd HH:mm:ss
    '--------------------------------------------------------------
    Public Function FunStrSendCmdSyncRelogio(ByRef pstrDataHora As String) As String

        ' The caller supplies the whole command text in pstrDataHora, in the format shown above,
        ' and it is sent unchanged; the parameter is ByRef but is never written. The reply is
        ' parsed the same way as in FunblnSendCmdLerRelogio and returned as text, with an empty
        ' string meaning failure.
        Dim bytCountRetrans As Integer
        Dim strStatusDL200 As String
        Dim strDescriCMD As String
        Dim strCMD As String
        Dim intTimeout As Short
        Dim arrDataHoraDL200() As String

        FunStrSendCmdSyncRelogio = ""
        intTimeout = 0
        intTimeout = 300
        strStatusDL200 = ""
        strDescriCMD = pstrDataHora

        bytCountRetrans = 0

        For bytCountRetrans = 1 To 1

            strStatusDL200 = Nothing
            sub_RxTxImg(False)
            If Not (MCO_FunboolEnvRecDado(CByte(bytCountRetrans), strDescriCMD, strStatusDL200, intTimeout, False, 100)) Then
                MsgBox("Erro Enviar comando Sync Data/Hora!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            End If

            If Mid(strStatusDL200, 1, 5) = "DL200" Then
                arrDataHoraDL200 = strStatusDL200.Split("=")
                FunStrSendCmdSyncRelogio = "Time: " & arrDataHoraDL200(1) & " " & arrDataHoraDL200(2)

                Exit For
            ElseIf bytCountRetrans > gbytNumRetrans Then
                MsgBox("Erro Enviar comando Sync Data/Hora!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
            End If
        Next
        Application.UseWaitCursor = False
    End Function
    'FUNCTION: FunsngSendCmdLerVoltsBateria
    'VERSAO  : 4.4.0 - DL 200
    'OBJETVO : Função que envia Comando para o DL200 e dar sta voltagem de Bateria.
    '        : DL200 BAT
    '--------------------------------------------------------------
    Public Function FunsngSendCmdLerVoltsBateria() As Single
        ' Shows frmPrgBar and sends "DL200 BAT" once. It returns the voltage parsed from the text
        ' after "=" in a reply that starts with "DL200", or -1.0 on any failure. Only the error
        ' paths close the progress form.
        Dim strDescriCMD As String
        Dim strCMD As String
        Dim strStatusDL200 As String
        Dim bytCountRetrans As Integer
        Dim arrCMDDL200() As String
        Dim lngCount As Long
        Dim intTimeout As Short
        Dim arrDataHoraDL200() As String
        Dim arrTemp() As String
        Dim intValue1 As Integer
        Dim intValue2 As Integer
        Dim intValue3 As Integer
        Dim intFactor As Integer

        frmPrgBar.Show()
        sub_EnableImg(False)
        sub_UpdatePrgBar(0, False)
        sub_SettingPartProg(4, 2)
        frmPrgBar.lblStatus.Text = "Enviando comando: Voltagem bateria."

        lngCount = 0
        lngCount = lngCount + 1
        sub_UpdatePrgBar(lngCount, False)
        Application.UseWaitCursor = True
        FunsngSendCmdLerVoltsBateria = -1.0
        intTimeout = 0
        intTimeout = 300
        strStatusDL200 = ""
        strDescriCMD = "DL200 BAT"

        bytCountRetrans = 0
        For bytCountRetrans = 1 To 1

            strStatusDL200 = Nothing
            sub_RxTxImg(False)
            If Not (MCO_FunboolEnvRecDado(CByte(bytCountRetrans), strDescriCMD, strStatusDL200, intTimeout, False, 200)) Then
                MsgBox("Erro Enviar comando Ler volts Bateria!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            End If

            If Mid(strStatusDL200, 1, 5) = "DL200" Then
                arrCMDDL200 = strStatusDL200.Split("=")
                ' Both parts must convert with CInt, so a reply with no "." or with non-numeric
                ' parts raises an exception from this routine. For example, "12.5" gives a
                ' fraction of 5, which is below 100, so the result is 12 + 5/100 = 12.05.
                arrTemp = arrCMDDL200(1).Split(".")
                intValue1 = CInt(arrTemp(0))
                intValue2 = CInt(arrTemp(1))
                intValue3 = 0
                intFactor = 0
                ' The divisor depends on the fractional field. For example, "12.50" gives 50 and
                ' selects 100, while "12.345" gives 345 and selects 1000. Only the fractional
                ' field is divided and then added to the integer part.
                If intValue2 < 100 Then
                    intFactor = 100
                Else
                    intFactor = 1000
                End If
                FunsngSendCmdLerVoltsBateria = CSng(intValue1 + intValue2 / intFactor)

                Exit For
            ElseIf bytCountRetrans > gbytNumRetrans Then
                MsgBox("Erro Enviar comando Stop captura!", MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
            End If
        Next

        sub_UpdatePrgBar(lngCount, False)
        Application.UseWaitCursor = False
    End Function
    'SUBROTINA: Sub_SaveIPtoDB
    'OBJETVO : Rotina que salva no banco de dados o IP.
    Public Sub Sub_SaveIPtoDB(ByVal pstrIP As String, ByVal pstrMask As String)

        ' Overwrites IP and Mask in the first row of DL200_Comm. When the table has no rows,
        ' nothing is written and no row is added, so a later Sub_GeIPfromDB call leaves the
        ' caller's defaults in place.
        Dim objtableTemp As Recordset
        Dim strsqlSelect As String
        Dim strIP As String
        Dim strMask As String

        strsqlSelect = "SELECT * FROM DL200_Comm ;"
        strIP = ""
        strMask = ""
        objtableTemp = gdbTrab.OpenRecordset(strsqlSelect, RecordsetTypeEnum.dbOpenDynaset)

        If Not objtableTemp.EOF Then
            objtableTemp.Edit()
            objtableTemp.Fields("IP").Value = pstrIP
            objtableTemp.Fields("Mask").Value = pstrMask
            objtableTemp.Update()
        End If

        objtableTemp.Close()

    End Sub

End Module
