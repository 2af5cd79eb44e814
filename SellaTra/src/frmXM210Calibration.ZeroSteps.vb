' Runs the zero step of an XM210 calibration over the device link and records the finished
' calibration in the AD logger. FunBln_DM310_CalibrarZero sends a fixed sequence of five
' password-protected commands. It decodes a signed 16-bit AD reading from each reply, writes it
' into one of four zero text boxes, and colours that box DefColorOK or DefColorError against a
' per-range limit. passDataADLogger later reads those boxes together with the span, current and
' PT100 boxes on the form. It stops without logging if any box is empty, so the readings must
' exist first, and the box colours decide the overall VERDE or VERMELHO verdict.
Imports System.Threading
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Comm
Imports System.data.OleDb

Partial Public Class frmXM210Calibration
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Passa os dados da calibração para o banco de dados ADLogger.
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub passDataADLogger()

    ' Holds the operator's verdict sent to the logger: 1 when the operator answers Yes, 0 when the
    ' operator answers No.
    Dim itensIguais As Integer
    Dim resultado As String
    Dim decisao As DialogResult

    ' Every one of these boxes must hold a value. If any is empty the routine returns silently,
    ' with no dialog and nothing logged, so all zero, span, current and PT100 readings must be
    ' filled before it is called.
    If (txtZero10V.Text = "") Or (txtZero5V.Text = "") Or (txtZero88mV.Text = "") Or _
         (txtZero44mV.Text = "") Or (txtSpanAD44mV.Text = "") Or (txtSpanAD88mV.Text = "") Or _
         (txtSpanAD10V.Text = "") Or (txtSpanAD5V.Text = "") Or (txtZeroCorrenteAD_20mA_C1.Text = "") Or (txtSpanCorrenteAD_20mA_C1.Text = "") Or _
         (txtSpanCorrenteAD_20mA_C2.Text = "") Or (txtSpanCorrenteAD_20mA_C3.Text = "") Or (txtSpanCorrenteAD_20mA_C4.Text = "") Or _
       (txtSpanCorrenteAD_20mA_C5.Text = "") Or (txtSpanCorrenteAD_20mA_C6.Text = "") Or (txtSpanCorrenteAD_20mA_C7.Text = "") Or _
         (txtSpanCorrenteAD_20mA_C8.Text = "") Or (txtSpanCorrenteAD_20mA_C9.Text = "") Or (txtSpanCorrenteAD_20mA_C10.Text = "") Or _
         (txtSpanCorrenteAD_20mA_C11.Text = "") Or (txtSpanCorrenteAD_20mA_C12.Text = "") Or (txtSpanCorrenteAD_20mA_C13.Text = "") Or _
         (txtSpanCorrenteAD_20mA_C14.Text = "") Or (txtSpanCorrenteAD_20mA_C15.Text = "") Or (txtSpanCorrenteAD_20mA_C16.Text = "") Or _
         (txtZeroPT100AD_C1.Text = "") Or (txtSpanPT100_AD620mV.Text = "") Then Exit Sub
    ' Each reading is later assigned straight from a text box into an Int32, so each box's text
    ' must convert to a whole number or the assignment raises an exception; this routine has no
    ' error handler.
    Dim intZero10V, intZero5V, intZero88mV, intZero44mV, intSpan88mV, intSpan44mV, intSpan5V, intSpan10V, intCorrenteAD_Zero_c1, intCorrenteAD_Span_c1, intSpanCorrenteAD_C2, intSpanCorrenteAD_C3, intSpanCorrenteAD_C4, intSpanCorrenteAD_C5, intSpanCorrenteAD_C6, intSpanCorrenteAD_C7, intSpanCorrenteAD_C8, intSpanCorrenteAD_C9, intSpanCorrenteAD_C10, intSpanCorrenteAD_C11, intSpanCorrenteAD_C12, intSpanCorrenteAD_C13, intSpanCorrenteAD_C14, intSpanCorrenteAD_C15, intSpanCorrenteAD_C16, intZeroPT100_C1, intSpanPT100_C1 As Int32

    ' The operator's answer is asked only after the emptiness check, so it is never shown for an
    ' incomplete form.
    decisao = MessageBox.Show("A calibração foi concluída com sucesso?" _
                    & vbCrLf & vbCrLf & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." _
                    & vbCrLf & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." _
                    & vbCrLf & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," _
                    & vbCrLf & "não registrar valores ainda.", _
                    "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

    If decisao = Windows.Forms.DialogResult.Yes Then
      itensIguais = 1
    ElseIf decisao = Windows.Forms.DialogResult.No Then
      itensIguais = 0
    ElseIf decisao = Windows.Forms.DialogResult.Cancel Then
      ' Cancel leaves without logging anything, so the operator can correct the serial number or
      ' redo a step and call again.
      Exit Sub
    End If

    ' The automatic result is independent of the operator's answer: it is VERDE only if every box
    ' still has the DefColorOK background set by the range checks, and VERMELHO if even one box is
    ' out of range or was never coloured.
    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero88mV.BackColor = DefColorOK And _
          txtZero44mV.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And _
          txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtZeroCorrenteAD_20mA_C1.BackColor = DefColorOK And _
           txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And _
            txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And _
            txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And _
             txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And _
            txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK And _
             txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK And _
             txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK And _
            txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD620mV.BackColor = DefColorOK Then
      resultado = "VERDE"
    Else
      resultado = "VERMELHO"
    End If

    ' Implicit string-to-Int32 conversions; for example a box showing "-2" becomes -2, the value
    ' the zero routine writes when the reply word is 65534.
    intZero10V = txtZero10V.Text
    intZero5V = txtZero5V.Text
    intZero88mV = txtZero88mV.Text
    intZero44mV = txtZero44mV.Text
    intSpan44mV = txtSpanAD44mV.Text
    intSpan88mV = txtSpanAD88mV.Text
    intSpan10V = txtSpanAD10V.Text
    intSpan5V = txtSpanAD5V.Text

    intCorrenteAD_Zero_c1 = txtZeroCorrenteAD_20mA_C1.Text
    intCorrenteAD_Span_c1 = txtSpanCorrenteAD_20mA_C1.Text
    intSpanCorrenteAD_C2 = txtSpanCorrenteAD_20mA_C2.Text
    intSpanCorrenteAD_C3 = txtSpanCorrenteAD_20mA_C3.Text
    intSpanCorrenteAD_C4 = txtSpanCorrenteAD_20mA_C4.Text
    intSpanCorrenteAD_C5 = txtSpanCorrenteAD_20mA_C5.Text
    intSpanCorrenteAD_C6 = txtSpanCorrenteAD_20mA_C6.Text
    intSpanCorrenteAD_C7 = txtSpanCorrenteAD_20mA_C7.Text
    intSpanCorrenteAD_C8 = txtSpanCorrenteAD_20mA_C8.Text
    intSpanCorrenteAD_C9 = txtSpanCorrenteAD_20mA_C9.Text
    intSpanCorrenteAD_C10 = txtSpanCorrenteAD_20mA_C10.Text
    intSpanCorrenteAD_C11 = txtSpanCorrenteAD_20mA_C11.Text
    intSpanCorrenteAD_C12 = txtSpanCorrenteAD_20mA_C12.Text
    intSpanCorrenteAD_C13 = txtSpanCorrenteAD_20mA_C13.Text
    intSpanCorrenteAD_C14 = txtSpanCorrenteAD_20mA_C14.Text
    intSpanCorrenteAD_C15 = txtSpanCorrenteAD_20mA_C15.Text
    intSpanCorrenteAD_C16 = txtSpanCorrenteAD_20mA_C16.Text

    intZeroPT100_C1 = txtZeroPT100AD_C1.Text
    intSpanPT100_C1 = txtSpanPT100_AD620mV.Text

    ' The firmware version parts start at 0 and are passed to FunGetFirmwareVersion; strFW is
    ' composed as V.R.B from them only when that call returns False, otherwise it stays empty.
    Dim intFW_V As Integer = 0
    Dim intFW_R As Integer = 0
    Dim intFW_B As Integer = 0
    Dim strFW As String = ""
    If FunGetFirmwareVersion(intFW_V, intFW_R, intFW_B) = False Then
      strFW = intFW_V & "." & intFW_R & "." & intFW_B
    Else
      strFW = ""
    End If

    Dim strADLogVersion As String
    strADLogVersion = (My.Application.Info.Version.Major & "." & _
                My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & _
                My.Application.Info.Version.Revision)

    ' Arguments are positional, so their order must match the parameter list of XM210_ADLog
    ' exactly; swapping two readings would store them under the wrong columns without any error.
    frmADLogger.XM210_ADLog(nUDSerial.Value, itensIguais, resultado, intZero10V, intZero5V, intZero88mV, intZero44mV, intSpan44mV, intSpan88mV, intSpan10V, intSpan5V, intCorrenteAD_Zero_c1, intCorrenteAD_Span_c1, intSpanCorrenteAD_C2, intSpanCorrenteAD_C3, intSpanCorrenteAD_C4, intSpanCorrenteAD_C5, intSpanCorrenteAD_C6, intSpanCorrenteAD_C7, intSpanCorrenteAD_C8, intSpanCorrenteAD_C9, intSpanCorrenteAD_C10, intSpanCorrenteAD_C11, intSpanCorrenteAD_C12, intSpanCorrenteAD_C13, intSpanCorrenteAD_C14, intSpanCorrenteAD_C15, intSpanCorrenteAD_C16, intZeroPT100_C1, intSpanPT100_C1, strFW, strADLogVersion)

  End Sub

  ''' <summary>
  ''' pintTimeOut is handed to each send/receive call; it defaults to 2000 when omitted.
  ''' </summary>
  Public Function FunBln_DM310_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
    Dim blnFunc As Boolean = False
    Dim intnTent As Integer = 0
    Dim blnOk As Boolean
    Dim bytTries As Int16
    Dim strResp As String = ""
    Dim strCmd As String = ""
    Dim sbytCmd As Byte
    Dim sbytEntrada As Byte
    Dim intCRC As Integer
    Dim intIndex As Long
    Dim intAD_Span_V As Integer = 0
    Dim intAD_Span_A As Integer = 0
    Dim intFW_Build As Integer = 0
    Dim intRetorno As Integer
    Dim strSomat As String = ""
    Dim strResposta As String = ""
    Dim strComandoEnviar As String = ""
    Dim strRespostaEsperada2 As String = ""

    ' The result stays False on every early exit and on the error path, and becomes True only
    ' after all five steps complete.
    FunBln_DM310_CalibrarZero = False
    Application.UseWaitCursor = True
    ' Any runtime error jumps to Funfim, which closes the progress form, hides the status panel
    ' and clears the wait cursor.
    On Error GoTo Funfim

    frmPrgBar.Show()
    Call sub_EnableImg(True)
    'exibe imagens azuis de enviando e recebendo
    With frmPrgBar
      .imgRXOff.BringToFront()
    End With
    Call sub_SettingPartProg(1, 1)

    ' The status bar range is 0..1 and its value is set once to 1 below, so it shows as full for
    ' the whole sequence.
    With frmMain
      .sbStatusBar_Panel3.Minimum = 0
      .sbStatusBar_Panel3.Maximum = 1
    End With
    Dim intFW_V As Integer = 0
    Dim intFW_R As Integer = 0

    Dim blnFWUT_ok As Boolean = FunGetFirmwareVersion(intFW_V, intFW_R, intFW_Build)

    frmMain.sbStatusBar_Panel3.Visible = True
    intIndex = 0

    Call sub_RxTxImg(False) 'garante que led de RX está apagado

    intIndex = intIndex + 1
    Call sub_UpdatePrgBar(intIndex, False) 'imprime na barra de progresso
    frmMain.sbStatusBar_Panel3.Value = intIndex
    bytTries = 0
    intRetorno = 0
    strSomat = ""

    ' The four zero boxes are cleared first, so a failure part way through leaves the later boxes
    ' empty, and passDataADLogger will then refuse to log.
    txtZero44mV.Text = Nothing
    txtZero88mV.Text = Nothing
    txtZero5V.Text = Nothing
    txtZero10V.Text = Nothing


    'iteração inicial zerando o AD44mV para fazer medição novamente
    intRetorno = 1
    ' One pass per step, with intRetorno running from 1 to 5; each pass waits 100 ms before
    ' building and sending its command.
    While True
      Thread.Sleep(100)


      'Este Select case gera o comando de acordo com a iteração
      Select Case intRetorno
        ' The command frame is the device ID, "@", the calibration password split into high byte
        ' (\ 256) and low byte (Mod 256), the step code, then three zero bytes. A password of
        ' 1000, for example, gives Chr(3) and Chr(232).
        Case Is = 1
          'zerando o ganho
          strComandoEnviar = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)

        ' Steps 2, 4 and 5 call MCO_Sub_Pausa(3) after building their frame and before it is sent.
        Case Is = 2
          'zerando o ganho
          strComandoEnviar = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(2) & Chr(0) & Chr(0) & Chr(0)
          Call MCO_Sub_Pausa(3)

        ' Step 3 builds no frame, so strComandoEnviar still holds step 2's command and that frame
        ' is sent again after the pause; its reply is not decoded, because Case 3 below is empty.
        Case Is = 3
          Call MCO_Sub_Pausa(3)

        Case Is = 4
          'Zerando o segundo ganho
          strComandoEnviar = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(4) & Chr(0) & Chr(0) & Chr(0)
          Call MCO_Sub_Pausa(3)

        Case Is = 5
          'Zerando o segundo ganho
          strComandoEnviar = Chr(gbytID) & "@" & Chr((gintSenhaCalibDM310) \ 256) & Chr((gintSenhaCalibDM310) Mod 256) & Chr(5) & Chr(0) & Chr(0) & Chr(0)
          Call MCO_Sub_Pausa(3)

      End Select

      'setando número de bytes a esperar de resposta e zerando resposta
      bytTries = 11
      ' The reply buffer is emptied before each exchange so an old reply cannot pass the length
      ' and CRC checks.
      strResp = ""

      ' Runs exactly once (intnTent = 1), so each step gets a single attempt with no retry.
      For intnTent = 1 To 1

        ' When the exchange itself fails, the routine closes the progress UI and returns False
        ' without showing a message.
        If MCO_FunboolEnvRecDado(intnTent, strComandoEnviar, strResp, bytTries, False, pintTimeOut) = False Then
          Call frmPrgBar.Close()
          Application.UseWaitCursor = False
          frmMain.sbStatusBar_Panel3.Visible = False
          Exit Function
        End If
        'entra caso MSU esteja usando TCP
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
          ' For connection types below tipoCONEXAO_ETHERNET the UI is allowed to process pending
          ' events after each exchange.
          Application.DoEvents()
        End If
        Call MCO_Sub_GeraCRC_TCP_Com(strResp)

        ' Replies of two characters or fewer are treated as no answer and handled in the Else
        ' branch below.
        If Len(strResp) > 2 Then

          ' A CRC mismatch shows message 106 (offset by gintLanguage) and ends the routine with
          ' False.
          If MCO_funbool_ComparaCRC(strResp) = True Then

            'rotina de tratamento da resposta'

            If Asc(Mid$(strResp, 2, 1)) <> 192 Then
              'resposta foi OK'
              intAD_Span_A = 0
              ' The second byte of the reply is 192 for a negative reply. Any other value is
              ' decoded here, with the reading at bytes 8 and 9 in high-byte-first order.
              Select Case intRetorno
                Case Is = 1
                  ' For example, bytes 0 and 7 give 0*256+7 = 7, which lies within 2..10, so the
                  ' 10 V box turns DefColorOK.
                  intAD_Span_A = Asc(Mid$(strResp, 8, 1)) * 256 + Asc(Mid$(strResp, 9, 1))
                  If intAD_Span_A < 32768 Then

                    If intAD_Span_A < 2 Or intAD_Span_A > 10 Then
                      txtZero10V.BackColor = DefColorError
                    Else
                      txtZero10V.BackColor = DefColorOK
                    End If
                    txtZero10V.Text = intAD_Span_A.ToString
                  Else
                    ' Values of 32768 or more are read as two's-complement negatives: bytes 255
                    ' and 254 give 65534, and (65536-65534)*-1 = -2. Since every lower limit here
                    ' is 0 or more, a negative reading is always marked DefColorError.
                    intAD_Span_A = (65536 - intAD_Span_A) * -1
                    If intAD_Span_A < 2 Or intAD_Span_A > 10 Then
                      txtZero10V.BackColor = DefColorError
                    Else
                      txtZero10V.BackColor = DefColorOK
                    End If
                    txtZero10V.Text = intAD_Span_A.ToString
                  End If

                Case Is = 2
                  intAD_Span_A = Asc(Mid$(strResp, 8, 1)) * 256 + Asc(Mid$(strResp, 9, 1))
                  If intAD_Span_A < 32768 Then

                    ' The 5 V zero accepts 2..25 inclusive; the sign handling is the same as in
                    ' step 1.
                    If intAD_Span_A < 2 Or intAD_Span_A > 25 Then
                      txtZero5V.BackColor = DefColorError
                    Else
                      txtZero5V.BackColor = DefColorOK
                    End If
                    txtZero5V.Text = intAD_Span_A.ToString
                  Else
                    intAD_Span_A = (65536 - intAD_Span_A) * -1
                    If intAD_Span_A < 2 Or intAD_Span_A > 25 Then
                      txtZero5V.BackColor = DefColorError
                    Else
                      txtZero5V.BackColor = DefColorOK
                    End If
                    txtZero5V.Text = intAD_Span_A.ToString
                  End If

                Case Is = 3

                Case Is = 4
                  intAD_Span_A = Asc(Mid$(strResp, 8, 1)) * 256 + Asc(Mid$(strResp, 9, 1))

                  If intAD_Span_A < 32768 Then

                    ' The 88 mV zero accepts 8..79 inclusive.
                    If intAD_Span_A < 8 Or intAD_Span_A > 79 Then
                      txtZero88mV.BackColor = DefColorError
                    Else
                      txtZero88mV.BackColor = DefColorOK
                    End If
                    txtZero88mV.Text = intAD_Span_A.ToString
                  Else
                    intAD_Span_A = (65536 - intAD_Span_A) * -1
                    If intAD_Span_A < 8 Or intAD_Span_A > 79 Then
                      txtZero88mV.BackColor = DefColorError
                    Else
                      txtZero88mV.BackColor = DefColorOK
                    End If
                    txtZero88mV.Text = intAD_Span_A.ToString
                  End If

                Case Is = 5
                  intAD_Span_A = Asc(Mid$(strResp, 8, 1)) * 256 + Asc(Mid$(strResp, 9, 1))

                  If intAD_Span_A < 32768 Then

                    ' The 44 mV zero accepts 0..148 inclusive, so an exact zero reading passes
                    ' here but fails every other range.
                    If intAD_Span_A < 0 Or intAD_Span_A > 148 Then
                      txtZero44mV.BackColor = DefColorError
                    Else
                      txtZero44mV.BackColor = DefColorOK
                    End If
                    txtZero44mV.Text = intAD_Span_A.ToString
                  Else
                    intAD_Span_A = (65536 - intAD_Span_A) * -1
                    If intAD_Span_A < 0 Or intAD_Span_A > 148 Then
                      txtZero44mV.BackColor = DefColorError
                    Else
                      txtZero44mV.BackColor = DefColorOK
                    End If
                    txtZero44mV.Text = intAD_Span_A.ToString
                  End If
              End Select
            Else
              'Resposta negativa do XM210
              If Asc(Mid$(strResp, 2, 1)) = 192 Then
                ' A negative reply from the device ends the routine with False, leaving the
                ' remaining zero boxes empty.
                Application.UseWaitCursor = False
                Call frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
              End If
            End If
          Else
            'dados recebidos apresentam erro de CRC
            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
            'finaliza processo e sai fora caso transferência com XM210 apresente problema
            Application.UseWaitCursor = False
            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
          End If
        Else
          'XM210 não está respondendo adequadamente

          If intnTent > 0 Then
            ' The condition always holds, since intnTent is 1 here, so a short reply always shows
            ' message 99 (offset by gintLanguage) and returns False.
            MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
            'finaliza processo e sai fora caso transferência com XM210 apresente problema
            Application.UseWaitCursor = False
            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
          End If
        End If
        'enfim tente novamente'
      Next intnTent

      intRetorno = intRetorno + 1

      ' After step 5 the loop ends; steps only advance when the previous exchange succeeded,
      ' because every failure leaves the function.
      If intRetorno > 5 Then
        Exit While
      End If

    End While

    ' This is the success path; every exit from the function closes the progress form, hides the
    ' status panel and clears the wait cursor.
    Call frmPrgBar.Close()
    frmMain.sbStatusBar_Panel3.Visible = False

    FunBln_DM310_CalibrarZero = True

    Application.UseWaitCursor = False
    Exit Function
' The error path reached from On Error leaves the result False, as set at the start.
Funfim:

    Call frmPrgBar.Close()
    frmMain.sbStatusBar_Panel3.Visible = False
    Application.UseWaitCursor = False

  End Function

  Public Sub Sub_EnableButtons(ByVal pintIndex As Integer)

  End Sub
End Class
