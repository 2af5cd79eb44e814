' Runs the zero calibration of the connected equipment, queues password, save and zero commands
' for sending, and shows calibration readings with a pass or fail colour. FunBln_I200_CalibrarZero
' works synchronously: it sends six numbered commands through MCO_FunboolEnvRecDado, checks each
' reply's length, CRC and second byte, then decodes a 16-bit value from reply bytes 8 and 9 into a
' text box. The click handlers and cmdSendPasswordCal only append a frame to the shared
' gAsyncCmmdSend array. Every frame carries gintSenhaCalibI200 as a high and a low byte, so the
' password set by cmdSendPasswordCal is what the later commands send. SubAtualizaValorCalib takes
' an index, a value and a raw AD reading, then fills and colours the matching box.
Partial Public Class frmI200_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after all six steps get a reply that passes the checks. Every early exit
    ''' leaves the result False. pintTimeOut is passed to each exchange.
    ''' </summary>
    Function FunBln_I200_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim bRet As Boolean = False
        Dim PartProg As Integer = 0
        Dim intRet As Integer
        Dim bCommOk As Boolean

        Dim Sendstr As String = ""      ' string a ser enviada para o equipamento
        Dim ReceiveStr As String = ""   'string de retorno do equipamento

        'calibracao da I200
        Dim BitMask, Valor_AD As String
        Dim vetSTMP() As String
        Dim iLoop As Integer
        Dim UVoltagem As Integer
        Dim Outexit As Integer

        Dim ErrCount As Integer
        Dim vResp As Short
        Dim vRespostaQtdBIt As Integer
        Dim ValInt As Long
        Dim pintValor As Integer

        '----------------------------------------------------------------------------------

        FunBln_I200_CalibrarZero = False

        ' Every exit path below, including ErrorHandler, turns the wait cursor off again and
        ' closes frmPrgBar.
        System.Windows.Forms.Application.UseWaitCursor = True
        ' Runtime errors jump to ErrorHandler. This includes Asc on an empty Mid result when a
        ' reply is shorter than nine characters. The function then returns False.
        On Error GoTo ErrorHandler
        frmPrgBar.Show()
        'ativa o desenho do frmPrgBar_Form  led e demais elementos da tela
        Call Mod_Comm.sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        ' The status bar progress runs from 0 to 1 and is set to 1 once, before the first command,
        ' so it does not track the six steps.
        Call Mod_Comm.sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        'Leitura da versao
        Dim maj As Integer = 0
        Dim min As Integer = 0
        Dim rev As Integer = 0
        bCommOk = Mod_Comm.FunGetFirmwareVersion(maj, min, rev)

        frmMain.sbStatusBar_Panel3.Visible = True

        ValInt = 0
        Call Mod_Comm.sub_RxTxImg((False))
        ValInt = ValInt + 1
        Call Mod_Comm.sub_UpdatePrgBar((ValInt), False)
        frmMain.sbStatusBar_Panel3.Value = ValInt

        vResp = 0
        ErrCount = 0

        'coloca as text box em branco!!!!!
        vRespostaQtdBIt = 0
        Sendstr = ""
        ' txtZeroCorrenteAD_20mA_C1 is cleared here too, and is filled again when step 6 gets a
        ' reply.
        txtZeroCorrenteAD_20mA_C1.Text = String.Empty
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero75mV.Text = String.Empty
        txtZero75mVB.Text = String.Empty
        txtZero35mVB.Text = String.Empty

        ' The counter is raised before the Select, so the steps run as 1 to 6 and the loop ends
        ' after step 6.
        While vRespostaQtdBIt < 6

            vRespostaQtdBIt = vRespostaQtdBIt + 1
            System.Threading.Thread.Sleep(100)

            Select Case vRespostaQtdBIt
                Case 1
                    ' Frame layout: ID byte, "@", password high byte, password low byte, step
                    ' code, and two null characters. Example: password 1000 gives Chr(3) and
                    ' Chr(232), because 1000 \ 256 = 3 and 1000 Mod 256 = 232.
                    Sendstr = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(1) + vbNullChar + vbNullChar

                Case 2
                    Sendstr = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(2) + vbNullChar + vbNullChar
                    ' Steps 2 to 5 call MCO_Sub_Pausa(3) before their command is sent. Steps 1 and
                    ' 6 only get the 100 ms sleep above.
                    Call MCO_Sub_Pausa((3), Nothing)
                Case 3
                    Sendstr = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(3) + vbNullChar + vbNullChar
                    Call MCO_Sub_Pausa((3), Nothing)
                Case 4
                    Sendstr = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(4) + vbNullChar + vbNullChar
                    Call MCO_Sub_Pausa((3), Nothing)
                Case 5
                    Sendstr = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(5) + vbNullChar + vbNullChar
                    Call MCO_Sub_Pausa((3), Nothing)
                Case 6
                    ' Step 6 sends code 7, not 6. Its reply fills the current AD box in step 6 of
                    ' the decoding below.
                    Sendstr = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(7) + vbNullChar + vbNullChar

            End Select

            ' vResp, Outexit and the other arguments in parentheses are passed as copies, so the
            ' exchange cannot change these variables.
            vResp = 11
            ReceiveStr = ""
            Outexit = 1
            ' The loop runs once in practice. A good reply leaves it with Exit While, and every
            ' failure leaves the whole function.
            While Outexit <= 1

                ' A failed exchange closes the progress form and returns False with no message.
                If MCO_FunboolEnvRecDado((Outexit), Sendstr, ReceiveStr, (vResp), (False), pintTimeOut) = False Then

                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    'recebe resposta
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        Application.DoEvents()
                    End If

                    ' The reply is passed through MCO_Sub_GeraCRC_TCP_Com before its CRC is
                    ' compared.
                    Call MCO_Sub_GeraCRC_TCP_Com(ReceiveStr)

                    ' Replies of two characters or fewer go to the timeout branch.
                    If Len(ReceiveStr) > 2 Then
                        If MCO_funbool_ComparaCRC(ReceiveStr) = True Then
                            ' A second byte of &HC0 ends the run silently with False. Any other
                            ' value is decoded according to the current step.
                            If Asc(Mid(ReceiveStr, 2, 1)) <> &HC0 Then

                                'recebe a resposta!!!!!
                                'processa a resposta
                                UVoltagem = 0
                                Select Case vRespostaQtdBIt

                                    Case 1
                                        'zero de 10V

                                        UVoltagem = Asc(Mid(ReceiveStr, 8, 1)) * 256 + Asc(Mid(ReceiveStr, 9, 1))
                                        If UVoltagem < 32768 Then
                                            ' In this branch the value is 0 to 32767, so only the
                                            ' upper limit of 5 can fail. The 10 V zero passes from
                                            ' -5 to 5 inclusive.
                                            If UVoltagem < -5 Or UVoltagem > 5 Then
                                                txtZero10V.BackColor = DefColorError
                                            Else
                                                txtZero10V.BackColor = DefColorOK
                                            End If
                                            txtZero10V.Text = UVoltagem.ToString
                                        Else
                                            ' Values of 32768 and above are read as two's
                                            ' complement. Example: bytes &HFF and &HFD give 65533,
                                            ' and (65536 - 65533) * -1 = -3, which passes the ±5
                                            ' check.
                                            UVoltagem = (65536 - UVoltagem) * -1
                                            If UVoltagem < -5 Or UVoltagem > 5 Then
                                                txtZero10V.BackColor = DefColorError
                                            Else
                                                txtZero10V.BackColor = DefColorOK
                                            End If
                                            txtZero10V.Text = UVoltagem.ToString
                                        End If
                                    Case 2
                                        'zero de 5V

                                        UVoltagem = Asc(Mid(ReceiveStr, 8, 1)) * 256 + Asc(Mid(ReceiveStr, 9, 1))
                                        If UVoltagem < 32768 Then
                                            If UVoltagem < -5 Or UVoltagem > 5 Then
                                                txtZero5V.BackColor = DefColorError
                                            Else
                                                txtZero5V.BackColor = DefColorOK
                                            End If
                                            txtZero5V.Text = UVoltagem.ToString
                                        Else
                                            UVoltagem = (65536 - UVoltagem) * -1
                                            If UVoltagem < -5 Or UVoltagem > 5 Then
                                                txtZero5V.BackColor = DefColorError
                                            Else
                                                txtZero5V.BackColor = DefColorOK
                                            End If
                                            txtZero5V.Text = UVoltagem.ToString
                                        End If
                                    Case 3
                                        'zero de 75mV

                                        UVoltagem = Asc(Mid(ReceiveStr, 8, 1)) * 256 + Asc(Mid(ReceiveStr, 9, 1))
                                        If UVoltagem < 32768 Then
                                            ' The 75 mV zero passes only from -400 to -300
                                            ' inclusive. Any value in this non-negative branch is
                                            ' therefore coloured as an error.
                                            If UVoltagem < -400 Or UVoltagem > -300 Then
                                                txtZero75mV.BackColor = DefColorError
                                            Else
                                                txtZero75mV.BackColor = DefColorOK
                                            End If
                                            txtZero75mV.Text = UVoltagem.ToString
                                        Else
                                            UVoltagem = (65536 - UVoltagem) * -1
                                            If UVoltagem < -400 Or UVoltagem > -300 Then
                                                txtZero75mV.BackColor = DefColorError
                                            Else
                                                txtZero75mV.BackColor = DefColorOK
                                            End If
                                            txtZero75mV.Text = UVoltagem.ToString
                                        End If
                                    Case 4
                                        'zero de 75mV

                                        UVoltagem = Asc(Mid(ReceiveStr, 8, 1)) * 256 + Asc(Mid(ReceiveStr, 9, 1))
                                        If UVoltagem < 32768 Then
                                            ' The second 75 mV box uses the same -400 to -300
                                            ' window as step 3.
                                            If UVoltagem < -400 Or UVoltagem > -300 Then
                                                txtZero75mVB.BackColor = DefColorError
                                            Else
                                                txtZero75mVB.BackColor = DefColorOK
                                            End If
                                            txtZero75mVB.Text = UVoltagem.ToString
                                        Else
                                            UVoltagem = (65536 - UVoltagem) * -1
                                            If UVoltagem < -400 Or UVoltagem > -300 Then
                                                txtZero75mVB.BackColor = DefColorError
                                            Else
                                                txtZero75mVB.BackColor = DefColorOK
                                            End If
                                            txtZero75mVB.Text = UVoltagem.ToString
                                        End If
                                    Case 5
                                        'zero de 35mV

                                        UVoltagem = Asc(Mid(ReceiveStr, 8, 1)) * 256 + Asc(Mid(ReceiveStr, 9, 1))
                                        If UVoltagem < 32768 Then
                                            ' The 35 mV zero passes from -800 to -620. Example:
                                            ' raw 65036 decodes to -500, which is outside the
                                            ' window and shown as an error.
                                            If UVoltagem < -800 Or UVoltagem > -620 Then
                                                txtZero35mVB.BackColor = DefColorError
                                            Else
                                                txtZero35mVB.BackColor = DefColorOK
                                            End If
                                            txtZero35mVB.Text = UVoltagem.ToString
                                        Else
                                            UVoltagem = (65536 - UVoltagem) * -1
                                            If UVoltagem < -800 Or UVoltagem > -620 Then
                                                txtZero35mVB.BackColor = DefColorError
                                            Else
                                                txtZero35mVB.BackColor = DefColorOK
                                            End If
                                            txtZero35mVB.Text = UVoltagem.ToString
                                        End If
                                    Case 6
                                        'Corrente AD 

                                        UVoltagem = Asc(Mid(ReceiveStr, 8, 1)) * 256 + Asc(Mid(ReceiveStr, 9, 1))
                                        If UVoltagem < 32768 Then
                                            ' The current AD zero passes from -10 to 10 inclusive.
                                            If UVoltagem < -10 Or UVoltagem > 10 Then
                                                txtZeroCorrenteAD_20mA_C1.BackColor = DefColorError
                                            Else
                                                txtZeroCorrenteAD_20mA_C1.BackColor = DefColorOK
                                            End If
                                            txtZeroCorrenteAD_20mA_C1.Text = CStr(UVoltagem)
                                        Else
                                            UVoltagem = (65536 - UVoltagem) * -1
                                            If UVoltagem < -10 Or UVoltagem > 10 Then
                                                txtZeroCorrenteAD_20mA_C1.BackColor = DefColorError
                                            Else
                                                txtZeroCorrenteAD_20mA_C1.BackColor = DefColorOK
                                            End If
                                            txtZeroCorrenteAD_20mA_C1.Text = CStr(UVoltagem)
                                        End If
                                    Case Else
                                End Select
                                ' Exit While leaves only the inner retry loop. The outer loop then
                                ' moves on to the next step.
                                Exit While

                            ElseIf (Asc(Mid(ReceiveStr, 2, 1)) = &HC0) Then

                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If

                        Else
                            ' The CRC did not match. The message text is GetStrings(106 +
                            ' gintLanguage), and the run ends with False.
                            Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    Else
                        'timeout de resposta do equipamento

                        If (Outexit) > 0 Then

                            ' Outexit is 1 here, so a short reply shows message 99 and ends the
                            ' run with False.
                            Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                        Outexit = Outexit + 1
                    End If

                End If
            End While

        End While

        ' All six steps succeeded. Clean up, then return True.
        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_I200_CalibrarZero = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' The return value was set to False at the start and is not changed here.
