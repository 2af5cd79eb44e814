' Lets an operator calibrate an XM112 from a form: each command button appends one entry to the
' shared global queue gAsyncCmmdSend, skipping the request when the online bit in gintOnLineStatus
' is clear. Every queued frame is a text string of single-byte characters: gbytID, "@", the
' calibration password split into high and low bytes, a function code, then zero-valued padding.
' Each frame is stored with a 1000 timeout and a CommandIndex constant naming the operation.
' SubAtualizaValorCalib is the return path: given a step index and readings, it writes them into
' text boxes and colours each box by a fixed acceptance range. Reset and OK act on the form alone;
' reset queues no command.
Option Strict Off
Option Explicit On

Partial Public Class frmXM112_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes one calibration result by pintIndex: pintValor carries a value scaled by 100 and
    ''' pintValorAD a raw converter count. Most cases test the count against an inclusive [low,
    ''' high] window, set the box to DefColorError outside it or DefColorOK inside it, then show the
    ''' count. An index with no matching Case, or a Case with no statements, leaves the form
    ''' unchanged.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)

        ' Holds the difference between the nominal value and the measured value; case 1 uses it to
        ' judge the 10V span.
        Dim NewValue As Single = 0
        Dim lngIDEquipamento As Integer = 0
        Dim strNomeEquipamento As String = ""
        Dim intVersionID1 As Integer = 0
        Dim intVersionID2 As Integer = 0
        Dim intVersionID3 As Integer = 0
        Dim boolVersionOK As Boolean = False
        Dim intConfirmBit0 As Integer = 0
        Dim intConfirmBit1 As Integer = 0

        ' Case 2 branches on lngIDEquipamento, so this call has to run before the Select below.
        Call Sub_GetIDandNomeEqui(lngIDEquipamento, strNomeEquipamento)
        boolVersionOK = FunGetFirmwareVersion(intVersionID1, intVersionID2, intVersionID3)

        Select Case pintIndex
            Case 1
                'Span 10V
                NewValue = 10 - (pintValor / 100)
                ' The measured value may sit up to 0.05 from 10 on either side. Example: pintValor
                ' 998 gives 9.98 and a difference of 0.02, which passes; pintValor 994 gives 0.06,
                ' which is flagged.
                If (NewValue > 0.05F Or NewValue < -0.05F) Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If

                ' Option Strict Off lets the Double quotient be assigned to Text without an
                ' explicit conversion, so 998 shows as the scaled value 9.98.
                txtSpan10V.Text = pintValor / 100

                ' Accepted 10V span counts run from 113666 to 114768 inclusive; 113665 or 114769
                ' turns the box red.
                If (pintValorAD < 113666 Or pintValorAD > 114768) Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If

                txtSpanAD10V.Text = pintValorAD

            Case 2
                'Zero 5 e 1V
                If (lngIDEquipamento = 1) Then
                    ' 1V
                    NewValue = 176 - (pintValor / 100)
                ElseIf (lngIDEquipamento = 5 Or lngIDEquipamento = 6) Then
                    ' 5V
                    NewValue = 150 - (pintValor / 100)
                End If

            ' The SA1 span count must lie in 26958..28118.
            Case 3
                'Span 5 e 1V SA1
                If (pintValorAD < 26958 Or pintValorAD > 28118) Then
                    txtSpanADSA1.BackColor = DefColorError
                Else
                    txtSpanADSA1.BackColor = DefColorOK
                End If

                txtSpanADSA1.Text = pintValorAD

            ' The SA2 span count must lie in 39019..40008. The count is shown in txtSpanAD44mV,
            ' the same box the 44mV button's result uses.
            Case 4
                'Span 5 e 1V SA2
                If (pintValorAD < 39019 Or pintValorAD > 40008) Then
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If

                txtSpanAD44mV.Text = pintValorAD

            ' The 5V span count must lie in 109936..111261.
            Case 5
                'Span 5V
                If (pintValorAD < 109936 Or pintValorAD > 111261) Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = pintValorAD

            Case 6
                ' Ajuste do Zero Pressão 50mV
                NewValue = 350 - (pintValor / 100)


            ' This index shows its count in txtSpanADSA2, using the 27052..28174 window.
            Case 7
                'Zero Pressão 50mV
                If (pintValorAD < 27052 Or pintValorAD > 28174) Then
                    txtSpanADSA2.BackColor = DefColorError
                Else
                    txtSpanADSA2.BackColor = DefColorOK
                End If

                txtSpanADSA2.Text = pintValorAD


            Case 8
                'Corrente - AD - 4mA - Canal 1
            Case 9
                'Corrente - AD - 20mA - Canal 1
            Case 10
                'Corrente - DA - 4mA - Canal 1
            Case 11
                'Corrente - DA - 20mA - Canal 1

            Case 12
                'Corrente - AD - 4mA - Canal 2
            Case 13
                'Corrente - AD - 20mA - Canal 2

            Case 14
                'Corrente - AD - 20mA - Canal 1
                If (pintValorAD < 126248 Or pintValorAD > 130903) Then
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If

                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD

            Case 30
                'Zero PT100 - 100 - C1 - AD
                If (pintValorAD >= 32768) Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If (pintValorAD < -100 Or pintValorAD > 100) Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1.Text = pintValorAD

            Case 31
                'Span SAna 700mV - AD
                If (pintValorAD < 20833 Or pintValorAD > 21167) Then
                    txtSpanPT100_AD700mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD700mV.BackColor = DefColorOK
                End If

                txtSpanPT100_AD700mV.Text = pintValorAD
            Case 32
                'Zero PT100 - Linha 100 - C1 - AD
                If (pintValorAD >= 32768) Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If (pintValorAD < -100 Or pintValorAD > 100) Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = pintValorAD


            Case 33
                'Span SAna 700mV
            Case 34
                'Span SAna 700mV

            Case 50
                'PT100 - Calibração do Zero - Canal 1
                If (pintValorAD >= 32768) Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If (pintValorAD < 6127 Or pintValorAD > 6307) Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1.Text = pintValorAD

            Case 66
                'PT100 - Calibração do Zero - Canal 1 - Linha
                If (pintValorAD >= 32768) Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If

                If (pintValorAD < -10 Or pintValorAD > 10) Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = pintValorAD


        End Select

    End Sub

    ''' <summary>
    ''' Queues the 10V span request with function code 7 and two zero bytes, a 7-character frame.
    ''' The password is split with \ 256 and Mod 256: a password of 1000 becomes Chr(3) followed by
    ''' Chr(232).
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        'Send Start Break command to XM960
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""

        ' Bitwise test of the online flag: when the bit is clear the handler returns before the
        ' queue is resized.
        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        ' Grows the shared array by one slot and keeps the existing entries. The new entry lives
        ' at the index one past the old upper bound, and the three lines that follow fill it in.
        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        'Span 10V - Canal Analógico
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(7) & Chr(0) & Chr(0)
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
        ' The CommandIndex constant records which operation the entry belongs to, separately from
        ' the raw bytes.
        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112Span10V

    End Sub

    ''' <summary>
    ''' Same frame layout as the 10V span, with function code 8.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        'Send Start Break command to XM960
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""

        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        'Span 5V - Canal Analógico
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(8) & Chr(0) & Chr(0)
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112Span5V

    End Sub

    ''' <summary>
    ''' Although its name mentions 88mV, this handler is wired to cmdZeroSpanSAnaCurr1 and sends
    ''' function code 12 under the ZeroSpanSAnaCurr1 command index.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr1.Click

        'Send Start Break command to XM960
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""

        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        'Span 88mV - Canal Analógico
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(12) & Chr(0) & Chr(0)
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112ZeroSpanSAnaCurr1


    End Sub

    ''' <summary>
    ''' Sends function code 9, but tags the entry with the Span100mV command index rather than a
    ''' 44mV one.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click

        'Send Start Break command to XM960
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""

        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        'Span 44mV - Canal Analógico
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(9) & Chr(0) & Chr(0)
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112Span100mV

    End Sub

    ''' <summary>
    ''' Sends function code 11 for the PT100 span, followed by two zero bytes.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        'Send Start Break command to XM960
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""

        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        'Span 620mV (100R) - Canal Analógico
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(11) & Chr(0) & Chr(0)
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112SpanPT100
    End Sub

    ''' <summary>
    ''' Sends function code 6. CommandIndex is assigned before Buffer and TimeOut, but all three are
    ''' set on the same new slot before the handler returns.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click
        'Send Start Break command to XM960
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""

        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112ZeroPT100

        'Zero PT100 - AD - Ponte 100R - Canal Analoógico
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(6) & Chr(0) & Chr(0)
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000

    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Delegates the read entirely to MDC_SubSendCmd11; unlike the other buttons, it makes no
    ''' online check here.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click

        MDC_SubSendCmd11()

    End Sub

    ''' <summary>
    ''' Queues function code 14, carrying the serial number from nUDSerial as two bytes, high then
    ''' low. Example: 1234 gives 1234 \ 256 = 4 and 1234 Mod 256 = 210, so Chr(4) followed by
    ''' Chr(210).
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""

        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        'Calibração Escala dos Módulos de Conversores Paralelos A/D e D/A - Serial
        Dim NewValue As Single = 0
        Dim strxamericacommand As String = ""


        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        ' With Option Strict Off, the Decimal Value from the numeric up-down converts implicitly
        ' in both the \ and Mod results before reaching Chr.
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & _
                                    Chr(14) & _
                                    Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)
        '1-Linha Ú, 1-Endereço, 1-Código da Função, 2-Numero Serial XM112
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendXM112TrocaSerial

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
    ''' Clears the calibration boxes on the form after the user confirms; nothing is added to the
    ''' command queue.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim strMessage As String
        Const TitleProject As String = "SellaTra"
        Dim Res As DialogResult

        Res = Nothing

        strMessage = "Deseja realmente resetar a calibração?"
        Res = MessageBox.Show(strMessage, TitleProject, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Only Yes changes the form; No and any other result leave every box as it was.
        If (Res = Windows.Forms.DialogResult.Yes) Then
            txtZero10V.Text = vbNullString
            txtZero5V.Text = vbNullString
            txtZero100mV.Text = vbNullString
            txtZeroCurr0mA.Text = vbNullString
            txtZeroCurr4mA.Text = vbNullString

            txtSpan44mV.Text = vbNullString
            txtSpanAD44mV.Text = vbNullString
            txtSpanValSA1.Text = vbNullString
            txtSpanADSA1.Text = vbNullString
            txtSpanValSA2.Text = vbNullString
            txtSpanADSA2.Text = vbNullString
            txtSpan5V.Text = vbNullString
            txtSpanAD5V.Text = vbNullString
            txtSpan10V.Text = vbNullString
            txtSpanAD10V.Text = vbNullString

            txtSpanCorrente_20mA_C1.Text = vbNullString
            txtSpanCorrenteAD_20mA_C1.Text = vbNullString

            txtZeroPT100AD_C1.Text = vbNullString
            txtZeroPT100AD_C1_Linha.Text = vbNullString
            txtSpanPT100_700mV.Text = vbNullString
            txtSpanPT100_AD700mV.Text = vbNullString

            ' Restores the neutral system colour, so the red or green left by
            ' SubAtualizaValorCalib does not survive the reset.
            txtZero10V.BackColor = System.Drawing.SystemColors.Control
            txtZero5V.BackColor = System.Drawing.SystemColors.Control
            txtZero100mV.BackColor = System.Drawing.SystemColors.Control
            txtZeroCurr0mA.BackColor = System.Drawing.SystemColors.Control
            txtZeroCurr4mA.BackColor = System.Drawing.SystemColors.Control

            txtSpan44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanValSA1.BackColor = System.Drawing.SystemColors.Control
            txtSpanADSA1.BackColor = System.Drawing.SystemColors.Control
            txtSpanValSA2.BackColor = System.Drawing.SystemColors.Control
            txtSpanADSA2.BackColor = System.Drawing.SystemColors.Control
            txtSpan5V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD5V.BackColor = System.Drawing.SystemColors.Control
            txtSpan10V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD10V.BackColor = System.Drawing.SystemColors.Control

            txtSpanCorrente_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control

            txtZeroPT100AD_C1.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD_C1_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_700mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD700mV.BackColor = System.Drawing.SystemColors.Control
        ElseIf (Res = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Closing the form does not touch gAsyncCmmdSend, so any entries already queued stay
        ' there.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues function code 10 for the 20mA span on channel 1. Its two zero payload bytes are built
    ''' in strxamericacommand before being appended.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click
        'Send Start Break command to XM960
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""
        Dim NewValue As Single = 0
        Dim strxamericacommand As String = ""
        Dim intDigitalValue As Integer = 0

        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112SpanCorrente_20mA

        'Span 20mA - Canal 1
        strxamericacommand = Chr(0) & Chr(0)
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & _
                                       Chr(10) & _
                                        strxamericacommand
        '1-Linha Ú, 1-Endereço, 1-Código da Função, 2-Numero Serial XM112
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000

    End Sub

    ''' <summary>
    ''' Despite its generic name, this handler serves cmdZero4mA. It sends function code 1 followed
    ''' by three zero bytes, so its frame is one character longer than the span frames.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero4mA.Click
        'Send Start Break command to XM960
        Dim lngNumCmmd As Long = 0
        Dim strCommand As String = ""

        If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

        lngNumCmmd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & _
                                            Chr(1) & Chr(0) & Chr(0) & Chr(0)
        '1-Linha Ú, 1-Endereço, 1-Código da Função, 2-Numero Serial XM112
        gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
        gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
        gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112Zero4mA

    End Sub

    ''' <summary>
    ''' The confirmation dialog appears before the online check, so the user is asked even when the
    ''' device is offline. In that case a Yes answer then exits without queuing anything.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click


        Dim strMessage As String
        Const TitleProject As String = "SellaTra"
        Dim Res As DialogResult

        Res = Nothing

        strMessage = "Deseja realmente enviar o comando Default Calibração?"
        Res = MessageBox.Show(strMessage, TitleProject, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If (Res = Windows.Forms.DialogResult.Yes) Then

            'Send Start Break command to XM960
            Dim lngNumCmmd As Long = 0
            Dim strCommand As String = ""

            If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

            lngNumCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

            'Default Calibração
            strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(16) & Chr(0) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
            gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112Default
        ElseIf (Res = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Resets the device's Modbus settings through function code 17 with two zero bytes. Like the
    ''' default calibration, it asks for confirmation first and tests the online bit only after Yes.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Send Start Break command to XM960

        Dim strMessage As String
        Const TitleProject As String = "SellaTra"
        Dim Res As DialogResult

        Res = Nothing

        strMessage = "Deseja realmente enviar o comando Default Modbus?"
        Res = MessageBox.Show(strMessage, TitleProject, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If (Res = Windows.Forms.DialogResult.Yes) Then
            Dim lngNumCmmd As Long = 0
            Dim strCommand As String = ""

            If ((gintOnLineStatus And gcstOnlineState) = 0) Then Exit Sub

            lngNumCmmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNumCmmd)

            'Default Modbus
            strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(17) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngNumCmmd).Buffer = strCommand
            gAsyncCmmdSend(lngNumCmmd).TimeOut = 1000
            gAsyncCmmdSend(lngNumCmmd).CommandIndex = gcstAsyncOLSendCalibXM112DefaultModbus
        ElseIf (Res = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If

    End Sub
End Class
