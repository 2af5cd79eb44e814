' Port-parameter writes for the XM210/XM210ETH and the SD3000, and the reply-delay conversions of frmCommPrm (written from Fun_BlnReadCommPrmXM210/SD3000 and Fun_Bln_ChangeCommPrm).
Partial Public Class frmCommPrm

#Region "Delay de resposta"
    ''' <summary>
    ''' Turns the delay the screen shows into the register value, the inverse of the reads: from
    ''' firmware minor 1 on the screen shows floor + raw (floor 5, 4, 3, 2 for baud index 0, 1, 2,
    ''' 3 and up); older firmware shows (step + raw) * 3 (step 5, 3, 2, 1).
    ''' </summary>
    Private Function FunIntFatorDelay(ByVal pintBaudIndex As Integer, ByVal pintDelay As Integer, ByVal pblnV1 As Boolean) As Integer
        If pblnV1 Then Return pintDelay - Choose(Math.Min(pintBaudIndex, 3) + 1, 5, 4, 3, 2)
        Return pintDelay \ 3 - Choose(Math.Min(pintBaudIndex, 3) + 1, 5, 3, 2, 1)
    End Function

    ''' <summary>
    ''' Register value of the delay shown for the baud rate pintTaxa (older firmware).
    ''' </summary>
    Private Function FunGetFatorDelay(ByVal pintTaxa As Integer, ByVal pintDelay As Integer) As Integer
        Return FunIntFatorDelay(MDB_FunIntBaudRate(pintTaxa), pintDelay, False)
    End Function

    ''' <summary>
    ''' Register value of the delay shown for the baud rate pintTaxa (firmware minor 1 and later).
    ''' </summary>
    Private Function FunGetFatorDelayV1(ByVal pintTaxa As Integer, ByVal pintDelay As Integer) As Integer
        Return FunIntFatorDelay(MDB_FunIntBaudRate(pintTaxa), pintDelay, True)
    End Function

    ''' <summary>
    ''' The KM710 family keeps the delay as shown. Each baud code has the floor that
    ''' Fun_BlnReadCommPrm gives nUDDelayRespostaP1.Minimum; below it, or for a code past 4, the
    ''' result is -1.
    ''' </summary>
    Private Function FunGetFatorDelayKM710(ByVal pintBaudIndex As Integer, ByVal pintDelay As Integer) As Integer
        Dim lintMin As Integer
        Select Case pintBaudIndex
            Case 0
                lintMin = If(gtypCmdLook.intTipoEquipamento >= 12 And gtypCmdLook.intTipoEquipamento <= 15, 5, 11)
            Case 1
                lintMin = 5
            Case 2
                lintMin = 2
            Case 3
                lintMin = 1
            Case 4
                lintMin = 0
            Case Else
                Return -1
        End Select
        If pintDelay < lintMin Then Return -1
        Return pintDelay
    End Function
#End Region

