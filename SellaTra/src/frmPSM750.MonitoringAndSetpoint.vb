' Reads the device's Modbus holding registers in blocks and stores the values in a local DAO
' table, and writes single registers taken from a configuration table. Sub_MonitoringReadPSM750A
' counts the rows of the current equipment's _Modbus table and splits them into requests of at
' most 100 registers. It sends each request with function 3 through MCO_FunboolEnvRecDado, checks
' the CRC, and saves each register as a signed value in the Valor field. FunBln_TrocarSP_PSM750
' and FunBln_SendSPLocal_PSM750 each read one PSM750A_Config row and send its value with function
' 6, while a progress form is shown. Every failure path hides the wait cursor, and the read also
' clears the shared read and polling flags.
Imports DAO
Partial Public Class frmPSM750
    Inherits System.Windows.Forms.Form

#Region "Variables Declaration"
#End Region

#Region "Monitoring READ Operations"
    ''' <summary>
    ''' Refreshes every register row of the current equipment from the device, one packet of up to
    ''' 100 registers at a time. The query is only built when the equipment type is 4.
    ''' </summary>
    Public Sub Sub_MonitoringReadPSM750A()

        Dim k As Integer
        Dim lngX As Integer
        Dim blnStatusTimer As Boolean
        Dim lngK As Integer
        Dim lngContTotal As Integer
        Dim lngQtdePacotesTotal As Integer
        Dim lngQtdePacotes As Integer
        Dim intEnderecoInicioHighOrderCalc As Integer
        Dim intEnderecoInicioLowOrderCalc As Integer
        Dim intNumeroPontosLowOrderCalc As Integer
        Dim intNumeroPontosHighOrderCalc As Integer
        Dim strSendMSGModbus As String
        Dim strRecMSGModbus As String = ""
        Dim bytIndex As Integer
        Dim lngContRecByte As Integer = 0
        Dim lngReadValue As Integer = 0
        Dim lngObjValue As Integer
        Dim rstTabModbus As Recordset
        Dim strSQLTabModbus As String
        Dim lngAdTab As Integer
        Dim lngContCol As Integer = 0
        Dim lngEndereco As Integer = 0
        Dim intNumeroPontos As Integer = 0
        Dim strEndInicioHighOrderCalc As String = 0
        Dim strEndInicioLowOrderCalc As String = 0
        Dim strNumPontosLowOrderCalc As String = 0
        Dim strNumPontosHighOrderCalc As String = 0
        Dim strTipoEqui As Integer = 0
        Dim strNomeEqui As String = ""

        ' Any runtime error goes to Trata_Erro, which resets the timers, the flags and the button
        ' just as a communication failure does.
        On Error GoTo Trata_Erro

        '++ Getting current equip.
        Sub_GetIDandNomeEqui(strTipoEqui, strNomeEqui)

        ' Without a valid password (gblnSenhaOk False), only rows with Mostrar = -1 (Access True)
        ' are counted. Otherwise every row counts, so the number of registers requested depends on
        ' the login state.
        Select Case strTipoEqui
            Case Is = 4
                If gblnSenhaOk = False Then
                    strSQLTabModbus = "SELECT * FROM " & strNomeEqui & "_Modbus " & "Where Mostrar = -1; "
                Else
                    strSQLTabModbus = "SELECT * FROM " & strNomeEqui & "_Modbus " & " ; "
                End If
        End Select

        rstTabModbus = gdbTrab.OpenRecordset(strSQLTabModbus, RecordsetTypeEnum.dbOpenDynaset)

        ' A DAO dynaset only reports the rows it has visited, so MoveLast is needed before
        ' RecordCount gives the full count. An empty table leaves lngContTotal at 0.
        If rstTabModbus.EOF = False Then
            rstTabModbus.MoveLast()
            lngContTotal = rstTabModbus.RecordCount
            rstTabModbus.MoveFirst()
        End If

        If rstTabModbus.EOF = False Then rstTabModbus.MoveFirst()
        rstTabModbus.Close()

        strRecMSGModbus = vbNullString
        ' Packet count worked through: 250 rows gives 250 \ 100 + 1 = 3 packets with a remainder
        ' of 50. 200 rows gives 3 packets with a remainder of 0, which is cut to 2. 0 rows gives
        ' 1, cut to 0, so the loop below never runs.
        lngQtdePacotesTotal = CInt(lngContTotal \ 100 + 1)
        lngQtdePacotes = lngContTotal Mod 100
        If lngQtdePacotes = 0 Then
            lngQtdePacotesTotal = lngQtdePacotesTotal - 1
        End If
        ' The polling timer is stopped for the length of the exchange and restarted at the end
        ' only if it was running before and fblnStop is False.
        blnStatusTimer = False
        If tmrComm.Enabled = True Then
            blnStatusTimer = True
            tmrComm.Stop()
        End If
        For lngK = 1 To lngQtdePacotesTotal
            ' Every packet but the last asks for 100 registers, and the last asks for the
            ' remainder, or 100 when there is none.
            If lngK <= lngQtdePacotesTotal - 1 Or lngQtdePacotes = 0 Then
                lngX = 100
                ' The start address is (lngK - 1) * 100, split into high and low bytes. For packet
                ' 4 that is 300, giving high 1 and low 44. The frame is slave id, function 3,
                ' address high, address low, count high, count low, and no CRC is appended here.
                intEnderecoInicioHighOrderCalc = ((lngK - 1) * 100) \ 256
                intEnderecoInicioLowOrderCalc = ((lngK - 1) * 100) Mod 256
                intNumeroPontosHighOrderCalc = 0
                intNumeroPontosLowOrderCalc = 100
                strEndInicioHighOrderCalc = Chr(gbytID) & Chr(3) & Chr(intEnderecoInicioHighOrderCalc)
                strEndInicioLowOrderCalc = Chr(intEnderecoInicioLowOrderCalc)
                strNumPontosHighOrderCalc = Chr(intNumeroPontosHighOrderCalc)
                strNumPontosLowOrderCalc = Chr(intNumeroPontosLowOrderCalc)
                strSendMSGModbus = strEndInicioHighOrderCalc + strEndInicioLowOrderCalc + strNumPontosHighOrderCalc + strNumPontosLowOrderCalc

            ElseIf lngQtdePacotesTotal = 1 And lngQtdePacotes <> 0 Then
                intEnderecoInicioHighOrderCalc = ((lngK - 1) * 100) \ 256
                intEnderecoInicioLowOrderCalc = ((lngK - 1) * 100) Mod 256
                intNumeroPontosHighOrderCalc = 0
                intNumeroPontosLowOrderCalc = lngQtdePacotes
                strEndInicioHighOrderCalc = Chr(gbytID) & Chr(3) & Chr(intEnderecoInicioHighOrderCalc)
                strEndInicioLowOrderCalc = Chr(intEnderecoInicioLowOrderCalc)
                strNumPontosHighOrderCalc = Chr(intNumeroPontosHighOrderCalc)
                strNumPontosLowOrderCalc = Chr(intNumeroPontosLowOrderCalc)
                strSendMSGModbus = strEndInicioHighOrderCalc + strEndInicioLowOrderCalc + strNumPontosHighOrderCalc + strNumPontosLowOrderCalc
            Else
                intEnderecoInicioHighOrderCalc = ((lngK - 1) * 100) \ 256
                intEnderecoInicioLowOrderCalc = ((lngK - 1) * 100) Mod 256
                intNumeroPontosHighOrderCalc = 0
                intNumeroPontosLowOrderCalc = lngQtdePacotes
                strEndInicioHighOrderCalc = Chr(gbytID) & Chr(3) & Chr(intEnderecoInicioHighOrderCalc)
                strEndInicioLowOrderCalc = Chr(intEnderecoInicioLowOrderCalc)
                strNumPontosHighOrderCalc = Chr(intNumeroPontosHighOrderCalc)
                strNumPontosLowOrderCalc = Chr(intNumeroPontosLowOrderCalc)
                strSendMSGModbus = strEndInicioHighOrderCalc + strEndInicioLowOrderCalc + strNumPontosHighOrderCalc + strNumPontosLowOrderCalc
            End If

            Dim intRecPacLen As Short    'variavel auxliar para armazenar o tamanho (em nbytes) do pacote a ser recebido
            Dim intReadValue2 As Integer     'valor lido da linha

            intRecPacLen = 0
            intReadValue2 = 0

            ' The expected reply length is 2 bytes per register plus 5 for slave id, function,
            ' byte count and the two CRC bytes. For 100 registers that is 205, and for 50 it is
            ' 105.
            intRecPacLen = CShort(((intNumeroPontosHighOrderCalc * 256 + intNumeroPontosLowOrderCalc) * 2) + 5)
            strRecMSGModbus = ""

            ' Up to gbytNumRetrans + 1 attempts are made, and the attempt number is passed to the
            ' send routine. Only a reply of two bytes or fewer leads to another attempt. A send
            ' failure, a CRC mismatch or an exception reply ends the read at once.
            For k = 1 To gbytNumRetrans + 1
                Application.DoEvents()
                If Not MCO_FunboolEnvRecDado(k, strSendMSGModbus, strRecMSGModbus, intRecPacLen, False, 0) Then
                    ' On a send failure the form's timer is stopped, frmMain's online timer is
                    ' re-enabled, and the read, cyclic and polling flags are cleared. The button
                    ' also gets back its idle text.
                    tmrComm.Enabled = False
                    frmMain.tmrOnLineComm.Enabled = True
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    gblnReadPSM750 = False
                    gblnStopCyclicRead = True
                    gblnIsCyclic = False
                    cmdLeitura.Text = GetStrings(127 + gintLanguage)
                    fblnStop = False
                    gblnIsCommPolling.IsCommPoll = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                Else
                    With frmMain
                        .sbarLbl_Rx.Image = My.Resources.CommLightOn1
                        .sbarLbl_Tx.Image = My.Resources.CommLightOff1
                    End With

                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strRecMSGModbus)

                    If Len(strRecMSGModbus) > 2 Then
                        If MCO_funbool_ComparaCRC(strRecMSGModbus) Then
                            ' 131 is function 3 with the high bit set, which is a Modbus exception
                            ' reply. Its third byte is the exception code, shown in the message
                            ' below.
                            If Asc(Mid(strRecMSGModbus, 2, 1)) <> 131 Then
                                ' Byte 3 of the reply is the data byte count, and the register
                                ' data starts at byte 4. bytIndex is the last offset covered by
                                ' this packet: for packet 2 with a 200-byte count, the range is
                                ' 100 to 100 + 100 - 1 = 199.
                                lngReadValue = (lngK - 1) * 100
                                lngContCol = Asc(Mid(strRecMSGModbus, 3, 1))
                                strRecMSGModbus = Mid(strRecMSGModbus, 4, lngContCol)
                                bytIndex = CInt(lngReadValue + (lngContCol / 2) - 1)

                                ' The rows in that offset range are taken in ascending Offset
                                ' order. Each row takes the next two data bytes, so the table
                                ' offsets are matched to consecutive registers.
                                strSQLTabModbus = "SELECT * FROM " & strNomeEqui & "_Modbus " & "WHERE Offset >= " & lngReadValue & " AND Offset <= " & bytIndex & " ORDER BY Offset ASC ;"

                                rstTabModbus = gdbTrab.OpenRecordset(strSQLTabModbus, RecordsetTypeEnum.dbOpenDynaset)

                                If rstTabModbus.EOF = False Then
                                    lngContRecByte = 1
                                    Do While rstTabModbus.EOF = False
                                        rstTabModbus.Edit()
                                        If Len(strRecMSGModbus) >= 2 Then
                                            ' Each register is big-endian, so the value is high
                                            ' byte * 256 + low byte.
                                            lngAdTab = ((Asc(Mid(strRecMSGModbus, lngContRecByte, 1))) * 256) + ((Asc(Mid(strRecMSGModbus, lngContRecByte + 1, 1))))
                                            ' If bit 15 is set, the value is read as a negative
                                            ' two's-complement number. For example, bytes 255 and
                                            ' 254 give 65534, which becomes -(65536 - 65534) = -2.
                                            If ((lngAdTab And 32768) <> 0) Then
                                                intReadValue2 = CInt(-1 * (65536 - lngAdTab))
                                            Else
                                                intReadValue2 = lngAdTab
                                            End If
                                        End If

                                        rstTabModbus.Fields("Valor").Value = intReadValue2
                                        ' lngContRecByte moves forward two bytes per row, so the
                                        ' n-th row reads bytes 2n-1 and 2n of the data.
                                        lngContRecByte = lngContRecByte + 2
                                        lngEndereco = rstTabModbus.Fields("offset").Value
                                        rstTabModbus.Update(UpdateTypeEnum.dbUpdateRegular, False)
                                        rstTabModbus.MoveNext()
                                    Loop
                                End If
                                rstTabModbus.Close()
                                ' A valid reply ends the retry loop, and the outer loop goes on to
                                ' the next packet.
                                Exit For
                            Else
                                If Asc(Mid(strRecMSGModbus, 2, 1)) = 131 Then
                                    tmrComm.Enabled = False
                                    frmMain.tmrOnLineComm.Enabled = True
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strRecMSGModbus, 3, 1)) & "", MsgBoxStyle.Information, Nothing)
                                    gblnReadPSM750 = False
                                    gblnStopCyclicRead = True
                                    cmdLeitura.Text = GetStrings(127 + gintLanguage)
                                    fblnStop = False
                                    gblnIsCyclic = False
                                    gblnIsCommPolling.IsCommPoll = False
                                    System.Windows.Forms.Application.UseWaitCursor = False
                                    Exit Sub
                                End If
                            End If
                        Else
                            ' A CRC mismatch ends the read without another attempt and resets the
                            ' same state as the other failure paths.
                            tmrComm.Enabled = False
                            gblnReadPSM750 = False
                            cmdLeitura.Text = GetStrings(127 + gintLanguage)
                            fblnStop = False
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, vbNullString)
                            frmMain.tmrOnLineComm.Enabled = True
                            gblnIsCommPolling.IsCommPoll = False
                            System.Windows.Forms.Application.UseWaitCursor = False
                            gblnStopCyclicRead = True
                            gblnIsCyclic = False
                            Exit Sub
                        End If
                    End If
                    ' This check is reached only when the reply was too short to use. On the last
                    ' attempt the read is abandoned.
                    If k > gbytNumRetrans Then
                        tmrComm.Enabled = False
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, vbNullString)
                        gblnStopCyclicRead = True
                        cmdLeitura.Text = GetStrings(127 + gintLanguage)
                        fblnStop = False
                        gblnIsCyclic = False
                        gblnReadPSM750 = False
                        frmMain.tmrOnLineComm.Enabled = True
                        gblnIsCommPolling.IsCommPoll = False
                        System.Windows.Forms.Application.UseWaitCursor = False
                        Exit Sub
                    End If
                End If
            Next k
        Next

        ' The timer is restarted only when it was running on entry and no stop was requested.
        If fblnStop = False Then
            If blnStatusTimer = True Then tmrComm.Start()
        End If

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Sub

