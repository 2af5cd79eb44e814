Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    Private Sub cmdSpanCorrente_20mA_C6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C6.Click

    End Sub

    Private Sub cmdSpanCorrente_20mA_C2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C2.Click

    End Sub

    Private Sub frmGeneralCalibration_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseCaptureChanged

    End Sub

    '===============================================================================
    ' 11) SPAN PT100
    '===============================================================================
    '-------------------------------------------------------------------------------
    ' 11.1) Intensidade de corrente da 1a. linha de PT100 em 75mV
    '-------------------------------------------------------------------------------
    Private Sub tabPT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabPT100.Click

    End Sub
    Private Sub tabCorrente_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCorrente.Click

    End Sub
    ''' <summary>
    ''' Queues two calibration frames, command byte 13 and then command byte 21, for the first PT100
    ''' line.
    ''' </summary>
    Private Sub cmdZeroPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_1.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            ' While polling is running, the user is told and no frame is queued.
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        ' Without the egolInitLANNETOR bit set in gintOnLineStatus the click does nothing and
        ' shows no message.
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ' The queue grows by one slot per frame, and Preserve keeps the commands already
            ' waiting in it.
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(13) + Chr(0) + Chr(0) + Chr(0) 'abre calibração
            ' Every frame here is 8 characters: ID, "@", password high byte, password low byte,
            ' command byte, then 3 parameter bytes. For example, a password of 513 splits into
            ' Chr(2) and Chr(1).
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibDM310ZeroPT100_620mV       ' Não é importante
            ' The second slot is appended straight after the first with no exit in between, so
            ' either both frames are queued or neither is.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' Envio de novo Valor de Offset para nova calibração PT100_1
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(21) & Chr(0) & Chr(0) + Chr(0) 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibDM310ZeroPT100_620mV_Linha
        End If
    End Sub

    ''' <summary>
    ''' Queues a single frame with command byte 14 and three zero parameter bytes.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(14) + Chr(0) + Chr(0) + Chr(0) 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibDM310SpanPT100_620mV       ' Não é importante
        End If
    End Sub



    ''' <summary>
    ''' Queues a single frame with command byte 22 and three zero parameter bytes.
    ''' </summary>
    Private Sub cmdSpanPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_1_Linha.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio

        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(22) + Chr(0) + Chr(0) + Chr(0) 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibDM310SpanPT100_75mV_Linha           ' Não é importante

        End If
    End Sub

    Private Sub txtSpanPT100_75mV_Linha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_75mV_Linha.TextChanged

    End Sub

    ''' <summary>
    ''' Sends the reference temperature typed in txtPT100_1Temp_In as command byte 23, followed by a
    ''' zero byte and the value in two bytes.
    ''' </summary>
    Private Sub cmdPT100_1Temp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            Dim i As Integer
            Dim j As Single
            Dim strTemp As String = ""

            j = 0
            i = 0

            ' Empty or non-numeric input shows message 250 and leaves without building the frame.
            If txtPT100_1Temp_In.Text.Length > 0 Then
                If Not IsNumeric(txtPT100_1Temp_In.Text) Then
                    MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                    Exit Sub
                Else
                    ' CSng parses with the current culture, so the decimal separator must match
                    ' the Windows regional settings.
                    j = CSng(txtPT100_1Temp_In.Text)
                    ' The device receives tenths of a degree. For example, "25.3" becomes 253,
                    ' which is sent as Chr(0) & Chr(253).
                    j = j * 10
                    ' CInt rounds to the nearest integer and sends exact halves to the even
                    ' neighbour.
                    i = CInt(j)
                    ' The high byte goes first, which keeps the frame at 8 characters.
                    strTemp = Chr((i And &HFFFF) \ &H100) & Chr((i And &HFFFF) Mod &H100)
                End If
            Else
                MsgBox(GetStrings(250 + gintLanguage), vbExclamation)
                Exit Sub
            End If

            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(23) & Chr(0) & strTemp 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibDM310PT100Temp       ' Não é importante
            ' The output box is cleared so that no previous result stays shown after a new command
            ' is queued.
            txtPT100_1Temp_Out.Text = String.Empty
        End If
    End Sub


    Private Sub txtPT100_1Temp_Out_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPT100_1Temp_Out.TextChanged

    End Sub
    ''' <summary>
    ''' This handler is wired to cmdCorrPT100mAC13 despite its name. For C11 to C16 the second byte
    ''' is the channel number minus 1 (10 to 15), and CommandIndex is that byte plus 44 (54 to 59).
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC13.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            Dim j As Single
            Dim strAux1 As String

            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Two zero bytes pad the frame to the same 8-character length as the other calibration
            ' frames.
            strAux1 = Chr(0) & Chr(0)    ' tem que haver este nó no final se não dá erro de variant array

            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(18) + Chr(12) & strAux1 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC13       ' Não é importante
        End If
    End Sub


    Private Sub cmdCorrPT100mAC11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC11.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            Dim j As Single
            Dim strAux1 As String

            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Same two-byte padding as the other current-correction frames.
            strAux1 = Chr(0) & Chr(0)    ' tem que haver este nó no final se não dá erro de variant array

            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(18) + Chr(10) & strAux1 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC11       ' Não é importante
        End If
    End Sub

    Private Sub cmdCorrPT100mAC12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC12.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            Dim j As Single
            Dim strAux1 As String

            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux1 = Chr(0) & Chr(0)    ' tem que haver este nó no final se não dá erro de variant array


            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(18) + Chr(11) & strAux1  'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC12       ' Não é importante
        End If
    End Sub

    Private Sub cmdCorrPT100mAC14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC14.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            Dim j As Single
            Dim strAux1 As String

            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux1 = Chr(0) & Chr(0)    ' tem que haver este nó no final se não dá erro de variant array


            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(18) + Chr(13) & strAux1 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC14       ' Não é importante
        End If
    End Sub

    Private Sub cmdCorrPT100mAC15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC15.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            Dim j As Single
            Dim strAux1 As String

            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux1 = Chr(0) & Chr(0)    ' tem que haver este nó no final se não dá erro de variant array


            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(18) + Chr(14) & strAux1 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC15       ' Não é importante
        End If
    End Sub

    Private Sub cmdCorrPT100mAC16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC16.Click
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio
        ' Verificação se há "polling" acontecendo e se é possível enviar o comando
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            Dim j As Single
            Dim strAux1 As String

            ' Envio do sinal DLE para início do comando
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strAux1 = Chr(0) & Chr(0)    ' tem que haver este nó no final se não dá erro de variant array


            ' Adiciona Comando 
            strCmdSend = Chr(gbytID) + "@" + Chr(gintSenhaCalibDM310 \ &H100) + Chr(gintSenhaCalibDM310 Mod &H100) + Chr(18) + Chr(15) & strAux1 'abre calibração
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC16       ' Não é importante
        End If
    End Sub
    ''' <summary>
    ''' On each tick, queues a read request for the channels of the connected equipment.
    ''' </summary>
    Private Sub tmrLerCanais_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLerCanais.Tick
        Dim lngIndex As Long               ' Indexação
        Dim strCmdSend As String           ' String de envio

        ' If polling is active, the timer is stopped and the button text is reset to "Ler", so the
        ' next click starts reading again.
        If gblnIsCommPolling.IsCommPoll = True Then
            tmrLerCanais.Stop()
            tmrLerCanais.Enabled = False
            cmdLerPT100_1.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And (Not egolReadVariable)
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If

        If (gintOnLineStatus And egolInitLANNETOR) <> 0 Then
            Dim iequip As Integer
            Dim offset_TempIni As Integer
            Dim qtd_canais As Integer
            Dim j As Single

            ' The slot is appended before the equipment is known, so one slot is added on every
            ' tick that gets past the checks above.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            offset_TempIni = 0
            qtd_canais = 0
            iequip = 0
            Dim nomeEquip As String = ""

            Call Sub_GetIDandNomeEqui(iequip, nomeEquip)


            ' Equipment not listed here leaves qtd_canais at 0, and the request then asks for zero
            ' channels.
            Select Case iequip 'define a quantidade de canais a serem lidos
                Case enumEquipamento.eMCO2_GV50
                    qtd_canais = 10     'numero de linhas a serem lidas
                Case enumEquipamento.eMCOR_GR
                    qtd_canais = 16
                Case enumEquipamento.eFI_Mult_AI
                    qtd_canais = 10
            End Select

            ' This frame is only 4 bytes: start offset and channel count, each high byte first.
            ' For example, eMCOR_GR gives Chr(0) Chr(0) Chr(0) Chr(16).
            strCmdSend = Chr(offset_TempIni \ &H100) + Chr(offset_TempIni Mod &H100) + Chr(qtd_canais \ &H100) + Chr(qtd_canais Mod &H100)

            ' Adiciona Comando
            gAsyncCmmdSend(lngIndex).Buffer = strCmdSend     ' Buffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000        ' Timeout máximo de espera
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCmdModbus03       ' Não é importante
        End If
    End Sub


    ''' <summary>
    ''' Toggles continuous reading by setting or clearing the egolReadVariable bit, and points the
    ''' grid update at the PT100 grid.
    ''' </summary>
    Private Sub cmdLerPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerPT100_1.Click
        fillDataGrid = 0
        ' The button caption is the toggle state, compared case-insensitively, so "Ler" here must
        ' match the caption set in tmrLerCanais_Tick.
        If StrComp(cmdLerPT100_1.Text, "Ler", vbTextCompare) = 0 Then
            gintOnLineStatus = gintOnLineStatus Or egolReadVariable
            cmdLerPT100_1.Text = "Parar"
        Else
            cmdLerPT100_1.Text = "Ler"
            gintOnLineStatus = gintOnLineStatus And (Not egolReadVariable)
        End If

    End Sub

    ''' <summary>
    ''' Copies the channel values from the local "&lt;equipment&gt;_Modbus" table into the grid
    ''' chosen by fillDataGrid. Returns True only if at least one row was found.
    ''' </summary>
    Public Function funBlnUpdateCanais() As Boolean
        funBlnUpdateCanais = False
        Dim iequip As Integer
        Dim offsetIni As Integer = 0
        iequip = 0
        Dim totalInput As Integer
        Dim rs As DAO.Recordset
        Dim nomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(iequip, nomeEquip)

        Dim strSQL As String = "SELECT * FROM [" & nomeEquip & "_Modbus] WHERE Mnemonico = 'EAI1' ; "
        rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' If there is no EAI1 row, the range starts at offset 0.
        If Not rs.EOF Then
            offsetIni = CInt(rs.Fields("Offset").Value)
        End If
        rs.Close()

        totalInput = MCO_FunInt_GetTotalInput(iequip)
        ' When the equipment reports zero inputs, no query runs and the function returns False.
        If totalInput <> 0 Then
            Dim linha As Integer
            Dim sngValor As Single

            ' Both bounds are inclusive. For example, offsetIni 100 with totalInput 10 selects
            ' offsets 100 to 109.
            strSQL = "SELECT * FROM [" & nomeEquip & "_Modbus] WHERE Offset >= " & CStr(offsetIni) & " AND Offset <= " & CStr(offsetIni + totalInput - 1)
            rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Try
            If Not rs.EOF Then
                linha = 0
                ' Records fill grid rows in the order the recordset returns them, so the grid must
                ' already have at least as many rows as records.
                Do While Not rs.EOF
                    ' Valor must hold a value CSng can convert, otherwise the update stops with an
                    ' exception.
                    sngValor = CSng(rs.Fields("Valor").Value)
                    ' A fillDataGrid value other than 0 or 1 reads the records but updates neither
                    ' grid, and the function still returns True.
                    If fillDataGrid = 0 Then
                        dgPT100_Canais.Rows(linha).Cells("Valor").Value = sngValor
                    ElseIf fillDataGrid = 1 Then
                        dgCu10_Canais.Rows(linha).Cells("dgCu10Column_Valor").Value = sngValor
                    End If
                    linha = linha + 1
                    rs.MoveNext()
                Loop

                If fillDataGrid = 0 Then
                    dgPT100_Canais.Refresh()
                ElseIf fillDataGrid = 1 Then
                    dgCu10_Canais.Refresh()
                End If
                funBlnUpdateCanais = True
            End If
            Finally
                rs.Close()
            End Try
        End If
    End Function

    Private Sub dgPT100_Canais_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPT100_Canais.CellContentClick

    End Sub

End Class
