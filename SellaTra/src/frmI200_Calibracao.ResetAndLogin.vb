' Handles the operator actions of the I200 calibration form: clearing the calibration fields after
' confirmation, closing the form, queuing the 20 mA current span command, and unlocking the
' calibration area after a login. A login passes from btnLogin_Click through
' frmADLogger.verificarCadastro. The level that frmADLogger holds then decides in
' liberarCalibração which tabs are shown. Device commands are not sent from here; they are
' appended to the shared gAsyncCmmdSend array, and only while the online flag is set. The reset
' changes only the form's fields and sends nothing to the device.
Imports MTGCCombobox
Partial Public Class frmI200_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim retDL As New DialogResult
        ' Nothing is cleared unless the operator answers Yes; the No branch exits with every field
        ' untouched.
        retDL = MessageBox.Show("Deseja realmente resetar a calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If retDL = Windows.Forms.DialogResult.Yes Then
            'Função resetar calibração 
            txtZero10V.Text = vbNullString
            txtZero5V.Text = vbNullString
            txtZero75mV.Text = vbNullString
            txtZero75mVB.Text = vbNullString
            txtZero35mVB.Text = vbNullString
            txtZeroSaidaAna.Text = vbNullString
            txtZeroSaidaAnaAD.Text = vbNullString
            txtSpanSAnaCorrente.Text = vbNullString
            txtSpanSAnaCorrenteAD.Text = vbNullString
            txtZeroSaidaAnatensao.Text = vbNullString
            txtSpanSAnalogiTensao.Text = vbNullString
            txtZeroSaidaAnaADTensao.Text = vbNullString
            txtSpanSAnalogADTensao.Text = vbNullString
            txtSpan44mV.Text = vbNullString
            txtSpanAD44mV.Text = vbNullString
            txtSpan88mV.Text = vbNullString
            txtSpanAD88mV.Text = vbNullString
            txtSpan5V.Text = vbNullString
            txtSpanAD5V.Text = vbNullString
            txtSpan10V.Text = vbNullString
            txtSpanAD10V.Text = vbNullString
            txtSpan75mV_Bipolar.Text = vbNullString
            txtSpan75mV_AD_Bipolar.Text = vbNullString
            txtPT100_1Temp_In.Text = vbNullString
            txtPT100_1Temp_Out.Text = vbNullString
            txtZeroCorrenteAD_20mA_C1.Text = vbNullString
            txtSpanCorrente_20mA_C1.Text = vbNullString
            txtSpanCorrenteAD_20mA_C1.Text = vbNullString
            txtZeroPT100AD_C1.Text = vbNullString
            txtZeroPT100AD_C1_Linha.Text = vbNullString
            txtSpanPT100_700mV.Text = vbNullString
            txtSpanPT100_AD700mV.Text = vbNullString
            'seta todos campos transmissor como Background SystemColours.Control
            txtZero10V.BackColor = System.Drawing.SystemColors.Control
            txtZero5V.BackColor = System.Drawing.SystemColors.Control
            txtZero75mV.BackColor = System.Drawing.SystemColors.Control
            txtZero75mVB.BackColor = System.Drawing.SystemColors.Control
            txtZero35mVB.BackColor = System.Drawing.SystemColors.Control
            txtZeroSaidaAna.BackColor = System.Drawing.SystemColors.Window
            txtZeroSaidaAnaAD.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaCorrente.BackColor = System.Drawing.SystemColors.Control
            txtSpanSAnaCorrenteAD.BackColor = System.Drawing.SystemColors.Control
            txtZeroSaidaAnatensao.BackColor = SystemColors.Window
            txtSpanSAnalogiTensao.BackColor = SystemColors.Control
            txtZeroSaidaAnaADTensao.BackColor = SystemColors.Control
            txtSpanSAnalogADTensao.BackColor = SystemColors.Control
            txtSpan44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD44mV.BackColor = System.Drawing.SystemColors.Control
            txtSpan88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD88mV.BackColor = System.Drawing.SystemColors.Control
            txtSpan5V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD5V.BackColor = System.Drawing.SystemColors.Control
            txtSpan10V.BackColor = System.Drawing.SystemColors.Control
            txtSpanAD10V.BackColor = System.Drawing.SystemColors.Control
            txtSpan75mV_Bipolar.BackColor = System.Drawing.SystemColors.Control
            txtSpan75mV_AD_Bipolar.BackColor = System.Drawing.SystemColors.Control
            txtPT100_1Temp_In.BackColor = System.Drawing.SystemColors.Window
            txtPT100_1Temp_Out.BackColor = System.Drawing.SystemColors.Control
            txtZeroCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrente_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD_C1.BackColor = System.Drawing.SystemColors.Control
            txtZeroPT100AD_C1_Linha.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_700mV.BackColor = System.Drawing.SystemColors.Control
            txtSpanPT100_AD700mV.BackColor = System.Drawing.SystemColors.Control
        ElseIf retDL = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Only closes the form; nothing typed in the fields is saved by this button.
        Me.Close()
    End Sub

    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click
        Dim i As Long = 0
        Dim strTxSerial As String = ""

        ' gintOnLineStatus is tested as a bit mask, and any nonzero result of the And counts as
        ' online; when offline the click does nothing.
        If (gintOnLineStatus And gcstOnlineState) Then
            Dim intIndex As Integer
            Dim tempVal As Single = 0
            Dim MPCode As String = ""
            intIndex = 0

            ' The queue grows by one slot on each click. With entries 0 to 3 present, UBound is 3,
            ' so i becomes 4, and ReDim Preserve keeps the four earlier commands.
            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCalibI200SpanCorrente_20mA
            MPCode = Chr(0) & Chr(0)
            ' The frame is the device ID byte, "@", the calibration password split into a high and
            ' a low byte, command byte 14, and two zero bytes. For a password of 1000 the split
            ' gives 3 (1000 \ 256) and 232 (1000 Mod 256).
            strTxSerial = Chr(gbytID) & "@" & Chr(gintSenhaCalibI200 \ 256) & _
                Chr(gintSenhaCalibI200 Mod 256) & Chr(14) & _
                MPCode
            gAsyncCmmdSend(i).Buffer = strTxSerial
            ' The click returns right after queuing the entry with a timeout of 1000 and does not
            ' wait for a reply.
            gAsyncCmmdSend(i).TimeOut = 1000
        End If

    End Sub
    ''' <summary>
    ''' Builds the tab set used for level 1 users: TabTrocaSerial first, then tabGeral and
    ''' tabPT100_1, in the order of the Add calls. Clearing first keeps tabs from piling up if the
    ''' method runs again.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        tabCalibracao.TabPages.Clear()
        TabCalibracao.TabPages.Add(Me.TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        TabCalibracao.TabPages.Add(Me.tabGeral)
        tabGeral.UseWaitCursor = False
        TabCalibracao.TabPages.Add(Me.tabPT100_1)
        tabGeral.UseWaitCursor = False

    End Sub
    ''' <summary>
    ''' Works like ajustaTabsInterno but leaves out TabTrocaSerial, so level 0 users see only
    ''' tabGeral and tabPT100_1.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        TabCalibracao.TabPages.Add(Me.tabGeral)
        tabGeral.UseWaitCursor = False
        TabCalibracao.TabPages.Add(Me.tabPT100_1)
        tabGeral.UseWaitCursor = False
    End Sub

    Private Sub liberarCalibração()
        ' Only levels 1 and 0 unlock the form. Any other loggedLevel leaves every control as it
        ' was. Both branches differ only in which tab builder they call.
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True


        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If


    End Sub


    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Both fields must be non-empty. Empty fields or a rejected check end silently, with no
        ' message to the operator.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            Dim chk As Boolean
            chk = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If chk Then
                ' cmdSendPasswordCal runs only after frmADLogger.verificarCadastro accepts the
                ' user name and password.
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        ' Opened modally through the default instance, which is the same frmADLogger whose
        ' loggedLevel and name fields liberarCalibração reads.
        frmADLogger.ShowDialog()
    End Sub
End Class
