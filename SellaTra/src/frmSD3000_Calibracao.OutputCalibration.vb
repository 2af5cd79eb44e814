' Event handlers for a device calibration form. Apart from the reset and close buttons, each
' handler builds one command frame and appends it to the shared array gAsyncCmmdSend, but only
' while gintOnLineStatus has the olsOnLine bit set. A frame is the device ID byte (gbytID), the
' character "@", the two bytes of gintSenhaCalibSD3000 (high byte first), a one-byte command code,
' and then the value bytes. These handlers only fill the Buffer, TimeOut and, where set,
' CommandIndex of the new entry; none of them transmits anything or waits for a reply. When the
' device is offline, a click does nothing and gives no feedback.
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Comm
Partial Public Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for confirmation, then clears the 13 result text boxes and resets their background
    ''' colours. No command is queued, so this only resets what the form shows, not the calibration
    ''' stored in the device.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click

        Dim resp As DialogResult = New DialogResult()
        resp = MessageBox.Show("Deseja realmente resetar a calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Setting Text to Nothing leaves each box empty; the colour reset below clears whatever
        ' highlight was applied earlier.
        If resp = Windows.Forms.DialogResult.Yes Then
            txtZeroAD1.Text = Nothing
            txtSpanAD1.Text = Nothing
            txtZeroCurr20mA.Text = Nothing
            txtSpanCurr20mA.Text = Nothing
            txtSaidaCurr1.Text = Nothing
            txtSaidaCurr2.Text = Nothing
            txtZeroEscalaXS.Text = Nothing
            txtSpanEscalaXS.Text = Nothing
            txtZeroEscalaRS.Text = Nothing
            txtSpanEscalaRS.Text = Nothing
            txtVC1DA_Out.Text = Nothing
            txtVC4DA_Out.Text = Nothing
            txtVC3DA_Out.Text = Nothing
            ' SystemColors.Control is the neutral colour, so no box still looks marked as
            ' calibrated after a reset.
            txtZeroAD1.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD1.BackColor = System.Drawing.SystemColors.Control
            txtZeroCurr20mA.BackColor = System.Drawing.SystemColors.Control
            txtSpanCurr20mA.BackColor = System.Drawing.SystemColors.Control
            txtSaidaCurr1.BackColor = System.Drawing.SystemColors.Control
            txtSaidaCurr2.BackColor = System.Drawing.SystemColors.Control
            txtZeroEscalaXS.BackColor = System.Drawing.SystemColors.Control
            txtSpanEscalaXS.BackColor = System.Drawing.SystemColors.Control
            txtZeroEscalaRS.BackColor = System.Drawing.SystemColors.Control
            txtSpanEscalaRS.BackColor = System.Drawing.SystemColors.Control
            txtVC1DA_Out.BackColor = System.Drawing.SystemColors.Control
            txtVC4DA_Out.BackColor = System.Drawing.SystemColors.Control
            txtVC3DA_Out.BackColor = System.Drawing.SystemColors.Control
        ElseIf resp = Windows.Forms.DialogResult.No Then
            ' With YesNo buttons the dialog can only return Yes or No, so this branch just leaves
            ' without changing anything.
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Only closes the form. It neither queues a command nor removes entries already appended to
    ''' gAsyncCmmdSend.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub
#Region "Botões de ajuste e calibração"

#Region "Ajuste do sinal de Saída Analógica"



#Region "Ajuste de Corrente 20mA"

    ''' <summary>
    ''' Queues command code 14 with two zero value bytes instead of four, so the frame is seven
    ''' characters long. No CommandIndex is assigned, so the entry keeps that field's default value.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(sender As Object, e As System.EventArgs)

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            intHigh = 0

            ' UBound plus one is the first free slot. ReDim Preserve grows the array by exactly
            ' one element and keeps every command already queued, so clicks made before the queue
            ' is drained pile up in order.
            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)
            strValueBytes = Chr(0) & Chr(0)

            ' The password is split into high and low bytes by integer division and Mod 256. For
            ' example, 1234 gives Chr(4) then Chr(210), because 4 * 256 + 210 = 1234. This only
            ' fits in two bytes for values from 0 to 65535.
            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(14) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000

        End If

    End Sub

#End Region


#End Region

    Private Sub txtZeroSaidaAna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


