' Changes a device's address, baud rate, parity and, for some models, its response delay over
' Modbus, using the new values chosen in the port 1 combo boxes. Fun_Bln_ChangeCommPrm refuses to
' run while Mod_Comm reports a poll in progress. Otherwise it prepares the serial port or Ethernet
' link, checks the selections for the equipment code pintID, and builds a function 16 frame for
' most codes or two function 6 frames for code 4. It sends each frame through
' MCO_FunboolEnvRecDado. A valid reply that is not an exception updates the current-value text
' boxes and the globals gstrParidade, gstrBaudRate and gbytID, so later traffic uses the new
' settings. The ID combo handlers keep both ports' ID selections equal.
Option Explicit On

Imports System.Math
Imports System.String
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Função de alteração dos Parâmetros de comunicação
    ''' </summary>
    ''' <param name="pintAddress"></param>
    ''' <param name="pintID"></param>
    ''' <returns></returns>
    Public Function Fun_Bln_ChangeCommPrm(ByVal pintAddress As Int32, ByVal pintID As Int32) As Boolean

        ' Holds the Modbus function code sent, which the reply check at the exception test
        ' compares against.
        Dim sngR As Int32
        Dim k As Int32
        Dim blnAchouLANNETORAtual As Boolean = False
        Dim j As Int32 = 0
        Dim LNoServ As Int32 = 0
        Dim pintNewID As Int32 = 0
        Dim pintNewBaudRate As Int32 = 0
        Dim pintNewParidade As Int32 = 0
        Dim pintFirst As Int32 = 0
        Dim pintLast As Int32 = 0
        Dim intCounter As Int32 = 0
        Dim strInvalidos As String = String.Empty
        Dim strMensagem As String = String.Empty
        Dim bytDetDelayResposta As Int32 = 0
        Dim intTamFator As Int32 = 0
        Dim bytDelayResposta As Int16 = 0
        Dim strMsg As String = String.Empty
        Dim blnsistema As Boolean = False

        'Função Executável somente com conexão estabelecida
        If Mod_Comm.gblnIsCommPolling.IsCommPoll = True Then
            ' Message texts are fetched by a base number plus gintLanguage, and every message
            ' below follows the same pattern.
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
            Return blnsistema
        End If

        ' From here on, any runtime error jumps to the handler at the end and the function returns
        ' False. For example, CInt on a non-numeric current ID text lands there.
        On Error GoTo ArrumaErro_FunGetLANNETOR
        Dim strAux As String = ""
        strMsg = vbNullString

        ' ----------- Resgata a Configuração da Porta Usada para comunicar com o LANNETOR/DCP
        If StrComp(Mod_Comm.gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            Mod_Comm.gstrConfigPorta = "E,8,1"
        ElseIf StrComp(Mod_Comm.gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            Mod_Comm.gstrConfigPorta = "O,8,1"
        Else
            Mod_Comm.gstrConfigPorta = "N,8,1"
        End If

        'Retorna o Texto que informa uma nova tentativa de Comunicação com o Dispositivo
        lblInformacao1.Text = vbNullString

        'Verifica se a porta está aberta ,caso esteja forçosamente ela é fechada
        blnAchouLANNETORAtual = False

        ' A True flag from the port check aborts the call with the text the check placed in
        ' strMsg.
        Mod_Comm.MCO_SubChecaPortaCom(blnAchouLANNETORAtual, strMsg)
        If blnAchouLANNETORAtual Then
            MsgBox(strMsg, MsgBoxStyle.Critical, Mod_Comm.gcstPrgExcp)
            Cursor.Current = Cursors.Default
            System.Windows.Forms.Application.UseWaitCursor = False
            Return blnsistema
        End If

        ' ----------- A partir daqui a porta estará configurada e aberta
        If Mod_Comm.gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            ' ----------- Separa a string em bits de dado,bit de paridade e stop ,cria a configuração inicial da porta
            Mod_Comm.MCO_AjustaPorta(Mod_Comm.gstrBaudRate, Mod_Comm.gstrConfigPorta, Val(Mod_Comm.gstrNumPortaCom))
            ' MCO_AjustaPorta reports failure through this global flag rather than a return value.
            If Mod_Comm.gblnErrorPortNumber = True Then ' Caso haja erro na tentativa de configuração da porta então a função é desabilitada
                Return blnsistema
            End If
        ElseIf Mod_Comm.gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Mod_Comm.sub_ConnectEneth()
        End If

        Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Application.UseWaitCursor = True

        ' Começa tentando trocar todos os parâmetros de uma vez
        Mod_Comm.gbytID = CInt(txtAtualIDP1.Text)
        ' Adding 1 turns "no selection" (-1) into 0, which the checks below reject; the first list
        ' item means ID 1.
        pintNewID = cmbNovoIDP1.SelectedIndex + 1
        pintNewBaudRate = cmbNovoBaudRateP1.SelectedIndex
        pintNewParidade = cmbNovoParidadeP1.SelectedIndex

        'Analisa cada o equipamento especificado em intID
        Select Case pintID
            Case 1, 5, 6
                'CBO_HMT , CBO_DIB , CBO_DLD
                'Verifica se todos os comboboxes têm valores validos
                If pintNewBaudRate = -1 Or pintNewParidade = -1 Or pintNewID = 0 Then
                    MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    ' Exit Function returns the default False.
                    Exit Function
                End If
                pintNewBaudRate = cmbNovoBaudRateP1.SelectedIndex
                pintNewParidade = cmbNovoParidadeP1.SelectedIndex

            Case 2, 26
                'cbo_HPB , CBO_DLM
            Case 3
                'CBO_WBR
            Case 4
                'CBO_PCR
                If pintNewBaudRate = -1 Or pintNewID = 0 Then
                    MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If
                ' This model's baud code is the combo index plus 2, so index 0 is sent as 2.
                pintNewBaudRate = cmbNovoBaudRateP1.SelectedIndex + 2

            Case 10, 11, 12, 13, 14, 15, 22, 24, 25, 27, 30, 31
                ' Verifica se todos os Cmb e texto têm valores validos
                If pintNewBaudRate = -1 Or pintNewID = 0 Then
                    MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If
                pintNewParidade = cmbNovoParidadeP1.SelectedIndex
                pintNewBaudRate = cmbNovoBaudRateP1.SelectedIndex
                bytDelayResposta = Convert.ToInt16(nUDDelayRespostaP1.Value)
                ' The model-specific delay factor is computed from the baud index and the chosen
                ' delay; a result of -1 ends the call with False.
                bytDetDelayResposta = FunGetFatorDelayKM710(pintNewBaudRate, bytDelayResposta)
                If bytDetDelayResposta = -1 Then
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If

            Case 34
        End Select

        'DES = 2 bytes min, 36 bytes máximo
        strMensagem = vbNullString
        ' 16 is Modbus Write Multiple Registers. A device signals an error by answering with this
        ' code plus 128.
        sngR = 16  ' Função WriteMultileRegister
        Select Case pintID

            Case 1, 5, 6 ' CBO_HMT , CBO_DIB , CBO_DLD
                ' The frame layout is address, function, start register (high, low), register
                ' count (high, low), byte count, then one high/low pair per register. Here it
                ' writes 3 registers (6 bytes) starting at register 23.
                strMensagem = Chr(gbytID) & Chr(sngR) & Chr(0) & Chr(23) & Chr(0) & Chr(3) & Chr(6) & _
                                 Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                                 Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                                 Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256)
            Case 2, 26 'cbo_HPB , CBO_DLM

            Case 3 ' CBO_WBR

            Case 4 ' CBO_PCR

                ' This frame is never sent, because code 4 runs loop steps 2 and 3, and each of
                ' those rebuilds strMensagem.
                strMensagem = Chr(gbytID) & Chr(sngR) & vbNullString & _
                              Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                              Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256)
            Case 10 'cboKmd700R1
                ' Writes 4 registers (8 bytes). For example, with gbytID 1, new ID 5, baud index
                ' 2, parity 0 and factor 7, the bytes are 1,16,0,11,0,4,8,0,5,0,2,0,0,0,7.
                strMensagem = Chr(gbytID) & Chr(sngR) & Chr(0) & Chr(11) & Chr(0) & Chr(4) & Chr(8) & _
                                Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                                Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                                Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256) & _
                                Chr(bytDetDelayResposta \ 256) & Chr(bytDetDelayResposta Mod 256)
            Case 11 'cboKmd700R2
                strMensagem = Chr(gbytID) & Chr(sngR) & Chr(0) & Chr(12) & Chr(0) & Chr(4) & Chr(8) & _
                 Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                 Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                 Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256) & _
                 Chr(bytDetDelayResposta \ 256) & Chr(bytDetDelayResposta Mod 256)

            Case 12, 13, 14, 15
                'cboKMD900IR1, cboKMD900IR2, cboKMD900UR1, cboKMD900UR2
                strMensagem = Chr(gbytID) & Chr(sngR) & Chr(0) & Chr(22) & Chr(0) & Chr(4) & Chr(8) & _
                              Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                              Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                              Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256) & _
                              Chr(bytDetDelayResposta \ 256) & Chr(bytDetDelayResposta Mod 256)
            Case 22 'kmd 300
                strMensagem = Chr(gbytID) & Chr(sngR) & Chr(0) & Chr(7) & Chr(0) & Chr(4) & Chr(8) & _
                              Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                              Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                              Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256) & _
                              Chr(bytDetDelayResposta \ 256) & Chr(bytDetDelayResposta Mod 256)

            Case 24, 25 ' PIM 5 e PISA
                ' These models, and codes 30 and 31, are addressed by pintAddress instead of the
                ' current ID in gbytID.
                strMensagem = Chr(pintAddress) & Chr(sngR) & Chr(0) & Chr(7) & Chr(0) & Chr(4) & Chr(8) & _
                              Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                              Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                              Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256) & _
                              Chr(bytDetDelayResposta \ 256) & Chr(bytDetDelayResposta Mod 256)
            Case 27 'KMD 700R3
                strMensagem = Chr(gbytID) & Chr(sngR) & Chr(0) & Chr(7) & Chr(0) & Chr(4) & Chr(8) & _
                             Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                             Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                             Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256) & _
                             Chr(bytDetDelayResposta \ 256) & Chr(bytDetDelayResposta Mod 256)
            Case 30
                'cboKmd510R1
                strMensagem = Chr(pintAddress) & Chr(sngR) & Chr(0) & Chr(13) & Chr(0) & Chr(4) & Chr(8) & _
                                Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                                Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                                Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256) & _
                                Chr(bytDetDelayResposta \ 256) & Chr(bytDetDelayResposta Mod 256)
            Case 31
                strMensagem = Chr(pintAddress) & Chr(sngR) & Chr(0) & Chr(10) & Chr(0) & Chr(4) & Chr(8) & _
                                Chr(pintNewID \ 256) & Chr(pintNewID Mod 256) & _
                                Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256) & _
                                Chr(pintNewParidade \ 256) & Chr(pintNewParidade Mod 256) & _
                                Chr(bytDetDelayResposta \ 256) & Chr(bytDetDelayResposta Mod 256)
        End Select
        pintFirst = 0
        intTamFator = 0
        intCounter = 0
        ' The delay factor has already been packed into the frame, so clearing it here does not
        ' change what is sent.
        bytDetDelayResposta = 0
        pintLast = 0
        LNoServ = 0
        Select Case pintID
            Case 1, 5, 6 ' CBO_HMT , CBO_DIB , CBO_DLD
                pintFirst = 1           'ENDEREÇO 2 (MEMÓRIA) DO TEXTBOX
                LNoServ = 1
            Case 2, 26  'CBO_HPB , CBO_DLM
            Case 3  ' CBO_WBR
            Case 4  ' CBO_PCR
                LNoServ = 2
                pintFirst = 3 'ENDEREÇO 3 (MEMÓRIA) DO TEXTBOX
            Case 10, 11, 12, 13, 14, 15, 22, 24, 25, 27, 30, 31 '900 UR1 e UR2
                pintFirst = 1           'ENDEREÇO 2 (MEMÓRIA) DO TEXTBOX
                LNoServ = 1
        End Select

        ' The step range selects the operations. Code 4 runs steps 2 and 3, which are
        ' single-register writes. The multi-register codes run only step 1 and send the frame
        ' built above. Codes with no entry run one pass with k = 0.
        For k = LNoServ To pintFirst Step 1
            Select Case k
                Case 1
                    'PRIMEIRA OPERAÇÃO = MUDAR ID E BAUDRATE
                Case 2
                    sngR = 6              ' Função WriteSingleRegister
                    strMensagem = Chr(gbytID) & Chr(sngR) & _
                        Chr(0) & Chr(26) & _
                        Chr(pintNewID \ 256) & Chr(pintNewID Mod 256)
                Case 3
                    sngR = 6              ' Função WriteSingleRegister
                    ' The baud rate write is addressed to the new ID, because step 2 has already
                    ' changed the device's address.
                    strMensagem = Chr(pintNewID) & Chr(sngR) & _
                        Chr(0) & Chr(27) & _
                        Chr(pintNewBaudRate \ 256) & Chr(pintNewBaudRate Mod 256)

            End Select
            ' Only one send attempt is made per step.
            For j = 1 To 1
                strAux = vbNullString

                If Not MCO_FunboolEnvRecDado(CByte(j), strMensagem, strAux, 8) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Return blnsistema
                End If

                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    ' Pumps pending window messages during serial exchanges only.
                    Application.DoEvents()
                End If

                Mod_Comm.MCO_Sub_GeraCRC_TCP_Com(strAux)

                ' A reply of 2 characters or fewer skips the checks and reaches the failure
                ' message below.
                If Len(strAux) > 2 Then
                    If MCO_funbool_ComparaCRC(strAux) Then
                        ' Compares the reply's second byte, its function code, with the exception
                        ' form. For example, 16 becomes 144 and 6 becomes 134.
                        If Asc(Mid$(strAux, 2, 1)) <> sngR + 128 Then 'nova maquina
                            Select Case k
                                Case 1

                                    lblInformacao1.Text = GetStrings(199 + gintLanguage)

                                    txtAtualIDP1.Text = CType(pintNewID, String)
                                    txtAtualParidadeP1.Text = Mod_DataBase.MDB_FunStrParidade(pintNewParidade)
                                    If pintID = 10 Or pintID = 11 Or (pintID >= 12 And pintID <= 15) Or pintID = 22 Or pintID = 24 Or pintID = 25 Or pintID = 27 Or (pintID >= 30 And pintID <= 31) Then
                                        ' For these models the combo index is 3 below the index
                                        ' MDB_FunStrBaudRate expects. For example, combo index 2
                                        ' is shown as entry 5.
                                        pintNewBaudRate = pintNewBaudRate + 3
                                    End If
                                    txtAtualBaudRateP1.Text = Mod_DataBase.MDB_FunStrBaudRate(pintNewBaudRate)
                                    ' Updating the globals makes the program's next port setup use
                                    ' the speed and parity the device now has.
                                    gstrParidade = txtAtualParidadeP1.Text
                                    gstrBaudRate = txtAtualBaudRateP1.Text
                                    If (pintID = 10 Or pintID = 11 Or (pintID >= 12 And pintID <= 15) Or pintID = 22 Or pintID = 24 Or pintID = 25 Or pintID = 27 Or (pintID >= 30 And pintID <= 31)) Then
                                        txtDR1Atual.Text = CType(bytDelayResposta, String)
                                    End If
                                Case 2
                                    If pintID = 4 Then
                                        txtAtualIDP1.Text = CType(pintNewID, String)
                                    End If
                                Case 3

                                    lblInformacao1.Text = GetStrings(199 + gintLanguage)
                                    If pintID = 4 Then
                                        txtAtualBaudRateP1.Text = Mod_DataBase.MDB_FunStrBaudRate(pintNewBaudRate)
                                    End If
                            End Select
                            ' Takes the current ID from the text box, which step 1, or step 2 for
                            ' code 4, has just set to the new ID.
                            gbytID = CInt(txtAtualIDP1.Text)
                            ' Leaves the attempt loop so the failure check below is skipped and
                            ' the next step runs.
                            Exit For
                        ElseIf Asc(Mid$(strAux, 2, 1)) = sngR + 128 Then
                            ' In an exception reply, the third byte holds the device's exception
                            ' code, which is shown to the user.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & CType(Asc(Mid$(strAux, 3, 1)), String) & ". " & _
                                GetStrings(200 + gintLanguage), MsgBoxStyle.Information)
                            lblInformacao1.Text = GetStrings(200 + gintLanguage)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Return blnsistema
                        End If
                    Else
                        MsgBox(GetStrings(201 + gintLanguage), MsgBoxStyle.Information)
                        lblInformacao1.Text = GetStrings(200 + gintLanguage)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Return blnsistema
                    End If
                End If
                ' Reached only when the reply was too short, because every other path returns or
                ' exits the loop first; j is always 1 here.
                If j > 0 Then
                    MsgBox(GetStrings(202 + gintLanguage))
                    lblInformacao1.Text = GetStrings(202 + gintLanguage)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Return blnsistema
                End If
            Next j

        Next k
        ' The function returns True only after every step has received a valid, non-exception
        ' reply.
        blnsistema = True
        System.Windows.Forms.Application.UseWaitCursor = False

        Return blnsistema

