' Reads the current port settings of a two-port device and lets the user send new ones or go back
' to the online window. Fun_BlnReadCommPrmSD3000 sets up the serial or Ethernet link from global
' settings and sends one read request. It parses the reply into the "current" text boxes and
' preselects the "new" combo boxes for port 1 and port 2. cmdEnviar_Click sends the chosen
' settings through a device-specific routine and then asks the device for its status again.
' cmdFechar_Click_1 passes the ID that was read, and the link settings, back to frmOnline and
' reopens it modally. Both handlers read the ID from txtAtualIDP1, so they depend on a successful
' read having filled it.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DAO

Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a reply passed its checks and every field was shown. Every other path
    ''' returns the default False after showing a message.
    ''' </summary>
    Public Function Fun_BlnReadCommPrmSD3000(ByVal pintAddress As Integer, ByVal pintID As Integer, ByVal pstrEquip As String) As Boolean

        Dim lintI As Integer

        Dim lintIDEquip, lintReplyDelayP1, lintReplyDelayP2 As Integer
        Dim lall1 As Integer
        Dim lintP1Index, lintP2Index As Integer
        lintP1Index = 0
        lintP2Index = 0
        lintIDEquip = 0

        Dim lstrReply As String
        Dim lstrSqlString As String

        Dim rs, rs1 As Recordset
        Dim strFaceP1 As String
        Dim lintComandLen As Integer

        ' Any runtime error jumps to L1, including an exception from a combo index or
        ' NumericUpDown value out of range.
        On Error GoTo L1

        ' Under Option Compare Text this comparison ignores case, so "even" also matches. Any
        ' value other than EVEN or ODD gives no parity.
        If gstrParidade = "EVEN" Then
            gstrConfigPorta = "E,8,1"
        ElseIf gstrParidade = "ODD" Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim lblnResult2 As Boolean
        strFaceP1 = Nothing
        ' When the check returns True, the text it put in strFaceP1 is shown and the read is
        ' abandoned. strFaceP1 is then reused for the request.
        MCO_SubChecaPortaCom(lblnResult2, strFaceP1)
        If lblnResult2 Then
            MsgBox(strFaceP1, vbCritical, gcstPrgExcp)
            Exit Function
        End If
        ' Connection types below the Ethernet constant take the serial path. A port-number error
        ' raised by MCO_AjustaPorta aborts before anything is sent.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then Exit Function
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            sub_ConnectEneth()
        End If
        Application.UseWaitCursor = True

        '__________END__________
        lall1 = MDB_FunGetOffsetFromMnemonico("END", pstrEquip)
        ' -1 means the END mnemonic has no entry for this equipment, which goes to the
        ' internal-error path.
        If lall1 = -1 Then GoTo L1

        strFaceP1 = Nothing
        ' Six request bytes: the device address, function 3, a two-byte start field whose high
        ' byte is 0 and low byte is the looked-up value, and a two-byte count of 7. Seven 16-bit
        ' words are exactly the seven fields parsed below.
        strFaceP1 = Chr(pintAddress) & Chr(3) & Chr(0) & Chr(lall1) & Chr(0) & Chr(7)
        lintComandLen = 17

        ' Up to five attempts, each passing its attempt number to the send routine.
        For lintI = 1 To 5
            lstrReply = Nothing

            ' A failed send/receive ends the read at once, with no further attempts.
            If Not MCO_FunboolEnvRecDado(lintI, strFaceP1, lstrReply, lintComandLen, False, 100) Then
                MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(102 + gintLanguage))
                lblInformacao1.Text = GetStrings(203 + gintLanguage)
                Application.UseWaitCursor = False
                Exit Function
            End If
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()
            MCO_Sub_GeraCRC_TCP_Com(lstrReply)

            ' Replies of two bytes or fewer are not parsed and are retried, ending at the message
            ' after this block on the last attempt.
            If Len(lstrReply) > 2 Then
                If MCO_funbool_ComparaCRC(lstrReply) Then
                    ' A reply from a different address ends the read without retrying.
                    If Asc(Mid(lstrReply, 1, 1)) = pintAddress Then
                        ' 131 is 128 + 3, the request function with its high bit set. Any other
                        ' value is parsed as data.
                        If Asc(Mid(lstrReply, 2, 1)) <> 131 Then
                            ' Byte 3 is stored in lall1, but nothing below reads it.
                            lall1 = Asc(Mid(lstrReply, 3, 1))
                            ' Removes the three header bytes and then the last two bytes, leaving
                            ' only the data words.
                            lstrReply = Mid(lstrReply, 4)
                            lstrReply = Mid(lstrReply, 1, Len(lstrReply) - 2)

                            ' Held True while the controls are filled. Each exit after this point
                            ' sets it back to False.
                            fblnFlagDoNothing = True
                            Dim llngPosition As Short = 1
                            ' Every field is a 16-bit word with the high byte first. For example,
                            ' bytes 0 and 5 give 0 * 256 + 5 = 5.
                            lintIDEquip = Asc(Mid(lstrReply, llngPosition, 1)) * 256 + Asc(Mid(lstrReply, llngPosition + 1, 1))
                            txtAtualIDP1.Text = CStr(lintIDEquip)
                            ' Combo item 0 stands for ID 1, so ID 5 selects item 4. One ID is
                            ' shown for both ports.
                            cmbNovoIDP1.SelectedIndex = lintIDEquip - 1
                            cmbNovoIDP2.SelectedIndex = lintIDEquip - 1

                            llngPosition = llngPosition + 2
                            lintP1Index = Asc(Mid(lstrReply, llngPosition, 1)) * 256 + Asc(Mid(lstrReply, llngPosition + 1, 1))

                            ' The index is used as the key into the BaudRate table. If no row
                            ' matches, the text box keeps its previous value.
                            lstrSqlString = "SELECT * FROM " & "BaudRate WHERE Index = " & lintP1Index & " ; "
                            rs = gdbConst.OpenRecordset(lstrSqlString, RecordsetTypeEnum.dbOpenDynaset)
                            If Not rs.EOF Then
                                txtAtualBaudRateP1.Text = CStr(rs.Fields("Taxa").Value)
                            End If
                            rs.Close()

                            ' The same raw index picks the combo item, so the combo order must
                            ' follow the table's Index numbering.
                            cmbNovoBaudRateP1.SelectedIndex = lintP1Index

                            llngPosition = llngPosition + 2
                            lintP2Index = Asc(Mid(lstrReply, llngPosition, 1)) * 256 + Asc(Mid(lstrReply, llngPosition + 1, 1))

                            lstrSqlString = "SELECT * FROM " & "Paridade WHERE Index = " & lintP2Index & " ; "

                            rs1 = gdbConst.OpenRecordset(lstrSqlString, RecordsetTypeEnum.dbOpenDynaset)
                            If Not rs1.EOF Then
                                txtAtualParidadeP1.Text = CStr(rs1.Fields("Paridade").Value)
                            End If
                            rs1.Close()

                            cmbNovoParidadeP1.SelectedIndex = lintP2Index

                            Dim lintMajorVersion, lintMinorVersion, lintSubMinorVersion As Integer
                            lintMajorVersion = 0
                            lintMinorVersion = 0
                            lintSubMinorVersion = 0

                            ' A True result from FunGetFirmwareVersion counts as failure here.
                            ' Only the minor version is used below.
                            If FunGetFirmwareVersion(lintMajorVersion, lintMinorVersion, lintSubMinorVersion) Then GoTo L1

                            llngPosition = llngPosition + 2
                            lintReplyDelayP1 = Asc(Mid(lstrReply, llngPosition, 1)) * 256 + Asc(Mid(lstrReply, llngPosition + 1, 1))
                            ' From minor version 1 on, the device delay is offset by a minimum
                            ' that depends on the baud index. For example, index 2 with raw delay
                            ' 10 gives minimum 3 and value 13. A negative index aborts.
                            If lintMinorVersion >= 1 Then
                                If lintP1Index >= 3 Then
                                    nUDDelayRespostaP1.Minimum = 2
                                    nUDDelayRespostaP1.Value = lintReplyDelayP1 + 2
                                ElseIf lintP1Index = 2 Then
                                    nUDDelayRespostaP1.Minimum = 3
                                    nUDDelayRespostaP1.Value = lintReplyDelayP1 + 3
                                ElseIf lintP1Index = 1 Then
                                    nUDDelayRespostaP1.Minimum = 4
                                    nUDDelayRespostaP1.Value = lintReplyDelayP1 + 4
                                ElseIf lintP1Index = 0 Then
                                    nUDDelayRespostaP1.Minimum = 5
                                    nUDDelayRespostaP1.Value = lintReplyDelayP1 + 5
                                Else
                                    GoTo L1
                                End If

                                ' Option Strict Off lets the Decimal value be assigned to Text.
                                txtDR1Atual.Text = nUDDelayRespostaP1.Value
                            Else
                                ' Older firmware scales the delay by 3 after adding a per-index
                                ' base of 1, 2, 3 or 5. For example, index 1 with raw delay 4
                                ' gives (3 + 4) * 3 = 21. A raw 0 lands exactly on the minimum.
                                If lintP1Index >= 3 Then
                                    nUDDelayRespostaP1.Minimum = 3
                                    nUDDelayRespostaP1.Value = (1 + lintReplyDelayP1) * 3
                                ElseIf lintP1Index = 2 Then
                                    nUDDelayRespostaP1.Minimum = 6
                                    nUDDelayRespostaP1.Value = (2 + lintReplyDelayP1) * 3
                                ElseIf lintP1Index = 1 Then
                                    nUDDelayRespostaP1.Minimum = 9
                                    nUDDelayRespostaP1.Value = (3 + lintReplyDelayP1) * 3
                                ElseIf lintP1Index = 0 Then
                                    nUDDelayRespostaP1.Minimum = 15
                                    nUDDelayRespostaP1.Value = (5 + lintReplyDelayP1) * 3
                                Else
                                    GoTo L1
                                End If
                                txtDR1Atual.Text = nUDDelayRespostaP1.Value
                            End If

                            '########### Porta 02 ##########
                            llngPosition = llngPosition + 2
                            ' Port 2 shows the same ID as port 1.
                            txtAtualIDP2.Text = CStr(lintIDEquip)
                            ' lintP1Index is reused for port 2's baud index, so the delay
                            ' conversion below is keyed to port 2's own baud rate.
                            lintP1Index = Asc(Mid(lstrReply, llngPosition, 1)) * 256 + Asc(Mid(lstrReply, llngPosition + 1, 1))
                            lstrSqlString = "SELECT * FROM " & "BaudRate WHERE Index = " & lintP1Index & " ; "
                            rs = gdbConst.OpenRecordset(lstrSqlString, RecordsetTypeEnum.dbOpenDynaset)
                            If Not rs.EOF Then
                                txtAtualBaudRateP2.Text = CStr(rs.Fields("Taxa").Value)
                            End If
                            rs.Close()

                            cmbNovoBaudRateP2.SelectedIndex = lintP1Index

                            llngPosition = llngPosition + 2
                            lintP2Index = Asc(Mid(lstrReply, llngPosition, 1)) * 256 + Asc(Mid(lstrReply, llngPosition + 1, 1))

                            lstrSqlString = "SELECT * FROM " & "Paridade WHERE Index = " & lintP2Index & " ; "
                            rs1 = gdbConst.OpenRecordset(lstrSqlString, RecordsetTypeEnum.dbOpenDynaset)
                            If Not rs1.EOF Then
                                txtAtualParidadeP2.Text = CStr(rs1.Fields("Paridade").Value)
                            End If

                            rs1.Close()

                            cmbNovoParidadeP2.SelectedIndex = lintP2Index

                            llngPosition = llngPosition + 2
                            lintReplyDelayP2 = Asc(Mid(lstrReply, llngPosition, 1)) * 256 + Asc(Mid(lstrReply, llngPosition + 1, 1))

                            ' Same conversion as for port 1, applied to port 2's delay and baud
                            ' index.
                            If lintMinorVersion >= 1 Then
                                If lintP1Index >= 3 Then
                                    nUDDelayRespostaP2.Minimum = 2
                                    nUDDelayRespostaP2.Value = lintReplyDelayP2 + 2
                                ElseIf lintP1Index = 2 Then
                                    nUDDelayRespostaP2.Minimum = 3
                                    nUDDelayRespostaP2.Value = lintReplyDelayP2 + 3
                                ElseIf lintP1Index = 1 Then
                                    nUDDelayRespostaP2.Minimum = 4
                                    nUDDelayRespostaP2.Value = lintReplyDelayP2 + 4
                                ElseIf lintP1Index = 0 Then
                                    nUDDelayRespostaP2.Minimum = 5
                                    nUDDelayRespostaP2.Value = lintReplyDelayP2 + 5
                                Else
                                    GoTo L1
                                End If

                                txtDR2Atual.Text = nUDDelayRespostaP2.Value
                            Else
                                If lintP1Index >= 3 Then
                                    nUDDelayRespostaP2.Minimum = 3
                                    nUDDelayRespostaP2.Value = (1 + lintReplyDelayP2) * 3
                                ElseIf lintP1Index = 2 Then
                                    nUDDelayRespostaP2.Minimum = 6
                                    nUDDelayRespostaP2.Value = (2 + lintReplyDelayP2) * 3
                                ElseIf lintP1Index = 1 Then
                                    nUDDelayRespostaP2.Minimum = 9
                                    nUDDelayRespostaP2.Value = (3 + lintReplyDelayP2) * 3
                                ElseIf lintP1Index = 0 Then
                                    nUDDelayRespostaP2.Minimum = 15
                                    nUDDelayRespostaP2.Value = (5 + lintReplyDelayP2) * 3
                                Else
                                    GoTo L1
                                End If

                                txtDR2Atual.Text = nUDDelayRespostaP2.Value
                            End If

                            ' Moves past the seventh word. A successful parse leaves the loop here
                            ' and reaches the success path.
                            llngPosition = llngPosition + 2

                            Exit For
                        Else
                            ' This test always holds in this branch. The device's error code in
                            ' byte 3 is appended to the message, and no retry follows.
                            If Asc(Mid(lstrReply, 2, 1)) = 131 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(lstrReply, 3, 1))), MsgBoxStyle.Information)
                                lblInformacao1.Text = GetStrings(203 + gintLanguage)
                                Application.UseWaitCursor = False
                                fblnFlagDoNothing = False
                                Exit Function
                            End If
                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        lblInformacao1.Text = GetStrings(203 + gintLanguage)
                        Application.UseWaitCursor = False
                        fblnFlagDoNothing = False
                        Exit Function
                    End If
                Else
                    ' A bad CRC does not leave here, so it falls through to the retry check
                    ' below.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    lblInformacao1.Text = GetStrings(203 + gintLanguage)
                    Application.UseWaitCursor = False

                End If
            End If

            ' Reached after the fifth attempt ends with a reply that is too short or has a bad
            ' CRC.
            If lintI = 5 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
                lblInformacao1.Text = GetStrings(203 + gintLanguage)
                Application.UseWaitCursor = False
                fblnFlagDoNothing = False
                Exit Function
            End If
        Next

        ' Success path, reached only through Exit For after a full parse.
        lblInformacao1.Text = GetStrings(204 + gintLanguage)
        Application.UseWaitCursor = False
        Fun_BlnReadCommPrmSD3000 = True
        fblnFlagDoNothing = False
        Exit Function

