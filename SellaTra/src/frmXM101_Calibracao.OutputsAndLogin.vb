' Builds and queues calibration commands for an XM101 device, reads a four-byte float reply, and
' controls which calibration tabs a logged-in user sees. Each button handler runs only while
' gintOnLineStatus has the gcstOnlineState bit. It appends one entry to the shared gAsyncCmmdSend
' array with a 1000 ms timeout and a command index, and leaves the actual sending to other code.
' Every queued frame is eight characters: device ID, "@", the two bytes of gintSenhaCalibXM101, a
' command character, then three data bytes. The analogue-output span handlers also set the
' gcstOLMonitoringCalibration bit and record the chosen output in fstrNumSaida. Login goes through
' frmADLogger, and liberarCalibração picks the tabs from frmADLogger.loggedLevel.
Imports VB = Microsoft.VisualBasic
Imports mb = SellaTra.Mod_Comm.gtypOnLineAsyncStructure
Imports VBRUN = Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms

Partial Public Class frmXM101_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Códigos de Calibração"

    ''' <summary>
    ''' Queues the span command whose command character is a space. Unlike the analogue-output span
    ''' handlers below, it leaves gintOnLineStatus and fstrNumSaida unchanged.
    ''' </summary>
    Private Sub cmdSpan5Aca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5Aca.Click

        Dim lngIndex As Long
        Dim strCommand As String

        lngIndex = 0
        strCommand = ""

        ' The And yields a nonzero value, read as True, only when the online bit is set, so an
        ' offline click queues nothing.
        If (gintOnLineStatus And gcstOnlineState) Then

            ' Grows the shared queue by one and writes at the new last index, so entries already
            ' queued keep their order and contents.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' The password is split into high and low bytes; for example, gintSenhaCalibXM101 =
            ' 1000 gives Chr(3) and Chr(232). The three trailing Chr(0) fill the data field, which
            ' this command doesn't use.
            strCommand = Chr(gbytID) + "@" + Chr(gintSenhaCalibXM101 \ 256) + Chr(gintSenhaCalibXM101 Mod 256) + " " + Chr(0) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strCommand
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibXM101Span5IAc

        End If

    End Sub

    ''' <summary>
    ''' Queues the span for output 1 in voltage mode (command "!") and turns on calibration
    ''' monitoring.
    ''' </summary>
    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS1AnaTensao.Click

        Dim lngIndex As Long
        Dim strCommand As String

        lngIndex = 0
        strCommand = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCommand = Chr(gbytID) + "@" + Chr(gintSenhaCalibXM101 \ 256) + Chr(gintSenhaCalibXM101 Mod 256) + "!" + Chr(0) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strCommand
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibXM101SpanS1AnaTensao
            ' The Or keeps every other status bit and only adds the monitoring bit.
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitoringCalibration
            ' Text label of the output being calibrated, kept in a form-level field for other code
            ' of the form.
            fstrNumSaida = "S1_Tensão"
        End If

    End Sub

    ''' <summary>
    ''' Reads the STSAN value from the equipment's _Modbus table in Trab.mdb and reports whether the
    ''' requested output and mode match it. For output 1, pbytV_C = 1 is True only when the stored
    ''' value is 0, and any other pbytV_C is True only when it is 1; for example, value 1 with
    ''' pbytV_C = 2 gives True. For any other output number the table value is ignored and only
    ''' pbytV_C = 2 gives True.
    ''' </summary>
    Public Function FunBln_CheckStatusSAna(ByVal pbytNSaida As Byte, ByVal pbytV_C As Byte) As Boolean

        Dim intIDEqu As Integer
        Dim sngValue As Single
        Dim strSQL As String
        Dim strTab As String

        intIDEqu = 0
        sngValue = 0
        strSQL = ""
        strTab = ""

        ' Fills intIDEqu and strTab by reference; strTab supplies the table-name prefix for the
        ' query below.
        Call Sub_GetIDandNomeEqui(intIDEqu, strTab)

        ' The table name is built by concatenation inside brackets, and the row is chosen by the
        ' fixed mnemonic.
        strSQL = "SELECT * FROM [" + strTab + "_Modbus] WHERE Mnemonico = 'STSAN' ;"
        sngValue = MDBFunObj_GetValueFromMBTable(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If pbytNSaida = 1 Then

            If pbytV_C = 1 Then

                If sngValue = 0 Then

                    FunBln_CheckStatusSAna = True

                Else

                    FunBln_CheckStatusSAna = False

                End If

            Else

                If sngValue = 1 Then

                    FunBln_CheckStatusSAna = True

                Else

                    FunBln_CheckStatusSAna = False

                End If

            End If

        Else

            If pbytV_C = 2 Then

                FunBln_CheckStatusSAna = True

            Else

                FunBln_CheckStatusSAna = False

            End If

        End If

    End Function

    ''' <summary>
    ''' Output 1 in current mode; the command character is a double quote, written as four quotes in
    ''' VB.
    ''' </summary>
    Private Sub cmdSpanS1AnaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS1AnaCorrente.Click

        Dim lngIndex As Long
        Dim strCommand As String

        lngIndex = 0
        strCommand = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCommand = Chr(gbytID) + "@" + Chr(gintSenhaCalibXM101 \ 256) + Chr(gintSenhaCalibXM101 Mod 256) + """" + Chr(0) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strCommand
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibXM101SpanS1AnaCorrente
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitoringCalibration
            fstrNumSaida = "S1_Corrente"

        End If

    End Sub

    ''' <summary>
    ''' Output 2 in voltage mode, command "#".
    ''' </summary>
    Private Sub cmdSpanS2AnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS2AnaTensao.Click

        Dim lngIndex As Long
        Dim strCommand As String

        lngIndex = 0
        strCommand = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCommand = Chr(gbytID) + "@" + Chr(gintSenhaCalibXM101 \ 256) + Chr(gintSenhaCalibXM101 Mod 256) + "#" + Chr(0) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strCommand
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibXM101SpanS2AnaTensao
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitoringCalibration
            fstrNumSaida = "S2_Tensão"
        End If

    End Sub

    ''' <summary>
    ''' Sends a reference temperature for PT100 calibration, encoded as a 16-bit value in tenths of
    ''' a degree. Empty or non-numeric input shows message 250 for the current language and queues
    ''' nothing.
    ''' </summary>
    Private Sub cmdPT100_1Temp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click
        Dim lngIndex As Long
        Dim strCommand As String

        lngIndex = 0
        strCommand = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            Dim Temp_in As Single = 0
            Dim temp_in_10vezes As Integer = 0
            Dim temp_in_str As String = ""

            temp_in_10vezes = 0

            If txtPT100_1Temp_In.Text.Length > 0 Then
                If VB.IsNumeric(txtPT100_1Temp_In.Text) = False Then
                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                    Exit Sub
                Else
                    ' Implicit string-to-Single conversion, which follows the current culture's
                    ' decimal separator.
                    Temp_in = txtPT100_1Temp_In.Text
                    Temp_in = Temp_in * 10
                    ' The Single-to-Integer conversion rounds to nearest, with halves going to
                    ' even, so 25.34 becomes 253.4 and then 253.
                    temp_in_10vezes = Temp_in

                    ' Masking to 16 bits makes negatives two's complement. For example, -5.0
                    ' becomes -50, masks to 65486 and is sent as Chr(255) then Chr(206), while
                    ' 25.3 is sent as Chr(0) then Chr(253).
                    temp_in_str = Chr((temp_in_10vezes And &HFFFF) \ 256) + Chr((temp_in_10vezes And &HFFFF) Mod 256)

                End If
            Else
                MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                Exit Sub
            End If

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Chr(37) is the command character; Chr(0) plus the two temperature bytes fill the
            ' three-byte data field.
            strCommand = Chr(gbytID) + "@" + Chr(gintSenhaCalibXM101 \ 256) + Chr(gintSenhaCalibXM101 Mod 256) + Chr(37) + Chr(0) + temp_in_str

            gAsyncCmmdSend(lngIndex).Buffer = strCommand
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibXM101PT100Temp
            ' Clears the result box once the command is queued, so it stays empty until a new
            ' value is written.
            txtPT100_1Temp_Out.Text = String.Empty

        End If

    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once, synchronously, through MCO_FunboolEnvRecDado and checks the reply
    ''' CRC. It decodes reply characters 6 to 9 as a float, scales it by 1000 into psngValue and
    ''' returns True only on that path. A send failure, a CRC mismatch, a second character of
    ''' &amp;HC0, a reply of two characters or fewer, or a runtime error all return False after
    ''' hiding the progress display.
    ''' </summary>
    Public Function FunBln_XM101_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim bolTransp As Boolean
        Dim intControl As Integer
        Dim bytVetor(3) As Byte
        Dim shtCRCLength As Short
        Dim intCp As Integer
        Dim lngCount As Long
        Dim strBufMsgRet As String
        Dim strMsgFN As String
        Dim strBuffer As String
        Dim intCorrecao As Integer

        bolTransp = False
        intControl = 0
        shtCRCLength = 0
        intCp = 0
        lngCount = 0
        strBufMsgRet = ""
        strBuffer = ""
        strMsgFN = ""
        intCorrecao = 0

        ' Default result, so every early Exit Function and the error handler return False.
        FunBln_XM101_CalibrarFloat = False

        Application.UseWaitCursor = True

        On Error GoTo TrataErro

        'AbrirApresentarProgresso
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        ' The progress display has a single step; it is set to 1 of 1 before the exchange starts.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lngCount = 0
        sub_RxTxImg(False)
        lngCount = lngCount + 1
        sub_UpdatePrgBar(lngCount, False)
        frmMain.sbStatusBar_Panel3.Value = lngCount

        shtCRCLength = 0
        intCorrecao = 0

        ' Passed to the send/receive routine as its length argument.
        shtCRCLength = 9

        strBuffer = ""

        ' The loop body runs exactly once, and Exit For is the only way to reach the success path.
        For intControl = 1 To 1

            ' On a send or receive failure, the progress UI is closed and the function returns
            ' False with no message.
            If Not MCO_FunboolEnvRecDado(intControl, pstrBuffer, strBuffer, shtCRCLength, bolTransp, pintTimeOut) Then

                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function

            End If

            ' Pumps pending UI messages only for connection types numbered below
            ' tipoCONEXAO_ETHERNET.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()

            Call MCO_Sub_GeraCRC_TCP_Com(strBuffer)

            ' Replies of two characters or fewer skip decoding and fall through to the failure
            ' block below.
            If Len(strBuffer) > 2 Then

                If MCO_funbool_ComparaCRC(strBuffer) Then

                    ' A second reply character of &HC0 makes the function return False silently;
                    ' any other value is decoded.
                    If Asc(Mid(strBuffer, 2, 1)) <> &HC0 Then

                        ' Mid is 1-based, so these are the 6th to 9th reply characters, passed to
                        ' the converter in that order.
                        bytVetor(0) = Asc(Mid(strBuffer, 6, 1))
                        bytVetor(1) = Asc(Mid(strBuffer, 7, 1))
                        bytVetor(2) = Asc(Mid(strBuffer, 8, 1))
                        bytVetor(3) = Asc(Mid(strBuffer, 9, 1))

                        FunBln_Convert_4BytesToFloat(bytVetor, psngValue)

                        ' Scales the decoded float; for example, 0.0125 becomes 12.5.
                        psngValue = psngValue * 1000

                        Exit For

                    ElseIf Asc(Mid(strBuffer, 2, 1)) = &HC0 Then

                        ' The &HC0 path closes the progress UI without showing any message.
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function

                    End If

                Else

                    ' On a CRC mismatch, shows message &H6A for the current language and returns
                    ' False.
                    MsgBox(GetStrings(&H6A + gintLanguage), MsgBoxStyle.Information)

                    Application.UseWaitCursor = False

                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If

            End If

            ' intControl is 1 inside the loop, so any pass that didn't reach Exit For shows
            ' message &H63 and returns False.
            If intControl > 0 Then

                MsgBox(GetStrings(&H63 + gintLanguage), MsgBoxStyle.Information)

                Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function

            End If

        Next intControl

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM101_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function

