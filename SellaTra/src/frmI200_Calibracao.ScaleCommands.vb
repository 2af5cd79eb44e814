' Calibration-window handlers that turn button clicks into device commands by appending entries to
' the shared array gAsyncCmmdSend, each with a timeout of 1000 and a CommandIndex naming the
' operation. A handler adds nothing when the gcstOnlineState bit of gintOnLineStatus is clear.
' Every frame built here has the same layout: gbytID as one character, "@", gintSenhaCalibI200 as
' high then low byte, one command-code character, then two data bytes. Fixed calibration points
' send two zero data bytes, while the serial, analog-output zero and PT100 temperature handlers
' first check a form input and pack it into those two bytes. Entries are appended in click order,
' so the array holds commands in the order the buttons were pressed.
Option Strict Off
Option Explicit On
Partial Public Class frmI200_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Calibration Functions"
    ''' <summary>
    ''' Builds command code 7 with two zero data bytes under CommandIndex
    ''' gcstAsyncOLSendCalibI200ZeroCorrente_20mA. Here CommandIndex is set before Buffer and
    ''' TimeOut, but all three go into the same new entry, so the order has no effect.
    ''' </summary>
    Private Sub cmdZeroCorrente_20mA_C1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)
        Dim i As Long
        Dim sTMP As String = ""

        ' The And isolates the gcstOnlineState bit. When it is clear, the click returns silently
        ' without a message and without adding an entry.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        Dim vComponent As Integer
        Dim vValue As Single
        Dim vHexStr As String = ""

        ' ZERO C1
        vComponent = 0

        ' One past UBound is a new last slot, and ReDim Preserve keeps the entries already in the
        ' array. UBound requires gAsyncCmmdSend to be dimensioned already.
        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200ZeroCorrente_20mA

        ' The two data bytes are both zero because this calibration point carries no value.
        vHexStr = Chr(0) & Chr(0)
        ' The value is split by \ 256 for the high byte and Mod 256 for the low byte. For example,
        ' 4660 becomes characters 18 and 52, since 18*256+52 = 4660. Chr(7) is the command code.
        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(7) & _
          vHexStr
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000
    End Sub

    ''' <summary>
    ''' Appends command code 8 with zero data bytes under gcstAsyncOLSendCalibI200Span10V. The frame
    ''' layout matches the other fixed calibration points.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdSpan10V.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(8) & _
          Chr(0) & Chr(0)
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200Span10V
    End Sub

    ''' <summary>
    ''' Appends command code 9 with zero data bytes under gcstAsyncOLSendCalibI200Span5V.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdSpan5V.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(9) & _
          Chr(0) & Chr(0)
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200Span5V
    End Sub

    ''' <summary>
    ''' Appends command code 10 with zero data bytes under CommandIndex
    ''' gcstAsyncOLSendCalibI200Span75mV.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdSpan88mV.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(10) & _
          Chr(0) & Chr(0)
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200Span75mV
    End Sub

    ''' <summary>
    ''' Appends command code 12 with zero data bytes under CommandIndex
    ''' gcstAsyncOLSendCalibI200Span35mV.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdSpan44mV.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(12) & _
          Chr(0) & Chr(0)
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200Span35mV
    End Sub

    ''' <summary>
    ''' Appends command code 11 with zero data bytes under gcstAsyncOLSendCalibI200Span75mV_Bipolar.
    ''' </summary>
    Private Sub cmdSpanEscala_75mV_Bipolar_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdSpanEscala_75mV_Bipolar.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(11) & _
          Chr(0) & Chr(0)
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200Span75mV_Bipolar
    End Sub

    ''' <summary>
    ''' Appends command code 17 with zero data bytes under CommandIndex
    ''' gcstAsyncOLSendCalibI200SpanPT100_700C.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(17) & _
          Chr(0) & Chr(0)
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200SpanPT100_700C
    End Sub

    ''' <summary>
    ''' One click appends two consecutive entries. The first is code 16 under
    ''' gcstAsyncOLSendCalibI200ZeroPT100_C1, and the second is code 18 under
    ''' gcstAsyncOLSendCalibI200ZeroPT100_Linha_C1, both with zero data bytes.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        ' ZERO C1
        Dim iX As Integer

        ' Each pass grows the array by one, so the iX = 1 entry always sits directly before the iX
        ' = 2 entry. The single online check above covers both entries.
        For iX = 1 To 2
            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            ' encapsulation
            ' Encapsulation is either the array of bytes or the string    
            ' Send standard command header

            If iX = 1 Then
                gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200ZeroPT100_C1
            Else
                gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200ZeroPT100_Linha_C1
            End If


            If iX = 1 Then
                sTMP = Chr(gbytID) & _
                                          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(16) & _
                                          Chr(0) & Chr(0)
                gAsyncCmmdSend(i).Buffer = sTMP

                gAsyncCmmdSend(i).TimeOut = 1000
            Else
                sTMP = Chr(gbytID) & _
                                          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(18) & _
                                          Chr(0) & Chr(0)
                gAsyncCmmdSend(i).Buffer = sTMP

                gAsyncCmmdSend(i).TimeOut = 1000
            End If
        Next
    End Sub

    ''' <summary>
    ''' The body is empty, so this event builds no command.
    ''' </summary>
    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs)
    End Sub

#End Region

    ''' <summary>
    ''' Reading the serial is handed entirely to MDC_SubSendCmd11. This handler makes no online
    ''' check and adds no entry of its own.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' Packs the nUDSerial value into the two data bytes after command code 25 and appends the
    ''' entry under gcstAsyncOLSendI200TrocaSerial.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        Dim vValue As Single
        Dim vHexStr As String = ""

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)

        ' The serial is split into high and low bytes. For example, 1000 becomes Chr(3) and
        ' Chr(232), because 3*256+232 = 1000.
        sTMP = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(25) & Chr(CInt(CType(nUDSerial.Value, Long) \ 256)) & Chr(CInt(nUDSerial.Value Mod 256))
        gAsyncCmmdSend(i).Buffer = sTMP
        gAsyncCmmdSend(i).TimeOut = 1000
        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendI200TrocaSerial
    End Sub

    ''' <summary>
    ''' Reads a whole number from txtZeroSaidaAna and sends it as two data bytes after command code
    ''' 20, under gcstAsyncOLSendCalibI200ZeroSaidaAnalogica.
    ''' </summary>
    Private Sub cmdZeroSaidaAnalogica_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdZeroSaidaAnalogica.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        Dim vValue As Single
        Dim vHexStr As String = ""

        ' Empty or non-numeric text shows message GetStrings(250 + gintLanguage) and returns
        ' before the array is touched.
        If (txtZeroSaidaAna.Text.Length > 0) Then

            If (IsNumeric(txtZeroSaidaAna.Text)) Then
                ' CInt rounds the text to a whole number. For example, "12.6" becomes 13, and the
                ' Single vValue then holds 13.
                vValue = CInt(txtZeroSaidaAna.Text)
                ' The value is split into high and low bytes. For example, 300 gives Chr(1) &
                ' Chr(44), since 1*256+44 = 300.
                vHexStr = Chr(CInt(vValue \ 256)) & Chr(CInt(vValue Mod 256))
            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        Else
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)

        ' Command code 20 is followed by the two bytes packed from the text box.
        sTMP = Chr(gbytID) & _
            "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(20) & _
            vHexStr
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200ZeroSaidaAnalogica
    End Sub

    ''' <summary>
    ''' Sends the temperature typed in txtPT100_1Temp_In as two data bytes after command code 24,
    ''' under gcstAsyncOLSendCalibI200PT100Temp.
    ''' </summary>
    Private Sub cmdPT100_1Temp_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            Exit Sub
        End If

        Dim vTempHex As Integer
        Dim vTemp As Single = 0S
        Dim vHex As String = ""

        vTempHex = 0

        ' Empty or non-numeric input shows message GetStrings(250 + gintLanguage) and returns with
        ' no entry added. The output box also keeps its text in that case.
        If txtPT100_1Temp_In.Text.Length > 0 Then

            If Not (IsNumeric(txtPT100_1Temp_In.Text)) Then
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            vTemp = CSng(txtPT100_1Temp_In.Text)

            ' The temperature is sent in tenths of a unit: 25.3 becomes 253 and then bytes 0 and
            ' 253. CInt rounds, so digits beyond the first decimal are lost.
            ' A negative temperature goes as its 16-bit two's complement: -1.0 is bytes 255 and 246.
            vTemp *= 10
            vTempHex = CInt(vTemp)
            vHex = Chr((vTempHex And &HFFFF) \ 256) & Chr((vTempHex And &HFFFF) Mod 256)
        Else
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)

        ' Command code 24 is followed by the two temperature bytes built above.
        sTMP = Chr(gbytID) & _
            "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(24) & _
            vHex

        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200PT100Temp

        ' The output box is cleared only after the entry has been appended. The early exits above
        ' leave it unchanged.
        txtPT100_1Temp_Out.Text = String.Empty


    End Sub

    ''' <summary>
    ''' The body is empty, so no command is built for this event.
    ''' </summary>
    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Appends command code 21 with zero data bytes under gcstAsyncOLSendCalibI200SpanSAnaCorrente.
    ''' </summary>
    Private Sub cmdSpanSAnaCorrente_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles cmdSpanSAnaCorrente.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(21) & _
          Chr(0) & Chr(0)
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200SpanSAnaCorrente

    End Sub

    ''' <summary>
    ''' The body is empty, so editing this box does not queue or validate anything.
    ''' </summary>
    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtSpanPT100_700mV.TextChanged

    End Sub

    ''' <summary>
    ''' Uses the same steps as cmdZeroSaidaAnalogica_Click, but reads txtZeroSaidaAnatensao and uses
    ''' command code 22 under gcstAsyncOLSendCalibI200ZeroSaidaAnatensao.
    ''' </summary>
    Private Sub cmdZeroSaidaAnalogicaTensao_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles cmdZeroSaidaAnalogicaTensao.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        Dim vValue As Single
        Dim vHexStr As String = ""

        ' Empty or non-numeric text shows the same message and adds no entry.
        If (txtZeroSaidaAnatensao.Text.Length > 0) Then
            If (IsNumeric(txtZeroSaidaAnatensao.Text)) Then
                vValue = CInt(txtZeroSaidaAnatensao.Text)
                ' For example, "512" becomes Chr(2) & Chr(0), since 2*256+0 = 512.
                vHexStr = Chr(CInt(vValue \ 256)) & Chr(CInt(vValue Mod 256))
            Else
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        Else
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)

        ' Command code 22 is followed by the two bytes packed from txtZeroSaidaAnatensao.
        sTMP = Chr(gbytID) & _
            "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(22) & _
            vHexStr
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200ZeroSaidaAnatensao
    End Sub

    ''' <summary>
    ''' Appends command code 23 with zero data bytes under gcstAsyncOLSendCalibI200SpanSAnaTensao.
    ''' </summary>
    Private Sub cmdSpanSAnalogicaTensao_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles cmdSpanSAnalogicaTensao.Click

        Dim i As Long
        Dim sTMP As String = ""

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' encapsulation
        ' Encapsulation is either the array of bytes or the string    
        ' Send standard command header

        sTMP = Chr(gbytID) & _
          "@" & Chr(gintSenhaCalibI200 \ 256) & Chr(gintSenhaCalibI200 Mod 256) & Chr(23) & _
          Chr(0) & Chr(0)
        gAsyncCmmdSend(i).Buffer = sTMP

        gAsyncCmmdSend(i).TimeOut = 1000

        gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200SpanSAnaTensao
    End Sub

    ''' <summary>
    ''' The body is empty, so text changes here have no effect.
    ''' </summary>
    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The body is empty, so text changes here have no effect.
    ''' </summary>
    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