' Reached on a missing END entry, a firmware-version failure, a negative baud index, or any
' runtime error.
L1:
        fblnFlagDoNothing = False
        MsgBox("Erro interno.", vbCritical)
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' frmOnline is shown at once, then hidden again before ShowDialog, because ShowDialog on a
    ''' form that is already visible throws.
    ''' </summary>
    Private Sub cmdFechar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        frmOnline.Show()
        Dim lintIDEquip As Integer
        lintIDEquip = 0
        ' When no ID has been read, frmOnline's address and link fields are left unchanged.
        If txtAtualIDP1.Text.Length > 0 Then
            ' For equipment type 2, status bit value 2 means default mode. In that mode ID 1 is
            ' used and the default option is selected instead of the read ID.
            If gtypCmdLook.intTipoEquipamento = 2 Then
                If (gtypCmdLook.intStatus And 2) = 0 Then
                    lintIDEquip = CShort(txtAtualIDP1.Text)
                    frmOnline.optEspecificar.Checked = True
                Else
                    lintIDEquip = 1
                    frmOnline.optPadrao.Checked = True
                End If
            Else
                lintIDEquip = CShort(txtAtualIDP1.Text)
            End If

            Try
                ' In range mode, the start and end limits are widened to include the ID before
                ' switching to address mode. An exception, such as a value outside an up-down's
                ' limits, only shows a message.
                If frmOnline.optEndereco.Checked Then
                    frmOnline.nUpDownEndereco.Value = lintIDEquip
                Else
                    If frmOnline.nUpDownStartID.Value > New Decimal(lintIDEquip) Then
                        frmOnline.nUpDownStartID.Value = lintIDEquip
                    End If
                    If frmOnline.nUpDownEndID.Value < New Decimal(lintIDEquip) Then
                        frmOnline.nUpDownEndID.Value = lintIDEquip
                    End If
                    frmOnline.optEndereco.Checked = True
                    frmOnline.nUpDownEndereco.Value = lintIDEquip
                End If
            Catch ex As Exception
                MsgBox("Ocorreu erro interno", vbCritical)
            End Try

            ' Only serial links copy parity and baud rate back, as combo indexes from the global
            ' strings.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                frmOnline.cmbParity.SelectedIndex = MDB_FunIntParidade(gstrParidade)
                frmOnline.cmbBaudRate.SelectedIndex = MDB_FunIntBaudRate(gstrBaudRate)
            End If
        End If
        Me.Close()
        ' frmOnline's search runs before it is reopened modally.
        frmOnline.cmdProcurar_Click(frmOnline.cmdProcurar, New System.EventArgs)
        frmOnline.Hide()
        frmOnline.ShowDialog()
    End Sub

    Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click
        ' Guards against being called directly without event arguments.
        If sender Is Nothing Then Exit Sub
        If e Is Nothing Then Exit Sub

        Dim lintIDEquip As Integer
        Dim lblnRsult As Boolean

        lintIDEquip = 0
        ' Status bit value 2 marks default mode. In that mode the address comes from gArrayScan(0)
        ' instead of the ID that was read.
        If (gtypCmdLook.intStatus And 2) = 0 Then
            lintIDEquip = CByte(txtAtualIDP1.Text)
        Else
            lintIDEquip = gArrayScan(0)
        End If

        Dim llngIDEquip As Integer
        Dim lshtPosSlash As Integer
        Dim strArray() As String
        Dim strCenter As String
        Dim strValue() As Char = {"/"c}

        Dim lblnResult As Boolean
        Dim lbytAddress As Byte
        Dim lintErrNum As Integer

        ' The second character of the last "/"-separated piece of gArrayScan(1) is taken as a
        ' position number. For example, "AB/x2" gives 2. The first piece and this position select
        ' the device type.
        strArray = gArrayScan(1).Split(strValue)
        strCenter = strArray(strArray.GetUpperBound(0))

        strCenter = strCenter.Substring(1, 1)

        lshtPosSlash = CShort(strCenter)
        llngIDEquip = MDB_FunIntGetIDDevice(strArray(0), lshtPosSlash)

        lblnRsult = False
        ' Types 2 and 26 use the XM210 routine, 19 and 34 the SD3000 routine, and all others the
        ' generic one.
        If llngIDEquip = 2 Or llngIDEquip = 26 Then
            lblnRsult = Fun_Bln_ChangeCommPrm_XM210(lintIDEquip, llngIDEquip)
        ElseIf llngIDEquip = 19 Or llngIDEquip = 34 Then
            lblnRsult = Fun_Bln_ChangeCommPrm_SD3000(lintIDEquip, llngIDEquip)
        Else
            lblnRsult = Fun_Bln_ChangeCommPrm(lintIDEquip, llngIDEquip)
        End If

        If Not lblnRsult Then
            MsgBox("Problemas na troca de parametros de porta de comunicação.", MsgBoxStyle.Critical)
        Else
            ' The flag is cleared only after a successful change.
            gblnAjustePadrao = False
        End If

        ' For these device types the status is queried again whether or not the change succeeded,
        ' 200 ms after it. The query is addressed to the ID in txtAtualIDP1, even in default mode.
        If llngIDEquip = 2 Or llngIDEquip = 19 Or llngIDEquip = 34 Or llngIDEquip = 22 Or llngIDEquip = 24 _
        Or llngIDEquip = 25 Or llngIDEquip = 26 Or llngIDEquip = 27 Or llngIDEquip = 30 Or llngIDEquip = 31 Then

            System.Threading.Thread.Sleep(200)
            lintErrNum = 0
            lbytAddress = CByte(txtAtualIDP1.Text)
            lblnResult = FunBlnSendCmd11ReportId(lbytAddress, lintErrNum)
            If lblnResult Then
                ' Status bit 1 gives the connected port, bit 2 Normal or Default, and bit 4 the
                ' last-written value. For example, status 5 shows port 2, Normal, and (5 And 4) \
                ' 4 + 1 = 2.
                txtPortaConec.Text = CStr((gtypCmdLook.intStatus And &H1) + 1)

                If (gtypCmdLook.intStatus And 2) = 0 Then
                    txtStatusPorta.Text = "Normal"
                    gbPrmDefault.Visible = False
                Else
                    txtStatusPorta.Text = "Default"
                    gbPrmDefault.Visible = True
                End If
                txtUltimaEscrita.Text = CStr((gtypCmdLook.intStatus And 4) \ 4 + 1)
            Else
                MsgBox("Erro ao processar comando Report ID", MsgBoxStyle.Critical, Nothing)
            End If
        End If
    End Sub

End Class