ErrorHandler:
        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

    End Function


    ''' <summary>
    ''' Asks for a password through getPassword and stores it in gintSenhaCalibI200, where every
    ''' later calibration frame takes it from. It then queues the password frame. Text that is not
    ''' numeric, or outside 0 to 32767, sets gintSenhaCalibI200 to 0, shows message 250, and queues
    ''' nothing.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim indx As Long = 0    'geral index
        Dim sendstr As String = ""
        Dim pswdInt As Integer = 0
        Dim intRet As Integer = 0


        ' The bitwise And is zero, and so compares equal to False, when the online flag bit is not
        ' set in gintOnLineStatus. Nothing is queued while offline.
        If (gintOnLineStatus And gcstOnlineState) = False Then Exit Sub

        Dim pswd As String
        Dim pswdDigitado As String
        pswd = ""

        ' pswdDigitado is filled by getPassword.
        Call getPassword(pswdDigitado)

        If IsNumeric(pswdDigitado) Then

            'testa se a senha e valida
            If CShort(pswdDigitado) <= CShort(32767) And CShort(pswdDigitado) >= CShort(0) Then

                'le a senha
                pswdInt = CInt(pswdDigitado)
                'monta a senha
                'junta a senha
                pswd = Chr(pswdInt \ 256) + Chr(pswdInt Mod 256)
                'seta a senha para calibracao de entradas analogicas
                gintSenhaCalibI200 = pswdInt

            Else

                'vai para a senha original da calibracao de vazao direta
                gintSenhaCalibI200 = 0

                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                pswdDigitado = String.Empty
                Exit Sub

            End If

        Else
            'vai para a senha original da calibracao de vazao direta
            gintSenhaCalibI200 = 0

            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            pswdDigitado = String.Empty
            Exit Sub
        End If
        ' Appends one element: UBound + 1 is the new last index, and ReDim Preserve keeps the
        ' entries already queued.
        indx = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(indx)

        'comando de senha
        sendstr = Chr(gbytID) & "@" & pswd & vbNullChar & vbNullChar & vbNullChar
        gAsyncCmmdSend(indx).Buffer = sendstr
        ' Each queued entry has a buffer, a timeout of 1000, and a command index that tells the
        ' later reply handling which command this was.
        gAsyncCmmdSend(indx).TimeOut = 1000
        gAsyncCmmdSend(indx).CommandIndex = gcstAsyncOLSendSenhaCalibI200


    End Sub
    ''' <summary>
    ''' Queues step code 26 with the current password, under the save command index. This only
    ''' happens while the online flag is set.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click

        'salva as calibracoes
        Dim indx As Long = 0    'geral index
        Dim sendstr As String = ""

        If (gintOnLineStatus And gcstOnlineState) = False Then Exit Sub

        indx = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(indx)


        ' The frame has the same seven-character layout as the zero steps: ID, "@", two password
        ' bytes, code 26, two nulls.
        sendstr = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(26) + vbNullChar + vbNullChar
        gAsyncCmmdSend(indx).Buffer = sendstr
        gAsyncCmmdSend(indx).TimeOut = 1000
        gAsyncCmmdSend(indx).CommandIndex = gcstAsyncOLSendCalibI200Salvar


    End Sub

    ''' <summary>
    ''' Queues step code 1 with the current password, under the zero command index.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click

        Dim indx As Long = 0    'geral index
        Dim sendstr As String = ""

        If (gintOnLineStatus And gcstOnlineState) = False Then Exit Sub

        indx = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(indx)

        ' This frame has three trailing null characters, so it is eight characters long. The code
        ' 1 frame in FunBln_I200_CalibrarZero has seven.
        sendstr = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(1) + vbNullChar + vbNullChar + vbNullChar
        gAsyncCmmdSend(indx).Buffer = sendstr
        gAsyncCmmdSend(indx).TimeOut = 1000
        gAsyncCmmdSend(indx).CommandIndex = gcstAsyncOLSendCalibI200Zero


    End Sub

    ''' <summary>
    ''' pintIndex selects which boxes to update. pintValor is shown divided by 100, and pintValorAD
    ''' is checked against a fixed window for that index. Indexes 10, 33 and 34 and any unlisted
    ''' index change no box. Index 13 returns at once.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim ValorFloat As Single
        Dim i, maj, min, rev, VarValor, IDequipament As Integer
        Dim bCommOk, bAchou As Boolean
        Dim ReceiveStr As String = ""


        ValorFloat = 0
        IDequipament = 0
        ' The equipment ID is read into IDequipament, which only case 2 uses.
        Call Sub_GetIDandNomeEqui(IDequipament, ReceiveStr)

        maj = 0
        min = 0
        rev = 0
        ' Reads the firmware version into maj, min and rev.
        bCommOk = FunGetFirmwareVersion(maj, min, rev)
        VarValor = 0
        i = 0

        'devio ao parcelamento das calibracoes, cada calibracao que vai sendo executada
        ' atualiza o grid para indicar que nao existe mais pendencias para aquela calibracao
        Select Case pintIndex

            Case 1
                ' The 10 V span AD passes from 57400 to 58600 inclusive, compared as a raw
                ' unsigned value.
                If (pintValorAD < 57400 Or pintValorAD > 58600) Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = CStr(pintValorAD)
            Case 2
                If IDequipament = 1 Then
                    'ZERO DA TENSAO PARA I200
                    ValorFloat = 176 - (pintValor / 100)
                ElseIf (IDequipament = 5 Or IDequipament = 6) Then
                    'ZERO DA TENSAO PARA SE7000 E SE5000
                    ValorFloat = 150 - (pintValor / 100)
                End If

            Case 3
                ' The 88 mV span passes from 29400 to 30600.
                If (pintValorAD < 29400 Or pintValorAD > 30600) Then
                    txtSpanAD88mV.BackColor = DefColorError
                Else
                    txtSpanAD88mV.BackColor = DefColorOK
                End If
                txtSpanAD88mV.Text = CStr(pintValorAD)
            Case 4
                ' The 44 mV span passes from 27400 to 28600.
                If (pintValorAD < 27400 Or pintValorAD > 28600) Then
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If
                txtSpanAD44mV.Text = CStr(pintValorAD)
            Case 5
                If (pintValorAD < 57400 Or pintValorAD > 58600) Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = CStr(pintValorAD)
            Case 6
                ' Example: pintValor 5000 gives 350 - 50 = 300.
                ValorFloat = 350 - (pintValor / 100) 'ZER0 DE TEMPERATURA
            Case 7
                If (pintValorAD < 29400 Or pintValorAD > 30600) Then
                    txtSpan75mV_AD_Bipolar.BackColor = DefColorError
                Else
                    txtSpan75mV_AD_Bipolar.BackColor = DefColorOK
                End If

                txtSpan75mV_AD_Bipolar.Text = CStr(pintValorAD)

            Case 8

                ' pintValor / 100 is a Double and is turned into text implicitly. Example: 400 is
                ' shown as "4" and 450 as "4.5" in the current culture.
                txtZeroSaidaAna.Text = pintValor / 100
                txtZeroSaidaAnaAD.Text = CStr(pintValorAD)
                ' The output zero AD passes only at exactly 4.
                If (pintValorAD <> 4) Then
                    txtZeroSaidaAnaAD.BackColor = DefColorError
                Else
                    txtZeroSaidaAnaAD.BackColor = DefColorOK
                End If

            Case 9
                txtSpanSAnaCorrente.Text = pintValor / 100

                ' The current output span AD passes from 58800 to 60000.
                If (pintValorAD < 58800 Or pintValorAD > 60000) Then
                    txtSpanSAnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanSAnaCorrenteAD.BackColor = DefColorOK
                End If

                txtSpanSAnaCorrenteAD.Text = CStr(pintValorAD)
            Case 10

            Case 11

                txtZeroSaidaAnatensao.Text = pintValor / 100
                txtZeroSaidaAnaADTensao.Text = CStr(pintValorAD)
                If (pintValorAD <> 4) Then
                    txtZeroSaidaAnaADTensao.BackColor = DefColorError
                Else
                    txtZeroSaidaAnaADTensao.BackColor = DefColorOK
                End If
            Case 12

                txtSpanSAnalogiTensao.Text = pintValor / 100

                ' The voltage output span AD passes from 57600 to 59000.
                If (pintValorAD < 57600 Or pintValorAD > 59000) Then
                    txtSpanSAnalogADTensao.BackColor = DefColorError
                Else
                    txtSpanSAnalogADTensao.BackColor = DefColorOK
                End If

                txtSpanSAnalogADTensao.Text = CStr(pintValorAD)


            Case 13
                Exit Sub
            Case 14

                ' The 20 mA current span AD passes from 50600 to 51600.
                If (pintValorAD < 50600 Or pintValorAD > 51600) Then
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C1.Text = CStr(pintValorAD)

            Case 30
                ' The raw value is converted from two's complement before the check. Example:
                ' 65500 becomes (65536 - 65500) * -1 = -36, which passes the ±100 window.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If (pintValorAD < -100 Or pintValorAD > 100) Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1.Text = CStr(pintValorAD)

            Case 31
                ' The PT100 700 mV span passes from 48800 to 50000.
                If (pintValorAD < 48800 Or pintValorAD > 50000) Then
                    txtSpanPT100_AD700mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD700mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD700mV.Text = CStr(pintValorAD)
            Case 32
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Same ±100 window as case 30, applied to the line PT100 zero box.
                If (pintValorAD < -100 Or pintValorAD > 100) Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = CStr(pintValorAD)
            Case 33
                'nao atualiza
            Case 34
                'nao atualiza
            Case 50
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Case 50 writes the same box as case 30 with a much wider window, -13400 to
                ' 14600. Whichever index arrives last decides the box's text and colour.
                If (pintValorAD < -13400 Or pintValorAD > 14600) Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1.Text = CStr(pintValorAD)
            Case 66
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                ' Case 66 writes the same box as case 32, with a tighter ±10 window.
                If (pintValorAD < -10 Or pintValorAD > 10) Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = CStr(pintValorAD)

        End Select


    End Sub

End Class