' The target of the On Error statement above: it reports the failure and returns False.
ArrumaErro_FunGetLANNETOR:
        MsgBox(GetStrings(202 + gintLanguage))
        lblInformacao1.Text = GetStrings(199 + gintLanguage)
        System.Windows.Forms.Application.UseWaitCursor = False
        Return blnsistema
    End Function

    Private Sub cmbNovoIDP1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoIDP1.KeyPress
        ' Replacing the key with a null character discards typed input, so only list items can be
        ' chosen.
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub cmbNovoIDP1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNovoIDP1.SelectedIndexChanged
        ' The two ID combos mirror each other without looping. Setting the other combo to the
        ' index it already has raises no further SelectedIndexChanged.
        cmbNovoIDP2.SelectedIndex = cmbNovoIDP1.SelectedIndex
    End Sub

    Private Sub cmbNovoIDP2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoIDP2.KeyPress
        e.KeyChar = ChrW(0)
    End Sub
    Private Sub cmbNovoIDP2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNovoIDP2.SelectedIndexChanged
        cmbNovoIDP1.SelectedIndex = cmbNovoIDP2.SelectedIndex
    End Sub

    Private Sub cmbNovoBaudRateP1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoBaudRateP1.KeyPress
        e.KeyChar = ChrW(0)
    End Sub
End Class