' Any runtime error after On Error lands here, and the result stays False.
TrataErro:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Output 2 in current mode, command "$".
    ''' </summary>
    Private Sub cmdSpanS2AnaCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS2AnaCorrente.Click

        Dim lngIndex As Long
        Dim strCommand As String

        lngIndex = 0
        strCommand = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCommand = Chr(gbytID) + "@" + Chr(gintSenhaCalibXM101 \ 256) + Chr(gintSenhaCalibXM101 Mod 256) + "$" + Chr(0) + Chr(0) + Chr(0)

            gAsyncCmmdSend(lngIndex).Buffer = strCommand
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibXM101SpanS2AnaCorrente
            gintOnLineStatus = gintOnLineStatus Or gcstOLMonitoringCalibration
            fstrNumSaida = "S2_Corrente"
        End If


    End Sub

    Private Sub tabGeral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGeral.Click


    End Sub

    Private Sub cmdZero_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZero.MouseClick


    End Sub

    ''' <summary>
    ''' Queues command 25 with a 16-bit code chosen by the radio buttons: 12 for optXM101_AI, 13 for
    ''' optXM101_AV, 14 for optXM101_BI, and 15 when none of these is checked. These codes are below
    ''' 256, so they go out as Chr(0) followed by the code.
    ''' </summary>
    Private Sub cmdSendCmdTrocaXM101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdTrocaXM101.Click
        Dim lngIndex As Long
        Dim strCommand As String

        lngIndex = 0
        strCommand = ""


        If (gintOnLineStatus And gcstOnlineState) Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            Dim trocaXM101_num As Integer = 0

            If optXM101_AI.Checked = True Then
                trocaXM101_num = 12
            ElseIf optXM101_AV.Checked = True Then
                trocaXM101_num = 13
            ElseIf optXM101_BI.Checked = True Then
                trocaXM101_num = 14
            Else
                trocaXM101_num = 15
            End If

            strCommand = Chr(gbytID) + "@" + Chr(gintSenhaCalibXM101 \ 256) + Chr(gintSenhaCalibXM101 Mod 256) + Chr(25) + Chr(0) + Chr(trocaXM101_num \ 256) + Chr(trocaXM101_num Mod 256)

            gAsyncCmmdSend(lngIndex).Buffer = strCommand
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCmdTrocaXM101
        End If

    End Sub