' Error handler: it shows the generic communication message and leaves the form in the same idle
' state as the other failure paths.
Trata_Erro:
        tmrComm.Enabled = False
        MsgBox(GetStrings(99 + gintLanguage))
        gblnStopCyclicRead = True
        cmdLeitura.Text = GetStrings(127 + gintLanguage)
        fblnStop = False
        gblnIsCyclic = False
        gblnReadPSM750 = False
        frmMain.tmrOnLineComm.Enabled = True
        gblnIsCommPolling.IsCommPoll = False
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub
#End Region

#Region "Routines/Functions to handle TextChanged event in the textboxes"
    Private Sub lblRotMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRotMin.Click

    End Sub

    Private Sub lblRotMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRotMax.Click

    End Sub

    ''' <summary>
    ''' Only backspace (8) and the digits 0–9 (codes 48–57) pass. Any other key is replaced by
    ''' Chr(0), so the box gets no character and a beep is heard; minus signs and decimal points are
    ''' rejected too.
    ''' </summary>
    Private Sub txtHistereseAlarme2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHistereseAlarme2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii <> 8 Then
            If KeyAscii > 47 And KeyAscii < 58 Then
            Else
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The change is marked and saved to the table only while the box has focus, and only when a
    ''' file is open or has been saved. Text set by code while another control has focus triggers
    ''' nothing.
    ''' </summary>
    Private Sub txtHistereseAlarme2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHistereseAlarme2.TextChanged
        If txtHistereseAlarme2.Focused = True Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub
