' Form that shows the communication settings of an XM210ETH unit and requests them from the
' device. Load and the two buttons each append one entry to the shared gAsyncCmmdSend array, with
' a buffer, a timeout of 1000 and a command index, and only do so while the online bit of
' gintOnLineStatus is set; this form queues those entries but never sends them itself.
' Fun_BlnReadCommPrmXM210ETH talks to the device directly: it opens the serial port or Ethernet
' link, reads three 16-bit values at the BR1 offset, and fills the current baud rate, parity and
' response-delay boxes using tables in gdbConst.
Imports DAO
Imports SellaTra.Mod_Comm

Public Class frmXM210ETH_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngIndex As Long = 0

        ' The queue is only extended while online, so offline clicks add nothing to
        ' gAsyncCmmdSend.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            Exit Sub
        End If

        Dim intID As Integer = 0
        Dim strNome As String = vbNullString

        ' The array grows by one slot and ReDim Preserve keeps the earlier slots, so commands
        ' already waiting stay in order ahead of this one.
        lngIndex = UBound(gAsyncCmmdSend) + 1

        ReDim Preserve gAsyncCmmdSend(lngIndex)

        ' The frame is the device ID byte followed by five fixed bytes; the command index set
        ' below decides how the entry is handled.
        gAsyncCmmdSend(lngIndex).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

        Call Mod_AtualizaDBCanalXM210ETH()

        gAsyncCmmdSend(lngIndex).TimeOut = 1000
        gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLDownloadOnlineXM210ETH
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lngIndex As Long = 0
        Dim strAccumulator As String = vbNullString

        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            Exit Sub
        End If

        Dim intID As Integer = 0
        Dim strNome As String = vbNullString

        ' intID and strNome are filled here but not used in this method.
        Call Sub_GetIDandNomeEqui(intID, strNome)

        lngIndex = UBound(gAsyncCmmdSend) + 1

        ReDim Preserve gAsyncCmmdSend(lngIndex)

        strAccumulator = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

        gAsyncCmmdSend(lngIndex).Buffer = strAccumulator
        gAsyncCmmdSend(lngIndex).TimeOut = 1000
        gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendUploadXM210ETH

        ' Both cyclic flags are cleared after the upload command is queued.
        gblnStopCyclicRead = False
        gblnIsCyclic = False

    End Sub

    Private Sub frmXM210ETH_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The address fields are filled first, and the parameter read is queued only after that,
        ' and only if the unit is online.
        Sub_UpdateStatusCommETH()

        SubCmdAssynLerPrmComm()
    End Sub

    Public Sub Sub_UpdateStatusCommETH()
        If gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            txtIPAddress.Text = gstrIPAddress
            txtMask.Text = gstrMask
            txtMacAddress.Text = gstrMac
            txtGateway.Text = gstrGateway
            lblTipoComm.Text = "ETHERNET"
        Else
            txtIPAddress.Text = "0.0.0.0"
            txtMask.Text = "0.0.0.0"
            txtMacAddress.Text = "0.0.0.0"
            txtGateway.Text = "0.0.0.0"
            lblTipoComm.Text = "SERIAL"
        End If
    End Sub
    Public Sub SubCmdAssynLerPrmComm()

        Dim lngIndex As Long = 0
        Dim strAccumulator As String = vbNullString

        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            Exit Sub
        End If

        lngIndex = UBound(gAsyncCmmdSend) + 1

        ReDim Preserve gAsyncCmmdSend(lngIndex)

        ' The buffer is left empty; this entry is identified only by its command index.
        strAccumulator = String.Empty

        gAsyncCmmdSend(lngIndex).Buffer = strAccumulator
        gAsyncCmmdSend(lngIndex).TimeOut = 1000
        gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendXM210ETHLeituraPrmComm
    End Sub
    Public Sub sub_UpdateLanguage_frmXM210ETH_Dwl_Up()
        ' Each caption index is a base index plus gintLanguage, so the string table keeps each
        ' language at a fixed offset from the base.
        Me.Text = GetStrings(5 + gintLanguage) 'Comunicação
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        cmdUpload.Text = GetStrings(86 + gintLanguage)
        lblParP2.Text = GetStrings(322 + gintLanguage) & " :"
        lblDR2.Text = GetStrings(407 + gintLanguage)

    End Sub
    ''' <summary>
    ''' Returns True only when a valid reply has been decoded into the text boxes. Every Exit
    ''' Function path returns the default False, and runtime errors go to L1 through On Error.
    ''' </summary>
    Public Function Fun_BlnReadCommPrmXM210ETH(ByVal pstrEquip As String) As Boolean
        Dim aintMemoType As Short
        Dim intSlvAddr As Integer
        Dim strAccumulator As String = String.Empty
        Dim strBuffer As String = String.Empty
        Dim lngIndex As Integer = 0
        Dim intVal As Integer = 0
        Dim bytValParidade As Integer
        Dim rtsAuxBaud As Recordset
        Dim rtsAuxParidade As Recordset
        Dim intIndexParidade As Integer = 0
        Dim intPulaMnemonic As Integer
        Dim strSQL As String = String.Empty

        Dim intAddrOffSet As Integer
        On Error GoTo L1

        ' The parity name is compared without regard to case; any value other than EVEN or ODD
        ' becomes no parity, always with 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim boolErroPort As Boolean = False
        Dim strErrPort As String = Nothing

        MCO_SubChecaPortaCom(boolErroPort, strErrPort)

        If boolErroPort Then
            MsgBox(strErrPort, vbCritical + vbOKOnly, gcstPrgExcp)
            Exit Function
        End If

        ' Connection types below the Ethernet value are treated as serial and the port is
        ' configured; the Ethernet value connects the network link instead.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            If gblnErrorPortNumber Then
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            sub_ConnectEneth()
        End If
        System.Windows.Forms.Application.UseWaitCursor = True

        ' An offset of -1 means the mnemonic was not found, so the If body is skipped and control
        ' falls through to the internal-error message at L1.
        intAddrOffSet = MDB_FunGetOffsetFromMnemonico("BR1", pstrEquip)
        If intAddrOffSet <> -1 Then
            strBuffer = vbNullString
            ' Request: device ID, a function byte of 3, a zero high byte, the BR1 offset as the
            ' low address byte, then a count of 3, matching the three values parsed below.
            strBuffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(intAddrOffSet) & Chr(0) & Chr(3)

            intSlvAddr = 11

            ' The loop runs only once, so lngIndex is always 1 inside it.
            For lngIndex = 1 To 1
                strAccumulator = vbNullString

                If Not MCO_FunboolEnvRecDado(lngIndex, strBuffer, strAccumulator, intSlvAddr, False, 100) Then
                    Call MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(102 + gintLanguage))
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If

                ' The checksum routine runs on the received text before MCO_funbool_ComparaCRC
                ' checks it.
                Call MCO_Sub_GeraCRC_TCP_Com(strAccumulator)

                ' A reply of 2 bytes or fewer skips decoding and reaches the no-answer message
                ' below.
                If Len(strAccumulator) > 2 Then
                    If MCO_funbool_ComparaCRC(strAccumulator) Then

                        If Asc(Mid(strAccumulator, 1, 1)) = gbytID Then

                            ' A function byte of 131 marks an error reply whose third byte is an
                            ' error code; that case is handled after this block.
                            If Asc(Mid(strAccumulator, 2, 1)) <> 131 Then

                                ' Byte 3 is stored but not used. The data starts at byte 4, and
                                ' the last two bytes, the checksum, are removed.
                                intPulaMnemonic = Asc(Mid(strAccumulator, 3, 1))
                                strAccumulator = Mid(strAccumulator, 4)
                                strAccumulator = Mid(strAccumulator, 1, Len(strAccumulator) - 2)

                                aintMemoType = 1

                                Dim fintMajor As Integer = 0
                                Dim fintMINOR As Integer = 0
                                Dim fintBuild As Integer = 0

                                ' fintMINOR, which is filled here, later chooses how the response
                                ' delay is computed.
                                If FunGetFirmwareVersion(fintMajor, fintMINOR, fintBuild) Then
                                    GoTo L1
                                End If

                                txtAtualIDP2.Text = CStr(gbytID)
                                ' Each value is a big-endian pair of bytes. For example, bytes 0
                                ' and 2 give 0*256+2 = 2, which is used as the BaudRate Index.
                                intVal = ((Asc(Mid(strAccumulator, aintMemoType, 1)) * 256) + (Asc(Mid(strAccumulator, aintMemoType + 1, 1))))

                                'Baud rate Porta 1
                                strSQL = "SELECT * FROM BaudRate WHERE Index = " & CStr(intVal) & " ; "

                                rtsAuxBaud = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                                ' If no table row matches, the baud rate box keeps its earlier
                                ' text.
                                If rtsAuxBaud.EOF = False Then

                                    txtAtualBaudRateP2.Text = rtsAuxBaud.Fields("Taxa").Value

                                End If

                                rtsAuxBaud.Close()

                                aintMemoType = aintMemoType + 2

                                'Paridade Porta 1
                                intIndexParidade = ((Asc(Mid(strAccumulator, aintMemoType, 1)) * 256) + (Asc(Mid(strAccumulator, aintMemoType + 1, 1))))

                                strSQL = "SELECT * FROM Paridade WHERE Index = " & CStr(intIndexParidade) & " ; "

                                rtsAuxParidade = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                                If rtsAuxParidade.EOF = False Then

                                    txtAtualParidadeP2.Text = rtsAuxParidade.Fields("Paridade").Value

                                End If

                                rtsAuxParidade.Close()
                                aintMemoType = aintMemoType + 2

                                'Atraso resposta
                                bytValParidade = (Asc(Mid(strAccumulator, aintMemoType, 1)) * 256) + (Asc(Mid(strAccumulator, aintMemoType + 1, 1)))

                                ' For firmware minor 1 or higher, the delay is the raw value plus
                                ' an amount that depends on the baud index, e.g. index 2 with raw
                                ' 10 gives 13. For older firmware it is (base + raw) * 3, e.g.
                                ' index 1 with raw 4 gives (3+4)*3 = 21.
                                If fintMINOR >= 1 Then  'Firmware versao 2.05  ou superior
                                    If intVal >= 3 Then
                                        txtDR2Atual.Text = bytValParidade + 2
                                    ElseIf intVal = 2 Then
                                        txtDR2Atual.Text = bytValParidade + 3
                                    ElseIf intVal = 1 Then
                                        txtDR2Atual.Text = bytValParidade + 4
                                    ElseIf intVal = 0 Then
                                        txtDR2Atual.Text = bytValParidade + 5
                                    Else
                                        GoTo L1
                                    End If
                                Else
                                    If intVal >= 3 Then
                                        txtDR2Atual.Text = (1 + bytValParidade) * 3
                                    ElseIf intVal = 2 Then
                                        txtDR2Atual.Text = (2 + bytValParidade) * 3
                                    ElseIf intVal = 1 Then
                                        txtDR2Atual.Text = (3 + bytValParidade) * 3
                                    ElseIf intVal = 0 Then
                                        txtDR2Atual.Text = (5 + bytValParidade) * 3
                                    Else
                                        GoTo L1
                                    End If
                                End If

                                aintMemoType = aintMemoType + 2
                                ' Leaving the loop here skips the no-answer message and reaches
                                ' Return True.
                                Exit For

                            End If

                            ' Reached only for error replies, because successful decoding has
                            ' already left the loop; the device error code is shown.
                            If Asc(Mid(strAccumulator, 2, 1)) = 131 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & CStr(Asc(Mid(strAccumulator, 3, 1))) & _
                        "", vbInformation, Nothing)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                Exit Function
                            End If
                        Else
                            ' A reply addressed to a different device ID is rejected.
                            MsgBox(GetStrings(106 + gintLanguage), vbInformation, Nothing)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Function
                        End If
                    Else
                        ' On a checksum mismatch there is no Exit, so control continues to the
                        ' no-answer message as well.
                        MsgBox(GetStrings(106 + gintLanguage), vbInformation, Nothing)
                        System.Windows.Forms.Application.UseWaitCursor = False
                    End If
                End If

                ' Because lngIndex is always 1 here, every reply that was not decoded ends with
                ' the not-online message and a False return.
                If lngIndex > 0 Then
                    ' if there is no answer after retry,
                    'the specified drive is not on line
                    Call MsgBox(GetStrings(99 + gintLanguage), _
                              vbOKOnly, Nothing)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If
            Next lngIndex
            System.Windows.Forms.Application.UseWaitCursor = False
            Return True
        End If


' Both the error handler and explicit jumps land here; the wait cursor is cleared and False is
' returned.
L1:
        Call MsgBox("Erro interno.", vbCritical + vbOKOnly)
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain

        frmMain.Show()
        sub_UpdateLanguage_frmXM210ETH_Dwl_Up()

    End Sub
End Class
