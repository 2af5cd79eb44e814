' Queues asynchronous requests for an XM210 device onto the shared gAsyncCmmdSend array (download,
' upload and a communication-parameter read), but only while the online flag is set, and shows
' status bits from gtypCmdLook as text. Fun_BlnReadCommPrmXM210 does a synchronous read instead:
' it configures the serial port or Ethernet link, requests six 16-bit words at the offset of
' mnemonic BR0, checks length, CRC, device ID and exception code, then decodes baud rate, parity
' and response delay for two ports into the form. Baud and parity texts come from DAO tables in
' gdbConst. On load, the status boxes are filled first and then a parameter read is queued.
Imports DAO

Public Class frmXM210_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        '
        Dim i As Long

        i = 0

        ' The And is bitwise, so the block runs when gintOnLineStatus and gcstOnlineState share
        ' any set bit.
        If gintOnLineStatus And gcstOnlineState Then ' Se o Processo de Leitura esta Ativo
            'AlimentaCommandSend
            Dim j As Integer
            Dim strNome As String
            j = 0
            strNome = ""

            ' Adds one slot at the end: UBound gives the last index, and ReDim Preserve grows the
            ' array by one while keeping the entries already queued.
            i = UBound(gAsyncCmmdSend) + 1
            ' The buffer below is the device ID, function code 3, a two-byte start address of 0
            ' and a two-byte count of 1. This is the same layout Fun_BlnReadCommPrmXM210 builds
            ' for its direct read.
            ReDim Preserve gAsyncCmmdSend(i)
            '
            gAsyncCmmdSend(i).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

            Mod_General.Mod_AtualizaDBCanalXM210()

            ' 1000 is the time-out value used by every request this form queues.
            gAsyncCmmdSend(i).TimeOut = 1000
            ' CommandIndex is the tag that tells the queue's consumer which request this entry is;
            ' the download and upload buttons send identical bytes and differ only here.
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLDownloadOnlineXM210
        End If

    End Sub

    ''' <summary>
    ''' Queues the same six-byte frame as the download button, but tags it as an upload. After
    ''' queuing, it clears both cyclic-read flags.
    ''' </summary>
    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim i As Long
        Dim strTransmit As String

        i = 0
        strTransmit = ""

        If gintOnLineStatus And gcstOnlineState Then ' Se o Processo de Leitura esta Ativo
            'AlimentaCommandSend
            Dim j As Integer
            Dim strNome As String
            j = 0
            strNome = ""
            Sub_GetIDandNomeEqui(j, strNome)

            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            '
            strTransmit = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(i).Buffer = strTransmit

            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendUploadXM210
            '
            gblnStopCyclicRead = False
            gblnIsCyclic = False

        End If

    End Sub

    ''' <summary>
    ''' Order matters for display: the status boxes show the last known gtypCmdLook value before the
    ''' new parameter read is queued.
    ''' </summary>
    Private Sub frmXM210_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Sub_UpdateStatusComm()
        SubCmdAssynLerPrmComm()


    End Sub


    ''' <summary>
    ''' Decodes three bits of intStatus. Bit 0 gives the connected port as 1 or 2, bit 1 chooses
    ''' Normal or Default, and bit 2 gives the last-written port as 1 or 2. For example, intStatus =
    ''' 5 (binary 101) shows port 2, Normal, last write 2. The numbers reach the text boxes through
    ''' implicit conversion to text.
    ''' </summary>
    Public Sub Sub_UpdateStatusComm()
        txtPortaConec.Text = (gtypCmdLook.intStatus And 1) + 1
        If (gtypCmdLook.intStatus And 2) = 0 Then
            txtStatusPorta.Text = "Normal"
        Else
            txtStatusPorta.Text = "Default"
        End If
        txtUltimaEscrita.Text = (gtypCmdLook.intStatus And (1 * 4)) \ 4 + 1
    End Sub

    ''' <summary>
    ''' Queues a request whose buffer is left empty, so only the CommandIndex tag identifies it as a
    ''' parameter read.
    ''' </summary>
    Public Sub SubCmdAssynLerPrmComm()

        Dim i As Long
        Dim strTransmit As String


        If gintOnLineStatus And gcstOnlineState Then ' Se o Processo de Leitura esta Ativo
            'AlimentaCommandSend

            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            strTransmit = String.Empty
            gAsyncCmmdSend(i).Buffer = strTransmit
            gAsyncCmmdSend(i).TimeOut = 1000


            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendXM210LeituraPrmComm


            '
        End If


    End Sub


    Public Sub sub_UpdateLanguage_frmXM210_Dwl_Up()

        ' Each text is fetched by a fixed base index plus gintLanguage, so the same base numbers
        ' serve every language setting.
        Me.Text = Mod_General.GetStrings(5 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        cmdUpload.Text = GetStrings(86 + gintLanguage)
        '
        gbComm.Text = GetStrings(402 + gintLanguage)
        lblPortaConec.Text = GetStrings(403 + gintLanguage)
        lblStatusPorta.Text = GetStrings(404 + gintLanguage)
        lblPortaUltEscrita.Text = GetStrings(405 + gintLanguage)
        '
        gbPrmAtuaisP1.Text = GetStrings(406 + gintLanguage) & " 1"
        lblParP1.Text = GetStrings(322 + gintLanguage) & " :"
        lblDR1.Text = GetStrings(407 + gintLanguage)

        gbPrmAtuaisP2.Text = GetStrings(406 + gintLanguage) & " 2"
        lblParP2.Text = GetStrings(322 + gintLanguage) & " :"
        lblDR2.Text = GetStrings(407 + gintLanguage)

    End Sub
    '
    Public Function Fun_BlnReadCommPrmXM210(ByVal pstrEquip As String) As Boolean
        '
        Fun_BlnReadCommPrmXM210 = False
        ' Returns True only after both ports are decoded. Because the result starts as False,
        ' every other exit returns False after showing a message.
        Dim bytI As Integer, blnError As Boolean = False
        bytI = 0
        Dim bytTry As Integer, intBytesResp As Integer, intOffset As Integer, intBaudRateIndex As Integer
        Dim intParidadeIndex As Integer = 0
        intBaudRateIndex = 0
        bytTry = 0
        Dim dbLocList As Recordset, dbLocVol As Recordset
        Dim strRply As String = String.Empty
        Dim strReply1 As String = String.Empty
        Dim strCS As String = String.Empty
        Dim strSQL As String = String.Empty
        Dim intOffsetResp As Integer, intDR1 As Integer, intDR2 As Integer
        Dim intFirmwareMajVer As Integer, intFirmwareMinVer As Integer, intFirmwareSubMinVer As Integer
        Dim intPos As Short

        ' Any runtime error from here on jumps to the label that shows "Erro interno." and clears
        ' the wait cursor.
        On Error GoTo errFun_BlnReadCommPrmXM210

        ' The comparison ignores case, and any parity text other than EVEN or ODD means no parity.
        ' Every choice uses 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnError = False
        strCS = Nothing
        ' The check reports failure through the ByRef blnError, with the message text returned in
        ' strCS.
        MCO_SubChecaPortaCom(blnError, strCS)
        If blnError Then
            MsgBox(strCS, MsgBoxStyle.Critical, gcstPrgExcp)
            Exit Function
        End If

        ' Connection types numbered below tipoCONEXAO_ETHERNET are treated as serial. Val turns a
        ' non-numeric port string into 0.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            If gblnErrorPortNumber = True Then
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            sub_ConnectEneth()
        End If

        ' From here on, every exit path, including the error label, resets the wait cursor.
        System.Windows.Forms.Application.UseWaitCursor = True

        ' A result of -1 means the mnemonic was not found; that skips the whole block and falls
        ' through to the internal-error message.
        intOffset = Mod_DataBase.MDB_FunGetOffsetFromMnemonico("BR0", pstrEquip)
        If Not intOffset = -1 Then
            strReply1 = vbNullString

            ' Requests six registers starting at intOffset. The offset is sent as the low byte
            ' only, with the high byte fixed at 0, so it must be below 256.
            strReply1 = Chr(gbytID) & Chr(3) & Chr(0) & Chr(intOffset) & Chr(0) & Chr(6)

            ' 17 = 3 header bytes (ID, function, byte count) + 12 data bytes for six words + 2 CRC
            ' bytes.
            intBytesResp = 17

            ' The loop runs once with bytI = 1. Any pass that does not reach Exit For therefore
            ' ends at the bytI > 0 message.
            For bytI = 1 To 1

                strRply = vbNullString
                If Not (MCO_FunboolEnvRecDado(bytI, strReply1, strRply, intBytesResp)) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(102 + gintLanguage))
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(strRply)


                ' Replies of two bytes or fewer skip all checks and go straight to the final
                ' message in the loop.
                If Len(strRply) > 2 Then
                    If MCO_funbool_ComparaCRC(strRply) Then
                        ' Valida comando de resposta.
                        If Asc(Mid$(strRply, 1, 1)) = gbytID Then
                            If Asc(Mid$(strRply, 2, 1)) <> &H83 Then
                                '
                                intOffsetResp = Asc(Mid$(strRply, 3, 1))
                                ' Drops the three header bytes and then the two trailing CRC
                                ' bytes, leaving the 12 data bytes that the intPos steps of 2 walk
                                ' through.
                                strRply = Mid$(strRply, 4)
                                strRply = Mid(strRply, 1, Len(strRply) - 2)
                                '
                                ' ID da Porta 1 do XM
                                '
                                Me.txtAtualIDP1.Text = gbytID

                                intPos = 1
                                ' Each value is big-endian: bytes 0x00 0x04 give 0*256 + 4 = 4.
                                intBaudRateIndex = Asc(Mid(strRply, intPos, 1)) * 256 + Asc(Mid(strRply, intPos + 1, 1))
                                '
                                ' Baud Rate Porta 1 do XM
                                '
                                strSQL = "SELECT * FROM BaudRate WHERE Index = " & intBaudRateIndex & " ; "
                                ' If no BaudRate row matches the index, the text box keeps its
                                ' previous content. The Paridade lookup below works the same way.
                                dbLocVol = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
                                '
                                If Not dbLocVol.EOF Then
                                    Me.txtAtualBaudRateP1.Text = dbLocVol.Fields("Taxa").Value
                                End If
                                '
                                dbLocVol.Close()
                                intPos = intPos + 2
                                '
                                ' Paridade Porta 1 do XM
                                '
                                intParidadeIndex = Asc(Mid(strRply, intPos, 1)) * 256 + Asc(Mid(strRply, intPos + 1, 1))
                                strSQL = "SELECT * FROM Paridade WHERE Index = " & intParidadeIndex & " ; "
                                dbLocList = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
                                If Not dbLocList.EOF Then
                                    Me.txtAtualParidadeP1.Text = dbLocList.Fields("Paridade").Value
                                End If
                                '
                                dbLocList.Close()
                                intPos = intPos + 2

                                intFirmwareMajVer = 0
                                intFirmwareMinVer = 0
                                intFirmwareSubMinVer = 0
                                ' A True result sends control to the error label. Only the minor
                                ' version is used afterwards, to pick the delay formula.
                                If FunGetFirmwareVersion(intFirmwareMajVer, intFirmwareMinVer, intFirmwareSubMinVer) Then
                                    GoTo errFun_BlnReadCommPrmXM210
                                End If

                                '
                                ' Delay de Resposta da Porta 1 do XM
                                '
                                intDR1 = Asc(Mid(strRply, intPos, 1)) * 256 + Asc(Mid(strRply, intPos + 1, 1))
                                ' For minor version 1 or later, an offset of 2, 3, 4 or 5 is added
                                ' for baud index ≥3, 2, 1 or 0. Older firmware uses (base + raw) *
                                ' 3 with bases 1, 2, 3 and 5. For example, raw 10 at index 2 shows
                                ' 13 on newer firmware and (2+10)*3 = 36 on older.
                                If intFirmwareMinVer >= 1 Then
                                    If intBaudRateIndex >= 3 Then
                                        txtDR1Atual.Text = (intDR1 + 2)
                                    ElseIf intBaudRateIndex = 2 Then
                                        txtDR1Atual.Text = (intDR1 + 3)
                                    ElseIf intBaudRateIndex = 1 Then
                                        txtDR1Atual.Text = (intDR1 + 4)
                                    ElseIf intBaudRateIndex = 0 Then
                                        txtDR1Atual.Text = (intDR1 + 5)
                                    Else
                                        GoTo errFun_BlnReadCommPrmXM210
                                    End If
                                Else
                                    If intBaudRateIndex >= 3 Then
                                        txtDR1Atual.Text = (1 + intDR1) * 3
                                    ElseIf intBaudRateIndex = 2 Then
                                        txtDR1Atual.Text = (2 + intDR1) * 3
                                    ElseIf intBaudRateIndex = 1 Then
                                        txtDR1Atual.Text = (3 + intDR1) * 3
                                    ElseIf intBaudRateIndex = 0 Then
                                        txtDR1Atual.Text = (5 + intDR1) * 3
                                    Else
                                        GoTo errFun_BlnReadCommPrmXM210
                                    End If
                                End If

                                intPos = intPos + 2

                                '
                                ' ID Porta 2 do XM
                                '
                                Me.txtAtualIDP2.Text = gbytID

                                ' Port 2 reuses intBaudRateIndex, so its delay formula is chosen
                                ' by port 2's own baud index, not port 1's.
                                intBaudRateIndex = Asc(Mid$(strRply, intPos, 1)) * 256 + Asc(Mid$(strRply, intPos + 1, 1))
                                '
                                ' Baud Rate Porta 2 do XM
                                '
                                strSQL = "SELECT * FROM BaudRate WHERE Index = " & intBaudRateIndex & " ; "
                                dbLocVol = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
                                '
                                If Not dbLocVol.EOF Then
                                    Me.txtAtualBaudRateP2.Text = dbLocVol.Fields("Taxa").Value
                                End If
                                '
                                dbLocVol.Close()
                                intPos = intPos + 2
                                '
                                ' Paridade Porta 2 do XM
                                '
                                intParidadeIndex = Asc(Mid$(strRply, intPos, 1)) * 256 + Asc(Mid$(strRply, intPos + 1, 1))
                                strSQL = "SELECT * FROM Paridade WHERE Index = " & intParidadeIndex & " ; "
                                dbLocList = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
                                If Not dbLocList.EOF Then
                                    Me.txtAtualParidadeP2.Text = dbLocList.Fields("Paridade").Value
                                End If
                                '
                                dbLocList.Close()
                                intPos = intPos + 2
                                '
                                ' Delay de Resposta da Porta 2 do XM
                                '
                                intDR2 = Asc(Mid$(strRply, intPos, 1)) * 256 + Asc(Mid$(strRply, intPos + 1, 1))
                                ' Uses the same delay conversion as port 1, applied to intDR2.
                                If intFirmwareMinVer >= 1 Then
                                    If intBaudRateIndex >= 3 Then
                                        txtDR2Atual.Text = (intDR2 + 2)
                                    ElseIf intBaudRateIndex = 2 Then
                                        txtDR2Atual.Text = (intDR2 + 3)
                                    ElseIf intBaudRateIndex = 1 Then
                                        txtDR2Atual.Text = (intDR2 + 4)
                                    ElseIf intBaudRateIndex = 0 Then
                                        txtDR2Atual.Text = (intDR2 + 5)
                                    Else
                                        GoTo errFun_BlnReadCommPrmXM210
                                    End If
                                Else
                                    If intBaudRateIndex >= 3 Then
                                        txtDR2Atual.Text = (1 + intDR2) * 3
                                    ElseIf intBaudRateIndex = 2 Then
                                        txtDR2Atual.Text = (2 + intDR2) * 3
                                    ElseIf intBaudRateIndex = 1 Then
                                        txtDR2Atual.Text = (3 + intDR2) * 3
                                    ElseIf intBaudRateIndex = 0 Then
                                        txtDR2Atual.Text = (5 + intDR2) * 3
                                    Else
                                        GoTo errFun_BlnReadCommPrmXM210
                                    End If
                                End If


                                intPos = intPos + 2
                                ' Leaving the loop here skips the final message, so this is the
                                ' only route to Return True.
                                Exit For
                                '
                            ElseIf Asc(Mid(strRply, 2, 1)) = &H83 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strRply, 3, 1)), vbInformation)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Function
                        End If
                    Else
                        ' Unlike the other failures, this path does not exit: it falls through to
                        ' the generic message below and exits there.
                        MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        System.Windows.Forms.Application.UseWaitCursor = False
                    End If
                End If
                '
                If bytI > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage))
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If
                '
            Next
            '
            System.Windows.Forms.Application.UseWaitCursor = False
            Return True

            '
        End If
        '
errFun_BlnReadCommPrmXM210:
        ' Reached through GoTo, through a runtime error under On Error, or by falling through when
        ' the BR0 offset was not found.
        MsgBox("Erro interno.", MsgBoxStyle.Critical)
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

    End Function

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmMain
        ' The parent is set and shown before the labels are translated, so the form's texts are in
        ' the current language from the moment it is built.
        frmMain.Show()
        sub_UpdateLanguage_frmXM210_Dwl_Up()

    End Sub

End Class
