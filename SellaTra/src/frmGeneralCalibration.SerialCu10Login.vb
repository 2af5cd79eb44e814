' Builds calibration and serial-change command frames for the connected device and appends them to
' the shared gAsyncCmmdSend queue, and gates the calibration panels behind a login checked through
' frmADLogger. Each send handler does nothing but show a message while comm polling is active, and
' queues nothing unless the online-state bit is set in gintOnLineStatus. Every frame has the same
' eight-character layout: device ID, "@", the two bytes of gintSenhaCalibDM310, a command byte, a
' zero, and a two-byte big-endian argument. The read button instead toggles a monitoring bit in
' gintOnLineStatus.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues command &amp;H18 carrying the value from nUDSerial as a high and low byte. For
    ''' example, 1234 gives 1234 \ 256 = 4 and 1234 Mod 256 = 210, so the argument is Chr(4) &amp;
    ''' Chr(210).
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim intIndex As Long
        Dim StrBuffer As String
        ' The message text is chosen by offsetting string 133 with the current language index.
        If gblnIsCommPolling.IsCommPoll = True Then
            ' Exit if currently comm polling
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This is a bitwise test, so the body runs when the result is nonzero, whatever other bits
        ' are set.
        If gintOnLineStatus And gcstOnlineState Then

            Dim Serial As Single
            Dim StrInfo As String

            ' Growing the array by one slot keeps earlier queued commands in place and puts the
            ' new one last.
            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intIndex)
            StrBuffer = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(&H18) & Chr(&H0) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)

            gAsyncCmmdSend(intIndex).Buffer = StrBuffer
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = gcstAsyncOLSendDM310TrocaSerial
        End If
    End Sub

    ''' <summary>
    ''' Queues command &amp;H16, whose argument depends on the option buttons.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdTrocaDM310.Click
        Dim intIndex As Long
        Dim StrBuffer As String

        If gblnIsCommPolling.IsCommPoll = True Then
            ' Exit if currently comm polling
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            intIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(intIndex)

            Dim valorCMD As Integer
            ' If optDM310_10 is checked, the argument is 6 and encodes as Chr(0) & Chr(6).
            ' Otherwise it is 5.
            If optDM310_10.Checked Then
                valorCMD = 6
            Else
                valorCMD = 5
            End If
            StrBuffer = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(&H16) & Chr(&H0) & Chr(valorCMD \ 256) & Chr(valorCMD Mod 256)

            gAsyncCmmdSend(intIndex).Buffer = StrBuffer

            gAsyncCmmdSend(intIndex).TimeOut = 1000 ' Set timeout
            gAsyncCmmdSend(intIndex).CommandIndex = gcstAsyncOLSendCmdTrocaDM310


        End If
    End Sub

    ''' <summary>
    ''' Queues two frames in order, command &amp;H19 and then &amp;H1B, each with a zero argument.
    ''' Each gets its own command index, so each reply can be told apart.
    ''' </summary>
    Private Sub cmdZeroCu10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroCu10.Click
        Dim intIndex As Long
        Dim StrBuffer As String

        If gblnIsCommPolling.IsCommPoll = True Then
            ' Exit if currently comm polling
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then

            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intIndex)

            StrBuffer = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(&H19) & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(intIndex).Buffer = StrBuffer
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = gcstAsyncOLSendCalibDM310ZeroCu10


            ' UBound is read again because the array grew by one for the first frame.
            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intIndex)

            StrBuffer = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(&H1B) & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(intIndex).Buffer = StrBuffer
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = gcstAsyncOLSendCalibDM310ZeroCu10_Linha


        End If
    End Sub

    ''' <summary>
    ''' Queues command &amp;H1A with a zero argument and the same one-second timeout as the other
    ''' frames.
    ''' </summary>
    Private Sub cmdSpanCu10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCu10.Click
        Dim intIndex As Long
        Dim StrBuffer As String
        If gblnIsCommPolling.IsCommPoll = True Then
            ' Exit if currently comm polling
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intIndex)

            StrBuffer = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(&H1A) & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(intIndex).Buffer = StrBuffer
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = gcstAsyncOLSendCalibDM310SpanCu10
        End If

    End Sub

    ''' <summary>
    ''' Sets fillDataGrid on every click. Whether monitoring is started or stopped depends only on
    ''' the current button caption.
    ''' </summary>
    Private Sub cmdLerCu10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerCu10.Click
        fillDataGrid = 1
        ' The comparison ignores case. Any caption other than "Ler" counts as a stop request,
        ' which clears the monitoring bit and leaves the other status bits unchanged.
        If (StrComp(cmdLerCu10.Text, "Ler", CompareMethod.Text) = 0) Then
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitoringCalibration
            cmdLerCu10.Text = "Parar"
        Else
            cmdLerCu10.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And (Not (gcstOLMonitoringCalibration))
        End If
    End Sub

    ''' <summary>
    ''' Layout for the administrator login. The serial-change tab stays, the file tab is removed,
    ''' and the serial tab shows guidance on when to send a serial and when to register a
    ''' calibration.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Remove(tabArquivo)

        lbInfoSerial.Text = "O SellaTra registra os valores de AD de todos os equipamentos" & vbNewLine &
                           "calibrados para podermos detectar problemas com mais facilidade" & vbNewLine &
                           "e melhorar o nosso processo." & vbNewLine & vbNewLine &
                           "É muito importante que o número serial seja enviado corretamente" & vbNewLine &
                           "para identificarmos os equipamentos irregulares." & vbNewLine & vbNewLine &
                           "Atenção:" & vbNewLine & vbNewLine &
                           "- Para equipamentos novos, envie o novo número serial" & vbNewLine &
                           "  corretamente antes de registrar a calibração no ADLogger." & vbNewLine & vbNewLine &
                           "- Para equipamentos que já possuem um número serial válido" & vbNewLine &
                           "  e serão calibrados novamente, mantenha o mesmo número serial." & vbNewLine & vbNewLine &
                           "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbNewLine &
                           "  de AD não aceitáveis ou problemas no equipamento." & vbNewLine & vbNewLine &
                           "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbNewLine &
                           "  estiver incorreto (pressione Cancelar ao final da calibração" & vbNewLine &
                           "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Layout for the ordinary user login. It removes both the serial-change tab and the file tab,
    ''' so the serial cannot be changed.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Remove(TabTrocaSerial)
        tabCalibracao.TabPages.Remove(tabArquivo)
    End Sub

    ''' <summary>
    ''' Any loggedLevel other than 0 or 1 leaves the login group visible and the calibration group
    ''' hidden. Both levels enable saving and reset and initialise the device type before showing
    ''' the calibration group; they differ only in which tabs remain.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then 'se o login for de administrador, libera integralmente o sistema
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            Call InicializaTipoDM()
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then 'se o login for de usuario, libera o sistema e não deixa trocar o número serial
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            Call InicializaTipoDM()
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The logger form is shown modally, so this form waits until it closes.
    ''' </summary>
    Private Sub btnADLogger_Click(sender As Object, e As EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends the calibration password only when both fields are filled and
    ''' frmADLogger.verificarCadastro accepts the pair. A rejected or incomplete entry produces no
    ''' message and changes nothing.
    ''' </summary>
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        If (txtUsuario.Text <> "") And (txtSenha.Text <> "") Then
            Dim comparar As Boolean = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If comparar = True Then
                Call cmdSendPasswordCal()
            End If
        End If
    End Sub

End Class
