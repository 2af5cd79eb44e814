' Queues a password command for DM310 calibration, and keeps the calibration form's captions and
' title in the current language. The password routine checks that no polling is running and that
' the online bit is set. It then checks the typed value, stores it in gintSenhaCalibDM310 and
' appends a framed command to the global gAsyncCmmdSend queue for later sending. Closing the form
' restores the main menu state and clears the calibration bit in gintOnLineStatus. Every caption
' is looked up with GetStrings using a base index plus the gintLanguage offset.
Imports System.IO.Ports
Imports System.Threading
Imports System.Threading.Thread
Imports VB = Microsoft.VisualBasic

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler is wired to txtSpan88mV.TextChanged and has an empty body, so editing that box
    ''' triggers nothing here.
    ''' </summary>
    Private Sub txtSpan_pwm_TextChanged(sender As Object, e As System.EventArgs) Handles txtSpan88mV.TextChanged

    End Sub

#Region "DM310-V1"
    ''' <summary>
    ''' Reads a password and queues one calibration-password frame. It exits without queuing if
    ''' polling is active, if the device is offline, or if the password is invalid.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lngFileSize As Long = 0
        Dim strData As String

        strData = ""
        ' While polling is active, the user sees message 133 and nothing is queued.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A bitmask test: a nonzero result of And with gcstOnlineState means online. When offline,
        ' the routine ends silently.
        If (gintOnLineStatus And gcstOnlineState) Then
            'ONLINE
            Dim zzz As Integer
            Dim passw As Integer
            Dim temp As Integer
            Dim senha As String
            Dim aux As String
            Dim aux_ As String

            aux = ""
            aux_ = ""

            zzz = 0
            passw = 0
            temp = 0
            senha = ""

            getPassword(aux_)

            If IsNumeric(aux_) Then
                ' The value must lie between 0 and Short.MaxValue (32767), so it fits in two bytes
                ' with the high byte at most 127. CDbl accepts fractions, so an entry like "12.5"
                ' passes this test and is rounded when it is assigned to the Integer passw.
                If CDbl(aux_) <= Short.MaxValue And CDbl(aux_) >= 0 Then
                    passw = aux_
                    ' Packs the password as two characters, high byte first. For example, 1000
                    ' gives 1000 \ 256 = 3 and 1000 Mod 256 = 232, so the result is Chr(3) +
                    ' Chr(232).
                    senha = Chr(passw \ 256) + Chr(passw Mod 256)
                    gintSenhaCalibDM310 = passw
                Else
                    ' On a rejected entry, the stored password is reset to 0 before the warning
                    ' (message 250) is shown, so no stale password remains.
                    gintSenhaCalibDM310 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    aux_ = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibDM310 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                aux_ = String.Empty
                Exit Sub
            End If
            ' Appends to the queue. The new index is UBound + 1, and ReDim Preserve grows the
            ' array by one while keeping the pending entries. With three entries (UBound 2), the
            ' new command goes at index 3.
            lngFileSize = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngFileSize)
            ' The frame is seven characters: the device ID byte, "@", the two password bytes, and
            ' three zero bytes.
            strData = Chr(gbytID) + "@" + senha + Chr(0) + Chr(0) + Chr(0)
            gAsyncCmmdSend(lngFileSize).Buffer = strData
            gAsyncCmmdSend(lngFileSize).TimeOut = 1000
            ' CommandIndex tags the entry with gcstAsyncOLSendSenhaCalibDM310, which identifies
            ' this queued command as the DM310 calibration password.
            gAsyncCmmdSend(lngFileSize).CommandIndex = gcstAsyncOLSendSenhaCalibDM310
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Closing the form hands the calibration menu item back to frmMain.sub_AjustaMenuToolBar.
    ''' </summary>
    Private Sub frmGeneralCalibration_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' And Not clears only the calibration bit, so the online bit and any other flags stay as
        ' they were.
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLCalibration)
    End Sub

    ''' <summary>
    ''' Sets every caption from the string table. Each index is a fixed base plus gintLanguage, so
    ''' changing gintLanguage and calling this again relabels the whole form. Some captions add
    ''' fixed text after the looked-up word, such as the channel names.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmGeneralCalibration()
        cmdSalvar.Text = GetStrings(36 + gintLanguage)
        cmdResetCalib.Text = GetStrings(235 + gintLanguage)
        cmdOk.Text = GetStrings(3 + gintLanguage)
        gbCalibracao.Text = GetStrings(236 + gintLanguage)
        tabGeral.Text = GetStrings(237 + gintLanguage)
        ' The PT100 tab titles are literal and stay the same in every language.
        tabPT100.Text = "PT100"
        tabCorrente.Text = GetStrings(238 + gintLanguage)
        tabPT100_1.Text = "PT100"
        tabArquivo.Text = GetStrings(239 + gintLanguage)
        gbEscala.Text = GetStrings(240 + gintLanguage)
        gbSaidaAnalogica.Text = GetStrings(241 + gintLanguage)
        gbTRefAD.Text = GetStrings(242 + gintLanguage)
        gbTemp.Text = GetStrings(243 + gintLanguage)
        gbEscalaCorrente20mV.Text = GetStrings(244 + gintLanguage) & " Corrente 20mA"
        gbEscala5V.Text = GetStrings(244 + gintLanguage) & " 5V"
        gbEscala10V.Text = GetStrings(244 + gintLanguage) & " 10 V"
        gbEscalaPT100.Text = GetStrings(244 + gintLanguage) & " PT-100"
        gbEscalaPT100350mV.Text = GetStrings(244 + gintLanguage) & " PT-100 350mV"
        gbCorrPT100mAC1.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C1"
        gbCorrPT100mAC2.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C2"
        gbCorrPT100mAC3.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C3"
        gbCorrPT100mAC4.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C4"
        gbCorrPT100mAC5.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C5"
        gbCorrPT100mAC6.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C6"
        gbCorrPT100mAC7.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C7"
        gbCorrPT100mAC8.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C8"
        gbCorrPT100mAC9.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C9"
        gbCorrPT100mAC10.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C10"
        gbCorrPT100mAC11.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C11"
        gbCorrPT100mAC12.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C12"
        gbCorrPT100mAC13.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C13"
        gbCorrPT100mAC14.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C14"
        gbCorrPT100mAC15.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C15"
        gbCorrPT100mAC16.Text = GetStrings(238 + gintLanguage) & " PT-100 mA-C16"

        ' Each channel caption joins two looked-up strings (244 and 238) with a space, then adds a
        ' fixed "20mA - Cn" suffix.
        gbEscalaCorrente20mV_C1.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C1"
        gbEscalaCorrente20mV_C2.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C2"
        gbEscalaCorrente20mV_C3.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C3"
        gbEscalaCorrente20mV_C4.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C4"
        gbEscalaCorrente20mV_C5.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C5"
        gbEscalaCorrente20mV_C6.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C6"
        gbEscalaCorrente20mV_C7.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C7"
        gbEscalaCorrente20mV_C8.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C8"
        gbEscalaCorrente20mV_C9.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C9"
        gbEscalaCorrente20mV_C10.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C10"
        gbEscalaCorrente20mV_C11.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C11"
        gbEscalaCorrente20mV_C12.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C12"
        gbEscalaCorrente20mV_C13.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C13"
        gbEscalaCorrente20mV_C14.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C14"
        gbEscalaCorrente20mV_C15.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C15"
        gbEscalaCorrente20mV_C16.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C16"

        ' The sixteen span buttons get the literal "Span", which is not taken from the string
        ' table.
        cmdSpanCorrente_20mA_C1.Text = "Span"
        cmdSpanCorrente_20mA_C2.Text = "Span"
        cmdSpanCorrente_20mA_C3.Text = "Span"
        cmdSpanCorrente_20mA_C4.Text = "Span"
        cmdSpanCorrente_20mA_C5.Text = "Span"
        cmdSpanCorrente_20mA_C6.Text = "Span"
        cmdSpanCorrente_20mA_C7.Text = "Span"
        cmdSpanCorrente_20mA_C8.Text = "Span"
        cmdSpanCorrente_20mA_C9.Text = "Span"
        cmdSpanCorrente_20mA_C10.Text = "Span"
        cmdSpanCorrente_20mA_C11.Text = "Span"
        cmdSpanCorrente_20mA_C12.Text = "Span"
        cmdSpanCorrente_20mA_C13.Text = "Span"
        cmdSpanCorrente_20mA_C14.Text = "Span"
        cmdSpanCorrente_20mA_C15.Text = "Span"
        cmdSpanCorrente_20mA_C16.Text = "Span"

        gbZeroPT100.Text = GetStrings(244 + gintLanguage) & " PT-100"
        ' Zero and span buttons here are also literal, except cmdCorrentePT100_1, which uses
        ' string 78.
        cmdZeroPT100_1.Text = "Zero"
        gbEscalaPT620mV.Text = GetStrings(244 + gintLanguage) & " PT-100 620mV"
        gbSpanPT100Linha.Text = GetStrings(244 + gintLanguage) & " PT-100 75mV - Linha"
        cmdSpanPT100_1_Linha.Text = "Span"
        gbCurrPT100.Text = GetStrings(238 + gintLanguage) & " PT-100 para 700 graus"
        cmdCorrentePT100_1.Text = GetStrings(78 + gintLanguage)

        gbArquivo.Text = GetStrings(245 + gintLanguage)
        cmdAbrir.Text = GetStrings(34 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        lblTam.Text = GetStrings(246 + gintLanguage) & " (Bytes)"
        lblArquivoCriado.Text = GetStrings(247 + gintLanguage)
        lblArquivoMod.Text = GetStrings(248 + gintLanguage)
        lblArquiAcess.Text = GetStrings(249 + gintLanguage)

        Dim IntTipoRegAtu As Integer
        Dim strEqui As String
        IntTipoRegAtu = 0
        strEqui = ""

        ' Sub_GetIDandNomeEqui is called with IntTipoRegAtu and strEqui. The Select that follows
        ' reads IntTipoRegAtu to pick the title suffix.
        Call Sub_GetIDandNomeEqui(IntTipoRegAtu, strEqui)

        Select Case IntTipoRegAtu

            ' Type codes 1, 5 and 6 each give title 236 followed by their model text.
            Case 1 'DM310-V1
                Me.Text = GetStrings(236 + gintLanguage) & " DM310/V1"
            Case 5 'DM310-16-V2
                Me.Text = GetStrings(236 + gintLanguage) & " DM310-16/V2"
            Case 6 'DM310-V2
                Me.Text = GetStrings(236 + gintLanguage) & " DM310/V2"
            ' For any other type code, Me.Text keeps its previous value.
            Case Else

        End Select

    End Sub

End Class