#Region "Ajuste da Escala Feet, Bar, PSI, MPa de Exibição"

    ''' <summary>
    ''' Sends the value of nUDZeroEscalaRS as the zero point of the display scale, using command
    ''' code 3.
    ''' </summary>
    Private Sub cmdZeroEscalaRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroEscalaRS.Click
        Dim bytValues() As Byte = Nothing

        ' These guards make a direct call with Nothing arguments a no-op; a real button click
        ' always supplies both.
        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        ' This is a bitwise And on the status flags. The block runs whenever the olsOnLine bit is
        ' set, whatever other bits are also set.
        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh, intLow As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            ' NumericUpDown.Value is a Decimal and is narrowed to Single here, so any precision
            ' beyond what Single can hold is lost before the value is encoded.
            fltValue = nUDZeroEscalaRS.Value
            Call FunBln_Convert_FloatTo4Bytes(fltValue, bytValues)

            ' The four bytes are regrouped into two 16-bit halves: intHigh from array indexes 3
            ' and 2, intLow from indexes 1 and 0. If the array holds 10000.0 as 00 40 1C 46 (index
            ' 0 to 3), then intHigh = 70 * 256 + 28 = 17948 and intLow = 64 * 256 + 0 = 16384.
            intHigh = (bytValues(3) * 256) + bytValues(2)
            intLow = (bytValues(1) * 256) + bytValues(0)

            ' Splitting each half back into bytes puts array index 3 first and index 0 last, so
            ' the frame carries the bytes in the reverse of the array's order. In the example
            ' above that is 46 1C 40 00.
            strValueBytes = Chr(intHigh \ 256) & Chr(intHigh Mod 256) & Chr(intLow \ 256) & Chr(intLow Mod 256)

            ' The new slot is allocated only after the value bytes are built. If the conversion
            ' above throws, the queue is left unchanged.
            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            ' Command code 3 marks this frame as the display-scale zero; the four value bytes
            ' follow it.
            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(3) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            ' CommandIndex tags the entry with its purpose, since the raw Buffer alone does not
            ' say which calibration step the entry belongs to.
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalibZero_EscalaRS

        End If
    End Sub

    ''' <summary>
    ''' Same steps as the scale zero handler, but it reads nUDSpanEscalaRS and uses command code 4
    ''' with the CalibSpan_EscalaRS tag.
    ''' </summary>
    Private Sub cmdSpanEscalaRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanEscalaRS.Click
        Dim bytValues() As Byte = Nothing

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh, intLow As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            fltValue = nUDSpanEscalaRS.Value
            Call FunBln_Convert_FloatTo4Bytes(fltValue, bytValues)

            intHigh = (bytValues(3) * 256) + bytValues(2)
            intLow = (bytValues(1) * 256) + bytValues(0)

            strValueBytes = Chr(intHigh \ 256) & Chr(intHigh Mod 256) & Chr(intLow \ 256) & Chr(intLow Mod 256)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(4) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalibSpan_EscalaRS

        End If
    End Sub

#End Region


#End Region


#Region "Botões de calibração do Sinal Analógico"

