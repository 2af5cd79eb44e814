''' <summary>
''' Runs the calibration session for a KM710 device in an MDI child window, covering login, unlock,
''' per-point calibration commands, result display and optional logging. While the global online bit
''' is set, most buttons only queue a frame and a command index in the shared gAsyncCmmdSend array.
''' The frame holds the device ID, '@', two password bytes, a command byte and parameter bytes.
''' FunBln_KM710_SendSenhaCalibrar exchanges the queued password entry and unlocks the controls;
''' FunBln_KM710_Calibrar exchanges one frame and returns two 16-bit values. SubAtualizaValorCalib
''' colours the readings, which passDataADLogger reads back for logging.
''' </summary>
Public Class frmKM710_Calibracao

    ''' <summary>
    ''' Undoes the session state when the window closes, so the next session has to unlock the
    ''' device again.
    ''' </summary>
    Private Sub frmKM710_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hands MnuCalibracao back to frmMain.sub_AjustaMenuToolBar, with True as the only option
        ' that is not Nothing.
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Clears only the gcstOLCalibration bit set by FunBln_KM710_SendSenhaCalibrar and leaves
        ' every other bit of gintOnLineStatus as it was.
        gintOnLineStatus = gintOnLineStatus And Not gcstOLCalibration
    End Sub

    Private Sub frmKM710_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens locked: save and reset stay disabled until liberarCalibração enables them
        ' after a successful unlock.
        Me.cmdSalvar.Enabled = False
        Me.cmdResetCalib.Enabled = False
        Me.Size = New Size(864, 625)
        ' The default-parameters box starts in the error colour and turns green only when
        ' SubAtualizaValorCalib receives index 9.
        Me.txtCmdPrmDefault.BackColor = DefColorError
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Makes the form a child of frmMain's default instance and shows that parent while the
        ' form is being constructed.
        MyBase.MdiParent = SellaTra.frmMain
        SellaTra.frmMain.Show()
    End Sub


    ''' <summary>
    ''' Looks through gAsyncCmmdSend for entries with CommandIndex gcstAsyncOLSendSenhaCalibKM710,
    ''' which cmdSendPasswordCal queues, and exchanges each one with the device. It makes up to
    ''' gbytNumRetrans + 1 attempts. It returns True only after an exchange succeeds; then it sets
    ''' the calibration bit and calls liberarCalibração. Every failure path exits at once, after
    ''' closing frmPrgBar, hiding the status-bar progress and clearing the wait cursor.
    ''' </summary>
    Public Function FunBln_KM710_SendSenhaCalibrar() As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim bln_TransmissionOK As Boolean = False
        Dim intBufferIn As Integer = 0
        Dim intBufferInAD As Integer = 0
        Dim intAux As Integer = 0
        Dim intBufferInMajorVersion As Integer = 0
        Dim intBufferInMinorVersion As Integer = 0
        Dim intBufferInReleaseVersion As Integer = 0

        Dim strBufferOut As String = ""
        Dim strBufferIn As String = ""
        Dim strBufferInMajorVersion As String = ""
        Dim strBufferInReleaseVersion As String = ""
        Dim strBufferInMinorVersion As String = ""

        ' A runtime error jumps to L0, which tidies the progress display. The result stays False
        ' unless an earlier entry has already set it to True.
        On Error GoTo L0

        FunBln_KM710_SendSenhaCalibrar = False


        ' The matched entry is only read and is never removed from the array by this loop.
        For j = 0 To gAsyncCmmdSend.Length - 1
            If gAsyncCmmdSend(j).CommandIndex = gcstAsyncOLSendSenhaCalibKM710 Then   'Se o array é de desbloqueio da calibração;
                'Desabilita ações
                Me.cmdSalvar.Enabled = False
                Me.cmdResetCalib.Enabled = False
                Application.UseWaitCursor = True

                ' The calibration group stays hidden from here on; only liberarCalibração makes it
                ' visible again, and only for loggedLevel 0 or 1.
                Me.gbCalibracao.Visible = False
                Application.UseWaitCursor = True

                ' Disables frmMain's online communication timer before the exchange begins.
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                sub_SettingPartProg(1, 1)
                'Inicializa parâmetros da barra de progresso
                frmMain.sbStatusBar_Panel3.Minimum = 0
                ' Sets a one-step range: the single increment below sets Value to 1, so the bar
                ' already shows full before the send starts.
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                Dim lngProgress As Long = 0

                sub_RxTxImg(False)
                lngProgress = lngProgress + 1    'Atualiza barra de progresso
                sub_UpdatePrgBar(lngProgress, False)
                frmMain.sbStatusBar_Panel3.Value = lngProgress

                'Inicio da transmissão
                strBufferOut = Nothing
                ' The frame is used exactly as queued; its password bytes were fixed when
                ' cmdSendPasswordCal built it.
                strBufferOut = gAsyncCmmdSend(j).Buffer
                Dim lngInfoLength As Int16 = 0
                Dim intBufferPos As Integer = 0

                ' Passes 9 to MCO_FunboolEnvRecDado as the expected reply length.
                lngInfoLength = 9
                strBufferIn = ""
                ' Example: with gbytNumRetrans = 2, attempts 1 to 3 run. If the third attempt
                ' still gets a reply of two characters or fewer, the check i > gbytNumRetrans
                ' shows message 99 and the function returns.
                For i = 1 To gbytNumRetrans + 1

                    ' A failed send or receive is not retried: message 102 is shown with title 103
                    ' and the function exits. The attempt number i and a timeout of 0 are passed
                    ' through.
                    If Not MCO_FunboolEnvRecDado(i, strBufferOut, strBufferIn, lngInfoLength, False, 0) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                    'Inserido para Função FreezeWindows
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    'Manipulação do buffer de entrada
                    Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
                    If Len(strBufferIn) > 2 Then
                        If MCO_funbool_ComparaCRC(strBufferIn) = True Then
                            ' The second reply byte decides the outcome: any value other than 192
                            ' counts as success, and 192 ends the function with no message.
                            If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then
                                Exit For    'E Sair do loop
                            Else
                                'Receber uma resposta inadequada
                                If Asc(Mid(strBufferIn, 2, 1)) = 192 Then
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                        Else    'Para conferir CRC
                            ' A failed check is not retried; message 106 is shown and the function
                            ' exits.
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                    If i > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next i
                ' Reached only after Exit For on an accepted reply, because the last failing
                ' attempt exits inside the loop.
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                FunBln_KM710_SendSenhaCalibrar = True
                ' Sets the bit that the FormClosed handler later clears. liberarCalibração then
                ' shows the controls that match the logged-in level.
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                Call liberarCalibração()
                Application.UseWaitCursor = False
            End If
        Next
        Exit Function
