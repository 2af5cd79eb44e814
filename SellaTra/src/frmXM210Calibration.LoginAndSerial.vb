Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    ' Login, serial, channel reading and 20 mA zero of the XM210 calibration screen, after
    ' frmGeneralCalibration (.PT100AndReading and .SerialCu10Login), the screen this one was cloned from.

    Private Sub btnADLogger_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    Private Sub btnLogin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLogin.Click
        ' If the user or the password is empty, nothing happens and no message is shown.
        If (txtUsuario.Text <> "") And (txtSenha.Text <> "") Then
            ' The calibration password is queued only after the stored login matches; its reply
            ' (FunBln_DM310_SendSenhaCalibrar) calls liberarCalibração.
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then Call cmdSendPasswordCal()
        End If
    End Sub

    ''' <summary>
    ''' Level 1 (administrator) keeps the serial tab, level 0 (user) loses it; the file tab is
    ''' removed for both. Any other level leaves the login group showing.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel <> 0 And frmADLogger.loggedLevel <> 1 Then Exit Sub

        gbLogin.Visible = False
        gbAcesso.Visible = True
        lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
        cmdSalvar.Enabled = True
        cmdResetCalib.Enabled = True
        Call Sub_InicializaForm()
        tabCalibracao.TabPages.Remove(tabArquivo)
        If frmADLogger.loggedLevel = 0 Then tabCalibracao.TabPages.Remove(TabTrocaSerial)
        gbCalibracao.Visible = True
    End Sub

    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim intIndex As Long

        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And gcstOnlineState Then
            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intIndex)
            ' Device ID, "@", password high and low byte, command &H18, &H0, serial high and low byte.
            gAsyncCmmdSend(intIndex).Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & _
                Chr(&H18) & Chr(&H0) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            gAsyncCmmdSend(intIndex).CommandIndex = gcstAsyncOLSendDM310TrocaSerial
        End If
    End Sub

    ''' <summary>
    ''' One handler for the sixteen 20 mA zero buttons: channel 0 to 15 from the button name, queued
    ''' as code 17 (the zero that goes with span code 18) under CommandIndex 88 to 103, whose reply
    ''' SubAtualizaValorCalib shows in txtZeroCorrente_20mA_Cn.
    ''' </summary>
    Private Sub cmdZeroCorrente_20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroCorrente_20mA_C1.Click, cmdZeroCorrente_20mA_C2.Click, cmdZeroCorrente_20mA_C3.Click, cmdZeroCorrente_20mA_C4.Click, cmdZeroCorrente_20mA_C5.Click, cmdZeroCorrente_20mA_C6.Click, cmdZeroCorrente_20mA_C7.Click, cmdZeroCorrente_20mA_C8.Click, cmdZeroCorrente_20mA_C9.Click, cmdZeroCorrente_20mA_C10.Click, cmdZeroCorrente_20mA_C11.Click, cmdZeroCorrente_20mA_C12.Click, cmdZeroCorrente_20mA_C13.Click, cmdZeroCorrente_20mA_C14.Click, cmdZeroCorrente_20mA_C15.Click, cmdZeroCorrente_20mA_C16.Click
        Dim llngIndex As Long
        Dim lstrNome As String = CType(sender, Control).Name
        Dim lint_Ch As Integer = CInt(lstrNome.Substring(lstrNome.LastIndexOf("_C") + 2)) - 1

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If gintOnLineStatus And gcstOnlineState Then
            llngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(llngIndex)
            gAsyncCmmdSend(llngIndex).Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & _
                Chr(17) & Chr(lint_Ch) & Chr(0) & Chr(0)
            gAsyncCmmdSend(llngIndex).TimeOut = 1000
            gAsyncCmmdSend(llngIndex).CommandIndex = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C1 + lint_Ch
        End If
    End Sub

    ''' <summary>
    ''' Toggles the cyclic reading of the channels (bit egolReadVariable); while it is set,
    ''' frmMain calls funBlnUpdateCanais after each poll.
    ''' </summary>
    Private Sub cmdLerPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerPT100_1.Click
        If StrComp(cmdLerPT100_1.Text, "Ler", CompareMethod.Text) = 0 Then
            gintOnLineStatus = gintOnLineStatus Or egolReadVariable
            cmdLerPT100_1.Text = "Parar"
        Else
            cmdLerPT100_1.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And (Not egolReadVariable)
        End If
    End Sub

    ''' <summary>
    ''' Copies the input values of "&lt;equipment&gt;_Modbus", from EAI1's offset on, into the rows of
    ''' dgPT100_Canais. Returns True only if at least one row was found.
    ''' </summary>
    Public Function funBlnUpdateCanais() As Boolean
        Dim iequip As Integer = 0
        Dim nomeEquip As String = ""
        Dim offsetIni As Integer = 0
        Dim totalInput As Integer
        Dim linha As Integer = 0
        Dim rs As DAO.Recordset

        funBlnUpdateCanais = False
        Call Sub_GetIDandNomeEqui(iequip, nomeEquip)

        rs = gdbTrab.OpenRecordset("SELECT * FROM [" & nomeEquip & "_Modbus] WHERE Mnemonico = 'EAI1' ; ", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then offsetIni = CInt(rs.Fields("Offset").Value)
        rs.Close()

        totalInput = MCO_FunInt_GetTotalInput(iequip)
        If totalInput = 0 Then Exit Function

        rs = gdbTrab.OpenRecordset("SELECT * FROM [" & nomeEquip & "_Modbus] WHERE Offset >= " & CStr(offsetIni) & " AND Offset <= " & CStr(offsetIni + totalInput - 1), DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do While Not rs.EOF And linha < dgPT100_Canais.Rows.Count
            dgPT100_Canais.Rows(linha).Cells("Valor").Value = CSng(rs.Fields("Valor").Value)
            linha = linha + 1
            rs.MoveNext()
        Loop
        rs.Close()
        dgPT100_Canais.Refresh()
        funBlnUpdateCanais = (linha > 0)
    End Function

    ' Handled with no action, as on frmGeneralCalibration.
    Private Sub dgPT100_Canais_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPT100_Canais.CellContentClick
    End Sub

    Private Sub gbCurrPT100_C4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCurrPT100_C4.Enter
    End Sub

    Private Sub txtZeroCorrente_20mA_C13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZeroCorrente_20mA_C13.TextChanged
    End Sub

End Class