#Region "Troca de parâmetros XM210 / SD3000"
    Public Function Fun_Bln_ChangeCommPrm_XM210(ByVal pintAddress As Int32, ByVal pintID As Int32) As Boolean
        Return FunBlnWriteCommPrm(pintAddress, "ID")
    End Function

    Public Function Fun_Bln_ChangeCommPrm_SD3000(ByVal pintAddress As Int32, ByVal pintID As Int32) As Boolean
        Return FunBlnWriteCommPrm(pintAddress, "END")
    End Function

    ''' <summary>
    ''' Writes the seven registers that Fun_BlnReadCommPrmXM210/SD3000 read (ID, then baud,
    ''' parity and delay of port 1, then of port 2) with one function 16 frame at the offset of
    ''' pstrMnemonico, and shows the new values as current when the device accepts them.
    ''' </summary>
    Private Function FunBlnWriteCommPrm(ByVal pintAddress As Int32, ByVal pstrMnemonico As String) As Boolean
        Dim lblnPortaOcupada As Boolean = False
        Dim lstrMsg As String = String.Empty
        Dim lstrFrame As String
        Dim lstrReply As String = String.Empty
        Dim lintOffset As Integer
        Dim lintMajor, lintMinor, lintRevision As Integer
        Dim lintValues(6) As Integer

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
            Return False
        End If

        On Error GoTo L1

        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        MCO_SubChecaPortaCom(lblnPortaOcupada, lstrMsg)
        If lblnPortaOcupada Then
            MsgBox(lstrMsg, MsgBoxStyle.Critical, gcstPrgExcp)
            Return False
        End If
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then Return False
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            sub_ConnectEneth()
        End If

        ' The equipment name is the first "/" field of the scan entry, as in cmdEnviar_Click.
        lintOffset = MDB_FunGetOffsetFromMnemonico(pstrMnemonico, gArrayScan(1).Split("/"c)(0))
        If lintOffset = -1 Then GoTo L1
        If FunGetFirmwareVersion(lintMajor, lintMinor, lintRevision) Then GoTo L1

        Application.UseWaitCursor = True

        lintValues(0) = cmbNovoIDP1.SelectedIndex + 1
        lintValues(1) = cmbNovoBaudRateP1.SelectedIndex
        lintValues(2) = cmbNovoParidadeP1.SelectedIndex
        lintValues(3) = FunIntFatorDelay(lintValues(1), CInt(nUDDelayRespostaP1.Value), lintMinor >= 1)
        lintValues(4) = cmbNovoBaudRateP2.SelectedIndex
        lintValues(5) = cmbNovoParidadeP2.SelectedIndex
        lintValues(6) = FunIntFatorDelay(lintValues(4), CInt(nUDDelayRespostaP2.Value), lintMinor >= 1)

        ' Function 16 (WriteMultipleRegisters): 7 registers, 14 data bytes, each value high byte first.
        lstrFrame = Chr(pintAddress) & Chr(16) & Chr(lintOffset \ 256) & Chr(lintOffset Mod 256) & Chr(0) & Chr(7) & Chr(14)
        For Each lintValue As Integer In lintValues
            lstrFrame = lstrFrame & Chr(lintValue \ 256) & Chr(lintValue Mod 256)
        Next

        If Not MCO_FunboolEnvRecDado(1, lstrFrame, lstrReply, 8, False, 100) Then
            MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
            Application.UseWaitCursor = False
            Return False
        End If
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()

        MCO_Sub_GeraCRC_TCP_Com(lstrReply)
        If Len(lstrReply) <= 2 OrElse Not MCO_funbool_ComparaCRC(lstrReply) Then
            MsgBox(GetStrings(201 + gintLanguage), MsgBoxStyle.Information)
            lblInformacao1.Text = GetStrings(200 + gintLanguage)
            Application.UseWaitCursor = False
            Return False
        End If
        If Asc(Mid(lstrReply, 2, 1)) = 16 + 128 Then
            MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(lstrReply, 3, 1))) & ". " & GetStrings(200 + gintLanguage), MsgBoxStyle.Information)
            lblInformacao1.Text = GetStrings(200 + gintLanguage)
            Application.UseWaitCursor = False
            Return False
        End If

        lblInformacao1.Text = GetStrings(199 + gintLanguage)
        txtAtualIDP1.Text = CStr(lintValues(0))
        txtAtualIDP2.Text = CStr(lintValues(0))
        txtAtualBaudRateP1.Text = Mod_DataBase.MDB_FunStrBaudRate(lintValues(1))
        txtAtualParidadeP1.Text = Mod_DataBase.MDB_FunStrParidade(lintValues(2))
        txtDR1Atual.Text = CStr(nUDDelayRespostaP1.Value)
        txtAtualBaudRateP2.Text = Mod_DataBase.MDB_FunStrBaudRate(lintValues(4))
        txtAtualParidadeP2.Text = Mod_DataBase.MDB_FunStrParidade(lintValues(5))
        txtDR2Atual.Text = CStr(nUDDelayRespostaP2.Value)
        ' The link follows the port it runs on (status bit 0: port 1 or 2).
        If (gtypCmdLook.intStatus And 1) = 0 Then
            gstrParidade = txtAtualParidadeP1.Text
            gstrBaudRate = txtAtualBaudRateP1.Text
        Else
            gstrParidade = txtAtualParidadeP2.Text
            gstrBaudRate = txtAtualBaudRateP2.Text
        End If
        gbytID = lintValues(0)
        Application.UseWaitCursor = False
        Return True

L1:
        MsgBox(GetStrings(202 + gintLanguage))
        lblInformacao1.Text = GetStrings(199 + gintLanguage)
        Application.UseWaitCursor = False
        Return False
    End Function
#End Region

End Class
