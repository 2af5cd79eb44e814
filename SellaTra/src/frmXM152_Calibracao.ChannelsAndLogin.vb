' Queues calibration commands for a device and hides the calibration screen until a user logs in.
' Each command button, when the online bit is set, appends one entry to the shared gAsyncCmmdSend
' array. An entry holds a string (the device ID byte gbytID, an "@", the high and low bytes of
' gintSenhaCalibXM152, a command code byte, then zero padding), a timeout and a CommandIndex tag.
' The login button checks the credentials through frmADLogger, then cmdSendPasswordCal parses the
' password, stores it in gintSenhaCalibXM152 and queues it, so later command frames carry the same
' two password bytes. liberarCalibração and the two ajustaTabs routines pick the visible tabs from
' frmADLogger.loggedLevel.
Partial Class frmXM152_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Button Procedures"
    ''' <summary>
    ''' Queues command code 8. Like the other command buttons here, it does nothing when the bitwise
    ''' And of gintOnLineStatus and gcstOnlineState is zero, so a click while offline is dropped
    ''' without any message.
    ''' </summary>
    Private Sub cmdZeromVC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC2.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            ' UBound returns the last index, so the new entry goes at the end: a queue holding
            ' indexes 0 to 2 gets index 3. ReDim Preserve keeps the entries that are already
            ' queued.
            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            ' Frame layout: ID byte, "@", password high byte (value \ 256), low byte (value Mod
            ' 256), command code 8, then three zero bytes. With a stored password of 1000 the two
            ' password characters are Chr(3) and Chr(232).
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(8) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            ' The timeout of 1000 and the CommandIndex tag below go with the buffer, so the entry
            ' is queued as one unit.
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152SpanPT100_C2
        End If 'Acesso On Line  
    End Sub

    ''' <summary>
    ''' Same frame and queueing as the C2 button, with command code 9.
    ''' </summary>
    Private Sub cmdZeromVC3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC3.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(9) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152SpanPT100_C3
        End If 'Acesso On Line  
    End Sub

    ''' <summary>
    ''' Same frame as the C2 button, with command code 10.
    ''' </summary>
    Private Sub cmdZeromVC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC4.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(10) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152SpanPT100_C4
        End If 'Acesso On Line
    End Sub

    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Handles clicks on cmdZeroMV_C0 and sends command code 11. The zero mV codes for channels C0
    ''' to C4 run from 11 to 15.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C0.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(11) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152ZeroMV_C0
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Handles clicks on cmdZeroMV_C1 and sends command code 12.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C1.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(12) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152ZeroMV_C1
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Zero mV for channel C2, command code 13.
    ''' </summary>
    Private Sub cmdZeroMV_C2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C2.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(13) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152ZeroMV_C2
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Zero mV for channel C3, command code 14.
    ''' </summary>
    Private Sub cmdZeroMV_C3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C3.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(14) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152ZeroMV_C3
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Zero mV for channel C4, command code 15, the last of the zero mV range.
    ''' </summary>
    Private Sub cmdZeroMV_C4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C4.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(15) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152ZeroMV_C4
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Span mV codes run from 16 to 20 for channels C0 to C4. Each is five above the zero mV code
    ''' for the same channel, so C0 uses 16 against 11.
    ''' </summary>
    Private Sub cmdSpanMV_C0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanMV_C0.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(16) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152SpanMV_C0
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Span mV for channel C1, command code 17.
    ''' </summary>
    Private Sub cmdSpanMV_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanMV_C1.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(17) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152SpanMV_C1
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Span mV for channel C2, command code 18.
    ''' </summary>
    Private Sub cmdSpanMV_C2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanMV_C2.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(18) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152SpanMV_C2
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Span mV for channel C3, command code 19.
    ''' </summary>
    Private Sub cmdSpanMV_C3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanMV_C3.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(19) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152SpanMV_C3
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Span mV for channel C4, command code 20.
    ''' </summary>
    Private Sub cmdSpanMV_C4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanMV_C4.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(20) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152SpanMV_C4
        End If 'Acesso On Line
    End Sub

    Private Sub cmdTesteLedFrontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTesteLedFrontal.Click
        Dim lngTmp As Long = 0, strCmmd As String = ""


        If gintOnLineStatus And gcstOnlineState Then

            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            ' This frame has four zero bytes after code 25, where the other command frames have
            ' three, so it is one character longer.
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ 256) & Chr(gintSenhaCalibXM152 Mod 256) & Chr(25) & Chr(0) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendCalibXM152TesteLedFrontal
        End If 'Acesso On Line
    End Sub

    ''' <summary>
    ''' Passes ls to getPassword and then accepts it only as a number from 0 to Short.MaxValue. It
    ''' stores the accepted value in gintSenhaCalibXM152, which the command buttons reuse, and
    ''' queues it as its own frame. On input that is not numeric or is negative, it zeroes the
    ''' stored password, shows a message and returns without queuing anything.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lngTmp As Long = 0, strCmmd As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            Dim intPassword As Integer = 0
            Dim intIdxChar As Integer = 0
            Dim strTmpPassword As String = ""
            Dim ls As String = String.Empty
            getPassword(ls)
            If IsNumeric(ls) Then
                ' The upper bound caps the value at 32767, so the high byte is at most 127: 32767
                ' \ 256 = 127 and 32767 Mod 256 = 255.
                If CShort(ls) <= Short.MaxValue And CShort(ls) >= 0 Then
                    intPassword = CInt(ls)
                    ' Worked example: 1000 gives Chr(3) + Chr(232), because 3 * 256 + 232 = 1000.
                    strTmpPassword = Chr(CInt(intPassword \ 256)) + Chr(intPassword Mod 256)
                    gintSenhaCalibXM152 = intPassword
                Else 'não bate o range
                    ' With the stored password cleared, any command frame queued before the next
                    ' valid login carries two zero password bytes.
                    gintSenhaCalibXM152 = 0
                    ' The message is GetStrings entry 250 plus gintLanguage, so its text follows
                    ' the current language setting.
                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                    ls = String.Empty
                    Exit Sub
                End If
            Else 'não é número
                gintSenhaCalibXM152 = 0
                MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                ls = String.Empty
                Exit Sub
            End If
            lngTmp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTmp)
            ' Unlike the command frames, this one puts the three zero bytes directly after the two
            ' password bytes, with no command code byte between them.
            strCmmd = Chr(gbytID) & "@" & strTmpPassword & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngTmp).Buffer = strCmmd
            gAsyncCmmdSend(lngTmp).TimeOut = 1000
            gAsyncCmmdSend(lngTmp).CommandIndex = gcstAsyncOLSendSenhaCalibXM152
        End If 'Acesso On Line
    End Sub


    

    Private Sub frmXM152_Calibracao_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Save and reset stay disabled until liberarCalibração enables them for a known login
        ' level. The two sent-status boxes start out in the error colour.
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Me.Size = New System.Drawing.Size(824, 613)

        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        ' Shown modally, so this handler waits until the logger form is closed.
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clearing the pages first rebuilds the tab set in a fixed order (serial number, PT100, mV)
    ''' whatever was shown before. Each page has its wait cursor turned off as it is added.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabPT100)
        tabPT100.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabmV)
        tabmV.UseWaitCursor = False
        ' Portuguese guidance for the serial-number tab. It tells the operator to send a correct
        ' serial before registering a calibration and not to register faulty units or a wrong
        ' serial.
        lbInfoSerial.Text = "O SellaTra registra os valores de AD de todos os equipamentos" + vbCrLf _
                            + "calibrados para podermos detectar problemas com mais facilidade" + vbCrLf _
                            + "e melhorar o nosso processo." + vbCrLf _
                            + vbCrLf _
                            + "É muito importante que o número serial seja enviado corretamente" + vbCrLf _
                            + "para identificarmos os equipamentos irregulares." + vbCrLf _
                            + vbCrLf _
                            + "Atenção:" + vbCrLf _
                            + vbCrLf _
                            + "- Para equipamentos novos, envie o novo número serial" & vbCrLf _
                            + "  corretamente antes de registrar a calibração no ADLogger." + vbCrLf _
                            + vbCrLf _
                            + "- Para equipamentos que já possuem um número serial válido" + vbCrLf _
                            + "  e serão calibrados novamente, mantenha o mesmo número serial." + vbCrLf _
                            + vbCrLf _
                            + "- NÃO REGISTRAR COMO CORRETO quando houverem valores" + vbCrLf _
                            + "  de AD não aceitáveis ou problemas no equipamento." + vbCrLf _
                            + vbCrLf _
                            + "- NÃO REGISTRAR a calibração se o número serial do equipamento" + vbCrLf _
                            + "  estiver incorreto (pressione Cancelar ao final da calibração" + vbCrLf _
                            + "  e altere o número serial antes de salvar novamente)."

    End Sub

    ''' <summary>
    ''' Same as ajustaTabsInterno without the serial-number tab, so only the PT100 and mV pages are
    ''' shown.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabPT100)
        tabPT100.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabmV)
        tabmV.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Level 1 gets the internal tab set with the serial-number page, and level 0 gets the external
    ''' set. Any other level changes nothing, so the login group stays visible and the calibration
    ''' group stays hidden.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then ' Habilita interno e externo 
            gbLogin.Visible = False
            gbAcesso.Visible = True
            ' Shows loggedNome and loggedSobrenome from frmADLogger joined by one space.
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True

        ElseIf frmADLogger.loggedLevel = 0 Then ' Habilita externo
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Both fields must be non-empty before frmADLogger.verificarCadastro checks them. A
        ' rejected login does nothing in this handler.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            Dim liberacao As Boolean = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If liberacao = True Then
                ' Queues the calibration password and sets gintSenhaCalibXM152, which every later
                ' command frame from this form embeds.
                cmdSendPasswordCal()
            End If
        End If
    End Sub

#End Region


End Class
'------------------------------------------------------------------------------------------------
' END OF MODULE: Mod_XM152_Calibracao
'------------------------------------------------------------------------------------------------
