''' <summary>
''' Drives the calibration of an IM111 device from a child window of frmMain, using two paths that
''' share the gAsyncCmmdSend array and the online status bits. Button handlers only append framed
''' commands to gAsyncCmmdSend when the gcstOnlineState bit is set. The public FunBln_ functions
''' instead run a direct request/reply exchange through MCO_FunboolEnvRecDado, check the reply's CRC
''' and second byte, and write range-checked readings into text boxes coloured DefColorOK or
''' DefColorError. Access follows a fixed order: btnLogin_Click verifies the user through
''' frmADLogger, cmdSendPasswordCal queues the numeric password and stores it in
''' gintSenhaCalibIM111, and FunBln_IM111_SendSenhaCalibrar sends that entry, sets the
''' gcstOLCalibration bit and unlocks the controls, with FormClosed clearing the bit again. Every
''' frame built in this class starts with gbytID, "@" and the two bytes of gintSenhaCalibIM111, so
''' the password step must run first for later frames to carry it.
''' </summary>
Public Class frmIM111_Calibracao

    ''' <summary>
    ''' Attaches the form as an MDI child of frmMain and shows frmMain, so the form always opens
    ''' inside the main window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Undoes the unlock done by FunBln_IM111_SendSenhaCalibrar: the And Not clears only the
    ''' gcstOLCalibration bit of gintOnLineStatus, leaving the other status bits as they were, and
    ''' the calibration menu entry is handed back to frmMain.
    ''' </summary>
    Private Sub frmIM111_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        gintOnLineStatus = gintOnLineStatus And Not gcstOLCalibration
    End Sub

    ''' <summary>
    ''' Save and reset stay disabled until liberarCalibração enables them after a successful login
    ''' and password exchange; the two default-command boxes start in the error colour.
    ''' </summary>
    Private Sub frmIM111_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Me.Size = New Size(816, 613)
        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError
    End Sub

    ''' <summary>
    ''' Sends one caller-built frame and reads a 4-byte float from the reply into psngValue, with a
    ''' single attempt because the loop runs once. It returns True only when the reply is longer
    ''' than 2 characters, passes the CRC comparison and does not carry &amp;HC0 as its second byte.
    ''' Every other path closes the progress form, hides the status bar panel, clears the wait
    ''' cursor and returns False, with a message only for a CRC mismatch or a reply of 2 characters
    ''' or fewer.
    ''' </summary>
    Public Function FunBln_IM111_CalibrarFloat(ByVal pstrBuffer As String, _
                                               ByRef psngValue As Single, _
                                               Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        'Buffer para comando TX
        FunBln_IM111_CalibrarFloat = False

        Dim bOK As Boolean = False
        Dim OK As Boolean
        Dim bCont As Integer = 0
        Dim bytBufferReadFloat(3) As Byte

        Dim intTamPack As Short
        Dim lngAcresceBarra As Integer
        Dim lngRxTxCount As Long = 0
        Dim strBufferCMD As String = ""
        Dim strBufferSTR As String = ""
        Dim strBufferIN As String
        Dim strBufferSTRtoASC As String = ""
        FunBln_IM111_CalibrarFloat = False

        ' The wait cursor is set before On Error, so every exit below, Err_sub included, has to
        ' clear it again.
        Application.UseWaitCursor = True
        'Exibe indicao de pacote
        On Error GoTo Err_sub
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()


        'indica barra de progresso de pacotes
        sub_SettingPartProg(1, 1)
        ' A one-packet exchange: range 0..1 and a value of 1 fill the status bar completely as
        ' soon as the request goes out.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        ' The packet counter goes from 0 to 1 and is pushed to both the progress form and the
        ' status bar before anything is sent.
        lngRxTxCount = 0
        'Atualiza indicao de pacote enviado
        sub_RxTxImg(0)
        lngRxTxCount = lngRxTxCount + 1
        sub_UpdatePrgBar(lngRxTxCount, False)
        frmMain.sbStatusBar_Panel3.Value = lngRxTxCount

        intTamPack = 0
        lngAcresceBarra = 0
        'Envio da mensagem
        intTamPack = 9


        strBufferSTR = "" 'Inicializa string


        For bCont = 1 To 1 ' N tentativas
            ' MCO_FunboolEnvRecDado fills strBufferSTR with the reply; a False return ends the
            ' function with False and no message, since the single attempt leaves nothing to
            ' retry.
            If MCO_FunboolEnvRecDado(bCont, pstrBuffer, strBufferSTR, intTamPack, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                'Atualiza indicao de pacote recebido
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    Application.DoEvents()
                End If
                MCO_Sub_GeraCRC_TCP_Com(strBufferSTR) 'Gera CRC
                ' Replies of 2 characters or fewer skip every check and fall through to the bCont
                ' > 0 branch. That branch always fires because bCont starts at 1, so such replies
                ' end with message 99 and False.
                If Len(strBufferSTR) > 2 Then
                    If MCO_funbool_ComparaCRC(strBufferSTR) = True Then
                        ' Mid is 1-based, so this reads the second byte of the reply; &HC0 there
                        ' is handled as a refusal and returns False without a message.
                        If Asc(Mid(strBufferSTR, 2, 1)) <> &HC0 Then
                            ' Reply bytes 5 to 8 are copied in reverse: byte 5 goes to index 3 and
                            ' byte 8 to index 0, so the first byte received sits at the highest
                            ' array index when FunBln_Convert_4BytesToFloat builds psngValue from
                            ' the array.
                            bytBufferReadFloat(3) = Asc(Mid(strBufferSTR, 5, 1))
                            bytBufferReadFloat(2) = Asc(Mid(strBufferSTR, 6, 1))
                            bytBufferReadFloat(1) = Asc(Mid(strBufferSTR, 7, 1))
                            bytBufferReadFloat(0) = Asc(Mid(strBufferSTR, 8, 1))
                            OK = FunBln_Convert_4BytesToFloat(bytBufferReadFloat, psngValue)
                            Exit For
                        ElseIf Asc(Mid(strBufferSTR, 2, 1)) = &HC0 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        ' CRC mismatch: the message text is chosen by adding gintLanguage to base
                        ' index 106, the same scheme used for every GetStrings call in this form.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' Reached only for a too-short reply, because every other branch above ends with
                ' Exit For or Exit Function.
                If bCont > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If
        Next
        ' The success path uses the same cleanup as the failure paths; only the return value
        ' differs.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_IM111_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function
' Any runtime error after the On Error point lands here and returns False after the usual UI
' cleanup.
Err_sub:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Processes every gAsyncCmmdSend entry tagged gcstAsyncOLSendSenhaCalibIM111, which
    ''' cmdSendPasswordCal adds after login. For each entry it sends the stored buffer with up to
    ''' gbytNumRetrans + 1 attempts and a timeout argument of 10. On an accepted reply it sets the
    ''' gcstOLCalibration bit and calls liberarCalibração. The first failure exits with False, so
    ''' True means at least one matching entry existed and all succeeded. Entries are only read,
    ''' never removed here.
    ''' </summary>
    Public Function FunBln_IM111_SendSenhaCalibrar() As Boolean
        Dim intIndexName As Integer
        Dim bytByte As Integer
        'Buffer para comando TX
        FunBln_IM111_SendSenhaCalibrar = False

        Dim bOK As Boolean = False
        Dim bCont As Integer = 0
        Dim strSlotLoop As Integer = 0
        Dim lngArraySendCmd_Size As Integer
        Dim lngArraySendCmd_Index As Integer
        Dim intTamPack As Short
        Dim lngAcresceBarra As Integer
        Dim lngRxTxCount As Long = 0
        Dim strBufferCMD As String = ""
        Dim strBufferSTR As String = ""
        Dim strBufferIN As String
        Dim strBufferSTRtoASC As String = ""
        'Exibe indicao de pacote
        On Error GoTo Err_sub
        FunBln_IM111_SendSenhaCalibrar = False

        ' An empty array gives an upper bound of -1, so the loop body never runs and the result
        ' stays False.
        For lngArraySendCmd_Index = 0 To gAsyncCmmdSend.Length - 1
            If gAsyncCmmdSend(lngArraySendCmd_Index).CommandIndex = gcstAsyncOLSendSenhaCalibIM111 Then

                ' Save and reset are disabled and the calibration group is hidden while the
                ' exchange runs; liberarCalibração shows them again on success.
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                Windows.Forms.Application.UseWaitCursor = True
                gbCalibracao.Visible = False
                Windows.Forms.Application.UseWaitCursor = True
                ' Stops frmMain's online polling timer before the direct exchange on the link.
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()


                'indica barra de progresso de pacotes
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                lngRxTxCount = 0
                'Atualiza indicao de pacote enviado
                sub_RxTxImg(0)
                lngRxTxCount = lngRxTxCount + 1
                sub_UpdatePrgBar(lngRxTxCount, False)
                frmMain.sbStatusBar_Panel3.Value = lngRxTxCount

                bytByte = 0
                strBufferCMD = Nothing
                ' Sends the buffer exactly as cmdSendPasswordCal stored it: ID, "@", the two
                ' password bytes and three zero bytes.
                strBufferCMD = gAsyncCmmdSend(lngArraySendCmd_Index).Buffer

                intTamPack = 0
                lngAcresceBarra = 0
                'Envio da mensagem
                intTamPack = 9


                strBufferSTR = "" 'Inicializa string


                ' Attempt count example: with gbytNumRetrans = 2 the loop runs bCont = 1, 2, 3. A
                ' bad or short reply on attempts 1 or 2 simply retries, while on attempt 3 it
                ' meets bCont > gbytNumRetrans and the function returns False without a message.
                For bCont = 1 To gbytNumRetrans + 1 ' N tentativas
                    ' A failed send/receive is not retried: it shows the critical message pair
                    ' 102/103 and returns False at once.
                    If MCO_FunboolEnvRecDado(bCont, strBufferCMD, strBufferSTR, intTamPack, False, 10) = False Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    Else
                        'Atualiza indicao de pacote recebido
                        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                            Application.DoEvents()
                        End If
                        MCO_Sub_GeraCRC_TCP_Com(strBufferSTR) 'Gera CRC
                        If Len(strBufferSTR) > 2 Then
                            If MCO_funbool_ComparaCRC(strBufferSTR) = True Then
                                ' Any CRC-valid reply longer than 2 characters whose second byte
                                ' is not &HC0 counts as acceptance and ends the retry loop.
                                If Asc(Mid(strBufferSTR, 2, 1)) <> &HC0 Then
                                    Exit For
                                ElseIf Asc(Mid(strBufferSTR, 2, 1)) = &HC0 Then
                                    ' On refusal the third reply byte is shown as a decimal number
                                    ' after message 104, and no retry follows.
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strBufferSTR, 3, 1))) & "", MsgBoxStyle.Information)
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                        End If
                        If bCont > gbytNumRetrans Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_IM111_SendSenhaCalibrar = True
                ' This is the bit that FormClosed later clears; liberarCalibração then picks the
                ' tab layout from the logged user's level.
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                liberarCalibração()
                Windows.Forms.Application.UseWaitCursor = False
            End If
        Next
        Exit Function
' A runtime error anywhere in the scan returns False after the usual cleanup, even if earlier
' entries had already succeeded.
Err_sub:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function



    ''' <summary>
    ''' Works like FunBln_IM111_CalibrarFloat but parses two unsigned 16-bit big-endian values from
    ''' the reply: bytes 6 and 7 go into pintBufferIn and bytes 8 and 9 into pintBufferInAD. Unlike
    ''' that function it never pumps UI messages. On success it also calls passDataADLogger when
    ''' strADLogDBPath is not empty.
    ''' </summary>
    Public Function FunBln_IM111_Calibrar(ByVal pstrBuffer As String, _
                                          ByRef pintBufferIn As Integer, _
                                          ByRef pintBufferInAD As Integer, _
                                          Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        'Buffer para comando TX
        FunBln_IM111_Calibrar = False

        Dim bOK As Boolean = False
        Dim bCont As Integer = 0
        Dim intTamPack As Short
        Dim lngAcresceBarra As Integer
        Dim lngRxTxCount As Long = 0
        Dim strBufferCMD As String = ""
        Dim strBufferSTR As String = ""
        Dim strBufferIN As String
        Dim strBufferSTRtoASC As String = ""
        FunBln_IM111_Calibrar = False

        Application.UseWaitCursor = True
        'Exibe indicao de pacote
        On Error GoTo Err_sub
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()


        'indica barra de progresso de pacotes
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lngRxTxCount = 0
        'Atualiza indicao de pacote enviado
        sub_RxTxImg(0)
        lngRxTxCount = lngRxTxCount + 1
        sub_UpdatePrgBar(lngRxTxCount, False)
        frmMain.sbStatusBar_Panel3.Value = lngRxTxCount

        intTamPack = 0
        lngAcresceBarra = 0
        'Envio da mensagem
        intTamPack = 9


        strBufferSTR = "" 'Inicializa string


        For bCont = 1 To 1 ' N tentativas
            ' No retry: a False from the exchange returns False without a message.
            If MCO_FunboolEnvRecDado(bCont, pstrBuffer, strBufferSTR, intTamPack, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                'Atualiza indicao de pacote recebido
                MCO_Sub_GeraCRC_TCP_Com(strBufferSTR) 'Gera CRC
                If Len(strBufferSTR) > 2 Then
                    If MCO_funbool_ComparaCRC(strBufferSTR) = True Then
                        If Asc(Mid(strBufferSTR, 2, 1)) <> &HC0 Then
                            ' High byte first: reply bytes &H01 and &H2C give 1 * 256 + 44 = 300,
                            ' so each result lies between 0 and 65535.
                            pintBufferIn = Asc(Mid(strBufferSTR, 6, 1)) * &H100 + Asc(Mid(strBufferSTR, 7, 1))
                            pintBufferInAD = Asc(Mid(strBufferSTR, 8, 1)) * &H100 + Asc(Mid(strBufferSTR, 9, 1))
                            Exit For
                        ElseIf Asc(Mid(strBufferSTR, 2, 1)) = &HC0 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' As in FunBln_IM111_CalibrarFloat, only a reply of 2 characters or fewer reaches
                ' this branch and gets message 99.
                If bCont > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_IM111_Calibrar = True
        Application.UseWaitCursor = False
        ' Logging is tried only after the UI cleanup and only when a database path has been set;
        ' passDataADLogger still needs all twelve result boxes filled.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If
        Exit Function
Err_sub:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Hands the twelve displayed calibration results to frmADLogger.IM111_ADLog, together with the
    ''' serial from nUDSerial, a success flag chosen by the operator and a colour status. It does
    ''' nothing unless all twelve boxes hold text, so after cmdResetCalib or a partial run nothing
    ''' is logged.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim _iZero10V As Integer
        Dim _iZero5V As Integer
        Dim _iZero100mV As Integer
        Dim _iZeroCurr0mA As Integer
        Dim _iZeroCurr4mA As Integer
        Dim _iSpan10V As Integer
        Dim _iSpan5V As Integer
        Dim _iSpan44mV As Integer
        Dim _iSpanCurr As Integer
        Dim _iSpan88mV As Integer
        Dim _iZeroPT100 As Integer
        Dim _iSpanPT100 As Integer
        Dim _success As Integer

        ' All twelve boxes must be non-empty; And evaluates every comparison, which only reads
        ' text here.
        If Not (txtZero10V.Text = "") And _
           Not (txtZero5V.Text = "") And _
           Not (txtZero100mV.Text = "") And _
           Not (txtZeroCurr0mA.Text = "") And _
           Not (txtZeroCurr4mA.Text = "") And _
           Not (txtSpanAD10V.Text = "") And _
           Not (txtSpanAD5V.Text = "") And _
           Not (txtSpanAD44mV.Text = "") And _
           Not (txtSpanCorrenteAD_20mA_C1.Text = "") And _
           Not (txtSpanAD88mV.Text = "") And _
           Not (txtZeroPT100AD_C1.Text = "") And _
           Not (txtSpanPT100_AD700mV.Text = "") Then

            'Se calibrao foi OK, enviar dados
            Dim msgRes As DialogResult
            msgRes = New DialogResult()
            ' Yes records _success = 1 and No records 0. Cancel, which is also returned when the
            ' dialog is closed, leaves before anything is logged.
            msgRes = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                     "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                     "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                     "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                     "não registrar valores ainda.", _
                                     "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If msgRes = System.Windows.Forms.DialogResult.Yes Then
                _success = 1
            ElseIf msgRes = System.Windows.Forms.DialogResult.No Then
                _success = 0
            ElseIf msgRes = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim _status As String
            ' The status is VERDE only when all twelve boxes carry DefColorOK, meaning each value
            ' passed its range check in FunBln_IM111_CalibrarZero, FunBln_IM111_CalibrarZero4mA or
            ' SubAtualizaValorCalib; a single red box makes it VERMELHO.
            If txtZero10V.BackColor = DefColorOK And _
               txtZero5V.BackColor = DefColorOK And _
               txtZero100mV.BackColor = DefColorOK And _
               txtZeroCurr0mA.BackColor = DefColorOK And _
               txtZeroCurr4mA.BackColor = DefColorOK And _
               txtSpanAD10V.BackColor = DefColorOK And _
               txtSpanAD5V.BackColor = DefColorOK And _
               txtSpanAD44mV.BackColor = DefColorOK And _
               txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And _
               txtSpanAD88mV.BackColor = DefColorOK And _
               txtZeroPT100AD_C1.BackColor = DefColorOK And _
               txtSpanPT100_AD700mV.BackColor = DefColorOK Then

                _status = "VERDE"
            Else
                _status = "VERMELHO"
            End If

            ' CInt converts the displayed text with rounding, so a zero reading shown as 45.6 is
            ' logged as 46 and the float readings lose their fraction here.
            _iZero10V = CInt(txtZero10V.Text)
            _iZero5V = CInt(txtZero5V.Text)
            _iZero100mV = CInt(txtZero100mV.Text)
            _iZeroCurr0mA = CInt(txtZeroCurr0mA.Text)
            _iZeroCurr4mA = CInt(txtZeroCurr4mA.Text)

            _iSpan10V = CInt(txtSpanAD10V.Text)
            _iSpan5V = CInt(txtSpanAD5V.Text)
            _iSpan44mV = CInt(txtSpanAD44mV.Text)
            _iSpanCurr = CInt(txtSpanCorrenteAD_20mA_C1.Text)


            _iSpan88mV = CInt(txtSpanAD88mV.Text)
            _iZeroPT100 = CInt(txtZeroPT100AD_C1.Text)
            _iSpanPT100 = CInt(txtSpanPT100_AD700mV.Text)

            Dim firmMajor As Integer = 0
            Dim firmMinor As Integer = 0
            Dim firmBuild As Integer = 0
            Dim firmVersion As String = ""
            If Not FunGetFirmwareVersion(firmMajor, firmMinor, firmBuild) Then
                firmVersion = firmMajor & "." & firmMinor & "." & firmBuild
            Else
                firmVersion = ""
            End If

            ' Application version with all four parts, for example 1.2.3.4.
            Dim appVersion As String = My.Application.Info.Version.Major & "." & _
                                       My.Application.Info.Version.Minor & "." & _
                                       My.Application.Info.Version.Build & "." & _
                                       My.Application.Info.Version.Revision

            ' The serial is taken from nUDSerial as currently shown, so the right serial must
            ' already be entered or read before the operator confirms.
            frmADLogger.IM111_ADLog(Convert.ToInt32(nUDSerial.Value), _success, _status, _
                                    _iZero10V, _iZero5V, _iZero100mV, _iZeroCurr0mA, _iZeroCurr4mA, _
                                    _iSpan10V, _iSpan5V, _iSpan44mV, _iSpanCurr, _iSpan88mV, _iZeroPT100, _iSpanPT100, _
                                    firmVersion, appVersion)
        End If
    End Sub

    ''' <summary>
    ''' Runs the four zero steps in turn, each as a 7-byte frame: ID, "@", password high and low
    ''' bytes, step number 1 to 4 and two zero bytes. Each reply float comes through
    ''' FunBln_IM111_CalibrarFloat, is range-checked and written to its box. A failed step leaves
    ''' its box empty and the loop carries on, so the function returns True whenever no runtime
    ''' error occurs.
    ''' </summary>
    Public Function FunBln_IM111_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        'Buffer para comando TX
        FunBln_IM111_CalibrarZero = False

        Dim bOK As Boolean = False
        Dim bCont As Integer = 0
        Dim intTamPack As Short
        Dim lngAcresceBarra As Integer
        Dim lngRxTxCount As Long = 0
        Dim strBufferCMD As String = ""
        Dim strBufferSTR As String = ""
        Dim strBufferIN As String
        Dim strBufferSTRtoASC As String = ""
        Dim iVersionMajor As Integer = 0
        Dim iVersionMinor As Integer = 0
        Dim iVersionBuild As Integer = 0
        Dim bretorno As Boolean
        Dim FirmVersion As String = ""
        FunBln_IM111_CalibrarZero = False

        Application.UseWaitCursor = True

        'Exibe indicao de pacote
        On Error GoTo Err_sub
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()


        'indica barra de progresso de pacotes
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        iVersionMajor = 0
        iVersionMinor = 0
        iVersionBuild = 0
        bretorno = FunGetFirmwareVersion(iVersionMajor, iVersionMinor, iVersionBuild)
        frmMain.sbStatusBar_Panel3.Visible = True


        lngRxTxCount = 0
        'Atualiza indicao de pacote enviado
        sub_RxTxImg(0)
        lngRxTxCount = lngRxTxCount + 1
        sub_UpdatePrgBar(lngRxTxCount, False)
        frmMain.sbStatusBar_Panel3.Value = lngRxTxCount

        intTamPack = 0
        lngAcresceBarra = 0
        'Envio da mensagem


        strBufferSTR = "" 'Inicializa string

        ' The four zero boxes are emptied first, so a failed step shows as empty rather than an
        ' old value; txtZeroCurr4mA is left to FunBln_IM111_CalibrarZero4mA.
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero100mV.Text = String.Empty
        txtZeroCurr0mA.Text = String.Empty

        Dim iConta As Integer
        iConta = 0

        Dim bLoop As Boolean
        Dim sngBufferReadCalibFloat As Single
        ' Steps run strictly in order 1 to 4, each a full synchronous exchange with its own
        ' progress form show and close inside FunBln_IM111_CalibrarFloat.
        For iConta = 1 To 4

            ' A 100 ms pause on the calling thread comes before every step, so consecutive
            ' requests are at least that far apart.
            System.Threading.Thread.Sleep(100)

            Select Case iConta
                Case 1
                    ' The password is split into two bytes: a value of 300 gives Chr(1) then
                    ' Chr(44), since 300 \ 256 = 1 and 300 Mod 256 = 44.
                    strBufferCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H1) & Chr(&H0) & Chr(&H0)
                Case 2
                    strBufferCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H2) & Chr(&H0) & Chr(&H0)
                    ' Steps 2 and 3 call MCO_Sub_Pausa(3, Nothing) after building their frame and
                    ' before sending it.
                    MCO_Sub_Pausa(3, Nothing) 'NO ENTANTO EXECUTAMOS O PROXIMO PULSO ENTAO NO TEMOS COMO VALIDAR ESTE ULTIMO
                Case 3
                    strBufferCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H3) & Chr(&H0) & Chr(&H0)
                    MCO_Sub_Pausa(3, Nothing) 'NO ENTANTO EXECUTAMOS O PROXIMO PULSO ENTAO NO TEMOS COMO VALIDAR ESTE ULTIMO
                Case 4
                    strBufferCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H4) & Chr(&H0) & Chr(&H0)
            End Select

            sngBufferReadCalibFloat = 0

            ' The timeout is passed on by name; a False result leaves sngBufferReadCalibFloat at 0
            ' and skips the display update for this step.
            bLoop = FunBln_IM111_CalibrarFloat(strBufferCMD, sngBufferReadCalibFloat, pintTimeOut:=pintTimeOut)

            'Atualiza label de valor calibrado
            If bLoop = True Then

                Select Case iConta
                    Case 5 'Saida de corrente em 200uA
                    Case 1 'Entrada de tensao 10V
                        ' Inclusive range check: 39 and 98 are green, while 38.9 or 98.1 turn the
                        ' box red. Steps 2, 3 and 4 apply 71..190, 269..756 and 15..32 in the same
                        ' way.
                        If (Not ((sngBufferReadCalibFloat >= 39) And (sngBufferReadCalibFloat <= 98))) Then
                            txtZero10V.BackColor = DefColorError
                        Else
                            txtZero10V.BackColor = DefColorOK
                        End If
                        ' The text is written after the colour using Single.ToString in the
                        ' current culture, which passDataADLogger later reads back with CInt.
                        txtZero10V.Text = sngBufferReadCalibFloat.ToString
                    Case 2 'entrada de tenso 5V
                        If (Not ((sngBufferReadCalibFloat >= 71) And (sngBufferReadCalibFloat <= 190))) Then
                            txtZero5V.BackColor = DefColorError
                        Else
                            txtZero5V.BackColor = DefColorOK
                        End If
                        txtZero5V.Text = sngBufferReadCalibFloat.ToString
                    Case 3 'entrada de tensao 100mV
                        If (Not ((sngBufferReadCalibFloat >= 269) And (sngBufferReadCalibFloat <= 756))) Then
                            txtZero100mV.BackColor = DefColorError
                        Else
                            txtZero100mV.BackColor = DefColorOK
                        End If
                        txtZero100mV.Text = sngBufferReadCalibFloat.ToString

                    Case 4 'entrada de corrente 0mA
                        If (Not ((sngBufferReadCalibFloat >= 15) And (sngBufferReadCalibFloat <= 32))) Then
                            txtZeroCurr0mA.BackColor = DefColorError
                        Else
                            txtZeroCurr0mA.BackColor = DefColorOK
                        End If
                        txtZeroCurr0mA.Text = sngBufferReadCalibFloat.ToString
                End Select

            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_IM111_CalibrarZero = True
        Application.UseWaitCursor = False
        Exit Function
Err_sub:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' A single zero step with step byte 5 whose result goes into txtZeroCurr4mA. Unlike
    ''' FunBln_IM111_CalibrarZero, a failed exchange here aborts and returns False, leaving the box
    ''' empty.
    ''' </summary>
    Public Function FunBln_IM111_CalibrarZero4mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        'Buffer para comando TX
        FunBln_IM111_CalibrarZero4mA = False

        Dim bOK As Boolean = False
        Dim bCont As Integer = 0
        Dim intTamPack As Short
        Dim lngAcresceBarra As Integer
        Dim lngRxTxCount As Long = 0
        Dim strBufferCMD As String = ""
        Dim strBufferSTR As String = ""
        Dim strBufferIN As String
        Dim strBufferSTRtoASC As String = ""
        Dim iVersionMajor As Integer = 0
        Dim iVersionMinor As Integer = 0
        Dim iVersionBuild As Integer = 0
        Dim bretorno As Boolean
        Dim FirmVersion As String = ""
        FunBln_IM111_CalibrarZero4mA = False

        Application.UseWaitCursor = True

        'Exibe indicao de pacote
        On Error GoTo Err_sub
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()


        'indica barra de progresso de pacotes
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        iVersionMajor = 0
        iVersionMinor = 0
        iVersionBuild = 0
        bretorno = FunGetFirmwareVersion(iVersionMajor, iVersionMinor, iVersionBuild)
        frmMain.sbStatusBar_Panel3.Visible = True


        lngRxTxCount = 0
        'Atualiza indicao de pacote enviado
        sub_RxTxImg(0)
        lngRxTxCount = lngRxTxCount + 1
        sub_UpdatePrgBar(lngRxTxCount, False)
        frmMain.sbStatusBar_Panel3.Value = lngRxTxCount

        intTamPack = 0
        lngAcresceBarra = 0
        'Envio da mensagem


        strBufferSTR = "" 'Inicializa string

        txtZeroCurr4mA.Text = String.Empty

        Dim iConta As Integer
        iConta = 0

        Dim sngBufferReadCalibFloat As Single
        For iConta = 1 To 1

            System.Threading.Thread.Sleep(100)

            strBufferCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H5) & Chr(&H0) & Chr(&H0)
            sngBufferReadCalibFloat = 0

            ' On failure the outer progress form and status bar are cleaned up here, because
            ' FunBln_IM111_CalibrarFloat has already closed its own.
            If Not FunBln_IM111_CalibrarFloat(strBufferCMD, sngBufferReadCalibFloat, pintTimeOut) Then
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' The accepted range is 25220..29722 inclusive, so 25219.9 is red and 29722 is green.
            If (Not ((sngBufferReadCalibFloat >= 25220) And (sngBufferReadCalibFloat <= 29722))) Then
                txtZeroCurr4mA.BackColor = DefColorError
            Else
                txtZeroCurr4mA.BackColor = DefColorOK
            End If
            txtZeroCurr4mA.Text = sngBufferReadCalibFloat.ToString

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_IM111_CalibrarZero4mA = True
        Application.UseWaitCursor = False
        Exit Function
