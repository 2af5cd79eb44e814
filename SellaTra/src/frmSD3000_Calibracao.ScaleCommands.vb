' Builds calibration command frames for the device, queues them for asynchronous sending, and
' shows reported calibration values in the form's text boxes. Each sending handler first checks
' the shared online flag. It then grows the shared gAsyncCmmdSend array by one slot with ReDim
' Preserve and fills that slot with a frame, a TimeOut of 1000 and, for some commands, a
' CommandIndex. Every frame is gbytID, the character "@", the two bytes of gintSenhaCalibSD3000
' and a one-byte command code, followed by either zero bytes or four bytes taken from a Single;
' SubAtualizaValorCalib works the other way, writing a value into the text box chosen by an index
' and colouring it by range.
Partial Public Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues command code 17 with a four-zero payload and tags the slot with CommandIndex
    ''' gcstAsyncOLSendCalibSD3000Salvar.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        '===========================================================================================
        'Rotina de comando "Calibra Salvar Dados Gravar Parametros" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""

        ' And is bitwise here, so the block runs when gintOnLineStatus shares at least one set bit
        ' with gcstOnlineState. For example, status 6 with state 4 gives 4 and the block runs,
        ' while status 2 gives 0 and it is skipped. When offline nothing is queued and the click
        ' has no effect.
        If gintOnLineStatus And gcstOnlineState Then

            ' Appends one slot at the end of the shared queue, and ReDim Preserve keeps the
            ' entries already waiting. UBound needs gAsyncCmmdSend to be dimensioned already,
            ' because it raises an error on an array that is Nothing.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Frame layout is device ID, '@', password high byte, password low byte, command code,
            ' then payload. The password is split by integer division and remainder by 256: 1234
            ' gives Chr(4) and Chr(210), because 4*256+210 = 1234. Each part fits one byte only
            ' while the password is below 65536.
            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(17) + Chr(0) + Chr(0) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibSD3000Salvar

        End If

    End Sub

    ''' <summary>
    ''' Queues command code 1 followed by three zero characters and sets no CommandIndex. The same
    ''' code 1 is also sent by cmdZeroEscalaXS_Click, there with a four-byte value.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Calibra Zero C1" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(1) + Chr(0) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

        End If

    End Sub
    ''' <summary>
    ''' Shows the value reported for calibration point pintIndex in its text box. The box is painted
    ''' DefColorError when the value lies outside 57400 to 58600 and DefColorOK otherwise. The
    ''' bounds are inclusive, so 57399 and 58601 are errors while 57400 and 58600 are accepted.
    ''' Indexes 12 and 13, and any index outside 1 to 15, change nothing.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal psngValor As Single, ByVal psngValorAD As Integer)
        Dim psngValorVolt As Single = 0
        Dim lngIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        Dim blnResposta As Boolean

        Dim lngVersionFirm_1 As Integer = 0
        Dim lngVersionFirm_2 As Integer = 0
        Dim lngVersionFirm_3 As Integer = 0

        Dim lngMaxZero_XS As Integer = 0
        Dim lngMaxSpan_XS As Integer = 0


        'Pegar Versão do Firm. atraves do ID
        Call Sub_GetIDandNomeEqui(lngIDEqui, strNomeEqui)


        blnResposta = FunGetFirmwareVersion(lngVersionFirm_1, lngVersionFirm_2, lngVersionFirm_3)


        lngMaxZero_XS = 0
        lngMaxSpan_XS = 0


        ' Each case applies the same test to a different box. The value reaches Text through an
        ' implicit Single-to-String conversion, so it is shown in the current culture's number
        ' format.
        Select Case pintIndex
            Case 1
                ' The same 57400 to 58600 window applies to every field, zero and span alike.
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtZeroEscalaXS.BackColor = DefColorError
                Else
                    txtZeroEscalaXS.BackColor = DefColorOK
                End If
                ' Text receives the value even when it is out of range, so only the colour marks
                ' the problem.
                txtZeroEscalaXS.Text = psngValor

            Case 2
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtSpanEscalaXS.BackColor = DefColorError
                Else
                    txtSpanEscalaXS.BackColor = DefColorOK
                End If
                txtSpanEscalaXS.Text = psngValor

            Case 3
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtZeroEscalaRS.BackColor = DefColorError
                Else
                    txtZeroEscalaRS.BackColor = DefColorOK
                End If
                txtZeroEscalaRS.Text = psngValor

            Case 4
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtSpanEscalaRS.BackColor = DefColorError
                Else
                    txtSpanEscalaRS.BackColor = DefColorOK
                End If
                txtSpanEscalaRS.Text = psngValor

            Case 5
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtZeroCurr20mA.BackColor = DefColorError
                Else
                    txtZeroCurr20mA.BackColor = DefColorOK
                End If
                txtZeroCurr20mA.Text = psngValor

            Case 6
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtSpanCurr20mA.BackColor = DefColorError
                Else
                    txtSpanCurr20mA.BackColor = DefColorOK
                End If
                txtSpanCurr20mA.Text = psngValor

            Case 7
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtZeroAD1.BackColor = DefColorError
                Else
                    txtZeroAD1.BackColor = DefColorOK
                End If
                txtZeroAD1.Text = psngValor

            Case 8
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtSpanAD1.BackColor = DefColorError
                Else
                    txtSpanAD1.BackColor = DefColorOK
                End If
                txtSpanAD1.Text = psngValor

            Case 9
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtVC1DA_Out.BackColor = DefColorError
                Else
                    txtVC1DA_Out.BackColor = DefColorOK
                End If
                txtVC1DA_Out.Text = psngValor

            Case 10
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtVC3DA_Out.BackColor = DefColorError
                Else
                    txtVC3DA_Out.BackColor = DefColorOK
                End If
                txtVC3DA_Out.Text = psngValor

            Case 11
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtVC4DA_Out.BackColor = DefColorError
                Else
                    txtVC4DA_Out.BackColor = DefColorOK
                End If
                txtVC4DA_Out.Text = psngValor

            ' Indexes 12 and 13 are accepted but leave every text box unchanged.
            Case 12

            Case 13

            Case 14
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtSaidaCurr1.BackColor = DefColorError
                Else
                    txtSaidaCurr1.BackColor = DefColorOK
                End If
                txtSaidaCurr1.Text = psngValor

            Case 15
                If psngValor < 57400 Or psngValor > 58600 Then
                    txtSaidaCurr2.BackColor = DefColorError
                Else
                    txtSaidaCurr2.BackColor = DefColorOK
                End If
                txtSaidaCurr2.Text = psngValor
        End Select


    End Sub
    ''' <summary>
    ''' Queues command code 7 with a two-byte zero payload and sets no CommandIndex.
    ''' </summary>
    Private Sub cmdZeroCorrente_20mA_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Zero Corrente C1" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""
        Dim psngValor As Single = 0
        Dim strValor As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = 0

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Both payload bytes are zero, which gives the same two-byte length used by the codes
            ' 8 to 12 handlers.
            strValor = Chr(0) + Chr(0)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(7) + strValor

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

        End If

    End Sub
    ''' <summary>
    ''' The 10V, 5V, 88mV, 44mV and 75mV bipolar handlers send codes 8, 9, 10, 12 and 11
    ''' respectively. Each uses two zero payload bytes and no CommandIndex, so only the code byte
    ''' differs between them.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Span Tensão 10V" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(8) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

        End If

    End Sub

    ''' <summary>
    ''' Code 9 is also the code cmdVC1DA_Click sends, there with a four-byte payload and a
    ''' CommandIndex.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Span Tensão 5V" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(9) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

        End If

    End Sub
    ''' <summary>
    ''' Sends code 10 with the same two zero bytes as the other span-voltage handlers.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Span Tensão 88mV" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(10) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

        End If

    End Sub
    ''' <summary>
    ''' Uses code 12, while the 75mV bipolar handler below uses 11, so the codes do not follow the
    ''' order of the handlers.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Span Tensão 44mV" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(12) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

        End If

    End Sub
    ''' <summary>
    ''' Sends code 11 with two zero payload bytes and no CommandIndex.
    ''' </summary>
    Private Sub cmdSpanEscala_75mV_Bipolar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Span Escala 75mV Bipolar" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(11) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

        End If

    End Sub
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Span RTD 620ohms" 
        '

    End Sub
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Zero RTD C1" 
        '

    End Sub
    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Calibra Tensão Referencia AD" 
        '

    End Sub
    ''' <summary>
    ''' No frame is built and no online check is made in this method; the request is handed to
    ''' MDC_SubSendCmd11.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        '===========================================================================================
        'Rotina de comando "Calibra Ler Serial" 
        '

        MDC_SubSendCmd11()

    End Sub
    ''' <summary>
    ''' Sends the number from nUDSerial as command 18 with four payload bytes and tags the slot
    ''' gcstAsyncOLSendSD3000TrocaSerial.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        '===========================================================================================
        'Rotina de comando "Calibra Enviar Serial" 
        '

        Dim lngIndex As Long = 0
        Dim strValor As String = ""
        Dim psngValor As Single = 0

        Dim lngValorLSB As Integer = 0
        Dim lngValorMSB As Integer = 0
        Dim bytBuffer() As Byte

        Dim strAux As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' The Decimal value is narrowed to Single, which stores whole numbers exactly only up
            ' to 16,777,216, so a larger serial may be sent rounded.
            psngValor = Me.nUDSerial.Value
            ' The lines below read bytBuffer(0) to bytBuffer(3), so the conversion must leave at
            ' least four bytes in it.
            Call FunBln_Convert_FloatTo4Bytes(psngValor, bytBuffer)

            ' The bytes are paired into two 16-bit values and split again below, which puts
            ' bytBuffer(3) first and bytBuffer(0) last in the frame. For example, bytBuffer = {0,
            ' 0, 128, 63} gives MSB = 63*256+128 = 16256 and LSB = 0, so the payload is Chr(63),
            ' Chr(128), Chr(0), Chr(0).
            lngValorMSB = bytBuffer(3) * 256 + bytBuffer(2)
            lngValorLSB = bytBuffer(1) * 256 + bytBuffer(0)

            strValor = Chr(lngValorMSB \ 256) + Chr(lngValorMSB Mod 256) + Chr(lngValorLSB \ 256) + Chr(lngValorLSB Mod 256)
            ' The resulting frame is nine characters: ID, '@', two password bytes, code 18 and the
            ' four value bytes.
            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(18) + strValor

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendSD3000TrocaSerial

        End If

    End Sub
    ''' <summary>
    ''' Sends nUDZeroEscalaXS as command 1, using the same four-byte payload layout as
    ''' cmdEnviarSerial_Click, and tags the slot gcstAsyncOLSendCalibSD3000ZeroEscalaXS.
    ''' </summary>
    Private Sub cmdZeroEscalaXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroEscalaXS.Click
        '===========================================================================================
        'Rotina de comando "Ajuste Zero Escala XS" 
        '
        Dim lngIndex As Long = 0
        Dim strValor As String = ""
        Dim psngValor As Single = 0
        Dim strAux As String = ""

        Dim lngValorLSB As Integer = 0
        Dim lngValorMSB As Integer = 0
        Dim bytBuffer() As Byte

        ' A call with sender or e set to Nothing returns before anything is queued, so invoking
        ' this handler directly needs real arguments.
        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        If gintOnLineStatus And gcstOnlineState Then
            ' The control's Decimal value is narrowed to Single before conversion, so the device
            ' receives only Single precision.
            psngValor = Me.nUDZeroEscalaXS.Value
            Call FunBln_Convert_FloatTo4Bytes(psngValor, bytBuffer)

            lngValorMSB = bytBuffer(3) * 256 + bytBuffer(2)
            lngValorLSB = bytBuffer(1) * 256 + bytBuffer(0)

            strValor = Chr(lngValorMSB \ 256) + Chr(lngValorMSB Mod 256) + Chr(lngValorLSB \ 256) + Chr(lngValorLSB Mod 256)

            ' Here the slot is appended only after the payload is built, so a failure in the
            ' conversion leaves the queue unchanged.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(1) + strValor

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibSD3000ZeroEscalaXS

        End If

    End Sub
    ''' <summary>
    ''' Sends a fixed value of 0 rather than a control value as command 9, tagged
    ''' gcstAsyncOLSendCalibSD3000VC1DA.
    ''' </summary>
    Private Sub cmdVC1DA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVC1DA.Click
        '===========================================================================================
        'Rotina de comando "Ajuste V.C.1 D/A Out" 
        '

        Dim lngIndex As Long = 0
        Dim strValor As String = ""
        Dim psngValor As Single = 0
        Dim strAux As String = ""

        Dim lngValorLSB As Integer = 0
        Dim lngValorMSB As Integer = 0
        Dim bytBuffer() As Byte

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        If gintOnLineStatus And gcstOnlineState Then
            ' Zero goes through the float conversion so that the payload keeps the same four-byte
            ' layout and byte order as the other value commands.
            psngValor = 0
            Call FunBln_Convert_FloatTo4Bytes(psngValor, bytBuffer)

            lngValorMSB = bytBuffer(3) * 256 + bytBuffer(2)
            lngValorLSB = bytBuffer(1) * 256 + bytBuffer(0)

            strValor = Chr(lngValorMSB \ 256) + Chr(lngValorMSB Mod 256) + Chr(lngValorLSB \ 256) + Chr(lngValorLSB Mod 256)

            ' As in the zero-scale handler, the queue grows only once the payload is ready.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(9) + strValor

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibSD3000VC1DA

        End If

    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Sends nUDSpanEscalaXS as command 2, the span counterpart of the code 1 zero command, and
    ''' tags the slot gcstAsyncOLSendCalibSD3000SpanEscalaXS.
    ''' </summary>
    Private Sub cmdSpanEscalaXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanEscalaXS.Click
        '===========================================================================================
        'Rotina de comando "Ajuste Span Escala" 
        '

        Dim lngIndex As Long = 0
        Dim strValor As String = ""
        Dim psngValor As Single = 0
        Dim strAux As String = ""

        Dim lngValorLSB As Integer = 0
        Dim lngValorMSB As Integer = 0
        Dim bytBuffer() As Byte

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        If gintOnLineStatus And gcstOnlineState Then
            ' The Decimal value is narrowed to Single in the same way as the serial, so fractional
            ' calibration values keep only Single precision.
            psngValor = Me.nUDSpanEscalaXS.Value
            Call FunBln_Convert_FloatTo4Bytes(psngValor, bytBuffer)

            lngValorMSB = bytBuffer(3) * 256 + bytBuffer(2)
            lngValorLSB = bytBuffer(1) * 256 + bytBuffer(0)

            strValor = Chr(lngValorMSB \ 256) + Chr(lngValorMSB Mod 256) + Chr(lngValorLSB \ 256) + Chr(lngValorLSB Mod 256)

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Only the code byte, 2 here, separates this frame from the zero-scale frame; the
            ' header and payload layout are identical.
            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(2) + strValor

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibSD3000SpanEscalaXS

        End If

    End Sub
    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Span RTD 700ohms" 
        '

    End Sub

    ''' <summary>
    ''' Queues command 23 with two zero payload bytes and no CommandIndex, behind the same online
    ''' check as the other handlers.
    ''' </summary>
    Private Sub cmdSpanSAnalogicaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '===========================================================================================
        'Rotina de comando "Ajuste Entrada Analogica de Tensão" 
        '

        Dim lngIndex As Long = 0
        Dim strAux As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux = Chr(gbytID) + "@" + Chr(gintSenhaCalibSD3000 \ 256) + Chr(gintSenhaCalibSD3000 Mod 256) + Chr(23) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strAux
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

        End If

    End Sub
    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
