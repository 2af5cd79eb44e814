' Runs the DM310 zero calibration for six channels, one after another. For each channel it builds
' a short command, sends it through the shared send/receive routine and reads an 11-character
' reply. Each reply is CRC-checked and rejected if its second byte is &HC0. Otherwise a signed
' zero offset is decoded from the reply, shown in one of six text boxes, and coloured by whether
' it lies within ±100. A progress form, the main form's third status panel and the wait cursor are
' set up at the start and reset on every exit. The function returns True only when all six
' channels answer, and any failure stops the run at that channel.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

#Region "DM310"


    '********************************************* Calibração DM310 *********************************************

    Public Function FunBln_DM310_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        ' Several of these locals (lngInicio, strRxData, strDado, bytFuncao, boolReturn, i) are
        ' declared but not read again below.
        Dim lngInicio As Long
        Dim bytXTimes As Byte
        Dim intNCaracteres As Short
        Dim intCont As Integer
        Dim strTXData As String = ""
        Dim strRxData As String = ""
        Dim strCmd As String
        Dim strDado As String = ""
        Dim bytFuncao As Byte


        Dim boolReturn As Boolean
        boolReturn = False

        Dim intCanal As Integer

        Dim i As Integer
        Dim lngContPrgBar As Long

        ' The result starts as False, so every early Exit Function and the L1 handler return
        ' False; it becomes True only after the sixth channel.
        FunBln_DM310_CalibrarZero = False

        ' Configurar o tempo de chamada
        Application.UseWaitCursor = True


        ' Any runtime error from here on jumps to L1, which tears down the progress display and
        ' leaves the result False. One case is Asc on an empty string when a reply is shorter than
        ' 9 characters.
        On Error GoTo L1

        'Programming bar.
        frmPrgBar.Show()

        'Imagen de transmission
        sub_EnableImg(True)
        ' The receive indicator is pushed to the front before anything is sent.
        frmPrgBar.imgRXOff.BringToFront()

        'Configurar numero de tempos para a barra de progresso
        sub_SettingPartProg(1, 1)

        ' The status panel runs from 0 to 1, a single step, and is set to its maximum before the
        ' first channel is sent. It does not advance per channel.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lngContPrgBar = 0

        'Atualizar Barra de progresso
        sub_RxTxImg(False)
        lngContPrgBar = lngContPrgBar + 1
        sub_UpdatePrgBar(lngContPrgBar, False)
        frmMain.sbStatusBar_Panel3.Value = lngContPrgBar


        '----------------------------------------------------------------------------------------------------------------

        bytXTimes = 0
        ' intNCaracteres is reset here and then set to 11 inside the channel loop before every
        ' send.
        intCont = 0
        intNCaracteres = 0

        strCmd = ""

        ' All six result boxes are cleared first, so after a failure at channel N the boxes for
        ' channels N and later stay empty.
        txtZero44mV.Text = vbNullString
        txtZero88mV.Text = vbNullString
        txtZero176mV.Text = vbNullString
        txtZero5V.Text = vbNullString
        txtZero10V.Text = vbNullString
        txtZero20mA.Text = vbNullString


        '----------------------------------------------------------------------------------------------------------
        '------------------------------- Ajuste ZERO ----------------------------------------------------

        For intCanal = 1 To 6

            ' Each case builds an 8-character command: device ID, "@", the calibration password
            ' split into high byte (\ 256) and low byte (Mod 256), the channel number 1–6, then
            ' three zero bytes. For example, a password of 300 gives Chr(1) and Chr(44).
            Select Case intCanal
                Case 1
                    ' ********** DIGITAL *************    1a 
                    'veio em Ascii
                    'IDx@SenhaL/R00001000

                    strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H1) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                Case 2
                    ' ********** DIGITAL *************    1a 
                    'veio em Ascii
                    'IDx@SenhaL/R00001000

                    strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H2) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                    ' Channels 2 to 6 wait through MCO_Sub_Pausa(3, Nothing) before their command
                    ' is built and sent; channel 1 is sent without this pause.
                    Call MCO_Sub_Pausa(3, Nothing)

                Case 3
                    ' ********** DIGITAL *************    1a 
                    'veio em Ascii
                    'IDx@SenhaL/R00001000

                    strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H3) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                    Call MCO_Sub_Pausa(3, Nothing)

                Case 4
                    ' ********** DIGITAL *************    1a 
                    'veio em Ascii
                    'IDx@SenhaL/R00001000

                    strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H4) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                    Call MCO_Sub_Pausa(3, Nothing)

                Case 5
                    ' ********** DIGITAL *************    1a 
                    'veio em Ascii
                    'IDx@SenhaL/R00001000

                    strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H5) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                    Call MCO_Sub_Pausa(3, Nothing)

                Case 6
                    ' ********** DIGITAL *************    1a 
                    'veio em Ascii
                    'IDx@SenhaL/R00001000

                    strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H6) & Chr(&H0) & Chr(&H0) & Chr(&H0)

                    Call MCO_Sub_Pausa(3, Nothing)

            End Select


            'Numero de caracteres a receber
            intNCaracteres = 11

            'comandos para envio
            strTXData = ""

            ' The attempt loop runs exactly once, and bytXTimes (always 1 here) is passed to the
            ' send routine.
            For bytXTimes = 1 To 1

                'Funcao para enviar e receber os dados.
                'n.b. - The data received include to all bytes

                If MCO_FunboolEnvRecDado(bytXTimes, strCmd, strTXData, intNCaracteres, False, pintTimeOut) = False Then
                    ' When the send/receive routine reports failure, the display is torn down
                    ' without a message box and the function returns False.
                    frmPrgBar.Close()

                    ' Configurar o tempo de chamada
                    Application.UseWaitCursor = False

                    'Atualizar Barra de progresso
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function
                End If

                'Condicionar o DoEvents para nao QUEBRAR no RS232
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()

                'Verificar o CRC dos dados recebidos
                MCO_Sub_GeraCRC_TCP_Com(strTXData)

                ' A reply must be longer than 2 characters before its CRC and second byte are
                ' examined. Bytes 8 and 9 are read later without a further length check.
                If Len(strTXData) > 2 Then

                    'Verificar se comparar CRC esta correto
                    If MCO_funbool_ComparaCRC(strTXData) Then

                        'Caso sim, verificar se a mensagem NAO recebeu a confirmacao de Senha
                        If Asc(Mid(strTXData, 2, 1)) <> &HC0 Then
                            'Mensagem CORRETA recebe confirmacao da senha
                            Select Case intCanal

                                Case 1
                                    Dim intValor As Integer = 0

                                    ' The reply's 8th and 9th characters form a big-endian 16-bit
                                    ' value. For example, &H00 and &H65 give 101.
                                    intValor = Asc(Mid(strTXData, 8, 1)) * 256 + Asc(Mid(strTXData, 9, 1))

                                    ' Values below 32768 are already non-negative. Larger ones are
                                    ' two's-complement negatives and are converted in the Else
                                    ' branch; in both branches only −100 to 100 gets DefColorOK.
                                    If intValor < 32768 Then
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = intValor.ToString
                                    Else
                                        ' Example: &HFF,&H9C gives 65436, and (65536 − 65436) × −1
                                        ' = −100, which is still inside the accepted range.
                                        intValor = (65536 - intValor) * -1
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero10V.BackColor = DefColorError
                                        Else
                                            txtZero10V.BackColor = DefColorOK
                                        End If
                                        txtZero10V.Text = intValor.ToString
                                    End If

                                ' Channel 2 uses the same decoding and ±100 check as channel 1,
                                ' but writes to txtZero5V. Channel 1 feeds txtZero10V, so channel
                                ' order runs from widest to narrowest voltage range.
                                Case 2
                                    Dim intValor As Integer = 0

                                    intValor = Asc(Mid(strTXData, 8, 1)) * 256 + Asc(Mid(strTXData, 9, 1))

                                    If intValor < 32768 Then
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = intValor.ToString
                                    Else
                                        intValor = (65536 - intValor) * -1
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero5V.BackColor = DefColorError
                                        Else
                                            txtZero5V.BackColor = DefColorOK
                                        End If
                                        txtZero5V.Text = intValor.ToString

                                    End If

                                ' Channel 3 result goes to txtZero176mV.
                                Case 3
                                    Dim intValor As Integer = 0

                                    intValor = Asc(Mid(strTXData, 8, 1)) * 256 + Asc(Mid(strTXData, 9, 1))

                                    If intValor < 32768 Then
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero176mV.BackColor = DefColorError
                                        Else
                                            txtZero176mV.BackColor = DefColorOK
                                        End If
                                        txtZero176mV.Text = intValor.ToString
                                    Else
                                        intValor = (65536 - intValor) * -1
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero176mV.BackColor = DefColorError
                                        Else
                                            txtZero176mV.BackColor = DefColorOK
                                        End If
                                        txtZero176mV.Text = intValor.ToString

                                    End If

                                ' Channel 4 result goes to txtZero88mV.
                                Case 4
                                    Dim intValor As Integer = 0

                                    intValor = Asc(Mid(strTXData, 8, 1)) * 256 + Asc(Mid(strTXData, 9, 1))

                                    If intValor < 32768 Then
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero88mV.BackColor = DefColorError
                                        Else
                                            txtZero88mV.BackColor = DefColorOK
                                        End If
                                        txtZero88mV.Text = intValor.ToString

                                    Else
                                        intValor = (65536 - intValor) * -1
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero88mV.BackColor = DefColorError
                                        Else
                                            txtZero88mV.BackColor = DefColorOK
                                        End If
                                        txtZero88mV.Text = intValor.ToString
                                    End If

                                ' Channel 5 result goes to txtZero44mV.
                                Case 5
                                    Dim intValor As Integer = 0

                                    intValor = Asc(Mid(strTXData, 8, 1)) * 256 + Asc(Mid(strTXData, 9, 1))

                                    If intValor < 32768 Then
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero44mV.BackColor = DefColorError
                                        Else
                                            txtZero44mV.BackColor = DefColorOK
                                        End If
                                        txtZero44mV.Text = intValor.ToString

                                    Else
                                        intValor = (65536 - intValor) * -1
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero44mV.BackColor = DefColorError
                                        Else
                                            txtZero44mV.BackColor = DefColorOK
                                        End If
                                        txtZero44mV.Text = intValor.ToString
                                    End If

                                ' Channel 6 result goes to txtZero20mA, the only current range.
                                Case 6
                                    Dim intValor As Integer = 0

                                    intValor = Asc(Mid(strTXData, 8, 1)) * 256 + Asc(Mid(strTXData, 9, 1))

                                    If intValor < 32768 Then
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero20mA.BackColor = DefColorError
                                        Else
                                            txtZero20mA.BackColor = DefColorOK
                                        End If
                                        txtZero20mA.Text = intValor.ToString
                                    Else
                                        intValor = (65536 - intValor) * -1
                                        If intValor < -100 Or intValor > 100 Then
                                            txtZero20mA.BackColor = DefColorError
                                        Else
                                            txtZero20mA.BackColor = DefColorOK
                                        End If
                                        txtZero20mA.Text = intValor.ToString
                                    End If

                            End Select

                            ' Exit For leaves only the single-attempt loop, so control moves on to
                            ' the next channel. An out-of-range offset is only coloured; it does
                            ' not stop the run.
                            Exit For
                        Else
                            'Mensagem caracteriza com ERRO INVALIDO
                            If Asc(Mid(strTXData, 2, 1)) = &HC0 Then
                                'Ocorreu um erro nesta calibracao
                                Application.UseWaitCursor = False

                                ' nao deu certo
                                frmPrgBar.Close()

                                'Atualizar Barra de progresso
                                frmMain.sbStatusBar_Panel3.Visible = False


                                Exit Function
                            End If
                        End If
                    Else
                        ' nao deu certo
                        ' Avisar o Problema do CRC
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)

                        ' A CRC mismatch ends the whole calibration after the user is told.
                        ' Channels not yet sent keep empty boxes.
                        Application.UseWaitCursor = False

                        frmPrgBar.Close()

                        'Atualizar Barra de progresso
                        frmMain.sbStatusBar_Panel3.Visible = False


                        Exit Function
                    End If
                Else

                    ' Reached when the reply is 2 characters or fewer. Since bytXTimes is 1 here,
                    ' the message is always shown before returning False.
                    If bytXTimes > 0 Then
                        'nao deu certo apos 1 tentativa
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()

                        'Atualizar Barra de progresso

                        frmMain.sbStatusBar_Panel3.Visible = False


                        ' Returning here skips every remaining channel.
                        Exit Function
                    End If
                End If
            Next bytXTimes

        Next intCanal


        ' tudo certo
        frmPrgBar.Close()

        'Atualizar Barra de progresso
        frmMain.sbStatusBar_Panel3.Visible = False

        ' Reached only after all six channels produced a CRC-valid reply without &HC0 in its
        ' second byte, whatever colour their offsets were given.
        FunBln_DM310_CalibrarZero = True

        Application.UseWaitCursor = False

        ' Without this exit, execution would fall into the L1 cleanup below.
        Exit Function

' L1 repeats the same teardown as the other exits but shows no message, so a runtime error looks
' to the caller like any other failed calibration.
L1:

        frmPrgBar.Close()


        'Atualizar Barra de progresso
        frmMain.sbStatusBar_Panel3.Visible = False


        ' The wait cursor is reset last, matching every other exit path.
        Application.UseWaitCursor = False

    End Function

    Public Sub Sub_EnableButtons(ByVal pintIndex As Integer)

    End Sub

#End Region

End Class
