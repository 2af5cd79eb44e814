''' <summary>
''' Form that shows the communication status and per-port serial parameters of an SD3000 device, and
''' lets the user start download and upload requests. The buttons and the load handler do no I/O
''' themselves. When the online bit is set, each appends one entry (frame, 1000 ms timeout, command
''' index) to the shared gAsyncCmmdSend array. Fun_BlnReadCommPrmSD3000 instead talks to the device
''' directly: it opens the serial or Ethernet link, reads six registers starting at the BRC1 offset,
''' and fills in baud rate, parity, ID and response delay for both ports. Captions come from
''' GetStrings, with gintLanguage added to each base index, and are applied once in the constructor.
''' </summary>
Public Class frmSD3000_Dwl_Up

    ''' <summary>
    ''' Queues a download request. If frmSD3000_Config is open, its grids are committed and saved to
    ''' the database first, so the stored configuration matches the screen.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim i As Long = 0

        ' Bitwise And: any nonzero result counts as True, so the request is only queued while the
        ' online bit is set.
        If gintOnLineStatus And gcstOnlineState Then
            ' Deve enviar um comando de leitura dos dados atuais da PGQ_Principal, porém, apenas deve exibi-los na tela
            'em unidade de engenharia ou não?
            ' gbytTipoUnidadeAquisicao = 1 (Unidade de engenharia)
            ' gbytTipoUnidadeAquisicao = 0 (Tempo-Segmento)

            If MGE_CheckIsFormOpened("frmSD3000_Config") Then

                Dim blnTemp As Boolean

                ' EndEdit commits the value still being typed in the current cell. Without it,
                ' that value would be missing from what FunBlnSalvarConfigDB_SD3000 writes.
                If (frmSD3000_Config.dgViewLinXS.IsCurrentCellInEditMode = True) Then
                    frmSD3000_Config.dgViewLinXS.EndEdit()
                End If
                If (frmSD3000_Config.dgViewLinRS.IsCurrentCellInEditMode = True) Then
                    frmSD3000_Config.dgViewLinRS.EndEdit()
                End If

                blnTemp = frmSD3000_Config.FunBlnSalvarConfigDB_SD3000               'Salva no banco

                If blnTemp = False Then

                    ' A failed save only shows a message. Execution continues and the download
                    ' request is still queued.
                    MsgBox(GetStrings(571 + gintLanguage), vbCritical Or vbOKOnly)


                End If
            End If

            Dim intReq As Integer
            Dim sCmd As String


            intReq = 0
            sCmd = ""

            ' Appends one slot after the current last element; ReDim Preserve keeps the entries
            ' already waiting in the array.
            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)

            ' Modbus-style read frame: device ID, function 3, start address 0 (high and low byte),
            ' quantity 1 (high and low byte). No CRC is appended here.
            gAsyncCmmdSend(i).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(i).TimeOut = 1000
            ' The CommandIndex is the only thing that tells this entry apart from the upload
            ' entry, because both carry the same frame.
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLDownloadOnlineSD3000


        End If
    End Sub
  

    ''' <summary>
    ''' Queues an upload request with the same six-byte frame as cmdDownload_Click, after fetching
    ''' the equipment ID and name through Sub_GetIDandNomeEqui.
    ''' </summary>
    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lngArrayElement As Long = 0
        ' Despite its name, blnTemp is a String and holds the frame bytes.
        Dim blnTemp As String = ""

        Dim ItensNome As String = ""
        Dim ItensID As Integer = 0


        If gintOnLineStatus And gcstOnlineState Then
            ' Deve enviar um comando de leitura dos dados atuais da PGQ_Principal, porém, apenas deve exibi-los na tela
            'em unidade de engenharia ou não?
            ' gbytTipoUnidadeAquisicao = 1 (Unidade de engenharia)
            ' gbytTipoUnidadeAquisicao = 0 (Tempo-Segmento)

            Call Sub_GetIDandNomeEqui(ItensID, ItensNome) ' obter o nome do PLC(mnemonico) e o ID(descrição) via telas PGQ.

            lngArrayElement = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArrayElement)

            blnTemp = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngArrayElement).Buffer = blnTemp
            gAsyncCmmdSend(lngArrayElement).TimeOut = 1000
            gAsyncCmmdSend(lngArrayElement).CommandIndex = gcstAsyncOLSendUploadSD3000

            ' Both shared cyclic-read flags are cleared when the upload is queued;
            ' cmdDownload_Click leaves them untouched.
            gblnStopCyclicRead = False
            gblnIsCyclic = False

        End If
    End Sub

    ''' <summary>
    ''' Shows the cached status bits first, then queues a fresh parameter read, which only happens
    ''' when online.
    ''' </summary>
    Private Sub frmSD3000_Dwl_Up_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Sub_UpdateStatusComm()
        Call SubCmdAssynLerPrmComm()
    End Sub

    ''' <summary>
    ''' Decodes three bits of gtypCmdLook.intStatus into text. Example: intStatus = 5 (binary 101)
    ''' gives port 2, status "Normal" (bit 1 is clear) and last write on port 2.
    ''' </summary>
    Public Sub Sub_UpdateStatusComm()

        ' Bit 0 selects the port: 0 becomes port 1 and 1 becomes port 2.
        txtPortaConec.Text = (gtypCmdLook.intStatus And 1) + 1

        If (gtypCmdLook.intStatus And 2) = 0 Then
            'normal
            txtStatusPorta.Text = "Normal"
        Else
            'default
            txtStatusPorta.Text = "Default"
        End If


        ' Bit 2 is isolated, shifted down by integer division by 4 and made 1-based, so the result
        ' is 1 or 2.
        txtUltimaEscrita.Text = ((gtypCmdLook.intStatus And 4) \ 4L) + 1L
    End Sub

    ''' <summary>
    ''' Appends a parameter-read entry to gAsyncCmmdSend. Unlike the buttons' frames, its buffer
    ''' holds no bytes, so the entry is identified by its command index alone.
    ''' </summary>
    Public Sub SubCmdAssynLerPrmComm()
        Dim lngpos As Long = 0
        Dim strHexBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            lngpos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngpos)

            strHexBuffer = String.Empty

            gAsyncCmmdSend(lngpos).Buffer = strHexBuffer
            gAsyncCmmdSend(lngpos).TimeOut = 1000
            gAsyncCmmdSend(lngpos).CommandIndex = gcstAsyncOLSendSD3000LeituraPrmComm


        End If


    End Sub

    ''' <summary>
    ''' Sets all captions from the string table. The same base indexes are shared by both port
    ''' groups, and a space and the port number are appended to tell them apart.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmSD3000_Dwl_Up()

        ' Any exception stops relabelling at that control, and the remaining captions keep their
        ' previous text without any message.
        Try
            ' Atualizando o texto do title bar
            Me.Text = GetStrings(5 + gintLanguage)
            cmdDownload.Text = GetStrings(85 + gintLanguage)
            cmdUpload.Text = GetStrings(86 + gintLanguage)

            'Grupo comunicação
            gbComm.Text = GetStrings(402 + gintLanguage)
            lblPortaConec.Text = GetStrings(403 + gintLanguage)
            lblStatusPorta.Text = GetStrings(404 + gintLanguage)
            lblPortaUltEscrita.Text = GetStrings(405 + gintLanguage)


            'Grupo parametros atuais porta 1
            gbPrmAtuaisP1.Text = GetStrings(406 + gintLanguage) & " 1"
            ' GetStrings(322) gets a " :" suffix here, while the delay labels use their string
            ' unchanged.
            lblParP1.Text = GetStrings(322 + gintLanguage) & " :"
            lblDR1.Text = GetStrings(407 + gintLanguage)  'atraso resposta

            'Grupo parametros atuais porta 2
            gbPrmAtuaisP2.Text = GetStrings(406 + gintLanguage) & " 2"
            lblParP2.Text = GetStrings(322 + gintLanguage) & " :"
            lblDR2.Text = GetStrings(407 + gintLanguage)     'atraso resposta

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Reads both ports' live communication parameters from the device synchronously and shows
    ''' them. Returns True only on the Exit For path of a well-formed, CRC-valid response from
    ''' gbytID. Every other exit leaves the default False.
    ''' </summary>
    Public Function Fun_BlnReadCommPrmSD3000(ByVal pstrEquip As String) As Boolean

        Dim blnTemp As Boolean
        Dim i As Integer
        Dim blnPortOpen As Boolean = False
        Dim intOffset As Integer
        Dim pShortDataByteNumber As Integer
        Dim pintBaudrateIndex_P1 As Integer
        Dim pintParidadeIndex_P1 As Integer
        Dim pintIDIndex_P1 As Integer
        Dim pintBaudrateIndex_P2 As Integer
        Dim pintParidadeIndex_P2 As Integer
        Dim pintIDIndex_P2 As Integer
        Dim rsParidade As DAO.Recordset
        Dim rsBaudRate As DAO.Recordset
        Dim pstrSQL As String = String.Empty
        Dim pstrElementTag As String = String.Empty
        Dim pstrRspData As String = String.Empty
        Dim pstrRtnMsg As String = String.Empty
        Dim strDelayP1 As Integer
        Dim strDelayP2 As Integer
        Dim pintDRIndex As Integer
        Dim pintStartIndex As Short
        Dim pintEndIndex As Short
        Dim bytRspData As Byte


        On Error GoTo ErrLocal

        ' Maps the parity name, compared without regard to case, to a port setting with 8 data
        ' bits and 1 stop bit. Any value other than EVEN or ODD means no parity.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        blnPortOpen = False
        pstrRtnMsg = Nothing

        Call MCO_SubChecaPortaCom(blnPortOpen, pstrRtnMsg)

        ' A True blnPortOpen means the check failed, so the function shows pstrRtnMsg and aborts
        ' before touching the port.
        If blnPortOpen = True Then
            MsgBox(pstrRtnMsg, vbOKOnly + vbCritical, gcstPrgExcp)
            Fun_BlnReadCommPrmSD3000 = False
            Exit Function
        End If

        ' Connection types below the Ethernet constant are serial and reuse the global baud rate
        ' and port number; a port-number error aborts silently.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then  'Comunicação serial.
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

            If gblnErrorPortNumber = True Then
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then 'Comunicação Ethernet
            Call sub_ConnectEneth()
        End If

        ' Every exit after this point resets the wait cursor, except the firmware-version and
        ' baud-index exits further down.
        Application.UseWaitCursor = True

       
        
       
        ' When the mnemonic is not found (-1), the If block is skipped and execution runs straight
        ' into ErrLocal. The user then sees the generic error message and the function returns
        ' False.
        intOffset = MDB_FunGetOffsetFromMnemonico("BRC1", pstrEquip)
        If intOffset <> -1 Then

            pstrElementTag = Nothing
            ' Read frame: ID, function 3, start address 0 and intOffset, quantity 0 and 6, which
            ' asks for six 16-bit registers.
            pstrElementTag = Chr(gbytID) & Chr(3) & Chr(0) & Chr(intOffset) & Chr(0) & Chr(6)
            ' Expected reply length: ID 1 + function 1 + byte count 1 + data 12 + CRC 2 = 17
            ' bytes.
            pShortDataByteNumber = 17

            ' The loop runs once; i is also passed as the first argument of MCO_FunboolEnvRecDado
            ' and is tested after the body.
            For i = 1 To 1

                ' L A C O   P R I N C I P A L 
                pstrRspData = Nothing
                ' A failed exchange shows message 102 and returns False.
                If Not MCO_FunboolEnvRecDado(CByte(i), pstrElementTag, pstrRspData, CType(pShortDataByteNumber, Short), False) Then
                    MsgBox(GetStrings(102 + gintLanguage), vbOKOnly + vbCritical, GetStrings(102 + gintLanguage))
                    Application.UseWaitCursor = False
                    Exit Function
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(pstrRspData)

                ' A reply of two bytes or fewer skips parsing and lands on the i > 0 check below,
                ' which reports message 99.
                If Len(pstrRspData) > 2 Then
                    blnTemp = MCO_funbool_ComparaCRC(pstrRspData)

                    If blnTemp = True Then

                        'Se o mesmo ID que está sendo requisitado retorna, então é o equipamento on line
                        If Asc(Mid(pstrRspData, 1, 1)) = gbytID Then

                            ' Function byte &H83 marks a Modbus exception reply, in which byte 3
                            ' holds the exception code instead of a byte count.
                            If Asc(Mid(pstrRspData, 2, 1)) <> &H83 Then

                                bytRspData = Asc(Mid(pstrRspData, 3, 1))
                                ' Mid is 1-based: this drops ID, function and byte count, and the
                                ' next line drops the two CRC bytes, leaving 12 data bytes.
                                pstrRspData = Mid(pstrRspData, 4)
                                pstrRspData = Mid(pstrRspData, 1, Len(pstrRspData) - 2)

                                txtAtualIDP1.Text = gbytID

                                'Blindados no modbus, porém, essas posições de memória possuem índices de acordo com a senha da PGQ
                                pintStartIndex = 1

                                'Leitura do índice do baud rate
                                pintBaudrateIndex_P1 = Asc(Mid(pstrRspData, pintStartIndex, 1)) * 256 + Asc(Mid(pstrRspData, pintStartIndex + 1, 1))
                                ' Each parameter is a big-endian 16-bit index. Example: bytes 0
                                ' and 3 give 3, which is looked up in the BaudRate table. An index
                                ' with no row leaves the text box unchanged.
                                pstrSQL = "SELECT * FROM BaudRate WHERE Index = " & pintBaudrateIndex_P1 & " ; "
                                rsBaudRate = gdbConst.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If rsBaudRate.EOF = False Then
                                    txtAtualBaudRateP1.Text = rsBaudRate.Fields("Taxa").Value
                                End If
                                rsBaudRate.Close()
                                ' The cursor advances 2 bytes per register: baud, parity and delay
                                ' for port 1 at positions 1, 3 and 5, then the same for port 2 at
                                ' 7, 9 and 11.
                                pintStartIndex = pintStartIndex + 2

                                'Leitura do índice da paridade
                                pintParidadeIndex_P1 = Asc(Mid(pstrRspData, pintStartIndex, 1)) * 256 + Asc(Mid(pstrRspData, pintStartIndex + 1, 1))
                                pstrSQL = "SELECT * FROM Paridade WHERE Index = " & pintParidadeIndex_P1 & " ; "
                                rsParidade = gdbConst.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If rsParidade.EOF = False Then
                                    txtAtualParidadeP1.Text = rsParidade.Fields("Paridade").Value
                                End If
                                rsParidade.Close()
                                pintStartIndex = pintStartIndex + 2


                                Dim pstrMajorVersion As Integer
                                Dim pstrMinorVersion As Integer
                                Dim pstrMinorMinorVersion As Integer


                                ' A True result from FunGetFirmwareVersion ends the function here
                                ' with False and the wait cursor still set.
                                If FunGetFirmwareVersion(pstrMajorVersion, pstrMinorVersion, pstrMinorMinorVersion) Then
                                    Exit Function
                                End If

                                'Leitura do índice do delay
                                pintDRIndex = Asc(Mid(pstrRspData, pintStartIndex, 1)) * 256 + Asc(Mid(pstrRspData, pintStartIndex + 1, 1))
                                ' With minor firmware version 1 or higher, the shown delay is the
                                ' raw index plus an offset that depends on baud index. Example:
                                ' baud index 2 and delay index 4 give 4 + 3 = 7.
                                If pstrMinorVersion >= 1 Then

                                    If pintBaudrateIndex_P1 >= 3 Then
                                        txtDR1Atual.Text = pintDRIndex + 2
                                    ElseIf pintBaudrateIndex_P1 = 2 Then
                                        txtDR1Atual.Text = pintDRIndex + 3
                                    ElseIf pintBaudrateIndex_P1 = 1 Then
                                        txtDR1Atual.Text = pintDRIndex + 4
                                    ElseIf pintBaudrateIndex_P1 = 0 Then
                                        txtDR1Atual.Text = pintDRIndex + 5
                                    Else
                                        'Impossível continuar
                                        Exit Function
                                    End If


                                Else

                                    ' With older firmware, the delay is (k + index) * 3, with k =
                                    ' 1, 2, 3 or 5 for baud index 3 and above, 2, 1 and 0.
                                    ' Example: baud index 2 and delay index 4 give (2 + 4) * 3 =
                                    ' 18.
                                    If pintBaudrateIndex_P1 >= 3 Then
                                        txtDR1Atual.Text = (1 + pintDRIndex) * 3
                                    ElseIf pintBaudrateIndex_P1 = 2 Then
                                        txtDR1Atual.Text = (2 + pintDRIndex) * 3
                                    ElseIf pintBaudrateIndex_P1 = 1 Then
                                        txtDR1Atual.Text = (3 + pintDRIndex) * 3
                                    ElseIf pintBaudrateIndex_P1 = 0 Then
                                        txtDR1Atual.Text = (5 + pintDRIndex) * 3
                                    Else
                                        'Impossível continuar
                                        Exit Function
                                    End If
                                End If

                                ' Moves past port 1's delay register to port 2's first register at
                                ' byte 7.
                                pintStartIndex = pintStartIndex + 2

                                'O ID da segunda porta é igual ao da primeira
                                txtAtualIDP2.Text = gbytID

                                'Leitura do índice do baud rate
                                pintBaudrateIndex_P2 = Asc(Mid(pstrRspData, pintStartIndex, 1)) * 256 + Asc(Mid(pstrRspData, pintStartIndex + 1, 1))
                                pstrSQL = "SELECT * FROM BaudRate WHERE Index = " & pintBaudrateIndex_P2 & " ; "
                                rsBaudRate = gdbConst.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If rsBaudRate.EOF = False Then
                                    txtAtualBaudRateP2.Text = rsBaudRate.Fields("Taxa").Value
                                End If
                                rsBaudRate.Close()
                                pintStartIndex = pintStartIndex + 2


                                'Leitura do índice da paridade
                                pintParidadeIndex_P2 = Asc(Mid(pstrRspData, pintStartIndex, 1)) * 256 + Asc(Mid(pstrRspData, pintStartIndex + 1, 1))
                                pstrSQL = "SELECT * FROM Paridade WHERE Index = " & pintParidadeIndex_P2 & " ; "
                                rsParidade = gdbConst.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If rsParidade.EOF = False Then
                                    txtAtualParidadeP2.Text = rsParidade.Fields("Paridade").Value
                                End If
                                rsParidade.Close()
                                pintStartIndex = pintStartIndex + 2

                                'Leitura do índice do delay
                                pintDRIndex = Asc(Mid(pstrRspData, pintStartIndex, 1)) * 256 + Asc(Mid(pstrRspData, pintStartIndex + 1, 1))
                                If pstrMinorVersion >= 1 Then

                                    'Firmware secundário 1, utiliza índice fixo.
                                    If pintBaudrateIndex_P2 >= 3 Then
                                        txtDR2Atual.Text = pintDRIndex + 2
                                    ElseIf pintBaudrateIndex_P2 = 2 Then
                                        txtDR2Atual.Text = pintDRIndex + 3
                                    ElseIf pintBaudrateIndex_P2 = 1 Then
                                        txtDR2Atual.Text = pintDRIndex + 4
                                    ElseIf pintBaudrateIndex_P2 = 0 Then
                                        txtDR2Atual.Text = pintDRIndex + 5
                                    Else
                                        'Impossível continuar
                                        Exit Function
                                    End If


                                Else

                                    If pintBaudrateIndex_P2 >= 3 Then
                                        txtDR2Atual.Text = (1 + pintDRIndex) * 3
                                    ElseIf pintBaudrateIndex_P2 = 2 Then
                                        txtDR2Atual.Text = (2 + pintDRIndex) * 3
                                    ElseIf pintBaudrateIndex_P2 = 1 Then
                                        txtDR2Atual.Text = (3 + pintDRIndex) * 3
                                    ElseIf pintBaudrateIndex_P2 = 0 Then
                                        txtDR2Atual.Text = (5 + pintDRIndex) * 3
                                    Else
                                        'Impossível continuar
                                        Exit Function
                                    End If

                                End If

                                ' Exit For skips the i > 0 check, so this is the only path that
                                ' reaches the success return.
                                pintStartIndex = pintStartIndex + 2

                                Exit For

                            Else
                                'Se entrar aqui, o equipamento existe, está em endereço proprietário e não possui o mnemônico correto
                                If Asc(Mid(pstrRspData, 2, 1)) = &H83 Then
                                    ' This branch is only reached with function byte &H83, so the
                                    ' test holds; the message includes the exception code from
                                    ' byte 3.
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(pstrRspData, 3, 1)) & "", vbOKOnly + vbInformation)
                                    Application.UseWaitCursor = False
                                    Exit Function
                                End If

                            End If
                        Else
                            ' A reply from a different ID is rejected with message 106 and False.
                            MsgBox(GetStrings(106 + gintLanguage), vbOKOnly + vbInformation)
                            Application.UseWaitCursor = False
                            Exit Function
                        End If

                    Else
                        ' A CRC mismatch shows message 106 but does not exit, so the i > 0 check
                        ' then also shows message 99.
                        MsgBox(GetStrings(106 + gintLanguage), vbOKOnly + vbInformation)
                        Application.UseWaitCursor = False
                    End If

                End If

                ' Since i is always 1 here, every pass that did not leave via Exit For or an
                ' earlier Exit Function ends with message 99 and False.
                If i > 0 Then
                    MsgBox(GetStrings(99 + gintLanguage), vbOKOnly)
                    Application.UseWaitCursor = False
                    Exit Function
                End If

            Next

            Application.UseWaitCursor = False

            'SUCESSO

            Fun_BlnReadCommPrmSD3000 = True
            ' Exit Function keeps the success path from falling into the ErrLocal block below.
            Exit Function

        End If

        '*****************Tratamento de erros Locais*****************************
ErrLocal:

        ' Reached by any runtime error under On Error GoTo, and by a missing BRC1 offset; the
        ' return value stays False.
        MsgBox(GetStrings(224 + gintLanguage), vbOKOnly + vbCritical)
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Makes the form an MDI child of frmMain, shows frmMain, and loads the captions before the
    ''' form is first displayed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' Shows frmMain so this child has a visible MDI parent to appear inside.
        frmMain.Show()
        sub_UpdateLanguage_frmSD3000_Dwl_Up()

    End Sub


End Class
