Imports System.Threading
Imports System.Data.OleDb

Partial Public Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form

    ' ---------------------------------------------

    Private Sub cmdLerCanal4DA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerCanal4DA1.Click
        'Determina o índice de Gerenciamento Assincrono
        Dim lngTotCommAsync As Long = 0
        'Declara variável para controlar os dados enviados para o RC
        Dim strOutPut As String = ""

        'Verifica se o Equipamento está On-Line e se o Canal está livre
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            'Sai do Procedimento
            Exit Sub
        End If

        'Declara Variaveis auxiliares
        Dim ValCanal4 As Integer
        Dim iEquip As Integer = 0
        Dim IntReg As Integer 'Variavel que armazena o endereço do Modbus
        Dim dbRst As DAO.Recordset
        Dim NomeEquip As String = ""
        Dim SQL As String = ""

        ValCanal4 = 0

        'Primeira etapa - Descobrir comando e posição da Menmonico
        Call Sub_GetIDandNomeEqui(iEquip, NomeEquip)

        ' The table name is the equipment name plus "_Modbus", wrapped in brackets, so the name
        ' must not contain "]". The row is picked by its mnemonic, here DA4.
        SQL = "SELECT * FROM [" & NomeEquip & "_Modbus] Where Mnemonico = 'DA4' ; "
        dbRst = gdbTrab.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        IntReg = 0
        ' Only the first matching row is used. With no matching row, the handler shows the message
        ' and leaves.
        If Not dbRst.EOF Then
            'Obtém Registro e Valor lido
            IntReg = dbRst.Fields("Offset").Value
            ' The shown value comes from the Valor column of the local database, not from the
            ' device. A Null in Offset or Valor raises an error when it is assigned to an Integer.
            ValCanal4 = dbRst.Fields("Valor").Value

        Else
            dbRst.Close()

            'Nenhum equipamento cadastrado 
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub

        End If
        dbRst.Close()
        'Fim da primeira etapa

        'Atribui o valor do Canal 4 ao Texto do Componente
        txtCanal4DA1.Text = ValCanal4
    End Sub

    ' ---------------------------------------------

    Private Sub cmdEnviarFiltDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarFiltDef.Click
        'Determina o índice de Gerenciamento Assincrono
        Dim lngTotCommAsync As Long = 0
        'Declara variável para controlar os dados enviados para o RC
        Dim strOutPut As String = ""

        'Verifica se o Equipamento está On-Line e se o Canal está livre
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            'Sai do Procedimento
            Exit Sub
        End If

        'Ajusta Índice de Gerenciamento Assincrono
        lngTotCommAsync = UBound(gAsyncCmmdSend) + 1
        ' Reserves the slot at the new top index. Buffer, TimeOut and CommandIndex of this same
        ' index are filled in below, after the register lookup.
        ReDim Preserve gAsyncCmmdSend(lngTotCommAsync)


        'Declara Variaveis auxiliares
        Dim intFito As Single 'Variável utilizada para armazenar o valor do Filtro Padrão nº 1 digitado
        Dim iEquip As Integer = 0
        Dim IntReg As Integer 'Variavel que armazena o endereço do Modbus
        Dim dbRst As DAO.Recordset
        Dim NomeEquip As String = ""
        Dim SQL As String = ""

        'Primeira etapa - Descobrir comando e posição da Menmonico
        Call Sub_GetIDandNomeEqui(iEquip, NomeEquip)

        ' FILD is the mnemonic for the default filter row. Its Offset column gives the register
        ' address written below.
        SQL = "SELECT * FROM [" & NomeEquip & "_Modbus] Where Mnemonico = 'FILD' ; "
        dbRst = gdbTrab.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        IntReg = 0
        If Not dbRst.EOF Then
            'Obtém o Registro
            IntReg = dbRst.Fields("Offset").Value

        Else
            dbRst.Close()
            ReDim Preserve gAsyncCmmdSend(lngTotCommAsync - 1)

            'Nenhum equipamento cadastrado 
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub

        End If
        dbRst.Close()
        'Fim da primeira etapa

        'Captura o valor de Filtro Padrão nº 1 digitado
        intFito = Convert.ToSingle(nDUFiltroDefa.Value)
        ' Negative values are stored as a 16-bit two's complement word: -5 becomes 65536 - 5 =
        ' 65531 (&HFFFB), sent as bytes 255, 251. Chr accepts only 0..255, so each byte must land
        ' in that range. Values from -32768 to 65535 each give a distinct word.
        If intFito < 0 Then
            intFito = 65536 - (intFito * -1)
        End If

        'Monta o comando de gravação
        strOutPut = Chr(gbytID) & Chr(&H6) & Chr(IntReg \ &H100S) & Chr(IntReg Mod &H100S) & Chr(intFito \ 256) & Chr(intFito Mod 256)

        ' The frame is slave id, function code 6 (write single register), register high byte,
        ' register low byte, value high byte, value low byte. Example: register 300 gives the
        ' bytes 1, 44.
        gAsyncCmmdSend(lngTotCommAsync).Buffer = strOutPut
        ' The same timeout is used by every command this form queues.
        gAsyncCmmdSend(lngTotCommAsync).TimeOut = 1000
        'Código para gravação do Filtro Padrão nº 1
        gAsyncCmmdSend(lngTotCommAsync).CommandIndex = gcstAsyncOLSendCmdSD3000FiltDef

    End Sub

    Private Sub cmdLerFiltDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerFiltDef.Click
        'Determina o índice de Gerenciamento Assincrono
        Dim lngTotCommAsync As Long = 0
        'Declara variável para controlar os dados enviados para o RC
        Dim strOutPut As String = ""

        'Verifica se o Equipamento está On-Line e se o Canal está livre
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            'Sai do Procedimento
            Exit Sub
        End If

        'Declara Variaveis auxiliares
        Dim ValFitodigi As Integer
        Dim iEquip As Integer = 0
        Dim IntReg As Integer 'Variavel que armazena o endereço do Modbus
        Dim dbRst As DAO.Recordset
        Dim NomeEquip As String = ""
        Dim SQL As String = ""

        ' Stays 0 only if the lookup below finds no row, and in that case the handler exits before
        ' using it.
        ValFitodigi = 0

        'Primeira etapa - Descobrir comando e posição da Menmonico
        Call Sub_GetIDandNomeEqui(iEquip, NomeEquip)

        SQL = "SELECT * FROM [" & NomeEquip & "_Modbus] Where Mnemonico = 'FILD' ; "
        dbRst = gdbTrab.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        IntReg = 0
        If Not dbRst.EOF Then
            'Obtém Registro e Valor lido
            IntReg = dbRst.Fields("Offset").Value
            ' Like the other read handlers, this shows the value stored in the database row. No
            ' read request is queued.
            ValFitodigi = dbRst.Fields("Valor").Value
        Else
            dbRst.Close()
            'Nenhum equipamento cadastrado 
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        dbRst.Close()
        'Fim da primeira etapa

        'Atribui o valor do Filtro Padrão nº 1 ao Texto do Componente
        txtFiltroDefa.Text = ValFitodigi
    End Sub

    ' ---------------------------------------------

    Private Sub cmdEnviarErrDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarErrDef.Click
        'Determina o índice de Gerenciamento Assincrono
        Dim lngTotCommAsync As Long = 0
        'Declara variável para controlar os dados enviados para o RC
        Dim strOutPut As String = ""

        'Verifica se o Equipamento está On-Line e se o Canal está livre
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            'Sai do Procedimento
            Exit Sub
        End If

        'Ajusta Índice de Gerenciamento Assincrono
        lngTotCommAsync = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTotCommAsync)


        'Declara Variaveis auxiliares
        Dim intErro As Single 'Variável utilizada para armazenar o valor do Erro Padrão digitado
        Dim iEquip As Integer = 0
        Dim IntReg As Integer 'Variavel que armazena o endereço do Modbus
        Dim dbRst As DAO.Recordset
        Dim NomeEquip As String = ""
        Dim SQL As String = ""

        'Primeira etapa - Descobrir comando e posição da Menmonico
        Call Sub_GetIDandNomeEqui(iEquip, NomeEquip)

        ' ERRD is the mnemonic for the default error row. The same row is used by
        ' cmdLerErrDef_Click to display the stored value.
        SQL = "SELECT * FROM [" & NomeEquip & "_Modbus] Where Mnemonico = 'ERRD' ; "
        dbRst = gdbTrab.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        IntReg = 0
        If Not dbRst.EOF Then
            'Obtém o Registro
            IntReg = dbRst.Fields("Offset").Value

        Else
            dbRst.Close()
            ReDim Preserve gAsyncCmmdSend(lngTotCommAsync - 1)

            'Nenhum equipamento cadastrado 
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub

        End If
        dbRst.Close()
        'Fim da primeira etapa

        'Captura o valor de Erro Padrão digitado
        intErro = Convert.ToSingle(nDUErroDefa.Value)
        ' Same two's complement mapping as the filter value: -1 becomes 65535, sent as bytes 255,
        ' 255.
        If intErro < 0 Then
            intErro = 65536 - (intErro * -1)
        End If

        'Monta o comando de gravação
        strOutPut = Chr(gbytID) & Chr(&H6) & Chr(IntReg \ &H100S) & Chr(IntReg Mod &H100S) & Chr(intErro \ 256) & Chr(intErro Mod 256)

        gAsyncCmmdSend(lngTotCommAsync).Buffer = strOutPut
        gAsyncCmmdSend(lngTotCommAsync).TimeOut = 1000
        'Código para gravação do Valor em mV do Erro Padrão 
        gAsyncCmmdSend(lngTotCommAsync).CommandIndex = gcstAsyncOLSendCmdSD3000ErrDef

    End Sub

    Private Sub cmdLerErrDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerErrDef.Click
        'Determina o índice de Gerenciamento Assincrono
        Dim lngTotCommAsync As Long = 0
        'Declara variável para controlar os dados enviados para o RC
        Dim strOutPut As String = ""

        'Verifica se o Equipamento está On-Line e se o Canal está livre
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            'Sai do Procedimento
            Exit Sub
        End If

        'Declara Variaveis auxiliares
        Dim ValErro As Integer
        Dim iEquip As Integer = 0
        Dim IntReg As Integer 'Variavel que armazena o endereço do Modbus
        Dim dbRst As DAO.Recordset
        Dim NomeEquip As String = ""
        Dim SQL As String = ""

        ValErro = 0

        'Primeira etapa - Descobrir comando e posição da Menmonico
        Call Sub_GetIDandNomeEqui(iEquip, NomeEquip)

        SQL = "SELECT * FROM [" & NomeEquip & "_Modbus] Where Mnemonico = 'ERRD' ; "
        dbRst = gdbTrab.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        IntReg = 0
        If Not dbRst.EOF Then
            'Obtém Registro e Valor lido
            IntReg = dbRst.Fields("Offset").Value
            ValErro = dbRst.Fields("Valor").Value
        Else
            dbRst.Close()
            'Nenhum equipamento cadastrado 
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        dbRst.Close()
        'Fim da primeira etapa

        'Atribui o valor do Erro Padrão em mV ao Texto do Componente
        txtErroDefa.Text = ValErro
    End Sub

    ' ---------------------------------------------

    Private Sub cmdEnviarDA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarDA2.Click
        'Determina o índice de Gerenciamento Assincrono
        Dim lngTotCommAsync As Long = 0
        'Declara variável para controlar os dados enviados para o RC
        Dim strOutPut As String = ""

        'Verifica se o Equipamento está On-Line e se o Canal está livre
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            'Sai do Procedimento
            Exit Sub
        End If

        'Ajusta Índice de Gerenciamento Assincrono
        lngTotCommAsync = UBound(gAsyncCmmdSend) + 1
        ' This handler is wired to cmdEnviarDA2 and writes the DA2 register.
        ReDim Preserve gAsyncCmmdSend(lngTotCommAsync)


        'Declara Variaveis auxiliares
        Dim iEquip As Integer = 0
        Dim IntReg As Integer 'Variavel que armazena o endereço do Modbus
        Dim dbRst As DAO.Recordset
        Dim intValorDA As Single 'Variável utilizada para armazenar o valor CC digitado
        Dim NomeEquip As String = ""
        Dim SQL As String = ""

        'Primeira etapa - Descobrir comando e posição da Menmonico
        Call Sub_GetIDandNomeEqui(iEquip, NomeEquip)

        ' DA2 is the mnemonic shared with cmdLerDA2_Click, so both handlers address the same
        ' register.
        SQL = "SELECT * FROM [" & NomeEquip & "_Modbus] Where Mnemonico = 'DA2' ; "
        dbRst = gdbTrab.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        IntReg = 0
        If Not dbRst.EOF Then
            'Obtém o Registro
            IntReg = dbRst.Fields("Offset").Value

        Else
            dbRst.Close()
            ReDim Preserve gAsyncCmmdSend(lngTotCommAsync - 1)

            'Nenhum equipamento cadastrado 
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub

        End If
        dbRst.Close()
        'Fim da primeira etapa

        'Captura o valor CC digitado
        intValorDA = Convert.ToSingle(nDU_DA2.Value)
        ' Same two's complement mapping as the filter value, so a negative entry such as -100 is
        ' sent as 65436.
        If intValorDA < 0 Then
            intValorDA = 65536 - (intValorDA * -1)
        End If

        'Monta o comando de gravação
        strOutPut = Chr(gbytID) & Chr(&H6) & Chr(IntReg \ &H100S) & Chr(IntReg Mod &H100S) & Chr(intValorDA \ 256) & Chr(intValorDA Mod 256)

        gAsyncCmmdSend(lngTotCommAsync).Buffer = strOutPut
        gAsyncCmmdSend(lngTotCommAsync).TimeOut = 1000
        'Código para gravação da Corrente Constante 2
        gAsyncCmmdSend(lngTotCommAsync).CommandIndex = gcstAsyncOLSendCmdSD3000DA2

    End Sub

    Private Sub cmdLerDA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerDA2.Click
        'Determina o índice de Gerenciamento Assincrono
        Dim lngTotCommAsync As Long = 0
        'Declara variável para controlar os dados enviados para o RC
        Dim strOutPut As String = ""

        'Verifica se o Equipamento está On-Line e se o Canal está livre
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            'Sai do Procedimento
            Exit Sub
        End If

        'Declara Variaveis auxiliares
        Dim ValDA2 As Integer
        Dim iEquip As Integer = 0
        Dim IntReg As Integer 'Variavel que armazena o endereço do Modbus
        Dim dbRst As DAO.Recordset
        Dim NomeEquip As String = ""
        Dim SQL As String = ""

        ValDA2 = 0

        'Primeira etapa - Descobrir comando e posição da Menmonico
        Call Sub_GetIDandNomeEqui(iEquip, NomeEquip)

        SQL = "SELECT * FROM [" & NomeEquip & "_Modbus] Where Mnemonico = 'DA2' ; "
        dbRst = gdbTrab.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        IntReg = 0
        If Not dbRst.EOF Then
            'Obtém Registro e Valor lido
            IntReg = dbRst.Fields("Offset").Value
            ValDA2 = dbRst.Fields("Valor").Value
        Else
            dbRst.Close()
            'Nenhum equipamento cadastrado 
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        dbRst.Close()
        'Fim da primeira etapa

        'Atribui o valor da Corrente Constante 2 ao Texto do Componente
        txt_DA2.Text = ValDA2
    End Sub

    ' ---------------------------------------------

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Validates the numeric calibration password, stores it in gintSenhaCalibSD3000, and queues
    ''' the "@" command that sends it to the device. Nothing is queued when the password is
    ''' rejected.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        'Determina o índice de Gerenciamento Assincrono
        Dim lngTotCommAsync As Long = 0
        'Declara variável para controlar os dados enviados para o RC
        Dim strVariavelCmmd As String = ""

        'Verifica se o Equipamento está On-Line e se o Canal está livre
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            'Sai do Procedimento
            Exit Sub
        End If

        'Declara Variaveis auxiliares
        Dim curSenha As Integer = 0
        Dim intByte1 As Integer = 0
        Dim strBuffAspas As String = ""
        Dim strSenhaSalvar As String = String.Empty

        'Obtém a senha digitada
        Call getPassword(strSenhaSalvar)

        'Valida a Senha digitada
        If Not IsNumeric(strSenhaSalvar) Then
            'Senha Inválida
            gintSenhaCalibSD3000 = 0
            ' The stored password is cleared to 0 before the message, so a rejected entry never
            ' leaves an earlier password in place.
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            strSenhaSalvar = String.Empty
            Exit Sub
        Else
            'Senha válida
            If ((CShort(strSenhaSalvar) <= &H7FFFS) And (CShort(strSenhaSalvar) >= 0)) Then
                'Formata a senha 
                curSenha = CInt(strSenhaSalvar)
                ' Only 0..32767 passes the check above, so the high byte is at most 127. Example:
                ' 1234 is sent as bytes 4, 210 (4 * 256 + 210).
                strBuffAspas = (Chr(curSenha \ 256)) + (Chr(curSenha Mod 256))
                gintSenhaCalibSD3000 = curSenha
            Else
                'Senha Inválida
                gintSenhaCalibSD3000 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                strSenhaSalvar = String.Empty
                Exit Sub
            End If

        End If

        'Ajusta Índice de Gerenciamento Assincrono
        lngTotCommAsync = UBound(gAsyncCmmdSend) + 1
        ' The queue grows only after the password is validated, so a rejected password leaves the
        ' queue unchanged.
        ReDim Preserve gAsyncCmmdSend(lngTotCommAsync)

        ' The frame is 9 characters: slave id, "@", two password bytes, then five zero characters.
        strVariavelCmmd = (Chr(gbytID)) + "@" + strBuffAspas + ChrW(0) + ChrW(0) + ChrW(0) + ChrW(0) + ChrW(0)
        'Envia o comando com a senha
        gAsyncCmmdSend(lngTotCommAsync).Buffer = strVariavelCmmd

        ' The same timeout value is used for the password command as for the register writes.
        gAsyncCmmdSend(lngTotCommAsync).TimeOut = 1000
        'Código para envio da senha
        gAsyncCmmdSend(lngTotCommAsync).CommandIndex = gcstAsyncOLSendSenhaCalibSD3000
    End Sub

    ''' <summary>
    ''' Clearing the pages and adding them back sets the tab order. Here the serial tab comes first,
    ''' ahead of the general and control tabs.
    ''' </summary>
    Private Sub ajustaTabsInterno()

        ' Removes all pages first so that calling this more than once does not duplicate tabs.
        tabCalibracao.TabPages.Clear()
        cmdDefault.Enabled = True

        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabControle)
        tabControle.UseWaitCursor = False

        lbInfoSerial.Text = "O SellaTra registra os valores de AD de todos os equipamentos" & vbNewLine & _
        "calibrados para podermos detectar problemas com mais facilidade" & vbNewLine & _
        "e melhorar o nosso processo." & vbNewLine & vbNewLine & _
        "É muito importante que o número serial seja enviado corretamente" & vbNewLine & _
        "para identificarmos os equipamentos irregulares." & vbNewLine & vbNewLine & _
        "Atenção:" & vbNewLine & vbNewLine & _
        "- Para equipamentos novos, envie o novo número serial" & vbNewLine & _
        "  corretamente antes de registrar a calibração no ADLogger." & vbNewLine & vbNewLine & _
        "- Para equipamentos que já possuem um número serial válido" & vbNewLine & _
        "  e serão calibrados novamente, mantenha o mesmo número serial." & vbNewLine & vbNewLine & _
        "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbNewLine & _
        "  de AD não aceitáveis ou problemas no equipamento." & vbNewLine & vbNewLine & _
        "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbNewLine & _
        "  estiver incorreto (pressione Cancelar ao final da calibração" & vbNewLine & _
        "  e altere o número serial antes de salvar novamente)."
    End Sub

    ''' <summary>
    ''' Same layout as ajustaTabsInterno, but without the serial-number tab.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        tabCalibracao.TabPages.Clear()
        cmdDefault.Enabled = True

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabControle)
        tabControle.UseWaitCursor = False
    End Sub

    Private Sub liberarCalibração()
        ' Level 1 gets the internal layout with the serial tab, and level 0 gets the external one.
        ' Any other level leaves the login box shown and the calibration group hidden.
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True

            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome + " " + frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True

            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If

    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        ' Both fields must be filled in; otherwise nothing happens and no message is shown.
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            Dim resultado As Boolean = frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text)
            If resultado = True Then
                ' The password is sent to the device only after verificarCadastro confirms the
                ' user and password.
                cmdSendPasswordCal()
            End If
        End If
    End Sub

End Class
