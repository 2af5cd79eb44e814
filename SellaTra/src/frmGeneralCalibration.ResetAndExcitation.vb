' Button handlers on the general calibration form that build fixed-length calibration frames and
' queue them for the device, plus a reset that wipes the form's calibration fields. Every sending
' handler runs its steps in the same order. It refuses while gblnIsCommPolling reports polling.
' Only while the online bit is set in gintOnLineStatus does it grow the shared gAsyncCmmdSend
' array by one entry and fill that entry's Buffer, a TimeOut of 1000 and a CommandIndex constant.
' Each frame is eight characters: the device ID from gbytID, an '@', the two bytes of
' gintSenhaCalibDM310 with the high byte first, a command byte, a selector byte and two data
' bytes. The handlers only queue frames and never send or wait for a reply, while the reset
' changes only the form's text boxes and leaves the queue alone.
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Comm
Imports SellaTra.clsExecSQL

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues command byte 0x11 with the selector and both data bytes zero, so the frame carries no
    ''' value typed on the form.
    ''' </summary>
    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanSAnaTensao.Click
        Dim intNumberAsync As Long = 0
        Dim strAT_X As String = ""

        ' The polling check comes first, so no frame is queued while polling runs; the user gets
        ' the localized message instead, its index offset by gintLanguage.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Bitwise And of the status word with the online flag, where any nonzero result counts as
        ' online. When offline the click does nothing and shows no message.
        If gintOnLineStatus And gcstOnlineState Then
            ' Appends rather than overwrites: the new slot is one past the current upper bound,
            ' and ReDim Preserve keeps the entries already waiting. With entries 0..2 queued,
            ' intNumberAsync becomes 3 and the array grows to four slots.
            intNumberAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNumberAsync)

            ' The password is split into two bytes, high byte first. A password of 4660 (0x1234)
            ' gives 4660 \ 256 = 18 (0x12) and 4660 Mod 256 = 52 (0x34). Both parts stay within
            ' 0..255 only while the password lies in 0..65535.
            strAT_X = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H11) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intNumberAsync).Buffer = strAT_X
            ' Every handler that queues a frame uses this same TimeOut value of 1000.
            gAsyncCmmdSend(intNumberAsync).TimeOut = 1000
            ' Each handler sets its own CommandIndex constant. The Buffer differs between handlers
            ' only in its command, selector and data bytes.
            gAsyncCmmdSend(intNumberAsync).CommandIndex = gcstAsyncOLSendCalibDM310SpanSAnaTensao '"AT@DW 11"
        End If
    End Sub

    ''' <summary>
    ''' Bound only to the C1 button. Queues command 0x12 with selector 0. That selector is a
    ''' zero-based channel index shared with the C2..C6 handlers below, where C2 uses 1 and C6 uses
    ''' 5.
    ''' </summary>
    Private Sub cmdCorrPT100mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC1.Click
        Dim intNumberAsync As Long = 0
        Dim strAT_X As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            Dim SingleAux As Single = 0
            Dim strAux As String = ""

            intNumberAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNumberAsync)

            ' No value is read from the form; the data field is always two zero bytes.
            strAux = Chr(&H0) & Chr(&H0)

            ' Selector byte 0 picks the first channel.
            strAT_X = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H12) & Chr(&H0) & strAux
            gAsyncCmmdSend(intNumberAsync).Buffer = strAT_X
            gAsyncCmmdSend(intNumberAsync).TimeOut = 1000
            gAsyncCmmdSend(intNumberAsync).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC1
        End If
    End Sub

    ''' <summary>
    ''' The only handler here that sends a typed value. It takes a reference voltage in volts,
    ''' validates it and converts it to millivolts, then packs it into the two data bytes.
    ''' </summary>
    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.Click
        Dim intNumberAsync As Long = 0
        Dim strAT_X As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Validation sits inside the online check, so when offline the typed text is never
        ' examined and no message appears.
        If gintOnLineStatus And gcstOnlineState Then
            Dim IntegerAux As Integer
            Dim SingleAux As Single = 0
            Dim strAux As String = ""

            IntegerAux = 0
            'faz o teste
            If txtTensaoRefAD.Text.Length > 0 AndAlso IsNumeric(txtTensaoRefAD.Text) Then
                ' Empty text fails the Length test before IsNumeric runs. Any non-numeric text
                ' gets the same invalid-value message and nothing is queued. IsNumeric and CSng
                ' both use the current culture's decimal separator.
                SingleAux = CSng(txtTensaoRefAD.Text)  'em volts
                ' Accepts only 1 to 2 volts, both ends included. A value such as 0.9 or 2.5 shows
                ' the message and returns before the queue is touched.
                If SingleAux >= 1 And SingleAux <= 2 Then
                    ' Scaling gives 1000..2000 mV, which fits in two bytes. For example, 1.5 V
                    ' becomes 1500 and CInt keeps 1500. Then 1500 \ 256 = 5 and 1500 Mod 256 =
                    ' 220, so the data bytes are 0x05 and 0xDC. CInt rounds any fraction of a
                    ' millivolt to a whole number.
                    SingleAux = SingleAux * 1000 'em mV

                    'pega o valor inteiro
                    IntegerAux = CInt(SingleAux)

                    'cria string de caracteres
                    strAux = Chr(IntegerAux \ 256) & Chr(IntegerAux Mod 256)
                Else
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)  '"Valor Inválido."
                    Exit Sub
                End If
            Else
                ' Both invalid branches show the same localized message, index 250 offset by
                ' gintLanguage.
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)  '"Valor inválido."
                Exit Sub
            End If

            ' The slot is reserved only after the value has passed validation, so a rejected entry
            ' never leaves an empty slot in gAsyncCmmdSend.
            intNumberAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNumberAsync)

            ' Command 0x13 with selector 0, followed by the millivolt value with its high byte
            ' first.
            strAT_X = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H13) & Chr(&H0) & strAux
            gAsyncCmmdSend(intNumberAsync).Buffer = strAT_X
            gAsyncCmmdSend(intNumberAsync).TimeOut = 1000
            gAsyncCmmdSend(intNumberAsync).CommandIndex = gcstAsyncOLSendDM310TensaoRefAD
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then clears every calibration text box on the form and restores its
    ''' background colour. Nothing is sent to the device and the queue is not touched.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim lannetorRes As New DialogResult

        ' The prompt text and caption are fixed Portuguese strings, not GetStrings lookups, so
        ' they do not change with gintLanguage.
        lannetorRes = MessageBox.Show("Deseja realmente resetar a calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' With YesNo buttons the dialog returns only Yes or No, and only Yes clears the fields.
        If (lannetorRes = Windows.Forms.DialogResult.Yes) Then
            ' Assigning vbNullString to Text leaves the box empty, which looks the same as the
            ' String.Empty used for the later fields.
            txtZero44mV.Text = vbNullString
            txtZero88mV.Text = vbNullString
            txtZero176mV.Text = vbNullString
            txtZero5V.Text = vbNullString
            txtZero10V.Text = vbNullString
            txtZero20mA.Text = vbNullString
            txtSpan44mV.Text = vbNullString
            txtSpanAD44mV.Text = vbNullString
            txtSpan88mV.Text = vbNullString
            txtSpanAD88mV.Text = vbNullString
            txtSpan176mV.Text = vbNullString
            txtSpanAD176mV.Text = vbNullString
            txtZeroSaidaAna.Text = vbNullString
            txtZeroSaidaAnaAD.Text = vbNullString
            txtSpanSAnaTensao.Text = vbNullString
            txtSpanSAnaTensaoAD.Text = vbNullString
            txtSpanSAnaCorrente.Text = vbNullString
            txtSpanSAnaCorrenteAD.Text = vbNullString
            txtSpanCorrente_20mA.Text = vbNullString
            txtSpanCorrenteAD_20mA.Text = vbNullString
            txtSpan5V.Text = vbNullString
            txtSpanAD5V.Text = vbNullString
            txtSpan10V.Text = vbNullString
            txtSpanAD10V.Text = vbNullString
            txtTensaoRefAD.Text = vbNullString
            txtSpanPT100_350mV.Text = vbNullString
            'Planejamento
            txtCorrPT100mAC1.Text = vbNullString
            txtCorrPT100mAC2.Text = vbNullString
            txtCorrPT100mAC3.Text = vbNullString
            txtCorrPT100mAC4.Text = vbNullString
            txtCorrPT100mAC5.Text = vbNullString
            txtCorrPT100mAC6.Text = vbNullString
            txtCorrPT100mAC7.Text = vbNullString
            txtCorrPT100mAC8.Text = vbNullString
            txtCorrPT100mAC9.Text = vbNullString
            txtCorrPT100mAC10.Text = vbNullString
            txtZeroPT100AD.Text = vbNullString
            txtSpanPT100_AD350mV.Text = vbNullString

            ' The sixteen C1..C16 pairs are cleared two at a time: first the value box, then its
            ' AD box.
            txtSpanCorrente_20mA_C1.Text = String.Empty
            txtSpanCorrenteAD_20mA_C1.Text = String.Empty
            txtSpanCorrente_20mA_C2.Text = String.Empty
            txtSpanCorrenteAD_20mA_C2.Text = String.Empty
            txtSpanCorrente_20mA_C3.Text = String.Empty
            txtSpanCorrenteAD_20mA_C3.Text = String.Empty
            txtSpanCorrente_20mA_C4.Text = String.Empty
            txtSpanCorrenteAD_20mA_C4.Text = String.Empty
            txtSpanCorrente_20mA_C5.Text = String.Empty
            txtSpanCorrenteAD_20mA_C5.Text = String.Empty
            txtSpanCorrente_20mA_C6.Text = String.Empty
            txtSpanCorrenteAD_20mA_C6.Text = String.Empty
            txtSpanCorrente_20mA_C7.Text = String.Empty
            txtSpanCorrenteAD_20mA_C7.Text = String.Empty
            txtSpanCorrente_20mA_C8.Text = String.Empty
            txtSpanCorrenteAD_20mA_C8.Text = String.Empty
            txtSpanCorrente_20mA_C9.Text = String.Empty
            txtSpanCorrenteAD_20mA_C9.Text = String.Empty
            txtSpanCorrente_20mA_C10.Text = String.Empty
            txtSpanCorrenteAD_20mA_C10.Text = String.Empty
            txtSpanCorrente_20mA_C11.Text = String.Empty
            txtSpanCorrenteAD_20mA_C11.Text = String.Empty
            txtSpanCorrente_20mA_C12.Text = String.Empty
            txtSpanCorrenteAD_20mA_C12.Text = String.Empty
            txtSpanCorrente_20mA_C13.Text = String.Empty
            txtSpanCorrenteAD_20mA_C13.Text = String.Empty
            txtSpanCorrente_20mA_C14.Text = String.Empty
            txtSpanCorrenteAD_20mA_C14.Text = String.Empty
            txtSpanCorrente_20mA_C15.Text = String.Empty
            txtSpanCorrenteAD_20mA_C15.Text = String.Empty
            txtSpanCorrente_20mA_C16.Text = String.Empty
            txtSpanCorrenteAD_20mA_C16.Text = String.Empty
            txtCorrentePT100_1.Text = String.Empty
            txtZeroPT100AD.Text = String.Empty
            txtSpanPT100_620mV.Text = String.Empty
            txtSpanPT100_AD620mV.Text = String.Empty

            txtZeroPT100AD_1_Linha.Text = String.Empty
            txtSpanPT100_75mV_Linha.Text = String.Empty
            txtSpanPT100_AD75mV_Linha.Text = String.Empty
            txtZeroPT100AD_1.Text = String.Empty
            txtPT100_1Temp_In.Text = String.Empty
            txtPT100_1Temp_Out.Text = String.Empty
            'end Planejamento

            txtZero44mV.BackColor = System.Drawing.SystemColors.Control
            txtZero88mV.BackColor = System.Drawing.SystemColors.Control
            txtZero176mV.BackColor = System.Drawing.SystemColors.Control
            txtZero5V.BackColor = System.Drawing.SystemColors.Control
            txtZero10V.BackColor = System.Drawing.SystemColors.Control
            txtZero20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpan44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpan88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpan176mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD176mV.BackColor = System.Drawing.SystemColors.Control
            ' One of three boxes restored to SystemColors.Window instead of Control. The other two
            ' are txtTensaoRefAD and txtPT100_1Temp_In.
            txtZeroSaidaAna.BackColor = System.Drawing.SystemColors.Window
            txtZeroSaidaAnaAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaTensao.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaTensaoAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaCorrente.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaCorrenteAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpan5V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD5V.BackColor = System.Drawing.SystemColors.Control
            txtSpan10V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD10V.BackColor = System.Drawing.SystemColors.Control
            ' Window colour again, for the box whose text the reference-voltage handler reads.
            txtTensaoRefAD.BackColor = System.Drawing.SystemColors.Window
            txtSpanPT100_350mV.BackColor = System.Drawing.SystemColors.Control
            'Planejamento
            txtCorrPT100mAC1.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC2.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC3.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC4.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC5.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC6.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC7.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC8.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC9.BackColor = System.Drawing.SystemColors.Control
            txtCorrPT100mAC10.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD350mV.BackColor = System.Drawing.SystemColors.Control

            ' The C1..C16 pairs get their colours in the same value-then-AD order used when they
            ' were cleared.
            txtSpanCorrente_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C2.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C2.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C3.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C3.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C4.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C4.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C5.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C5.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C6.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C6.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C7.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C7.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C8.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C8.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C9.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C9.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C10.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C10.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C11.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C11.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C12.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C12.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C13.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C13.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C14.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C14.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C15.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C15.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C16.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C16.BackColor = System.Drawing.SystemColors.Control
            txtCorrentePT100_1.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_620mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD620mV.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_1_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_75mV_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD75mV_Linha.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD_1.BackColor = System.Drawing.SystemColors.Control
            ' The third box restored to Window rather than Control.
            txtPT100_1Temp_In.BackColor = System.Drawing.SystemColors.Window
            txtPT100_1Temp_Out.BackColor = System.Drawing.SystemColors.Control
            'end Planejamento
        ElseIf (lannetorRes = Windows.Forms.DialogResult.No) Then
            ' No ends the handler. Since nothing follows the If block, falling through would have
            ' the same effect.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Empty handler, so editing the C1 correction box triggers nothing.
    ''' </summary>
    Private Sub txtCorrPT100mA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorrPT100mAC1.TextChanged
    End Sub

    ''' <summary>
    ''' Empty handler, so editing txtZeroSaidaAna triggers nothing.
    ''' </summary>
    Private Sub txtZeroSaidaAna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZeroSaidaAna.TextChanged
    End Sub

    ''' <summary>
    ''' Despite its name, the Handles clause binds this handler to cmdCorrPT100mAC3. It queues
    ''' command 0x12 with selector 2 and zero data bytes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC3.Click
        Dim intNumberAsync As Long = 0
        Dim strAT_X As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            Dim SingleAux As Single = 0
            Dim strAux As String = ""

            intNumberAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNumberAsync)

            strAux = Chr(&H0) & Chr(&H0)

            ' Selector 2 is the third channel under the zero-based numbering in which C1 uses 0.
            strAT_X = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H12) & Chr(&H2) & strAux
            gAsyncCmmdSend(intNumberAsync).Buffer = strAT_X
            gAsyncCmmdSend(intNumberAsync).TimeOut = 1000
            gAsyncCmmdSend(intNumberAsync).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC3
        End If
    End Sub

    ''' <summary>
    ''' C2 button: command 0x12 with selector 1 and zero data bytes. Its polling and online checks
    ''' match the C1 handler.
    ''' </summary>
    Private Sub cmdCorrPT100mAC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC2.Click
        Dim intNumberAsync As Long = 0
        Dim strAT_X As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            Dim SingleAux As Single = 0
            Dim strAux As String = ""

            intNumberAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNumberAsync)

            strAux = Chr(&H0) & Chr(&H0)

            ' Selector 1 for the second channel.
            strAT_X = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H12) & Chr(&H1) & strAux
            gAsyncCmmdSend(intNumberAsync).Buffer = strAT_X
            gAsyncCmmdSend(intNumberAsync).TimeOut = 1000
            gAsyncCmmdSend(intNumberAsync).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC2
        End If
    End Sub

    ''' <summary>
    ''' C4 button: command 0x12 with selector 3.
    ''' </summary>
    Private Sub cmdCorrPT100mAC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC4.Click
        Dim intNumberAsync As Long = 0
        Dim strAT_X As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            Dim SingleAux As Single = 0
            Dim strAux As String = ""

            intNumberAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNumberAsync)

            strAux = Chr(&H0) & Chr(&H0)

            ' Selector 3 is the fourth channel.
            strAT_X = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H12) & Chr(&H3) & strAux
            gAsyncCmmdSend(intNumberAsync).Buffer = strAT_X
            gAsyncCmmdSend(intNumberAsync).TimeOut = 1000
            gAsyncCmmdSend(intNumberAsync).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC4
        End If
    End Sub

    ''' <summary>
    ''' C5 button: command 0x12 with selector 4.
    ''' </summary>
    Private Sub cmdCorrPT100mAC5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC5.Click
        Dim intNumberAsync As Long = 0
        Dim strAT_X As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            Dim SingleAux As Single = 0
            Dim strAux As String = ""

            intNumberAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNumberAsync)

            strAux = Chr(&H0) & Chr(&H0)

            ' Selector 4 is the fifth channel.
            strAT_X = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H12) & Chr(&H4) & strAux
            gAsyncCmmdSend(intNumberAsync).Buffer = strAT_X
            gAsyncCmmdSend(intNumberAsync).TimeOut = 1000
            gAsyncCmmdSend(intNumberAsync).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC5
        End If
    End Sub

    ''' <summary>
    ''' C6 button: command 0x12 with selector 5, the highest selector in this class. Each click adds
    ''' one entry, so repeated clicks queue repeated identical frames.
    ''' </summary>
    Private Sub cmdCorrPT100mAC6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC6.Click
        Dim intNumberAsync As Long = 0
        Dim strAT_X As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And gcstOnlineState Then
            Dim SingleAux As Single = 0
            Dim strAux As String = ""

            intNumberAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNumberAsync)

            strAux = Chr(&H0) & Chr(&H0)

            ' Selector 5 is the sixth channel. The data bytes stay zero, as in every other
            ' correction handler.
            strAT_X = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H12) & Chr(&H5) & strAux
            gAsyncCmmdSend(intNumberAsync).Buffer = strAT_X
            gAsyncCmmdSend(intNumberAsync).TimeOut = 1000
            gAsyncCmmdSend(intNumberAsync).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC6
        End If
    End Sub

End Class
