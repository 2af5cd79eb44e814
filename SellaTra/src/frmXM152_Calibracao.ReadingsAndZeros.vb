' Runs the calibration screen for an XM152 unit. The button handlers build short command frames
' and append them to the shared gAsyncCmmdSend array. SubAtualizaValorCalib receives readings by
' index, shows them in the matching text box and colours that box by an acceptance window. Each
' send handler first tests gintOnLineStatus against gcstOnlineState and silently does nothing when
' that bit is clear. Every frame starts with gbytID, '@', the high and low bytes of
' gintSenhaCalibXM152 and a one-byte command code, followed by a payload whose length varies by
' command. Nothing here transmits directly: a queue entry with a buffer, a 1000 timeout and a
' CommandIndex tag is the only output of a send handler.
Partial Public Class frmXM152_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues command code 22 with a two-byte zero payload under the save tag; when offline the
    ''' click has no effect and shows no message.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            ' UBound plus one is the slot just past the last entry, e.g. a queue holding indices
            ' 0..2 yields 3. UBound raises an error if gAsyncCmmdSend was never dimensioned, so
            ' the array must exist before any button here is pressed.
            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ' Preserve keeps the entries already waiting while the array grows by one; a plain
            ' ReDim would wipe every pending command.
            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            ' The password is split big-endian: for gintSenhaCalibXM152 = &H1234, \ &H100 gives
            ' &H12 and Mod &H100 gives &H34. Because ^ binds tighter than \, the last two terms
            ' are 0 \ 65536 and 0 \ 256, so the frame ends in two Chr(0) bytes, seven characters
            ' in all.
            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(22) & Chr((0) \ &H100 ^ 2) & Chr((0) \ &H100)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            ' Every handler in this form stores the same 1000 timeout with its entry.
            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            ' The tag is set last, after the buffer and timeout, so the entry is complete once it
            ' carries its CommandIndex.
            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152Salvar

        End If
    End Sub

    ''' <summary>
    ''' Wired to cmdZeroC0. It queues code 1 with two zero bytes, the same seven-character length as
    ''' the save frame; the C1 to C4 zero handlers append three zero bytes instead.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC0.Click
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(1) & Chr((0) \ &H100 ^ 2) & Chr((0) \ &H100)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152Zero_C0

        End If
    End Sub

    ''' <summary>
    ''' Maps a reading index to one of twenty boxes in order: 1-5 zero, 6-10 PT100 span, 11-15 mV
    ''' zero, 16-20 mV span, each run covering C0 to C4. The box turns DefColorError outside an
    ''' inclusive window and DefColorOK inside it, and it always shows pintValorAD as text. Any
    ''' index outside 1-20 changes nothing on screen.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim blnOk As Boolean
        Dim intVersaoFirmwareXM152 As Integer
        Dim intVersaoSubFirmwareXM152 As Integer
        Dim intVersaoBuildFirmwareXM152 As Integer

        Dim sngAux As Single = 0.0
        Dim intContaEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim intAux As Integer
        Dim intAux2 As Integer

        'Get EquiID Index
        Sub_GetIDandNomeEqui(intContaEqui, strNomeEqui)

        ' The three version variables are zeroed before the call so they start from a known value.
        intVersaoFirmwareXM152 = 0
        intVersaoSubFirmwareXM152 = 0
        intVersaoBuildFirmwareXM152 = 0
        blnOk = FunGetFirmwareVersion(intVersaoFirmwareXM152, intVersaoSubFirmwareXM152, intVersaoBuildFirmwareXM152)

        intAux = 0
        intAux2 = 0

        ' Index picks both the box and the window. For example, index 7 is PT100 span C1, and a
        ' reading of 9000 lies below 9543, so the box turns DefColorError and still displays 9000.
        Select Case pintIndex 'repete para todos os canais...
            Case 1
                ' Both bounds are accepted: 15620 and 17268 show DefColorOK, while 15619 and 17269
                ' show DefColorError. The same window applies to all five zero channels.
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    txtZeroC0.BackColor = DefColorError
                Else
                    txtZeroC0.BackColor = DefColorOK
                End If

                txtZeroC0.Text = CStr(pintValorAD)
            Case 2
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    txtZeroC1.BackColor = DefColorError
                Else
                    txtZeroC1.BackColor = DefColorOK
                End If

                txtZeroC1.Text = CStr(pintValorAD)
            Case 3
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    txtZeroC2.BackColor = DefColorError
                Else
                    txtZeroC2.BackColor = DefColorOK
                End If

                txtZeroC2.Text = CStr(pintValorAD)
            Case 4
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    txtZeroC3.BackColor = DefColorError
                Else
                    txtZeroC3.BackColor = DefColorOK
                End If

                txtZeroC3.Text = CStr(pintValorAD)
            Case 5
                If pintValorAD < 15620 Or pintValorAD > 17268 Then
                    txtZeroC4.BackColor = DefColorError
                Else
                    txtZeroC4.BackColor = DefColorOK
                End If

                txtZeroC4.Text = CStr(pintValorAD)
            Case 6
                ' The PT100 span window is 9543..10352 inclusive, lower than the zero window and
                ' without overlap with it.
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    txtSpanPT100C0.BackColor = DefColorError
                Else
                    txtSpanPT100C0.BackColor = DefColorOK
                End If

                txtSpanPT100C0.Text = CStr(pintValorAD)
            Case 7
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    txtSpanPT100C1.BackColor = DefColorError
                Else
                    txtSpanPT100C1.BackColor = DefColorOK
                End If

                txtSpanPT100C1.Text = CStr(pintValorAD)
            Case 8
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    txtSpanPT100C2.BackColor = DefColorError
                Else
                    txtSpanPT100C2.BackColor = DefColorOK
                End If

                txtSpanPT100C2.Text = CStr(pintValorAD)
            Case 9
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    txtSpanPT100C3.BackColor = DefColorError
                Else
                    txtSpanPT100C3.BackColor = DefColorOK
                End If

                txtSpanPT100C3.Text = CStr(pintValorAD)
            Case 10
                If pintValorAD < 9543 Or pintValorAD > 10352 Then
                    txtSpanPT100C4.BackColor = DefColorError
                Else
                    txtSpanPT100C4.BackColor = DefColorOK
                End If

                txtSpanPT100C4.Text = CStr(pintValorAD)
            Case 11
                ' The mV zero window is 45056..64512 inclusive, in the upper part of the 16-bit
                ' range, so any reading from 0 to 45055 is flagged.
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    txtZeroMVC0.BackColor = DefColorError
                Else
                    txtZeroMVC0.BackColor = DefColorOK
                End If

                txtZeroMVC0.Text = CStr(pintValorAD)
            Case 12
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    txtZeroMVC1.BackColor = DefColorError
                Else
                    txtZeroMVC1.BackColor = DefColorOK
                End If

                txtZeroMVC1.Text = CStr(pintValorAD)
            Case 13
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    txtZeroMVC2.BackColor = DefColorError
                Else
                    txtZeroMVC2.BackColor = DefColorOK
                End If

                txtZeroMVC2.Text = CStr(pintValorAD)
            Case 14
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    txtZeroMVC3.BackColor = DefColorError
                Else
                    txtZeroMVC3.BackColor = DefColorOK
                End If

                txtZeroMVC3.Text = CStr(pintValorAD)
            Case 15
                If pintValorAD < 45056 Or pintValorAD > 64512 Then
                    txtZeroMVC4.BackColor = DefColorError
                Else
                    txtZeroMVC4.BackColor = DefColorOK
                End If

                txtZeroMVC4.Text = CStr(pintValorAD)
            Case 16
                ' The mV span window is 16118..16507 inclusive, only 390 counts wide, the tightest
                ' of the four.
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    txtSpanMVC0.BackColor = DefColorError
                Else
                    txtSpanMVC0.BackColor = DefColorOK
                End If

                txtSpanMVC0.Text = CStr(pintValorAD)
            Case 17
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    txtSpanMVC1.BackColor = DefColorError
                Else
                    txtSpanMVC1.BackColor = DefColorOK
                End If

                txtSpanMVC1.Text = CStr(pintValorAD)
            Case 18
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    txtSpanMVC2.BackColor = DefColorError
                Else
                    txtSpanMVC2.BackColor = DefColorOK
                End If

                txtSpanMVC2.Text = CStr(pintValorAD)
            Case 19
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    txtSpanMVC3.BackColor = DefColorError
                Else
                    txtSpanMVC3.BackColor = DefColorOK
                End If

                txtSpanMVC3.Text = CStr(pintValorAD)
            Case 20
                If pintValorAD < 16118 Or pintValorAD > 16507 Then
                    txtSpanMVC4.BackColor = DefColorError
                Else
                    txtSpanMVC4.BackColor = DefColorOK
                End If

                txtSpanMVC4.Text = CStr(pintValorAD)
            ' Index 66 reinterprets the unsigned 16-bit value as two's complement, e.g. 65535
            ' becomes (65536 - 65535) * -1 = -1, 32768 becomes -32768, and values below 32768 are
            ' kept. It only reassigns the ByVal parameter; no text box is touched for this index.
            Case 66
                ' Corrige sinal. 
                ' A telemetria retorna valor decimal sem sinal.
                ' A leitura original era baseada em 16bits com sinal.
                ' Para valores negativos deve-se inverter alguns bits.
                If pintValorAD >= &H8000 Then 'valor negativo?
                    ' Se o bit mais significativo de um numero de 16 bits
                    ' esta setado, o numero eh negativo.
                    ' Inverte alguns bits para mantar esta representacao.
                    pintValorAD = (&H10000 - pintValorAD) * -1
                End If

        End Select


    End Sub
    ''' <summary>
    ''' Queues code 11 with two zero bytes under gcstAsyncOLSendCalibXM152SpanPT100. It has no
    ''' Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(11) & Chr((0) \ &H100 ^ 2) & Chr((0) \ &H100)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152SpanPT100

        End If
    End Sub

    ''' <summary>
    ''' Delegates everything to MDC_SubSendCmd11; this handler makes no online check of its own.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click

        MDC_SubSendCmd11()

    End Sub

    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click

        Dim lngNumErr As Long
        Dim strCommand As String = ""
        Dim sngValue As Single = 0.0
        Dim strValue As String = ""

        ' Demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            ' Same append pattern as the calibration buttons: find the next slot, then grow the
            ' array by one while preserving pending entries.
            lngNumErr = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            ' nUDSerial.Value is split high byte first, like the password: a value of 1000 gives
            ' Chr(3) & Chr(232). The frame is seven characters, with the serial number in place of
            ' the zero payload.
            strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(21) _
            & Chr((nUDSerial.Value) \ &H100) & Chr((nUDSerial.Value) Mod &H100)

            gAsyncCmmdSend(lngNumErr).Buffer = strCommand
            gAsyncCmmdSend(lngNumErr).TimeOut = 1000
            ' Tagged as a serial change although it is framed with the calibration password.
            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendXM152TrocaSerial


        End If

    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' After a Yes it blanks only the twenty reading boxes. Back colours stay as
    ''' SubAtualizaValorCalib last set them, and nothing is queued, so this affects the screen
    ''' alone.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click

        Dim varNum As DialogResult
        varNum = New DialogResult

        varNum = MessageBox.Show("Deseja realmente resetar a calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If varNum = DialogResult.Yes Then

            txtZeroC0.Text = ""
            txtZeroC1.Text = ""
            txtZeroC2.Text = ""
            txtZeroC3.Text = ""
            txtZeroC4.Text = ""

            txtSpanPT100C0.Text = ""
            txtSpanPT100C1.Text = ""
            txtSpanPT100C2.Text = ""
            txtSpanPT100C3.Text = ""
            txtSpanPT100C4.Text = ""

            txtZeroMVC0.Text = ""
            txtZeroMVC1.Text = ""
            txtZeroMVC2.Text = ""
            txtZeroMVC3.Text = ""
            txtZeroMVC4.Text = ""

            txtSpanMVC0.Text = ""
            txtSpanMVC1.Text = ""
            txtSpanMVC2.Text = ""
            txtSpanMVC3.Text = ""
            txtSpanMVC4.Text = ""

        ElseIf varNum = DialogResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Closes the form without touching gAsyncCmmdSend, so entries already queued stay in the
    ''' array.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Confirmation comes before the online check, so answering Yes while offline closes the dialog
    ''' with nothing queued and no message.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click

        Dim varNum As DialogResult
        varNum = New DialogResult

        varNum = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If varNum = DialogResult.Yes Then

            Dim lngNumErr As Long

            Dim strCommand1 As String = ""

            'demonstra que o comando esta sendo rodado
            If (gintOnLineStatus And gcstOnlineState) <> 0 Then

                lngNumErr = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngNumErr)

                ' Code 23 with four zero bytes makes a nine-character frame, the longest built in
                ' this form.
                strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) _
                & Chr(23) & Chr(0) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngNumErr).Buffer = strCommand1
                gAsyncCmmdSend(lngNumErr).TimeOut = 1000
                gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152Default

            End If

        ElseIf varNum = DialogResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Follows the same confirm-then-queue flow as cmdDefaultCal, but sends code 24 with two zero
    ''' bytes under the DefaultModbus tag.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim varNum As DialogResult
        varNum = New DialogResult

        varNum = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If varNum = DialogResult.Yes Then

            Dim lngNumErr As Long

            Dim strCommand1 As String = ""

            'demonstra que o comando esta sendo rodado
            If (gintOnLineStatus And gcstOnlineState) <> 0 Then

                lngNumErr = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngNumErr)

                strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) _
                & Chr(24) & Chr(0) & Chr(0)

                gAsyncCmmdSend(lngNumErr).Buffer = strCommand1
                gAsyncCmmdSend(lngNumErr).TimeOut = 1000
                gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152DefaultModbus

            End If

        ElseIf varNum = DialogResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The C1 zero frame is code 2 with three zero bytes, eight characters, one more than the C0
    ''' zero frame.
    ''' </summary>
    Private Sub cmdZeroC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC1.Click
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(2) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152Zero_C1

        End If
    End Sub

    ''' <summary>
    ''' Identical to the C1 handler except for command code 3 and the Zero_C2 tag.
    ''' </summary>
    Private Sub cmdZeroC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC2.Click
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(3) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152Zero_C2

        End If
    End Sub

    ''' <summary>
    ''' Identical to the C1 handler except for command code 4 and the Zero_C3 tag.
    ''' </summary>
    Private Sub cmdZeroC3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC3.Click
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(4) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152Zero_C3

        End If
    End Sub

    ''' <summary>
    ''' Identical to the C1 handler except for command code 5 and the Zero_C4 tag.
    ''' </summary>
    Private Sub cmdZeroC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC4.Click
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(5) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152Zero_C4

        End If
    End Sub

    ''' <summary>
    ''' Wired to cmdZeromVC0, but the entry it queues carries the
    ''' gcstAsyncOLSendCalibXM152SpanPT100_C0 tag with code 6 and three zero bytes.
    ''' </summary>
    Private Sub cmdZeromVC0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC0.Click
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(6) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152SpanPT100_C0

        End If
    End Sub

    ''' <summary>
    ''' Wired to cmdZeromVC1; it queues code 7 with three zero bytes under the
    ''' gcstAsyncOLSendCalibXM152SpanPT100_C1 tag.
    ''' </summary>
    Private Sub cmdZeromVC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC1.Click
        Dim lngNumErr As Long

        Dim strCommand1 As String = ""

        'demonstra que o comando esta sendo rodado
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngNumErr = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngNumErr)

            strCommand1 = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM152 \ &H100) & Chr(gintSenhaCalibXM152 Mod &H100) & Chr(7) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngNumErr).Buffer = strCommand1

            gAsyncCmmdSend(lngNumErr).TimeOut = 1000

            gAsyncCmmdSend(lngNumErr).CommandIndex = gcstAsyncOLSendCalibXM152SpanPT100_C1

        End If
    End Sub


End Class
