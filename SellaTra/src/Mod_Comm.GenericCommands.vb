' Reads and writes an attached equipment over a serial or Ethernet link. Each routine builds or
' receives a request frame and passes it to MCO_FunboolEnvRecDado, with a retry loop of up to
' gbytNumRetrans + 1 attempts. Each reply goes through MCO_Sub_GeraCRC_TCP_Com and
' MCO_funbool_ComparaCRC before any byte is read. A reply whose second byte equals the request's
' function code plus &H80 counts as a rejection by the equipment. SubReadComd51 sets up the port
' itself and decodes configuration text and a date/time. The command 06, 10 and 03 functions
' assume the link is already open and return a two-byte value, or the raw reply in the overload
' with a start address and count. All of them rely on shared globals such as gbytTipoConexao,
' gbytID, gbytNumRetrans and gintLanguage.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Printing
Imports System

Partial Module Mod_Comm

#Region "Constantes do Modulo"
#End Region

#Region "Variáveis do Modulo"
    '==============================================================================
    'Variáveis de comunicação, utilizadas para parametrização da conexão
#End Region

    ''' <summary>
    ''' Reads the configuration text and the clock in one exchange. The request layout depends on
    ''' whether pstrFirmwareVersion reaches a per-equipment threshold. pblnError is cleared only on
    ''' the final line, which is reached only by leaving the retry loop with Exit For, so every
    ''' other exit reports failure.
    ''' </summary>
    Public Sub SubReadComd51(ByVal pintID As Integer, ByRef pstrConfiguration As String, ByRef pstrDataHora As String, ByVal pintTipoEquip As Integer, ByRef pblnError As Boolean _
                                        , ByVal pstrFirmwareVersion As String, ByVal pintSlaveID As Short)
        ' nome = SubReadComd51
        'objetivo = Ler configuração e data/hora do equipamento
        ' entradas = pintID - id do equipamento
        'saidas =
        '       pstrConfiguration - configuração do equipamento
        '       pstrDataHora-data/hora no formato - dd/mm/aaaa hh:nn:ss
        '       pblnError = Flag de retorno de erro
        '               true - erro de comunicação
        '               false - leitura concluída

        Dim pstrAuxRX As String ' auxiliar para recepcao
        Dim pstrAuxTX As String 'auxiliar para transmissao
        Dim pintI As Integer
        Dim pblnChecksumError As Boolean
        Dim pbytChecksumError As Byte
        Dim pbytCompMemoria As Byte
        Dim pvntData As Object
        Dim pintCount As Short
        Dim pblnFlagFimFor As Boolean
        Dim pintAux As Integer
        Dim pbytIdEquipAux As Integer
        Dim pintCalcCrc As Short
        Dim pintPortLen As Integer
        Dim pchar0D As Integer
        Dim pintMinorSoftVersionOffset As Integer
        Dim pintMajorSoftVersionOffset As Integer
        Dim pintMinorSoftVersion As Integer
        Dim pintMajorSoftVersion As Integer
        Dim pintBuff As Integer
        Dim pintTxDataArray() As String
        Dim pintDayOffset As Integer
        Dim pintMonthOffset As Integer
        Dim pintYearOffset As Integer
        Dim pintHourOffset As Integer
        Dim pintMinOffset As Integer
        Dim pintSecOffset As Integer
        Dim pintoffsetStr As Short
        Dim pstrStr As String
        Dim pstrAux As String
        Dim pstrData As String
        Dim pstrMsgError As String
        Dim pintBuff1 As Integer = 0
        Dim intBuff As Integer = 0


        ' Starts as failure so that each Exit Sub below returns an error without setting the flag
        ' again.
        pblnError = True
        pblnFlagFimFor = False
        pvntData = Nothing
        pchar0D = 0

        'configuração de hora
        pintDayOffset = 0
        pintMonthOffset = 0
        pintYearOffset = 0
        pintHourOffset = 0
        pintMinOffset = 0
        pintSecOffset = 0
        pbytIdEquipAux = 0

        pstrAuxRX = String.Empty
        pstrAuxTX = String.Empty
        pstrStr = String.Empty
        pstrMsgError = String.Empty

        'irei usar a funcao de status, abaixo:
        frmMain.stBarLblOnOff.Text = "Online"
        ' Maps the parity setting, compared case-insensitively, to a parity,data bits,stop bits
        ' string. gcstPar gives even, gcstImpar gives odd, and any other value falls back to no
        ' parity.
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        Else
            If StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
                gstrConfigPorta = "O,8,1"
            Else
                gstrConfigPorta = "N,8,1"
            End If
        End If

        pblnChecksumError = False
        pstrMsgError = Nothing
        ' MCO_SubChecaPortaCom reports problems through the flag and message passed by reference.
        ' On failure the message is shown, polling is switched off and the sub returns with
        ' pblnError still True.
        Call MCO_SubChecaPortaCom(pblnChecksumError, pstrMsgError)
        If pblnChecksumError = True Then
            Call MsgBox(pstrMsgError, MsgBoxStyle.Critical, pvntData)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Sub
        End If
        ' Connection types below tipoCONEXAO_ETHERNET are serial and reopen the COM port with the
        ' baud rate and frame string chosen above. Ethernet connects through sub_ConnectEneth, and
        ' any higher type does neither.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            ' gblnErrorPortNumber is a global checked right after MCO_AjustaPorta. Exiting here
            ' leaves pblnError True.
            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Sub
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Call sub_ConnectEneth()
        End If
        System.Windows.Forms.Application.UseWaitCursor = True
        'preciso analisar o firmware do equipamento .occorre que se ele for
        'menor que o 3.1.0 o comando eh diferente, senao eh maior ou igual
        pstrAuxTX = Nothing
        pintMajorSoftVersion = 0
        pintMinorSoftVersion = 0
        pintBuff = 0

        Dim pintPartNumber As Integer

        ' A three-part version such as "3.1.0" gives major 3 and minor 1. A two-part version takes
        ' its minor only when the major is above 1, so "1.9" is treated as 1.0. Any other part
        ' count leaves both at 0. A non-numeric part makes CInt throw, and this sub has no handler
        ' for that.
        pintTxDataArray = pstrFirmwareVersion.Split("."c)
        If pintTxDataArray.Length = 3 Then
            pintMajorSoftVersion = CInt(pintTxDataArray(0))
            pintMinorSoftVersion = CInt(pintTxDataArray(1))
            pintPartNumber = CInt(pintTxDataArray(2))
        ElseIf pintTxDataArray.Length = 2 Then
            pintMajorSoftVersion = CInt(pintTxDataArray(0))
            If pintMajorSoftVersion > 1 Then
                pintMinorSoftVersion = CInt(pintTxDataArray(1))
            End If
        End If

        'comparacao
        pintCount = 0
        pintoffsetStr = 0
        pintMajorSoftVersionOffset = 0
        pintMinorSoftVersionOffset = 0
        pintPortLen = 0
        ' Per-equipment-type threshold as a (major, minor) pair. Type 3 and every type not listed
        ' keep 0.0, so any firmware counts as new for them.
        Select Case pintTipoEquip
            Case 1, 5, 6
                pintMajorSoftVersionOffset = 2
                pintMinorSoftVersionOffset = 7
            Case 2, 26
                pintMajorSoftVersionOffset = 2
                pintMinorSoftVersionOffset = 4
            Case 3
            Case 4
                pintMajorSoftVersionOffset = 0
                pintMinorSoftVersionOffset = 0
            Case 10
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 1
            Case 11
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 1
            Case 12, 13, 14, 15
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 3
            Case 19, 34
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 0
            Case 22
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 0
            Case 24, 25
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 0
            Case 27
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 0
            Case 30
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 0
            Case 31
                pintMajorSoftVersionOffset = 1
                pintMinorSoftVersionOffset = 0
        End Select

        'verifica se eh menor ou maior
        pbytCompMemoria = 0
        ' Lexicographic version check. For type 1 the threshold is 2.7, so firmware 2.7 or 3.0
        ' takes the new branch and 2.6 takes the old one.
        If pintMajorSoftVersion > pintMajorSoftVersionOffset Or _
           (pintMajorSoftVersion = pintMajorSoftVersionOffset And pintMinorSoftVersion >= pintMinorSoftVersionOffset) Then
            'sistema possui nova memoria
            pbytCompMemoria = 3
            ' The new layout sends a six-byte frame with function code 3. The configuration text
            ' starts at character 4 of the reply, and the expected reply size is the constant
            ' passed through pintCount.
            pstrAuxTX = Chr(pintID) & Chr(pbytCompMemoria) & Chr(170) & Chr(170) & vbNullChar & Chr(19)
            pintCount = gcstAsyncOLSendCmdCalibrarEscreverSerial
            pintoffsetStr = 4
        Else
            'sistema tem memória antiga contém mais informações
            pbytCompMemoria = 81
            '
            pstrAuxTX = Chr(pintID) & Chr(pbytCompMemoria)
            ' The old layout sends only the ID and function code 81, expects 46 characters and
            ' finds the configuration at character 7.
            pintCount = 46
            pintoffsetStr = 7
        End If

        ' A send/receive failure aborts at once. A reply of two characters or fewer falls through
        ' to the retry check. A CRC mismatch aborts without retrying.
        For pintI = 1 To gbytNumRetrans + 1
            pstrAuxRX = vbNullString
            If Not MCO_FunboolEnvRecDado(pintI, pstrAuxTX, pstrAuxRX, pintCount, False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Then Exit Sub
            Call MCO_Sub_GeraCRC_TCP_Com(pstrAuxRX)
            If Len(pstrAuxRX) > 2 Then
                If MCO_funbool_ComparaCRC(pstrAuxRX) Then
                    ' The equipment signals rejection by echoing the function code with &H80
                    ' added, for example 3 becomes &H83 and 81 becomes &HD1. That case exits with
                    ' pblnError still True.
                    If Asc(Mid(pstrAuxRX, 2, 1)) <> pbytCompMemoria + &H80 Then
                        'OK
                        If pintSlaveID = 222 Then
                            pbytIdEquipAux = Asc(Mid(pstrAuxRX, 3, 1))

                            Dim pstrAuxConfEquip As String
                            ' Takes 32 characters of configuration starting at pintoffsetStr and
                            ' strips trailing null padding. If the reply is too short for Mid to
                            ' return anything, language string 293 is used instead.
                            pstrAuxConfEquip = Mid(pstrAuxRX, pintoffsetStr, 32)
                            Dim caractere As String
                            If pstrAuxConfEquip.Length > 0 Then
                                caractere = Mid(pstrAuxConfEquip, 1, 1)
                                gstrEquipConfigAtual = pstrAuxConfEquip.TrimEnd(CChar(vbNullChar))
                                pstrConfiguration = gstrEquipConfigAtual
                            Else
                                gstrEquipConfigAtual = GetStrings(293 + gintLanguage)
                                pstrConfiguration = gstrEquipConfigAtual
                            End If

                            'processa data/hora
                            pstrData = ""

                            ' Six date/time bytes follow the 32-character configuration field. As
                            ' used in DateSerial and TimeSerial below, pintBuff1 holds the year,
                            ' pintBuff the month and intBuff the day, while pintDayOffset,
                            ' pintMonthOffset and pintSecOffset hold hour, minute and second. The
                            ' hour byte sits at offset 35, and the other positions come from
                            ' module constants.
                            pintBuff1 = Asc(Mid(pstrAuxRX, pintoffsetStr + 32, 1))
                            pintBuff = Asc(Mid(pstrAuxRX, pintoffsetStr + gcstAsyncOLSendCalibDM310SpanSAnaCorrente, 1))
                            intBuff = Asc(Mid(pstrAuxRX, pintoffsetStr + gcstAsyncOLSendCalibDM310SpanSAnaTensao, 1))
                            pintDayOffset = Asc(Mid(pstrAuxRX, pintoffsetStr + 35, 1))
                            pintMonthOffset = Asc(Mid(pstrAuxRX, pintoffsetStr + gcstAsyncOLSendDM310TensaoRefAD, 1))
                            pintSecOffset = Asc(Mid(pstrAuxRX, pintoffsetStr + gcstAsyncOLSendCalibDM310Salvar, 1))
                            ' An all-zero clock is reported as the zero string and leaves the loop
                            ' normally, so the call still counts as successful.
                            If pintBuff1 = 0 And pintBuff = 0 And intBuff = 0 And pintDayOffset = 0 And pintMonthOffset = 0 And pintSecOffset = 0 Then
                                pstrDataHora = "00:00:00 00:00:00"
                                Exit For
                            End If
                            ' The year byte is two-digit. Values at or above the pivot constant
                            ' are placed in the 1900s, for example a byte of 95 at or above the
                            ' pivot gives 1995. Values below the pivot get gcstReconnectWaitTime
                            ' added instead.
                            If pintBuff1 >= gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C3 Then
                                pintBuff1 = pintBuff1 + 1900
                            Else
                                pintBuff1 = pintBuff1 + gcstReconnectWaitTime
                            End If
                            ' DateSerial and TimeSerial roll out-of-range parts over (month 13
                            ' becomes January of the next year), so bad bytes can still yield a
                            ' date. The result is turned into text in the current culture's format
                            ' and parsed back by CDate.
                            pstrData = DateSerial(pintBuff1, pintBuff, intBuff) & " " & TimeSerial(pintDayOffset, pintMonthOffset, pintSecOffset)

                            Dim pdatAuxDate As Date
                            Try
                                pdatAuxDate = CDate(pstrData)
                                VB6.Format(pdatAuxDate, "dd/mm/yy hh:mm:ss")
                            Catch ex As Exception
                                ' A date that cannot be parsed back is reported as the zero
                                ' string, and the call still ends as successful.
                                pstrDataHora = "00:00:00 00:00:00"
                                Exit For
                            End Try

                            If IsDate(pdatAuxDate) Then
                                ' The Date is formatted as day/month/year followed by the time.
                                pstrDataHora = VB6.Format(pdatAuxDate, "dd/mm/yyyy hh:nn:ss")
                            Else
                                pstrDataHora = ""
                            End If
                            Exit For
                        End If
                    ElseIf Asc(Mid(pstrAuxRX, 2, 1)) = pbytCompMemoria + &H80 Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If
            ' The last attempt ended without Exit For, so the sub returns with pblnError True.
            If pintI > gbytNumRetrans Then
                Exit Sub
            End If
        Next


        ' Reached only through Exit For, after the configuration and date/time outputs have been
        ' set.
        pblnError = False
        Exit Sub

    End Sub

    ''' <summary>
    ''' Sends the caller's ready-made frame with a progress form shown. On acceptance it returns
    ''' True and sets pintBufferIn to reply byte 6 times gcstOLXM101_Meter plus byte 7. Every
    ''' failure path closes the progress form, hides the status bar panel, clears the wait cursor
    ''' and returns False.
    ''' </summary>
    Public Function FunBlnSendGenericCmd06(ByVal pstrBuffer As String, Optional ByRef pintBufferIn As Integer = Nothing) As Boolean
        '---------------------------------------------------------------------------
        'Nome: FunBlnSendGenericCmd06
        'Objetivo: Função para executar o comando 6 para o programado
        'Param: pstrBuffer - mensagem de requisição já formatada
        'Retorno: Valor lógico indicando se o comando foi aceito (True) ou não (False)
        '---------------------------------------------------------------------------
        Dim blnError As Boolean
        Dim pblnChecksumError As Boolean
        Dim pintI As Integer
        Dim pbytChecksumError As Boolean
        Dim pbytCompMemoria As Short
        Dim pintcount As Integer
        Dim pintCountRecDataMsg As Long
        Dim pstrUserMsg As String
        Dim pstrAuxTX As String = ""
        Dim pstrAuxRX As String = ""
        Dim pstrStr As String
        Dim pstrMsgError As String

        pstrStr = ""
        pstrMsgError = ""
        FunBlnSendGenericCmd06 = False

        ' Any runtime error, for example Mid on a reply shorter than seven characters, jumps to
        ' lab_Err, which undoes the UI changes and returns False.
        On Error GoTo lab_Err

        Application.UseWaitCursor = True

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        ' The progress display is set up for a single step and shown as complete before the frame
        ' is sent.
        Call sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        pintCountRecDataMsg = 0
        Call sub_RxTxImg(False)
        pintCountRecDataMsg = pintCountRecDataMsg + 1
        Call sub_UpdatePrgBar(CInt(pintCountRecDataMsg), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(pintCountRecDataMsg)

        pbytCompMemoria = 0
        pintcount = 0

        ' 8 goes in the argument position where SubReadComd51 passes its expected reply size.
        pbytCompMemoria = 8


        pstrAuxRX = ""
        For pintI = 1 To gbytNumRetrans + 1

            If Not MCO_FunboolEnvRecDado(pintI, pstrBuffer, pstrAuxRX, pbytCompMemoria, False, 5000) Then
                Call frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            ' DoEvents keeps the form responsive between serial attempts but is skipped for
            ' Ethernet.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(pstrAuxRX)
            If Len(pstrAuxRX) > 2 Then
                If MCO_funbool_ComparaCRC(pstrAuxRX) Then
                    'OK
                    If Asc(Mid(pstrAuxRX, 2, 1)) <> &H86 Then
                        pintBufferIn = (Asc(Mid(pstrAuxRX, 6, 1)) * gcstOLXM101_Meter) + Asc(Mid(pstrAuxRX, 7, 1))
                        Exit For
                    ElseIf (Asc(Mid(pstrAuxRX, 2, 1)) = &H86) Then
                        'Quando ocorre Falha (o equipamento rejeita o comando)
                        Application.UseWaitCursor = False
                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' A CRC mismatch shows language string 106 and ends without retrying.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)
                    Application.UseWaitCursor = False
                    Call frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            ' After gbytNumRetrans + 1 attempts with no usable reply, language string 99 is shown
            ' and the function returns False.
            If pintI > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, Nothing)
                Application.UseWaitCursor = False
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Reached only through Exit For once the value has been stored in pintBufferIn.
        FunBlnSendGenericCmd06 = True
        Application.UseWaitCursor = False
        Exit Function
lab_Err:
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Same flow as FunBlnSendGenericCmd06: the caller's frame, expected size 8 and the value from
    ''' bytes 6 and 7. The rejection code is instead the constant
    ''' gcstAsyncOLSendCalibX210CorrPT100_800_C9.
    ''' </summary>
    Public Function FunBlnSendGenericCmd10(ByVal pstrBuffer As String, Optional ByRef pintBufferIn As Integer = Nothing) As Boolean
        '---------------------------------------------------------------------------
        'Nome: FunBlnSendGenericCmd10
        'Objetivo: Função para executar o comando 10 para o programado
        'Param: pstrBuffer - mensagem de requisição já formatada
        'Retorno: Valor lógico indicando se o comando foi aceito (True) ou não (False)
        '---------------------------------------------------------------------------
        Dim blnError As Boolean
        Dim pblnChecksumError As Boolean
        Dim pintI As Integer
        Dim pbytChecksumError As Boolean
        Dim pbytCompMemoria As Short
        Dim pintcount As Integer
        Dim pintCountRecDataMsg As Long
        Dim pstrUserMsg As String
        Dim pstrAuxTX As String = ""
        Dim pstrAuxRX As String = ""
        Dim pstrStr As String
        Dim pstrMsgError As String

        pstrStr = ""
        pstrMsgError = ""
        FunBlnSendGenericCmd10 = False

        On Error GoTo lab_Err

        Application.UseWaitCursor = True

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        Call sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        pintCountRecDataMsg = 0
        Call sub_RxTxImg(False)
        pintCountRecDataMsg = pintCountRecDataMsg + 1
        Call sub_UpdatePrgBar(CInt(pintCountRecDataMsg), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(pintCountRecDataMsg)

        pbytCompMemoria = 0
        pintcount = 0

        pbytCompMemoria = 8


        pstrAuxRX = ""
        For pintI = 1 To gbytNumRetrans + 1

            If Not MCO_FunboolEnvRecDado(pintI, pstrBuffer, pstrAuxRX, pbytCompMemoria, False, 5000) Then
                Call frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(pstrAuxRX)
            If Len(pstrAuxRX) > 2 Then
                If MCO_funbool_ComparaCRC(pstrAuxRX) Then
                    'OK
                    If Asc(Mid(pstrAuxRX, 2, 1)) <> gcstAsyncOLSendCalibX210CorrPT100_800_C9 Then
                        pintBufferIn = (Asc(Mid(pstrAuxRX, 6, 1)) * gcstOLXM101_Meter) + Asc(Mid(pstrAuxRX, 7, 1))
                        Exit For
                    ElseIf (Asc(Mid(pstrAuxRX, 2, 1)) = gcstAsyncOLSendCalibX210CorrPT100_800_C9) Then
                        'Quando ocorre Falha (o equipamento rejeita o comando)
                        Application.UseWaitCursor = False
                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)
                    Application.UseWaitCursor = False
                    Call frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            If pintI > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, Nothing)
                Application.UseWaitCursor = False
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBlnSendGenericCmd10 = True
        Application.UseWaitCursor = False
        Exit Function
lab_Err:
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Reads one register at the address in pintOffset, which is text converted implicitly under
    ''' Option Strict Off. It builds its own frame for the device in gbytID, expects 7 characters
    ''' and stores bytes 4 and 5 as quotient and remainder in pintBufferIn. UI handling and failure
    ''' paths match FunBlnSendGenericCmd06.
    ''' </summary>
    Public Function FunBlnSendGenericCmd03(ByVal pintOffset As String, Optional ByRef pintBufferIn As Integer = Nothing) As Boolean
        '---------------------------------------------------------------------------
        'Nome: FunBlnSendGenericCmd03
        'Objetivo: Função para executar o comando 3 para o programado
        'Param: pintOffset - endereço do registro a ser lido
        'Retorno: Valor lógico indicando se o dado foi lido (True) ou não (False)
        '---------------------------------------------------------------------------
        Dim blnError As Boolean
        Dim pblnChecksumError As Boolean
        Dim pintI As Integer
        Dim pbytChecksumError As Boolean
        Dim pbytCompMemoria As Short
        Dim pintcount As Integer
        Dim pintCountRecDataMsg As Long
        Dim pstrUserMsg As String
        Dim pstrAuxTX As String = ""
        Dim pstrAuxRX As String = ""
        Dim pstrStr As String
        Dim pstrMsgError As String
        Dim pstrReadOffSet As String
        Dim pstrAuxOffSet As String

        pstrStr = ""
        pstrReadOffSet = ""
        pstrMsgError = ""
        FunBlnSendGenericCmd03 = False

        On Error GoTo lab_Err

        Application.UseWaitCursor = True

        ' The frame is ID, function 3, then the address split into quotient and remainder by
        ' gcstOLXM101_Meter, then a count of 1 split the same way (null and Chr(1)). A non-numeric
        ' pintOffset raises an error that lab_Err turns into False.
        pstrAuxOffSet = Chr(gbytID) & Chr(&H3) & Chr(CLng(pintOffset) \ gcstOLXM101_Meter) & Chr(pintOffset Mod gcstOLXM101_Meter) & vbNullChar & Chr(1)

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        Call sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        pintCountRecDataMsg = 0
        Call sub_RxTxImg(False)
        pintCountRecDataMsg = pintCountRecDataMsg + 1
        Call sub_UpdatePrgBar(CInt(pintCountRecDataMsg), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(pintCountRecDataMsg)

        pbytCompMemoria = 0
        pintcount = 0

        pbytCompMemoria = 7

        pstrAuxRX = ""
        For pintI = 1 To gbytNumRetrans + 1

            If Not MCO_FunboolEnvRecDado(pintI, pstrAuxOffSet, pstrAuxRX, pbytCompMemoria, False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Then
                Call frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(pstrAuxRX)
            If Len(pstrAuxRX) > 2 Then
                If MCO_funbool_ComparaCRC(pstrAuxRX) Then
                    'OK
                    If Asc(Mid(pstrAuxRX, 2, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then
                        ' The value is rebuilt as byte 4 times gcstOLXM101_Meter plus byte 5, the
                        ' reverse of the address split used in the request.
                        pintBufferIn = (Asc(Mid(pstrAuxRX, 4, 1)) * gcstOLXM101_Meter) + Asc(Mid(pstrAuxRX, 5, 1))
                        Exit For
                    ElseIf (Asc(Mid(pstrAuxRX, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12) Then
                        'Quando ocorre Falha (o equipamento rejeita o comando)
                        Application.UseWaitCursor = False
                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, Nothing)
                    Application.UseWaitCursor = False
                    Call frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            If pintI > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, Nothing)
                Application.UseWaitCursor = False
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBlnSendGenericCmd03 = True
        Application.UseWaitCursor = False
        Exit Function
lab_Err:
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Reads pintNumOfPoint registers from pintStartAddress in a single attempt with no progress UI
    ''' or messages. On acceptance pstrBufferIn receives the whole reply as received and the
    ''' function returns True. Any other outcome returns False and leaves pstrBufferIn unchanged.
    ''' </summary>
    Public Function FunBlnSendGenericCmd03(ByVal pintStartAddress As Integer, ByVal pintNumOfPoint As Integer, ByRef pstrBufferIn As String) As Boolean

        Dim blnError As Boolean
        Dim pblnChecksumError As Boolean
        Dim pintI As Integer
        Dim pbytChecksumError As Boolean
        Dim pbytCompMemoria As Short
        Dim pintcount As Integer
        Dim pintCountRecDataMsg As Long
        Dim pstrUserMsg As String
        Dim pstrAuxTX As String = ""
        Dim pstrAuxRX As String = ""
        Dim pstrStr As String
        Dim pstrMsgError As String
        Dim pstrReadOffSet As String
        Dim pstrAuxOffSet As String
        Dim pintAuxHigh As Integer
        Dim pintAuxLow As Integer
        Dim i As Integer

        pstrStr = ""
        pstrReadOffSet = ""
        pstrMsgError = ""
        FunBlnSendGenericCmd03 = False

        On Error GoTo lab_Err

        ' Address and count are each split into quotient and remainder by gcstOLXM101_Meter,
        ' giving a six-byte request.
        pstrAuxOffSet = Chr(gbytID) & Chr(&H3) & Chr(pintStartAddress \ gcstOLXM101_Meter) & Chr(pintStartAddress Mod gcstOLXM101_Meter) & Chr(pintNumOfPoint \ gcstOLXM101_Meter) & _
                        Chr(pintNumOfPoint Mod gcstOLXM101_Meter)

        pintAuxHigh = (5 + (2 * pintNumOfPoint)) \ gcstOLXM101_Meter

        pintAuxLow = pintNumOfPoint Mod gcstOLXM101_Meter

        pbytCompMemoria = 0
        pintcount = 0
        ' The expected reply size grows by two characters per register. For example, 10 registers
        ' give 5 + 2 × 10 = 25.
        pbytCompMemoria = CShort(5 + (2 * pintNumOfPoint))

        pstrAuxRX = ""
        ' The loop runs once, so the attempt number passed on is always 1.
        For i = 1 To 1

            If Not MCO_FunboolEnvRecDado(i, pstrAuxOffSet, pstrAuxRX, pbytCompMemoria, False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Then
                Application.UseWaitCursor = False
                Exit Function
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(pstrAuxRX)
            If Len(pstrAuxRX) > 2 Then
                If MCO_funbool_ComparaCRC(pstrAuxRX) Then
                    'OK
                    If Asc(Mid(pstrAuxRX, 2, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then
                        pstrBufferIn = pstrAuxRX
                        Exit For
                    ElseIf (Asc(Mid(pstrAuxRX, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12) Then
                        'Quando ocorre Falha (o equipamento rejeita o comando)
                        Application.UseWaitCursor = False
                        Exit Function
                    End If
                Else
                    Application.UseWaitCursor = False
                    Exit Function
                End If
            End If
            ' This check is true on the only pass, so a reply of two characters or fewer returns
            ' False instead of being retried.
            If i > 0 Then
                Application.UseWaitCursor = False
                Exit Function
            End If
        Next
        ' Reached only through Exit For after pstrBufferIn has been filled.
        Return True

' On a runtime error only the wait cursor is cleared, because this overload opens no progress
' form.
lab_Err:
        Application.UseWaitCursor = False
        Exit Function
    End Function


End Module