#Region "Calibração de Corrente 20mA"

    ''' <summary>
    ''' Zero point of the 20 mA current input, command code 5. The value is fixed at 0.0, and a
    ''' Single zero encodes as four zero bytes, so the payload is always 00 00 00 00.
    ''' </summary>
    Private Sub cmdZeroCorr20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroCorr20mA.Click
        Dim bytValues() As Byte = Nothing

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh, intLow As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            ' The value is hard-coded rather than read from a control, so this frame never varies
            ' except for gbytID and the password.
            fltValue = 0.0
            Call FunBln_Convert_FloatTo4Bytes(fltValue, bytValues)

            intHigh = (bytValues(3) * 256) + bytValues(2)
            intLow = (bytValues(1) * 256) + bytValues(0)

            strValueBytes = Chr(intHigh \ 256) & Chr(intHigh Mod 256) & Chr(intLow \ 256) & Chr(intLow Mod 256)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(5) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalibZero_CURR20MA

        End If
    End Sub

    ''' <summary>
    ''' Span of the 20 mA current input, command code 6, tagged CalibSpan_CURR20MA. The value is
    ''' also fixed at 0.0, so this payload is four zero bytes as well; the command code alone tells
    ''' it apart from the zero command.
    ''' </summary>
    Private Sub cmdSpanCorr20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorr20mA.Click
        Dim bytValues() As Byte = Nothing

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh, intLow As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            fltValue = 0.0
            Call FunBln_Convert_FloatTo4Bytes(fltValue, bytValues)

            intHigh = (bytValues(3) * 256) + bytValues(2)
            intLow = (bytValues(1) * 256) + bytValues(0)

            strValueBytes = Chr(intHigh \ 256) & Chr(intHigh Mod 256) & Chr(intLow \ 256) & Chr(intLow Mod 256)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(6) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalibSpan_CURR20MA

        End If
    End Sub

#End Region

#Region "Calibração da Saída Analógica VC1"

    ''' <summary>
    ''' Zero of the first analog channel, command code 7, tagged CalibAD1ZERO. The value is fixed at
    ''' 0.0, so the payload is four zero bytes.
    ''' </summary>
    Private Sub cmdZeroAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroAD1.Click
        Dim bytValues() As Byte = Nothing

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh, intLow As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            fltValue = 0.0
            Call FunBln_Convert_FloatTo4Bytes(fltValue, bytValues)

            intHigh = (bytValues(3) * 256) + bytValues(2)
            intLow = (bytValues(1) * 256) + bytValues(0)

            strValueBytes = Chr(intHigh \ 256) & Chr(intHigh Mod 256) & Chr(intLow \ 256) & Chr(intLow Mod 256)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(7) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalibAD1ZERO
        End If
    End Sub

    ''' <summary>
    ''' Span of the first analog channel, command code 8, tagged CalibAD1SPAN. This is the only
    ''' handler here that sends a fixed non-zero value.
    ''' </summary>
    Private Sub cmdSpanAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanAD1.Click
        Dim bytValues() As Byte = Nothing

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh, intLow As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            ' 10000.0 is exactly representable as a Single, so the four bytes sent are always the
            ' same (46 1C 40 00 in the byte-order example above).
            fltValue = 10000.0
            Call FunBln_Convert_FloatTo4Bytes(fltValue, bytValues)

            intHigh = (bytValues(3) * 256) + bytValues(2)
            intLow = (bytValues(1) * 256) + bytValues(0)

            strValueBytes = Chr(intHigh \ 256) & Chr(intHigh Mod 256) & Chr(intLow \ 256) & Chr(intLow Mod 256)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(8) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalibAD1SPAN
        End If
    End Sub

#End Region

#Region "Calibração da Saída Analógica VC2"

    ''' <summary>
    ''' Command code 11, tagged CalDA2, with a fixed 0.0 value, so the payload is four zero bytes.
    ''' This method has no Handles clause, so it runs only if it is wired to an event elsewhere.
    ''' </summary>
    Private Sub cmdVC2DA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bytValues() As Byte = Nothing

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh, intLow As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            fltValue = 0.0
            Call FunBln_Convert_FloatTo4Bytes(fltValue, bytValues)

            intHigh = (bytValues(3) * 256) + bytValues(2)
            intLow = (bytValues(1) * 256) + bytValues(0)

            strValueBytes = Chr(intHigh \ 256) & Chr(intHigh Mod 256) & Chr(intLow \ 256) & Chr(intLow Mod 256)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(11) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalDA2
        End If
    End Sub

#End Region

#Region "Calibração da Saída Analógica VC3"

    ''' <summary>
    ''' Command code 12, tagged CalDA3, with a fixed 0.0 value. By its Handles clause it runs on
    ''' cmdVC4DA.Click.
    ''' </summary>
    Private Sub cmdVC3DA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVC4DA.Click
        Dim bytValues() As Byte = Nothing

        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim intHigh, intLow As Integer
            Dim fltValue As Single = 0.0
            Dim strValueBytes As String = ""

            fltValue = 0.0
            Call FunBln_Convert_FloatTo4Bytes(fltValue, bytValues)

            intHigh = (bytValues(3) * 256) + bytValues(2)
            intLow = (bytValues(1) * 256) + bytValues(0)

            strValueBytes = Chr(intHigh \ 256) & Chr(intHigh Mod 256) & Chr(intLow \ 256) & Chr(intLow Mod 256)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(12) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalDA3
        End If
    End Sub

#End Region

#Region "Calibração da Saída PT100"

    ''' <summary>
    ''' PT100 zero, command code 13. The four zero value bytes are written literally instead of
    ''' going through the float conversion; the result is the same bytes as encoding 0.0.
    ''' </summary>
    Private Sub cmdZeroPT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim strValueBytes As String = ""


            strValueBytes = Chr(0) & Chr(0) & Chr(0) & Chr(0)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(13) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalZeroPT100

        End If
    End Sub

    ''' <summary>
    ''' PT100 span, command code 14, tagged CalSpanPT100, again with four literal zero bytes. Like
    ''' the zero handler it has no Handles clause.
    ''' </summary>
    Private Sub cmdSpanPT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim strValueBytes As String = ""


            strValueBytes = Chr(0) & Chr(0) & Chr(0) & Chr(0)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(14) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalSpanPT100

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Current output 1, command code 15, tagged CalOP_CURR1, with four literal zero bytes. This is
    ''' the highest command code used in the form.
    ''' </summary>
    Private Sub cmdSaidaCurr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaidaCurr1.Click
        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lngLastIndex As Long = 0
        Dim strSend As String = ""

        If (gintOnLineStatus And eOnLineStatus.olsOnLine) Then

            '*** Para normal operation *****
            Dim strValueBytes As String = ""


            strValueBytes = Chr(0) & Chr(0) & Chr(0) & Chr(0)

            lngLastIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngLastIndex)

            strSend = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(15) & strValueBytes

            gAsyncCmmdSend(lngLastIndex).Buffer = strSend
            gAsyncCmmdSend(lngLastIndex).TimeOut = 1000
            gAsyncCmmdSend(lngLastIndex).CommandIndex = eAsyncCmmd.CalOP_CURR1

        End If
    End Sub

#End Region

End Class
