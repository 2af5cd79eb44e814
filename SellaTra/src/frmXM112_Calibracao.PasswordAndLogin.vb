' Handles access to calibration on this form. A login click checks the user's credentials through
' frmADLogger. On success, cmdSendPasswordCal validates a numeric calibration password, stores it
' in gintSenhaCalibXM112 and appends a password command to the shared gAsyncCmmdSend array. The
' zero/span button later reuses that stored password in its own command frame. liberarCalibração
' reveals the calibration panel and picks the tab set from the logged user's level.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Threading.Thread

Partial Public Class frmXM112_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr2.Click
        Dim lngReturn As Long
        Dim strCmd As String = ""

        ' Bitwise test: commands are queued only while the online flag bit is set.
        If gintOnLineStatus And gcstOnlineState Then
            ' The new entry goes one past the current upper bound, and ReDim Preserve grows the
            ' array without losing entries already queued.
            lngReturn = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngReturn)

            ' Frame layout is device ID, '@', the password as high byte then low byte (1234 gives
            ' Chr(4) and Chr(210)), command byte 18 and two zero bytes. If no password was
            ' accepted first, the stored value is 0.
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(18) & Chr(0) & Chr(0)

            With gAsyncCmmdSend(lngReturn)
                .Buffer = strCmd
                .TimeOut = 1000

                ' Tags the queued entry with the zero/span command kind.
                .CommandIndex = gcstAsyncOLSendCalibXM112ZeroSpanSAnaCurr2
            End With

        End If

    End Sub

    Private Sub cmdSendPasswordCal()
        Dim lngReturn As Long = 0
        Dim strCmd As String = ""
        Dim intD As Integer = 0
        Dim intSenha As Integer = 0
        Dim aux As String = ""
        Dim senha As String = String.Empty


        If gintOnLineStatus And gcstOnlineState Then
            getPassword(senha)

            ' Define senha
            If VB.IsNumeric(senha) Then
                '    Senha válida: converte para Integer e depois para ASCII
                If (CDbl(senha) <= 32767) And (CDbl(senha) >= 0) Then
                    ' The range check uses CDbl so that values like "40000" are rejected before
                    ' CInt. 0 to 32767 fits in two bytes.
                    intSenha = CInt(senha)
                    ' Splits the password into high and low bytes, for example 300 becomes Chr(1)
                    ' & Chr(44).
                    aux = Chr(intSenha \ 256) & Chr(intSenha Mod 256)
                    gintSenhaCalibXM112 = intSenha
                Else
                    ' An out-of-range password clears the stored value, so later zero/span frames
                    ' carry 0. The method then returns without queuing anything.
                    gintSenhaCalibXM112 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    senha = String.Empty
                    Exit Sub

                End If
            Else
                ' Non-numeric input gets the same handling as an out-of-range value.
                gintSenhaCalibXM112 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                senha = String.Empty
                Exit Sub

            End If


            lngReturn = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngReturn)
            ' Same length as the zero/span frame. The only difference is the byte after the
            ' password: 0 here instead of 18.
            strCmd = Chr(gbytID) & "@" & aux & Chr(0) & Chr(0) & Chr(0)

            With gAsyncCmmdSend(lngReturn)
                .Buffer = strCmd
                .TimeOut = 1000
                .CommandIndex = gcstAsyncOLSendSenhaCalibXM112

            End With


        End If

    End Sub


    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        ' Shown modally, so the caller resumes only after the logger window closes.
        frmADLogger.ShowDialog()
    End Sub

    Private Sub ajustaTabsInterno()
        ' Clearing and re-adding pages sets both which tabs are visible and their order.
        tabCalibracao.TabPages.Clear()

        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False

        ' Tells the operator to set the serial number correctly before registering a calibration
        ' in the logger.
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
    ''' Unlike the internal layout, this omits the serial-change tab.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False

    End Sub

    Private Sub liberarCalibração()
        ' Level 1 gets the internal tabs and level 0 the external ones. Any other level leaves the
        ' login group showing and the calibration panel hidden.
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True

        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If


    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Both user and password must be non-empty; otherwise the click does nothing.
        If Not (txtUsuario.Text = "") And Not (txtSenha.Text = "") Then
            Dim loginOK As New Boolean
            loginOK = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)

            If loginOK Then
                ' Only a successful credential check queues the calibration password command.
                cmdSendPasswordCal()
            End If
        End If
    End Sub

End Class