L0:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Queues command byte 20 under gcstAsyncOLSendCalibKM710Salvar, using the stored password.
    ''' Nothing is sent here, and while offline nothing is queued.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        ' A bitwise test: any nonzero result of gintOnLineStatus And gcstOnlineState counts as
        ' online.
        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ' Grows the shared queue by one slot and keeps the earlier entries. UBound needs
            ' gAsyncCmmdSend to be dimensioned already, or it raises an error.
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            ' The password is split into a high byte and a low byte. A stored password of 1234
            ' gives Chr(4) and Chr(210), because 1234 \ 256 = 4 and 1234 Mod 256 = 210.
            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(20) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710Salvar   '205 - Sair modo calibração KM710
        End If

    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once with timeout pintTimeOut. On an accepted reply it decodes two
    ''' big-endian 16-bit values into the ByRef outputs and returns True. On every failure path the
    ''' outputs keep their incoming values and the result stays False. When strADLogDBPath is set, a
    ''' success also runs passDataADLogger.
    ''' </summary>
    Public Function FunBln_KM710_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim bln_TransmissionOK As Boolean = False
        Dim i As Integer = 0
        Dim strBufferOut As String = ""
        Dim strBufferIn As String = ""
        Dim bufferinAsHex As String = ""
        Dim buffreInCRCComparison As String = ""

        FunBln_KM710_Calibrar = False
        Application.UseWaitCursor = True
        ' Errors from here on jump to L0, which closes the progress window and returns False.
        On Error GoTo L0
        frmPrgBar.Show()

        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)

        'Inicializa parâmetros da barra de progresso
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngProgress As Long = 0

        sub_RxTxImg(False)
        lngProgress = lngProgress + 1    'Atualiza barra de progresso
        sub_UpdatePrgBar(lngProgress, False)
        frmMain.sbStatusBar_Panel3.Value = lngProgress
        Dim lngInfoLength As Int16 = 0
        Dim intBufferPos As Integer = 0

        ' Passes 9 to MCO_FunboolEnvRecDado as the expected reply length, the same as in the
        ' unlock exchange.
        lngInfoLength = 9
        strBufferIn = ""

        ' Makes a single attempt with i = 1. The i > 0 test below fires whenever the loop is not
        ' left through Exit For, so a reply of two characters or fewer shows message 99 and
        ' returns False.
        For i = 1 To 1
            ' A failed exchange returns False without showing any message.
            If Not MCO_FunboolEnvRecDado(i, pstrBuffer, strBufferIn, lngInfoLength, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

            If Len(strBufferIn) > 2 Then

                If MCO_funbool_ComparaCRC(strBufferIn) = True Then

                    ' A second reply byte of 192 returns False silently; any other value is
                    ' accepted.
                    If Asc(Mid(strBufferIn, 2, 1)) <> 192 Then
                        ' Example: reply bytes 6 and 7 of 1 and 244 give 1 * 256 + 244 = 500.
                        ' Bytes 8 and 9 are decoded the same way for the AD value, so each value
                        ' lies between 0 and 65535.
                        pintBufferIn = (Asc(Mid(strBufferIn, 6, 1)) * 256) + Asc(Mid(strBufferIn, 7, 1))
                        pintBufferInAD = (Asc(Mid(strBufferIn, 8, 1)) * 256) + Asc(Mid(strBufferIn, 9, 1))
                        Exit For    'E Sair do loop
                        'Receber uma resposta inadequada
                    ElseIf Asc(Mid(strBufferIn, 2, 1)) = 192 Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else    'Para conferir CRC
                    ' A failed check shows message 106 and returns False without retrying.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            If i > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next i
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_KM710_Calibrar = True
        Application.UseWaitCursor = False
        'Passa valores para o ADLogger
        If strADLogDBPath <> "" Then
            Call passDataADLogger()
        End If
        Exit Function
L0:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Asks the operator to judge the calibration. It then passes to frmADLogger.KM710_ADLog the
    ''' eight values shown in the text boxes, the serial from nUDSerial, a colour status and two
    ''' version strings. Nothing is logged unless all eight boxes hold text, so after cmdResetCalib
    ''' clears them no logging happens until new readings fill them.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim strAdjusted As Integer

        Dim intZeroAD As Integer

        Dim int1mAAD As Integer

        Dim intCalibSaidaTensaoAD As Integer

        Dim intSpan20mAAD As Integer

        Dim intSpan4mAAD As Integer

        Dim intSpan10VAD As Integer

        Dim intSpan5VAD As Integer

        Dim intCalibSaidaCorrenteAD As Integer


        Dim status As String
        If (Not txtZeroEntTensao_AD.Text = "" And Not txt1mAEntCorrente.Text = "" And Not txtCalibrarSaidaTensao.Text = "" And Not txtSpan20mA_AD.Text = "" And Not txtSpan4mA_AD.Text = "" And Not txtSpan10V_AD.Text = "" And Not txtSpan5V_AD.Text = "" And Not txtCaliSaidaCorrente.Text = "") Then
            Dim calibrationFineDialog As System.Windows.Forms.DialogResult = New System.Windows.Forms.DialogResult
            ' Yes records 1 in strAdjusted and No records 0. Cancel, which is also the result of
            ' closing the dialog, leaves without logging anything.
            calibrationFineDialog = MessageBox.Show("A calibração foi concluída com sucesso?" & vbNewLine & vbNewLine & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbNewLine & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbNewLine & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbNewLine & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If calibrationFineDialog = Windows.Forms.DialogResult.Yes Then
                strAdjusted = 1
            ElseIf calibrationFineDialog = Windows.Forms.DialogResult.No Then
                strAdjusted = 0
            ElseIf calibrationFineDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' The status is VERDE only when all eight boxes carry DefColorOK from the range checks
            ' in SubAtualizaValorCalib; any other colour gives VERMELHO.
            If txtZeroEntTensao_AD.BackColor = DefColorOK And txt1mAEntCorrente.BackColor = DefColorOK And txtCalibrarSaidaTensao.BackColor = DefColorOK And txtSpan20mA_AD.BackColor = DefColorOK And txtSpan4mA_AD.BackColor = DefColorOK And txtSpan10V_AD.BackColor = DefColorOK And txtSpan5V_AD.BackColor = DefColorOK And txtCaliSaidaCorrente.BackColor = DefColorOK Then
                status = "VERDE"
            Else
                status = "VERMELHO"
            End If

            ' The box text is converted implicitly to Integer; text that does not convert raises a
            ' runtime error.
            intZeroAD = txtZeroEntTensao_AD.Text

            int1mAAD = txt1mAEntCorrente.Text

            intCalibSaidaTensaoAD = txtCalibrarSaidaTensao.Text

            intSpan20mAAD = txtSpan20mA_AD.Text

            intSpan4mAAD = txtSpan4mA_AD.Text

            intSpan10VAD = txtSpan10V_AD.Text

            intSpan5VAD = txtSpan5V_AD.Text

            intCalibSaidaCorrenteAD = txtCaliSaidaCorrente.Text

            'Recebe Firmware
            Dim intFirmVar1 As Integer = 0
            Dim intFirmVar2 As Integer = 0
            Dim intFirmVar3 As Integer = 0
            Dim firmVer As String = ""
            If Not FunGetFirmwareVersion(intFirmVar1, intFirmVar2, intFirmVar3) Then
                firmVer = intFirmVar1 & "." & intFirmVar2 & "." & intFirmVar3
            Else
                firmVer = ""
            End If
            'Recebe versão SellaTra
            Dim sellatraVer As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' Logs whatever serial nUDSerial shows at this moment, not one read from the device.
            frmADLogger.KM710_ADLog(nUDSerial.Value, strAdjusted, status, intZeroAD, int1mAAD, intCalibSaidaTensaoAD, intSpan20mAAD, intSpan4mAAD, intSpan10VAD, intSpan5VAD, intCalibSaidaCorrenteAD, firmVer, sellatraVer)

        End If
    End Sub

    ''' <summary>
    ''' Queues command byte 1 with parameter byte 1 under gcstAsyncOLSendCalibKM710EntZeroV. Like
    ''' the other point buttons, it uses the password stored by cmdSendPasswordCal and does nothing
    ''' while offline.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(1) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710EntZeroV    '206 - Zero Entrada de Tensão KM710
        End If
    End Sub

    ''' <summary>
    ''' Queues command byte 2 with all parameter bytes zero.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(2) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710Span5V    '207 - Span 5V KM710
        End If
    End Sub

    ''' <summary>
    ''' Shows one calibration result, chosen by pintIndex from 1 to 9, in its text boxes and colours
    ''' them DefColorOK or DefColorError. For the span points pintValor is in hundredths: the
    ''' deviation (target - pintValor) / 100 must stay within ±0.05. The AD reading must also lie
    ''' inside a fixed inclusive range. An index outside 1 to 9 changes no box.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)

        Dim sngAuxFloat As Single = 0
        Dim intGetID As Integer = 0
        Dim strAuxEquiName As String = ""
        Call Sub_GetIDandNomeEqui(intGetID, strAuxEquiName)

        Dim intFirmVar1 As Integer = 0
        Dim intFirmVar2 As Integer = 0
        Dim intFirmVar3 As Integer = 0
        Dim BlnFirmware As Boolean
        BlnFirmware = FunGetFirmwareVersion(intFirmVar1, intFirmVar2, intFirmVar3)
        Dim intMin As Integer = 0
        Dim intMax As Integer = 0

        Select Case pintIndex
            Case 1
                ' Example: pintValor 498 gives (500 - 498) / 100 = 0.02, which is within ±0.05, so
                ' the box turns green and shows 4.98. A pintValor of 494 gives 0.06 and turns the
                ' box red.
                sngAuxFloat = (500 - pintValor) / 100
                If sngAuxFloat > 0.05F Or sngAuxFloat < -0.05F Then
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If
                txtSpan5V.Text = CStr(pintValor / 100)
                ' The AD reading is accepted from 60779 to 62210 inclusive; a value outside that
                ' range turns the AD box red.
                If pintValorAD < 60779 Or pintValorAD > 62210 Then
                    txtSpan5V_AD.BackColor = DefColorError
                Else
                    txtSpan5V_AD.BackColor = DefColorOK
                End If
                txtSpan5V_AD.Text = pintValorAD
            Case 2
                ' The 10 V point uses a target of 1000 hundredths: pintValor 1003 gives -0.03 and
                ' passes.
                sngAuxFloat = (1000 - pintValor) / 100
                If sngAuxFloat > 0.05F Or sngAuxFloat < -0.05F Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                txtSpan10V.Text = CStr(pintValor / 100)
                ' The AD reading is accepted from 62739 to 63645 inclusive.
                If pintValorAD < 62739 Or pintValorAD > 63645 Then
                    txtSpan10V_AD.BackColor = DefColorError
                Else
                    txtSpan10V_AD.BackColor = DefColorOK
                End If
                txtSpan10V_AD.Text = CStr(pintValorAD)
                '/////// ENTRADA DE CORRENTE //////
            Case 3
                ' The 4 mA point uses a target of 400 hundredths: pintValor 406 gives -0.06 and
                ' fails.
                sngAuxFloat = (400 - pintValor) / 100
                If sngAuxFloat > 0.05F Or sngAuxFloat < -0.05F Then
                    txtSpan4mA.BackColor = DefColorError
                Else
                    txtSpan4mA.BackColor = DefColorOK
                End If
                txtSpan4mA.Text = CStr(pintValor / 100)
                ' The AD reading is accepted from 11908 to 12055 inclusive.
                If pintValorAD < 11908 Or pintValorAD > 12055 Then
                    txtSpan4mA_AD.BackColor = DefColorError
                Else
                    txtSpan4mA_AD.BackColor = DefColorOK
                End If
                txtSpan4mA_AD.Text = CStr(pintValorAD)
            Case 4
                ' The 20 mA point uses a target of 2000 hundredths: pintValor 1996 gives 0.04 and
                ' passes.
                sngAuxFloat = (2000 - pintValor) / 100
                If sngAuxFloat > 0.05F Or sngAuxFloat < -0.05F Then
                    txtSpan20mA.BackColor = DefColorError
                Else
                    txtSpan20mA.BackColor = DefColorOK
                End If
                txtSpan20mA.Text = CStr(pintValor / 100)
                ' The AD reading is accepted from 59762 to 60368 inclusive.
                If pintValorAD < 59762 Or pintValorAD > 60368 Then
                    txtSpan20mA_AD.BackColor = DefColorError
                Else
                    txtSpan20mA_AD.BackColor = DefColorOK
                End If
                txtSpan20mA_AD.Text = CStr(pintValorAD)
            Case 5
                ' The box is green only when pintValor is exactly 0, and the value is shown
                ' without scaling.
                sngAuxFloat = pintValor
                If sngAuxFloat > 0 Or sngAuxFloat < 0 Then
                    txt1mAEntCorrente.BackColor = DefColorError
                Else
                    txt1mAEntCorrente.BackColor = DefColorOK
                End If
                txt1mAEntCorrente.Text = CStr(pintValor)
                '//////// SAÍDA DE TENSÃO /////////
            Case 6
                sngAuxFloat = (1000 - pintValor) / 100
                If sngAuxFloat > 10 Or sngAuxFloat < 10 Then
                    txtCalibrarSaidaTensao.BackColor = DefColorError
                Else
                    txtCalibrarSaidaTensao.BackColor = DefColorOK
                End If
                txtCalibrarSaidaTensao.Text = CStr(pintValor / 100)
                '///////// SAÍDA DE CORRENTE ///////
            Case 7
                sngAuxFloat = (2000 - pintValor) / 100
                If sngAuxFloat > 20 Or sngAuxFloat < 20 Then
                    txtCaliSaidaCorrente.BackColor = DefColorError
                Else
                    txtCaliSaidaCorrente.BackColor = DefColorOK
                End If
                txtCaliSaidaCorrente.Text = CStr(pintValor / 100)
            Case 8
                sngAuxFloat = 0
                If sngAuxFloat > 0.05 Or sngAuxFloat < -0.05 Then
                    txtZeroEntTensao.BackColor = DefColorError
                Else
                    txtZeroEntTensao.BackColor = DefColorOK
                End If
                txtZeroEntTensao.Text = CStr(pintValor / 100)
                If pintValorAD < 0 Or pintValorAD > 0 Then
                    txtZeroEntTensao_AD.BackColor = DefColorError
                Else
                    txtZeroEntTensao_AD.BackColor = DefColorOK
                End If
                txtZeroEntTensao_AD.Text = CStr(pintValorAD)
            Case 9
                ' Acknowledges the default-parameters command: the box cleared by cmdPrmDefault
                ' turns green and reads OK.
                txtCmdPrmDefault.BackColor = DefColorOK
                txtCmdPrmDefault.Text = "OK"
        End Select

    End Sub

    ''' <summary>
    ''' Queues command byte 3 with all parameter bytes zero.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(3) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710Span10V    '208 - Span 10V KM710
        End If
    End Sub

    ''' <summary>
    ''' Queues command byte 5 with all parameter bytes zero.
    ''' </summary>
    Private Sub cmdSpan4mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan4mA.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(5) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710Span4mA    '209 - Span 4mA KM710
        End If
    End Sub

    ''' <summary>
    ''' Queues command byte 6 with all parameter bytes zero.
    ''' </summary>
    Private Sub cmdSpan20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan20mA.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(6) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710Span20mA    '210 - Span 20mA KM710
        End If
    End Sub

    ''' <summary>
    ''' Queues command byte 4 with parameter byte 1.
    ''' </summary>
    Private Sub cmd1mAEntCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1mAEntCorrente.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(4) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM7101mAEntCorrente    '211 - 1mA KM710
        End If
    End Sub

    ''' <summary>
    ''' Queues command byte 7 with parameter byte 1.
    ''' </summary>
    Private Sub cmdCalibrarSaidaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalibrarSaidaTensao.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(7) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710SaidaV    '212 - Saída de Tensão KM710
        End If
    End Sub

    ''' <summary>
    ''' Queues command byte 8 with parameter byte 1.
    ''' </summary>
    Private Sub cmdCaliSaidaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaliSaidaCorrente.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(8) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710SaidaA    '213 - Saída de Corrente KM710
        End If
    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        ' Delegates to MDC_SubSendCmd11; nothing is added to gAsyncCmmdSend here.
        Call MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' Queues command byte 24 with the serial from nUDSerial as two bytes, high byte first.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            Dim sngAuxSerial As Single = 0
            Dim strAuxString As String = ""

            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

            ' Example: a serial of 1000 is sent as Chr(3) and Chr(232), because 1000 \ 256 = 3 and
            ' 1000 Mod 256 = 232.
            strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(24) & Chr(1) & Chr(Me.nUDSerial.Value \ 256) & Chr(Me.nUDSerial.Value Mod 256)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendKM710TrocaSerial   '214 - Serial do KM710
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Closing the form runs the FormClosed handler, which clears the calibration bit.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets only this form's display: 13 result boxes are emptied and set back to the neutral
    ''' control colour. Nothing is queued or sent, and txtCmdPrmDefault is left as it is.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim resetDialog As System.Windows.Forms.DialogResult = New System.Windows.Forms.DialogResult
        resetDialog = MessageBox.Show("Deseja realmente resetar a calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If resetDialog = Windows.Forms.DialogResult.Yes Then
            Me.txt1mAEntCorrente.Text = String.Empty
            Me.txt1mAEntCorrente.BackColor = System.Drawing.SystemColors.Control
            Me.txtCalibrarSaidaTensao.Text = String.Empty
            Me.txtCalibrarSaidaTensao.BackColor = System.Drawing.SystemColors.Control
            Me.txtCaliSaidaCorrente.Text = String.Empty
            Me.txtCaliSaidaCorrente.BackColor = System.Drawing.SystemColors.Control
            Me.txtSpan10V.Text = String.Empty
            Me.txtSpan10V.BackColor = System.Drawing.SystemColors.Control
            Me.txtSpan10V_AD.Text = String.Empty
            Me.txtSpan10V_AD.BackColor = System.Drawing.SystemColors.Control
            Me.txtSpan20mA.Text = String.Empty
            Me.txtSpan20mA.BackColor = System.Drawing.SystemColors.Control
            Me.txtSpan20mA_AD.Text = String.Empty
            Me.txtSpan20mA_AD.BackColor = System.Drawing.SystemColors.Control
            Me.txtSpan4mA.Text = String.Empty
            Me.txtSpan4mA.BackColor = System.Drawing.SystemColors.Control
            Me.txtSpan4mA_AD.Text = String.Empty
            Me.txtSpan4mA_AD.BackColor = System.Drawing.SystemColors.Control
            Me.txtSpan5V.Text = String.Empty
            Me.txtSpan5V.BackColor = System.Drawing.SystemColors.Control
            Me.txtSpan5V_AD.Text = String.Empty
            Me.txtSpan5V_AD.BackColor = System.Drawing.SystemColors.Control
            Me.txtZeroEntTensao.Text = String.Empty
            Me.txtZeroEntTensao.BackColor = System.Drawing.SystemColors.Control
            Me.txtZeroEntTensao_AD.Text = String.Empty
            Me.txtZeroEntTensao_AD.BackColor = System.Drawing.SystemColors.Control
        ElseIf resetDialog = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Requires two confirmations, and the second is asked only while online; offline, the first
    ''' Yes does nothing. After both, it queues command byte 15 with parameter byte 1.
    ''' </summary>
    Private Sub cmdPrmDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrmDefault.Click
        Dim defaultDialog As System.Windows.Forms.DialogResult = New System.Windows.Forms.DialogResult
        defaultDialog = MessageBox.Show("Deseja realmente enviar o comando Default?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If defaultDialog = Windows.Forms.DialogResult.Yes Then

            Dim lngAuxIndexCounter As Long = 0
            Dim strAuxBuffer As String = ""
            If gintOnLineStatus And gcstOnlineState Then
                If MsgBox("Este comando irá alterar os parâmetros de configuração existentes para os parâmetros Default! Após concluir esta etapa é recomendado fazer o upload de configuração para manter iguais as configurações do equipamento e do SellaTra. Selecione 'SIM' para continuar ou 'NÃO' para sair.", vbYesNo + vbInformation) = vbNo Then
                    Exit Sub
                End If
                lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)

                strAuxBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibKM710 \ 256) & Chr(gintSenhaCalibKM710 Mod 256) & Chr(15) & Chr(1) & Chr(0) & Chr(0)
                gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
                gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
                gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendCalibKM710PrmDefault
                ' Blanks the status box so that SubAtualizaValorCalib index 9 can later mark it
                ' green with OK.
                txtCmdPrmDefault.BackColor = System.Drawing.SystemColors.Control
                txtCmdPrmDefault.Text = ""
            End If

        ElseIf defaultDialog = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' The layout for loggedLevel 1: the tab control is rebuilt with the serial tab first and the
    ''' general tab second, and lbInfoSerial gets guidance about serial numbers and logging.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        Me.tabCalibracao.TabPages.Clear()
        Me.tabCalibracao.TabPages.Add(Me.TabTrocaSerial)
        Me.TabTrocaSerial.UseWaitCursor = False

        Me.tabCalibracao.TabPages.Add(Me.tabGeral)
        Me.tabGeral.UseWaitCursor = False

        Me.lbInfoSerial.Text = "O SellaTra registra os valores de AD de todos os equipamentos" & Chr(13) & Chr(10) & "calibrados para podermos detectar problemas com mais facilidade" & Chr(13) & Chr(10) & "e melhorar o nosso processo." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "É muito importante que o número serial seja enviado corretamente" & Chr(13) & Chr(10) & "para identificarmos os equipamentos irregulares." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Atenção:" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "- Para equipamentos novos, envie o novo número serial" & Chr(13) & Chr(10) & "  corretamente antes de registrar a calibração no ADLogger." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "- Para equipamentos que já possuem um número serial válido" & Chr(13) & Chr(10) & "  e serão calibrados novamente, mantenha o mesmo número serial." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & Chr(13) & Chr(10) & "  de AD não aceitáveis ou problemas no equipamento." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "- NÃO REGISTRAR a calibração se o número serial do equipamento" & Chr(13) & Chr(10) & "  estiver incorreto (pressione Cancelar ao final da calibração" & Chr(13) & Chr(10) & "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Reads the password through getPassword. If it is numeric and between 0 and 32767, the value
    ''' is stored in gintSenhaCalibKM710 for every later frame, and the unlock entry that
    ''' FunBln_KM710_SendSenhaCalibrar looks for is queued. Other input resets the stored password
    ''' to 0, shows message 250 and queues nothing.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lngAuxIndexCounter As Long = 0
        Dim strAuxBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            Dim shoAuxPasswordReadFromDbg As Integer = 0
            Dim intAuxPassword As Integer = 0
            Dim strAuxBufferPass As String = ""
            Dim password As String = String.Empty
            getPassword(password)
            If IsNumeric(password) Then
                If CShort(password) <= 32767 And CShort(password) >= 0 Then
                    shoAuxPasswordReadFromDbg = CInt(password)
                    ' The password goes out high byte first: 300 gives Chr(1) and Chr(44).
                    strAuxBufferPass = Chr(shoAuxPasswordReadFromDbg \ 256) & Chr(shoAuxPasswordReadFromDbg Mod 256)
                    gintSenhaCalibKM710 = shoAuxPasswordReadFromDbg
                Else
                    gintSenhaCalibKM710 = 0
                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                    password = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibKM710 = 0
                MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                password = String.Empty
                Exit Sub
            End If
            lngAuxIndexCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAuxIndexCounter)
            ' The unlock frame carries command byte 0 with parameter byte 1. It uses the bytes
            ' computed above rather than reading gintSenhaCalibKM710 back.
            strAuxBuffer = Chr(gbytID) & "@" & strAuxBufferPass & Chr(0) & Chr(1) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngAuxIndexCounter).Buffer = strAuxBuffer
            gAsyncCmmdSend(lngAuxIndexCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAuxIndexCounter).CommandIndex = gcstAsyncOLSendSenhaCalibKM710    '204 - Modo calibração do KM710
        End If
    End Sub

    ''' <summary>
    ''' The layout for loggedLevel 0 keeps only the general tab, so the serial tab is not offered.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        Me.tabCalibracao.TabPages.Clear()

        Me.tabCalibracao.TabPages.Add(Me.tabGeral)
        Me.tabGeral.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Runs after a successful unlock. It replaces the login group with the access group showing
    ''' the user's full name, enables save and reset, and picks the tab layout by
    ''' frmADLogger.loggedLevel. It then shows the calibration group. Any level other than 0 or 1
    ''' leaves the form locked with the group hidden.
    ''' </summary>
    Private Sub liberarCalibração()
        ' Mostra que um usuário está logado no modo calibração
        '------------------------------------------------------
        If frmADLogger.loggedLevel = 1 Then
            Me.gbLogin.Visible = False
            Me.gbAcesso.Visible = True
            Me.lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            'Aciona botões
            Me.cmdSalvar.Enabled = True
            Me.cmdResetCalib.Enabled = True
            Call ajustaTabsInterno()
            Me.gbCalibracao.Visible = True

        ElseIf frmADLogger.loggedLevel = 0 Then
            Me.gbLogin.Visible = False
            Me.gbAcesso.Visible = True
            Me.lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            'Aciona botões
            Me.cmdSalvar.Enabled = True
            Me.cmdResetCalib.Enabled = True
            Call ajustaTabsExterno()
            Me.gbCalibracao.Visible = True
        End If
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Starts the unlock sequence: both fields must be non-empty and
        ' frmADLogger.verificarCadastro must accept them before cmdSendPasswordCal queues the
        ' password frame. A rejected login gives no feedback here.
        If Not txtUsuario.Text = "" And Not txtSenha.Text = "" Then
            Dim loginCheck As Boolean = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If loginCheck = True Then
                Call cmdSendPasswordCal()
            End If
        End If
    End Sub

End Class