#End Region

#Region "Código do LANNETORTooltipLogin"

    ''' <summary>
    ''' Opens frmADLogger modally, so this handler waits until that form is closed.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the tab control for level-1 users with the serial change, general and change-XM101
    ''' tabs, in that order. Clearing first means repeated calls don't duplicate pages.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabMudarXM101)
        tabMudarXM101.UseWaitCursor = False

        ' Portuguese guidance shown on the serial tab. The serial number must be sent correctly
        ' before a calibration is registered in ADLogger, and kept for recalibrated units.
        ' Calibrations with bad AD values or a wrong serial must not be registered.
        lbInfoSerial.Text = "O SellaTra registra os valores de AD de todos os equipamentos" & vbCrLf & _
        "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf & _
        "e melhorar o nosso processo." & vbCrLf & vbCrLf & _
        "É muito importante que o número serial seja enviado corretamente" & vbCrLf & _
        "para identificarmos os equipamentos irregulares." & vbCrLf & vbCrLf & _
        "Atenção:" & vbCrLf & vbCrLf & _
        "- Para equipamentos novos, envie o novo número serial" & vbCrLf & _
        "  corretamente antes de registrar a calibração no ADLogger." & vbCrLf & vbCrLf & _
        "- Para equipamentos que já possuem um número serial válido" & vbCrLf & _
        "  e serão calibrados novamente, mantenha o mesmo número serial." & vbCrLf & vbCrLf & _
        "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbCrLf & _
        "  de AD não aceitáveis ou problemas no equipamento." & vbCrLf & vbCrLf & _
        "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbCrLf & _
        "  estiver incorreto (pressione Cancelar ao final da calibração" & vbCrLf & _
        "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Level-0 layout with only the change-XM101 and general tabs, so no serial tab is shown.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()

        tabCalibracao.TabPages.Add(tabMudarXM101)
        tabMudarXM101.UseWaitCursor = False
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Reveals the calibration area for frmADLogger.loggedLevel 1 or 0; the two branches differ
    ''' only in which tab method they call. Any other level leaves the login group visible and the
    ''' calibration area unchanged.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then 'equipamento irá receber as calibrações internas das XMs e XTs
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True

            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then 'equipamento irá receber calibrações do DA, parte externa, e mudar protocolo da XM
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True

            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Proceeds only when both user and password are filled in and frmADLogger.verificarCadastro
    ''' accepts them, then runs cmdSendPasswordCal. A rejected login does nothing here.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If Not txtUsuario.Text = "" And Not txtSenha.Text = "" Then
            Dim aptoLogin As Boolean = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If aptoLogin = True Then
                cmdSendPasswordCal()
            End If
        End If

    End Sub

#End Region

End Class