Err_sub:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Each command button below follows one pattern. Only when the gcstOnlineState bit is set, it
    ''' grows gAsyncCmmdSend by one with ReDim Preserve and fills the new last entry with a frame, a
    ''' TimeOut of 1000 and a CommandIndex tag; the handler itself sends nothing. When offline the
    ''' click is ignored without a message. This one queues function byte &amp;HF tagged
    ''' gcstAsyncOLSendCalibIM111Salvar.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        ' The bitwise And is non-zero exactly when the gcstOnlineState bit is set, and VB treats
        ' any non-zero value as True.
        If (gintOnLineStatus And gcstOnlineState) Then
            ' UBound + 1 is the next free slot: with entries 0..4 the new entry gets index 5, and
            ' Preserve keeps the five existing entries.
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)

            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&HF) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            ' 2 * 500 = 1000, the same TimeOut used by every command queued from this form.
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111Salvar
        End If
    End Sub

    ''' <summary>
    ''' Queues step byte 1 followed by three zero bytes, 8 bytes in all, tagged
    ''' gcstAsyncOLSendCalibIM111Zero.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)

            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H1) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111Zero
        End If
    End Sub

    ''' <summary>
    ''' Public entry that shows one calibration result chosen by pintIndex; pintValor is divided by
    ''' 100 for display and pintValorAD is a raw converter count. Each handled index range-checks
    ''' its value, sets the box colour and then the text. Indices 7 to 13, 33, 34 and any index
    ''' without a branch change nothing on screen.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, _
                                     ByVal pintValor As Integer, _
                                     ByVal pintValorAD As Integer)
        Dim sngValor As Single = 0
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        Dim bret As Boolean
        Dim iVersionMajor As Integer = 0
        Dim iVersionMinor As Integer = 0
        Dim iVersionBuild As Integer = 0

        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
        bret = FunGetFirmwareVersion(iVersionMajor, iVersionMinor, iVersionBuild)
        Dim uiValAux As Integer = 0
        Dim uiValAux2 As Integer = 0

        Select Case pintIndex
            Case 1 'medio span 10V
                ' Index 1 compares the displayed value with 10: pintValor 1003 shows 10.03 with a
                ' deviation of -0.03, inside ±0.05, so it is green; 1006 gives -0.06 and turns
                ' red.
                sngValor = 10 - (pintValor / 100)
                If (sngValor > 0.05F) Or (sngValor < -0.05F) Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                txtSpan10V.Text = (pintValor / 100)

                'atualiza valor AD
                If (Not ((pintValorAD >= 113688) And (pintValorAD <= 114976))) Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = pintValorAD

            Case 2 'fim span 10V
                If intID = 1 Then
                    sngValor = 176 - (pintValor / 100)
                ElseIf (intID = 5) Or (intID = 6) Then
                    sngValor = 150 - (pintValor / 100)
                End If

            Case 3 'fim span 88mV
                'atualiza valor AD
                If (Not ((pintValorAD >= 26946) And (pintValorAD <= 27397))) Then
                    txtSpanAD88mV.BackColor = DefColorError
                Else
                    txtSpanAD88mV.BackColor = DefColorOK
                End If
                txtSpanAD88mV.Text = pintValorAD

            Case 4 'fim span 44mV
                'atualiza valor AD
                If (Not ((pintValorAD >= 34748) And (pintValorAD <= 40239))) Then
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If
                txtSpanAD44mV.Text = pintValorAD

            Case 5
                If (Not ((pintValorAD >= 109934) And (pintValorAD <= 111557))) Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = pintValorAD

            Case 6 'fim span 5V
                sngValor = 350 - (pintValor / 100)

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case 13

            Case 14 'fim de escala 20mA atraves de deteccao de corrente C1

                'atualiza valor AD
                If (Not ((pintValorAD >= 126298) And (pintValorAD <= 126659))) Then
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD

            Case 30
                'atualiza valor AD
                If pintValorAD >= &H8000 Then
                    pintValorAD = (&H10000 - pintValorAD) * -1
                End If

                ' Indices 30 and 50 write the same box with the same 6171..6351 range, so
                ' whichever arrives last decides what is shown.
                If (Not ((pintValorAD >= 6171) And (pintValorAD <= 6351))) Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1.Text = pintValorAD

            Case 31

                'atualiza valor AD
                If (Not ((pintValorAD >= 20792) And (pintValorAD <= 21364))) Then
                    txtSpanPT100_AD700mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD700mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD700mV.Text = pintValorAD

            Case 32

                'atualiza valor AD
                If pintValorAD >= &H8000 Then
                    pintValorAD = (&H10000 - pintValorAD) * -1
                End If


                ' Indices 32 and 66 both write txtZeroPT100AD_C1_Linha, with limits of ±100 and
                ' ±10, so the same reading can be green under 32 and red under 66.
                If (Not ((pintValorAD >= -100) And (pintValorAD <= 100))) Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1_Linha.Text = pintValorAD

            Case 33

            Case 34
            Case 50
                'atualiza valor AD
                If pintValorAD >= &H8000 Then
                    pintValorAD = (&H10000 - pintValorAD) * -1
                End If


                If (Not ((pintValorAD >= 6171) And (pintValorAD <= 6351))) Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1.Text = pintValorAD


            Case 66
                'atualiza valor AD
                If pintValorAD >= &H8000 Then
                    pintValorAD = (&H10000 - pintValorAD) * -1
                End If

                If (Not ((pintValorAD >= -10) And (pintValorAD <= 10))) Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1_Linha.Text = pintValorAD

        End Select


    End Sub


    ''' <summary>
    ''' Queues function byte 7 with two zero bytes, tagged gcstAsyncOLSendCalibIM111Span10V.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        'Comando de espera de FIM do processo de calibrao
        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H7) & Chr(&H0) & Chr(&H0) 'req 0 - 0 ms
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111Span10V
        End If

    End Sub

    ''' <summary>
    ''' Queues function byte 8 with two zero bytes, tagged gcstAsyncOLSendCalibIM111Span5V.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        'Comando de espera de FIM do processo de calibrao
        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H8) & Chr(&H0) & Chr(&H0) 'req 0 - 0 ms
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111Span5V
        End If
    End Sub

    ''' <summary>
    ''' Handles cmdZeroSpanSAnaCurr.Click and queues byte &amp;HC with two zero bytes, tagged
    ''' gcstAsyncOLSendCalibIM111ZeroSpanSAnaCurr.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        'Comando de espera de FIM do processo de calibrao
        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&HC) & Chr(&H0) & Chr(&H0) 'req 0 - 0 ms
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111ZeroSpanSAnaCurr
        End If
    End Sub

    ''' <summary>
    ''' Queues byte 9 with two zero bytes, tagged gcstAsyncOLSendCalibIM111Span100mV.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        'Comando de espera de FIM do processo de calibrao
        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H9) & Chr(&H0) & Chr(&H0) 'req 0 - 0 ms
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111Span100mV
        End If
    End Sub

    ''' <summary>
    ''' Queues byte &amp;HB with two zero bytes, tagged gcstAsyncOLSendCalibIM111SpanPT100.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        'Comando de espera de FIM do processo de calibrao
        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&HB) & Chr(&H0) & Chr(&H0) 'req 0 - 0 ms
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111SpanPT100
        End If
    End Sub


    ''' <summary>
    ''' Queues byte 6 with two zero bytes, tagged gcstAsyncOLSendCalibIM111ZeroPT100; the tag is set
    ''' before the buffer here, but all three fields are filled before the handler returns.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        'Comando de espera de FIM do processo de calibrao
        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111ZeroPT100
            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H6) & Chr(&H0) & Chr(&H0) 'req 0 - 0 ms
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500

        End If
    End Sub


    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    ''' <summary>
    ''' Delegates straight to MDC_SubSendCmd11 without checking the online bit first.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        MDC_SubSendCmd11()
    End Sub


    ''' <summary>
    ''' Queues byte &amp;HE followed by the serial from nUDSerial as two bytes, high byte first:
    ''' serial 1000 gives 3 and 232, since 1000 = 3 * 256 + 232. The entry is tagged
    ''' gcstAsyncOLSendIM111TrocaSerial.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        'Comando de espera de FIM do processo de calibrao
        If (gintOnLineStatus And gcstOnlineState) Then
            Dim sngValor As Single = 0
            Dim strValor As String = ""
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&HE) & Chr(nUDSerial.Value \ &H100) & Chr(nUDSerial.Value Mod &H100)
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendIM111TrocaSerial
        End If
    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_700mV.TextChanged

    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' After confirmation, empties nineteen result boxes and returns their colour to
    ''' SystemColors.Control. Because passDataADLogger needs twelve of these boxes filled, nothing
    ''' can be logged until the values are read again. Answering No leaves everything unchanged.
    ''' </summary>
    Private Sub cmdResetCalib_Click(sender As System.Object, e As System.EventArgs) Handles cmdResetCalib.Click
        Dim msgRes As DialogResult
        msgRes = New DialogResult()
        msgRes = MessageBox.Show("Deseja realmente resetar a calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If msgRes = System.Windows.Forms.DialogResult.Yes Then
            txtZero10V.Text = Nothing
            txtZero5V.Text = Nothing
            txtZero100mV.Text = Nothing
            txtZeroCurr0mA.Text = Nothing
            txtZeroCurr4mA.Text = Nothing
            txtSpan44mV.Text = Nothing
            txtSpanAD44mV.Text = Nothing
            txtSpan88mV.Text = Nothing
            txtSpanAD88mV.Text = Nothing
            txtSpan5V.Text = Nothing
            txtSpanAD5V.Text = Nothing
            txtSpan10V.Text = Nothing
            txtSpanAD10V.Text = Nothing
            txtSpanCorrente_20mA_C1.Text = Nothing
            txtSpanCorrenteAD_20mA_C1.Text = Nothing
            txtZeroPT100AD_C1.Text = Nothing
            txtZeroPT100AD_C1_Linha.Text = Nothing
            txtSpanPT100_700mV.Text = Nothing
            txtSpanPT100_AD700mV.Text = Nothing


            txtZero10V.BackColor = SystemColors.Control
            txtZero5V.BackColor = SystemColors.Control
            txtZero100mV.BackColor = SystemColors.Control
            txtZeroCurr0mA.BackColor = SystemColors.Control
            txtZeroCurr4mA.BackColor = SystemColors.Control
            txtSpan44mV.BackColor = SystemColors.Control
            txtSpanAD44mV.BackColor = SystemColors.Control

            txtSpan88mV.BackColor = SystemColors.Control
            txtSpanAD88mV.BackColor = SystemColors.Control

            txtSpan5V.BackColor = SystemColors.Control
            txtSpanAD5V.BackColor = SystemColors.Control

            txtSpan10V.BackColor = SystemColors.Control
            txtSpanAD10V.BackColor = SystemColors.Control

            txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control

            txtZeroPT100AD_C1.BackColor = SystemColors.Control
            txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control

            txtSpanPT100_700mV.BackColor = SystemColors.Control
            txtSpanPT100_AD700mV.BackColor = SystemColors.Control


        ElseIf msgRes = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues byte &amp;HA followed by the two zero data bytes in strValor, tagged
    ''' gcstAsyncOLSendCalibIM111SpanCorrente_20mA.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        'Comando de espera de FIM do processo de calibrao
        If (gintOnLineStatus And gcstOnlineState) Then
            Dim lngTemp As Integer
            Dim sngValor As Single = 0
            Dim strValor As String = ""
            lngTemp = 0
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111SpanCorrente_20mA
            strValor = Chr(&H0) & Chr(&H0)

            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&HA) & strValor
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500

        End If
    End Sub

    ''' <summary>
    ''' Builds the same 8-byte frame as cmdZero_Click; only the tag gcstAsyncOLSendCalibIM111Zero4mA
    ''' differs.
    ''' </summary>
    Private Sub cmdZero4mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero4mA.Click
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)

            strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H1) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111Zero4mA
        End If
    End Sub


    ''' <summary>
    ''' Asks for confirmation first; only on Yes and while online does it queue byte &amp;H10
    ''' followed by four zero bytes, tagged gcstAsyncOLSendCalibIM111Default.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(sender As System.Object, e As System.EventArgs) Handles cmdDefaultCal.Click
        Dim msgRes As DialogResult
        msgRes = New DialogResult()
        msgRes = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If msgRes = System.Windows.Forms.DialogResult.Yes Then
            Dim lngIndexCommand As Long = 0
            Dim strBuff As String = ""

            If (gintOnLineStatus And gcstOnlineState) Then
                lngIndexCommand = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngIndexCommand)

                strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H10) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0)
                gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
                gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
                gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111Default
            End If
        ElseIf msgRes = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The same confirm-then-queue flow for byte &amp;H11 with two zero bytes, tagged
    ''' gcstAsyncOLSendCalibIM111DefaultModbus.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim msgRes As DialogResult
        msgRes = New DialogResult()
        msgRes = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If msgRes = System.Windows.Forms.DialogResult.Yes Then
            Dim lngIndexCommand As Long = 0
            Dim strBuff As String = ""

            If (gintOnLineStatus And gcstOnlineState) Then
                lngIndexCommand = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngIndexCommand)

                strBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibIM111 \ &H100) & Chr(gintSenhaCalibIM111 Mod &H100) & Chr(&H11) & Chr(&H0) & Chr(&H0)
                gAsyncCmmdSend(lngIndexCommand).Buffer = strBuff
                gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
                gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendCalibIM111DefaultModbus
            End If
        ElseIf msgRes = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens frmADLogger modally; the same frmADLogger instance supplies loggedLevel and the user
    ''' name read by liberarCalibração.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Checks the password from getPassword and queues it as the entry that
    ''' FunBln_IM111_SendSenhaCalibrar looks for. The password must be numeric and between 0 and
    ''' &amp;H7FFF (32767). It is stored in gintSenhaCalibIM111, which every other frame in this
    ''' form embeds. Invalid input zeroes gintSenhaCalibIM111, shows message 250 and queues nothing.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lngIndexCommand As Long = 0
        Dim strBuff As String = ""
        Dim strTemp As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            Dim lngTemp As Integer
            lngTemp = 0
            Dim strValor As String = ""
            Dim strTempPassword As String

            getPassword(strTempPassword)


            If IsNumeric(strTempPassword) Then
                If (CShort(strTempPassword) <= &H7FFF) And (CShort(strTempPassword) >= &H0) Then
                    lngTemp = CInt(strTempPassword)
                    ' Split high byte first: 300 becomes Chr(1) & Chr(44).
                    strValor = Chr(lngTemp \ &H100) & Chr(lngTemp Mod &H100)
                    gintSenhaCalibIM111 = lngTemp
                Else
                    gintSenhaCalibIM111 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    strTempPassword = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibIM111 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                strTempPassword = String.Empty
                Exit Sub
            End If

            lngIndexCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCommand)
            ' Unlike the step frames, no function byte follows the password: ID, "@", two password
            ' bytes and three zero bytes, 7 bytes in all.
            strTemp = Chr(gbytID) & "@" & strValor & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(lngIndexCommand).Buffer = strTemp
            gAsyncCmmdSend(lngIndexCommand).TimeOut = 2 * 500
            gAsyncCmmdSend(lngIndexCommand).CommandIndex = gcstAsyncOLSendSenhaCalibIM111

        End If
    End Sub

    ''' <summary>
    ''' Layout for logged level 1: rebuilds the tab set as serial change, general and PT100, so
    ''' TabTrocaSerial appears only here, and fills the explanatory serial label.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False


        lbInfoSerial.Text = "O SellaTra registra os valores de AD de todos os equipamentos" & vbCrLf & _
        "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf & _
        "e melhorar o nosso processo." & vbCrLf & _
        "" & vbCrLf & _
        "É muito importante que o número serial seja enviado corretamente" & vbCrLf & _
        "para identificarmos os equipamentos irregulares." & vbCrLf & _
        "" & vbCrLf & _
        "Atenção:" & vbCrLf & _
        "" & vbCrLf & _
        "- Para equipamentos novos, envie o novo número serial" & vbCrLf & _
        "  corretamente antes de registrar a calibração no ADLogger." & vbCrLf & _
        "" & vbCrLf & _
        "- Para equipamentos que já possuem um número serial válido" & vbCrLf & _
        "  e serão calibrados novamente, mantenha o mesmo número serial." & vbCrLf & _
        "" & vbCrLf & _
        "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbCrLf & _
        "  de AD não aceitáveis ou problemas no equipamento." & vbCrLf & _
        "" & vbCrLf & _
        "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbCrLf & _
        "  estiver incorreto (pressione Cancelar ao final da calibração" & vbCrLf & _
        "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Layout for logged level 0: the same rebuild without TabTrocaSerial.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Only levels 1 and 0 unlock the form. Both hide the login group, show the user's full name,
    ''' enable save and reset and show the calibration group, differing only in the tab layout. Any
    ''' other level leaves the form locked.
    ''' </summary>
    Private Sub liberarCalibração()
        Select Case frmADLogger.loggedLevel
            Case 1
                gbLogin.Visible = False
                gbAcesso.Visible = True
                lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
                cmdSalvar.Enabled = True
                cmdResetCalib.Enabled = True
                ajustaTabsInterno()
                gbCalibracao.Visible = True

            Case 0
                gbLogin.Visible = False
                gbAcesso.Visible = True
                lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
                cmdSalvar.Enabled = True
                cmdResetCalib.Enabled = True
                ajustaTabsExterno()
                gbCalibracao.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Start of the unlock chain: both fields must be filled and verificarCadastro must accept them
    ''' before cmdSendPasswordCal queues the password entry. The unlock itself happens in
    ''' FunBln_IM111_SendSenhaCalibrar, which reads that queued entry.
    ''' </summary>
    Private Sub btnLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click
        If Not (txtUsuario.Text = "") And Not (txtSenha.Text = "") Then
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
                cmdSendPasswordCal()
            End If
        End If

    End Sub
End Class