#End Region

#Region "TROCAR SETPOINT OPERATION"
    ''' <summary>
    ''' Sends the stored value of configuration offset 5 to device register 5 with a single-register
    ''' write. On success it returns True, and the local setpoint controls are unlocked only when
    ''' that value is 1.
    ''' </summary>
    Public Function FunBln_TrocarSP_PSM750() As Boolean

        Dim k As Integer
        Dim lngX As Integer
        Dim blnStatusTimer As Boolean
        Dim lngK As Integer
        Dim lngContTotal As Integer
        Dim lngQtdePacotesTotal As Integer
        Dim lngQtdePacotes As Integer
        Dim intEnderecoInicioHighOrderCalc As Integer
        Dim intEnderecoInicioLowOrderCalc As Integer
        Dim intNumeroPontosLowOrderCalc As Integer
        Dim intNumeroPontosHighOrderCalc As Integer
        Dim strSendMSGModbus As String
        Dim strRecMSGModbus As String = ""
        Dim bytIndex As Integer
        Dim lngContRecByte As Integer = 0
        Dim lngReadValue As Integer = 0
        Dim lngObjValue As Integer
        Dim rstTabModbus As Recordset
        Dim strSQLTabModbus As String
        Dim lngAdTab As Integer
        Dim lngContCol As Integer = 0
        Dim lngEndereco As Integer = 0
        Dim intNumeroPontos As Integer = 0
        Dim strEndInicioHighOrderCalc As String = 0
        Dim strEndInicioLowOrderCalc As String = 0
        Dim strNumPontosLowOrderCalc As String = 0
        Dim strNumPontosHighOrderCalc As String = 0
        Dim strTipoEqui As Integer = 0
        Dim strNomeEqui As String = ""

        Dim k1, k2, intAux, intAux2, intAux3 As Integer
        Dim lngI As Long
        Dim rstAuxBanco As DAO.Recordset
        Dim strAuxBanco, strSendMSGModbus1, strRecMSGModbus1 As String
        Dim lngContEndInicio As Integer = 0
        Dim lngValueOffsetTable As Integer = 0
        Dim lngMSG1Pacotes As Integer = 0
        Dim intMSG1Tamanho As Integer = 0
        Dim intSPLocal As Integer = 0

        ' The result stays False unless the write is confirmed, so every early exit reports
        ' failure.
        FunBln_TrocarSP_PSM750 = False


        On Error GoTo Trata_Erro
        System.Windows.Forms.Application.UseWaitCursor = True

        ' A progress form and status bar are shown with a maximum of 1, since only one write is
        ' made.
        frmPrgBar.Show()
        Sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lngI = 0

        strAuxBanco = "SELECT * FROM PSM750A_Config Where Offset = 5; "
        rstAuxBanco = gdbTrab.OpenRecordset(strAuxBanco, RecordsetTypeEnum.dbOpenDynaset)

        If rstAuxBanco.EOF = False Then
            Sub_RxTxImg(False)

            lngI = lngI + 1
            Sub_UpdatePrgBar(lngI, False)

            frmMain.sbStatusBar_Panel3.Value = lngI

            System.Windows.Forms.Application.DoEvents()

            strSendMSGModbus = Nothing
            ' The register address comes from the row's Offset and the value from its Valor, each
            ' split into high and low bytes. For example, a value of 300 gives 1 and 44, and
            ' address 5 gives 0 and 5.
            intEnderecoInicioLowOrderCalc = CInt(rstAuxBanco.Fields("Offset").Value)
            lngValueOffsetTable = CInt(rstAuxBanco.Fields("Valor").Value)
            intSPLocal = lngValueOffsetTable
            rstAuxBanco.Close()
            intEnderecoInicioHighOrderCalc = intEnderecoInicioLowOrderCalc \ 256
            intEnderecoInicioLowOrderCalc = intEnderecoInicioLowOrderCalc Mod 256
            intNumeroPontosHighOrderCalc = lngValueOffsetTable \ 256
            intNumeroPontosLowOrderCalc = lngValueOffsetTable Mod 256
            strSendMSGModbus = Chr(gbytID) & Chr(6) & Chr(intEnderecoInicioHighOrderCalc) & Chr(intEnderecoInicioLowOrderCalc) & Chr(intNumeroPontosHighOrderCalc) & Chr(intNumeroPontosLowOrderCalc)

            intMSG1Tamanho = 0
            lngMSG1Pacotes = 0
            ' A function 6 reply echoes the 6-byte request and adds a 2-byte CRC, giving 8 bytes.
            intMSG1Tamanho = 8
            strRecMSGModbus = ""

            For intAux2 = 1 To gbytNumRetrans + 1

                If Not MCO_FunboolEnvRecDado(intAux2, strSendMSGModbus, strRecMSGModbus, intMSG1Tamanho, False, 0) Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False

                    frmMain.sbStatusBar_Panel3.Visible = False

                    Exit Function
                Else
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strRecMSGModbus)

                    If Len(strRecMSGModbus) > 2 Then
                        If MCO_funbool_ComparaCRC(strRecMSGModbus) Then
                            ' 134 is function 6 with the exception bit set. Any other function
                            ' byte in a reply with a valid CRC counts as success and ends the
                            ' retries.
                            If Asc(Mid(strRecMSGModbus, 2, 1)) <> 134 Then
                                Exit For
                            End If
                            If Asc(Mid(strRecMSGModbus, 2, 1)) = 134 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strRecMSGModbus, 3, 1)) & "", MsgBoxStyle.Information, Nothing)
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()

                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information, vbNullString)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function
                        End If
                    End If

                    If intAux2 > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information, vbNullString)
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function
                    End If
                End If
            Next intAux2
        Else
            ' Without a config row at Offset 5, the function returns False with no message.
            rstAuxBanco.Close()
            System.Windows.Forms.Application.UseWaitCursor = False
            frmPrgBar.Close()

            frmMain.sbStatusBar_Panel3.Visible = False

            Exit Function
        End If

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_TrocarSP_PSM750 = True

        ' intSPLocal holds the value just written. A value of 1 makes txtAterarParaSPLocal
        ' editable and enables cmdAlterarSp, and any other value locks both. This is reached only
        ' after a confirmed write.
        If intSPLocal = 1 Then
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
        Else
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False
        End If

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' Error handler: it reports the generic message, closes the progress UI and leaves the result
' False.
Trata_Erro:
        MsgBox(GetStrings(99 + gintLanguage))
        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        System.Windows.Forms.Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Same single-register write as FunBln_TrocarSP_PSM750, but it uses the config row at Offset
    ''' 2. It shows no message on any failure and changes no input controls. It returns True only
    ''' when the device confirms the write.
    ''' </summary>
    Public Function FunBln_SendSPLocal_PSM750() As Boolean
        Dim k As Integer
        Dim lngX As Integer
        Dim blnStatusTimer As Boolean
        Dim lngK As Integer
        Dim lngContTotal As Integer
        Dim lngQtdePacotesTotal As Integer
        Dim lngQtdePacotes As Integer
        Dim intEnderecoInicioHighOrderCalc As Integer
        Dim intEnderecoInicioLowOrderCalc As Integer
        Dim intNumeroPontosLowOrderCalc As Integer
        Dim intNumeroPontosHighOrderCalc As Integer
        Dim strSendMSGModbus As String
        Dim strRecMSGModbus As String = ""
        Dim bytIndex As Integer
        Dim lngContRecByte As Integer = 0
        Dim lngReadValue As Integer = 0
        Dim lngObjValue As Integer
        Dim rstTabModbus As Recordset
        Dim strSQLTabModbus As String
        Dim lngAdTab As Integer
        Dim lngContCol As Integer = 0
        Dim lngEndereco As Integer = 0
        Dim intNumeroPontos As Integer = 0
        Dim strEndInicioHighOrderCalc As String = 0
        Dim strEndInicioLowOrderCalc As String = 0
        Dim strNumPontosLowOrderCalc As String = 0
        Dim strNumPontosHighOrderCalc As String = 0
        Dim strTipoEqui As Integer = 0
        Dim strNomeEqui As String = ""

        Dim k1, k2, intAux, intAux2, intAux3 As Integer
        Dim lngI As Long
        Dim rstAuxBanco As DAO.Recordset
        Dim strAuxBanco, strSendMSGModbus1, strRecMSGModbus1 As String
        Dim lngContEndInicio As Integer = 0
        Dim lngValueOffsetTable As Integer = 0
        Dim lngMSG1Pacotes As Integer = 0
        Dim intMSG1Tamanho As Integer = 0

        FunBln_SendSPLocal_PSM750 = False
        On Error GoTo Trata_Erro
        System.Windows.Forms.Application.UseWaitCursor = True

        frmPrgBar.Show()
        Sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        Sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lngI = 0

        strAuxBanco = "SELECT * FROM PSM750A_Config Where Offset = 2; "
        rstAuxBanco = gdbTrab.OpenRecordset(strAuxBanco, RecordsetTypeEnum.dbOpenDynaset)

        If rstAuxBanco.EOF = False Then
            Sub_RxTxImg(False)

            lngI = lngI + 1
            Sub_UpdatePrgBar(lngI, False)

            frmMain.sbStatusBar_Panel3.Value = lngI

            System.Windows.Forms.Application.DoEvents()

            ' Frame: slave id, function 6, address high and low, then the stored Valor split into
            ' high and low bytes, with the reply expected to be 8 bytes.
            strSendMSGModbus = Nothing
            intEnderecoInicioLowOrderCalc = CInt(rstAuxBanco.Fields("Offset").Value)
            lngValueOffsetTable = CInt(rstAuxBanco.Fields("Valor").Value)
            rstAuxBanco.Close()
            intEnderecoInicioHighOrderCalc = intEnderecoInicioLowOrderCalc \ 256
            intEnderecoInicioLowOrderCalc = intEnderecoInicioLowOrderCalc Mod 256
            intNumeroPontosHighOrderCalc = lngValueOffsetTable \ 256
            intNumeroPontosLowOrderCalc = lngValueOffsetTable Mod 256
            strSendMSGModbus = Chr(gbytID) & Chr(6) & Chr(intEnderecoInicioHighOrderCalc) & Chr(intEnderecoInicioLowOrderCalc) & Chr(intNumeroPontosHighOrderCalc) & Chr(intNumeroPontosLowOrderCalc)

            intMSG1Tamanho = 0
            lngMSG1Pacotes = 0
            intMSG1Tamanho = 8
            strRecMSGModbus = ""

            For intAux2 = 1 To gbytNumRetrans + 1

                ' A send failure ends the function at once with False, closing the progress form
                ' and status bar without a message.
                If Not MCO_FunboolEnvRecDado(intAux2, strSendMSGModbus, strRecMSGModbus, intMSG1Tamanho, False, 0) Then
                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False

                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                Else
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strRecMSGModbus)

                    If Len(strRecMSGModbus) > 2 Then
                        If MCO_funbool_ComparaCRC(strRecMSGModbus) Then
                            ' As in the setpoint-mode write, any function byte other than 134 in a
                            ' CRC-valid reply counts as a confirmed write.
                            If Asc(Mid(strRecMSGModbus, 2, 1)) <> 134 Then
                                Exit For
                            End If
                            If Asc(Mid(strRecMSGModbus, 2, 1)) = 134 Then
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()

                                frmMain.sbStatusBar_Panel3.Visible = False

                                Exit Function
                            End If
                        Else
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function
                        End If
                    End If

                    ' After the last attempt with a reply too short to use, the function gives up
                    ' and returns False.
                    If intAux2 > gbytNumRetrans Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()

                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function
                    End If
                End If
            Next intAux2
        Else
            rstAuxBanco.Close()
            System.Windows.Forms.Application.UseWaitCursor = False
            frmPrgBar.Close()

            frmMain.sbStatusBar_Panel3.Visible = False

            Exit Function
        End If
        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_SendSPLocal_PSM750 = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' Error handler: it only closes the progress UI and restores the cursor, and the result stays
' False.
Trata_Erro:

        frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False

        System.Windows.Forms.Application.UseWaitCursor = False
    End Function
#End Region

End Class
