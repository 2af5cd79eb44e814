' Lets the user queue commands to the device and send the password exchange that unlocks the
' calibration and serial controls. Most handlers append one entry to the shared gAsyncCmmdSend
' array, each holding a byte string (gbytID, a function byte, two address bytes, two value bytes),
' a timeout of 1000 and a CommandIndex that tells the entries apart. FunBln_SendSenha_PSM750 scans
' that array for the entry queued by cmdConfSenha_Click and runs it synchronously with retries. It
' shows the calibration and serial group boxes only when that exchange succeeds. KeyPress handlers
' restrict text boxes to digits and backspace, and TextChanged/CheckedChanged handlers mark the
' open file as changed and refresh the PSM750A table only while the control has focus.
Partial Public Class frmPSM750
    Inherits System.Windows.Forms.Form

#Region "Funções Públicas"
    ''' <summary>
    ''' Returns True only when a queued entry carries gcstAsyncOLSendSenhaCalibPSM750 and its
    ''' exchange gets a reply that passes the CRC check with a status byte other than 134. With no
    ''' matching entry the loop finds nothing, the function returns the default False, and the group
    ''' boxes stay hidden. Each matching entry is sent in turn, so duplicates are each exchanged.
    ''' </summary>
    Public Function FunBln_SendSenha_PSM750() As Boolean


        Dim lintCounter As Integer
        Dim lbytLoopCounter As Integer
        Dim lbytCounter As Integer = 0
        Dim lintResult As Short

        Dim lstrSendBuffer As String
        Dim lbytNumRetrans As Integer
        Dim lintReturnCode As Integer
        Dim lbytxID As Integer
        Dim lintxMsgID As Integer
        Dim lbytxBlocks As Short
        Dim lbytxBlock As Integer
        Dim lintzAddress As Integer
        Dim lbytCount As Integer
        Dim lstrTXido As Short
        Dim strSenha As String

        Dim ldblID As Long
        Dim lstrTemp As String = ""
        Dim result As Boolean = False

        ' Any runtime error in the body jumps to PROC_ERR, which shows a message, closes the
        ' progress form and clears the polling flag.
        On Error GoTo PROC_ERR

        ' Cleared first so that every failure path leaves gblnSenhaOk False and the calibration
        ' and serial boxes hidden; the success path is the only place that shows them again.
        gblnSenhaOk = False
        gbCalibracao.Visible = False
        gdbSerial.Visible = False

        Application.UseWaitCursor = True

        ' Stops frmMain's online timer during the blocking exchange; the branch where the exchange
        ' call itself fails turns it back on.
        frmMain.tmrOnLineComm.Enabled = False

        'loop for the number of commands to give upan error
        For lbytLoopCounter = 0 To gAsyncCmmdSend.Length() - 1
            'recall command no. 7
            If gAsyncCmmdSend(lbytLoopCounter).CommandIndex = gcstAsyncOLSendSenhaCalibPSM750 Then
                'show frmPrgBar to the user
                frmPrgBar.Show()
                'make the image for TXing and RXing UP100 visible
                sub_EnableImg(True)
                'Bring the RX off image to front
                frmPrgBar.imgRXOff.BringToFront()
                'make panel3 visible on the status bar
                frmMain.sbStatusBar_Panel3.Visible = True
                'set the counter of the progress bar to zero
                ldblID = 0
                'get send buffer
                lstrSendBuffer = gAsyncCmmdSend(lbytLoopCounter).Buffer
                'set messages for progress bar and status bar
                sub_SettingPartProg(1, 1)
                'set the min and max for the progress bar
                ldblID = 0

                ' The range is 0 to 1 because a single message is sent, so one increment fills the
                ' bar.
                frmMain.sbStatusBar_Panel3.Minimum = 0

                frmMain.sbStatusBar_Panel3.Maximum = 1
                'Turn off image and forceupdate
                sub_RxTxImg(False)
                'increment the progress bar
                ldblID = ldblID + 1
                'atualiza status bar
                sub_UpdatePrgBar(ldblID, False)
                ' valor da status bar
                frmMain.sbStatusBar_Panel3.Value = ldblID

                'let NT service some events
                System.Windows.Forms.Application.DoEvents()

                ' These values are reset for each matching entry and passed to
                ' MCO_FunboolEnvRecDado; lstrTemp receives the reply and must start empty.
                lintReturnCode = 0
                lintxMsgID = 0
                lbytxBlocks = 8
                lstrTemp = ""

                'increment for the retranmissions
                For lbytNumRetrans = 1 To gbytNumRetrans + 1
                    'call send and wait cr and lf for reply by the UP100
                    If MCO_FunboolEnvRecDado(lbytLoopCounter, lstrSendBuffer, lstrTemp, lbytxBlocks, False, 20) = False Then
                        ' A False result from the exchange call is not retried: the timer is
                        ' restored, the user is told, the UI is reset and the function returns
                        ' False.
                        frmMain.tmrOnLineComm.Enabled = True
                        'let the user know what is going on
                        MsgBox(GetStrings(102 + gintLanguage), vbCritical + vbOKOnly, GetStrings(103 + gintLanguage))
                        'unload form prgbar
                        frmPrgBar.Close()
                        'turn off status bar messages
                        System.Windows.Forms.Application.UseWaitCursor = False
                        'make panel3 not visible  on the status bar
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gbCalibracao.Visible = False
                        gdbSerial.Visible = False
                        Exit Function
                    End If
                    'verify if there is CRC error
                    Call MCO_Sub_GeraCRC_TCP_Com(lstrTemp)


                    ' A reply of two characters or fewer skips the CRC and status checks and falls
                    ' through to the retry test, so it counts as a failed attempt. With
                    ' gbytNumRetrans = 2 there are attempts 1, 2 and 3; a short reply on attempt 3
                    ' makes 3 > 2 true and ends the function.
                    If Len(lstrTemp) > 2 Then
                        'Call to verify CRC
                        If MCO_funbool_ComparaCRC(lstrTemp) = True Then
                            'Checking if the command sent has and error
                            If Asc(Mid(lstrTemp, 2, 1)) <> 134 Then
                                ' A valid CRC with any second byte other than 134 is taken as
                                ' accepted and leaves the retry loop for the success path.
                                Exit For
                            ElseIf Asc(Mid(lstrTemp, 2, 1)) = 134 Then
                                ' A second byte of 134 ends the function at once with no message,
                                ' returning False.
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                gbCalibracao.Visible = False
                                gdbSerial.Visible = False
                                Exit Function
                            End If
                        Else
                            'Error on crc
                            MsgBox(GetStrings(106 + gintLanguage), vbInformation + vbOKOnly, vbNullString)
                            ' A CRC mismatch is not retried; it ends the function with a message.
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            gbCalibracao.Visible = False
                            gdbSerial.Visible = False
                            Exit Function
                        End If
                    End If
                    ' True only on the last allowed attempt; a good reply on that attempt has
                    ' already left the loop, so reaching here means that attempt also failed.
                    If lbytNumRetrans > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage), vbInformation + vbOKOnly, vbNullString)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gbCalibracao.Visible = False
                        gdbSerial.Visible = False
                        Exit Function
                    End If
                Next lbytNumRetrans

                ' Success path: the retry loop was left by the acceptance branch.
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                ' Sets the result and gblnSenhaOk together and reveals the calibration, serial,
                ' info and AD logger controls; the outer loop then continues with any remaining
                ' queue entries.
                FunBln_SendSenha_PSM750 = True
                gblnSenhaOk = True
                gbCalibracao.Visible = True
                gdbSerial.Visible = True
                infoButton.Visible = True
                btnADLogger.Visible = True
            End If
        Next

        ' Reached after the whole queue is scanned, whether or not a password entry was found.
        Application.UseWaitCursor = False
        Exit Function

PROC_ERR:
        ' Error handler: undoes the UI state set at the start and returns False.
        MsgBox(GetStrings(99 + gintLanguage), vbOKOnly, vbNullString)
        frmPrgBar.Close()
        'make panel3 not visible  on the status bar
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Also clears the polling flag that cmdEnviar_Click and cmdConfSenha_Click check before
        ' queuing.
        gblnIsCommPolling.IsCommPoll = False
        'Turn of statubar busy
        Application.UseWaitCursor = False
        gbCalibracao.Visible = False
        gdbSerial.Visible = False
        Exit Function
    End Function
#End Region

#Region "Ações PSM750A"
    ''' <summary>
    ''' Queues a function-3 request with address 0 and value 1; refused with a message while
    ''' gblnIsCommPolling.IsCommPoll is set.
    ''' </summary>
    Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, vbNullString)
            Exit Sub
        End If

        ' gCMD 5 = Request registers from Add 0 until 29
        If gintOnLineStatus And gcstOnlineState Then
            ' The status test is a bitwise And, so any nonzero overlap with gcstOnlineState counts
            ' as online. Appending with UBound + 1 and ReDim Preserve keeps earlier entries; with
            ' UBound 4 the new entry lands at index 5 and the array holds 6. Each click adds
            ' another entry, duplicates included.
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            ' Frame: device id, function 3, address bytes 0 and 0, value bytes 0 and 1.
            gCMD = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendDownladPSM750A
        End If
    End Sub
    ''' <summary>
    ''' Unlike cmdEnviar_Click this does not check the polling flag; it queues function 6 with fixed
    ''' bytes, and the CommandIndex is the only thing marking it as a local setpoint write.
    ''' </summary>
    Private Sub cmdAlterarSp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAlterarSp.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            gCMD = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendSPLocal_PSM750

            ' Refreshes the PSM750A table after the entry is queued, so it reflects the current
            ' form values.
            Sub_UpdTablePSM750A()
        End If
    End Sub
    Private Sub txtAterarParaSPLocal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAterarParaSPLocal.TextChanged

    End Sub
    Private Sub cmdLeitura_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmdLeitura.DragDrop
    End Sub
    ''' <summary>
    ''' Manual mode makes the setpoint box editable, enables its button and checks optSPLocal;
    ''' leaving it makes the box read-only, disables the button and checks optSPRemoto. Those
    ''' programmatic checks raise their own CheckedChanged events.
    ''' </summary>
    Private Sub optManualSP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManualSP.CheckedChanged
        If optManualSP.Checked Then
            Me.txtAterarParaSPLocal.ReadOnly = False
            Me.cmdAlterarSp.Enabled = True
            Me.optSPLocal.Checked = True

        Else
            Me.txtAterarParaSPLocal.ReadOnly = True
            Me.cmdAlterarSp.Enabled = False
            Me.optSPRemoto.Checked = True

        End If

        'Atualiza alterações se applicavel
        If (Me.optManualSP.Focused() = True) AndAlso (gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True) Then
            ' The Focused test limits marking to changes made while this control has focus, so a
            ' value set from code while focus is elsewhere does not flag the file; the file must
            ' also be open or already saved.
            frmMain.Sub_IndicarMudanca(True)
            Sub_UpdTablePSM750A()
        End If
    End Sub
    Private Sub optRemotoSP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRemotoSP.CheckedChanged
        'Atualiza alterações se applicavel
        If (Me.optRemotoSP.Focused() = True) AndAlso (gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True) Then
            ' Same rule as optManualSP_CheckedChanged: only a focused change with an open or saved
            ' file marks the file and refreshes the table.
            frmMain.Sub_IndicarMudanca(True)
            Sub_UpdTablePSM750A()
        End If
    End Sub

    Private Sub VbWidgetUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetUp.Load
    End Sub

    ''' <summary>
    ''' Queues a function-6 write of the password typed in txtSenha at the offset stored for
    ''' 'Senha'; this entry is what FunBln_SendSenha_PSM750 later searches for. Refused while
    ''' polling.
    ''' </summary>
    Private Sub cmdConfSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfSenha.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, vbNullString)
            Exit Sub
        End If


        ' gCMD 6 = Escreve em Registers no PSM750A
        If gintOnLineStatus And gcstOnlineState Then
            Dim lintPSM750_OffSet As Integer   '(Offset )
            Dim lstrSQL As String = ""
            Dim rs As DAO.Recordset
            ' Introduzir seria correta....
            ' Nova rotina para identificar a nova senha, sem ter que alterar o programa.
            lintPSM750_OffSet = 0
            ' The offset comes from the working database so it can differ per configuration; when
            ' no 'Senha' row exists the fallback is 28.
            lstrSQL = "SELECT * FROM PSM750A_Config Where Mnemonico = 'Senha'; "
            rs = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rs.EOF Then
                lintPSM750_OffSet = rs.Fields("Offset").Value
            Else
                lintPSM750_OffSet = 28
            End If
            ' Closed right after reading so the recordset is not held while the frame is built.
            rs.Close()

            Dim lSenha As Integer
            Dim lintSenha1 As Integer
            lSenha = 0
            lintSenha1 = 0
            Dim lstrSenha As String
            ' Two zero bytes are the default, so text that IsNumeric rejects queues a password of
            ' 0 instead of being refused.
            lstrSenha = Chr(0) & Chr(0)


            If IsNumeric(txtSenha.Text) Then
                ' The password is split into high and low bytes. For example, 1234 = 4 × 256 + 210
                ' gives Chr(4) & Chr(210). A value outside 0..65535 or with decimals is refused
                ' with a beep and nothing is queued.
                Dim ldblSenha As Double = CDbl(txtSenha.Text)
                If ldblSenha < 0 Or ldblSenha > 65535 Or ldblSenha <> Int(ldblSenha) Then
                    Beep()
                    Exit Sub
                End If
                ' CInt cannot overflow here because the range and whole-number checks already
                ' passed.
                lSenha = CInt(ldblSenha)
                lstrSenha = Chr(lSenha \ 256) & Chr(lSenha Mod 256)
            End If
            ' Appended only after validation, so a refused password leaves the queue unchanged.
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            ' Frame: device id, function 6, offset high and low bytes, then the two password
            ' bytes. With offset 28 and password 1234 the bytes are gbytID, 6, 0, 28, 4, 210.
            gCMD = Chr(gbytID) & Chr(6) & Chr(lintPSM750_OffSet \ 256) & Chr(lintPSM750_OffSet Mod 256) & lstrSenha


            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            ' This CommandIndex is the key FunBln_SendSenha_PSM750 matches on.
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendSenhaCalibPSM750

        End If

    End Sub

    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdChangeAutManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub optAutomatico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAutomatico.CheckedChanged

    End Sub

    Private Sub optUp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDown.CheckedChanged, optUp.CheckedChanged, optParar.CheckedChanged
    End Sub

    Private Sub optParar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optParar.CheckedChanged

    End Sub

    Private Sub optDown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDown.CheckedChanged

    End Sub

    ''' <summary>
    ''' Shared by optDown, optUp and optParar clicks; all three queue the same relay command, and
    ''' the checks below decide whether a click is ignored.
    ''' </summary>
    Private Sub optDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDown.Click, optUp.Click, optParar.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        ' Se for para atualizar registros de PSM750 (Load Save, Synchronize)
        If gblnComesFromUpdPSM Then Exit Sub

        ' Bit &H10 of FunIntGetValue(3) blocks a repeat optUp and bit &H20 blocks a repeat
        ' optDown. For a value of &H12 only &H10 is set, so optUp exits while optDown and optParar
        ' go on.
        If (FunIntGetValue(3) And &H10) = &H10 And sender.Equals(optUp) = True Then Exit Sub 'Ja Esta Aberto Não Abrir Novamente
        If (FunIntGetValue(3) And &H20) = &H20 And sender.Equals(optDown) = True Then Exit Sub 'Ja Esta Fechado Não Fechar Novamente
        ' With neither bit set, an optParar click is ignored.
        If (FunIntGetValue(3) And &H10) = 0 And (FunIntGetValue(3) And &H20) = 0 And sender.Equals(optParar) = True Then Exit Sub 'Não clicar em Parar se não estiver sendo operado

        If gintOnLineStatus And gcstOnlineState Then
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            ' Fixed bytes identical to the other function-6 commands; gcstAsyncOLSendPSM_Reles is
            ' what identifies it.
            gCMD = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendPSM_Reles 'Clique

            ' When gblnReadPSM750 is set, polling moves from this form's tmrComm to frmMain's
            ' online timer after the command is queued.
            If gblnReadPSM750 Then
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Sub_UpdTablePSM750A()
        End If
    End Sub
    ''' <summary>
    ''' Handles clicks on both optManual and optAutomatico with one CommandIndex, so the entry does
    ''' not record which option was clicked.
    ''' </summary>
    Private Sub optAutomatico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManual.Click, optAutomatico.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            gCMD = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendChangeAutManual 'Clique Automático

            If gblnReadPSM750 Then
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If

            Sub_UpdTablePSM750A()
        End If
    End Sub

    Private Sub optManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManual.CheckedChanged
    End Sub
#End Region

#Region " *** Ações PSM750A - Calibração "
    Private Sub cmdCalibrar_Click(sender As System.Object, e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Queues the zero calibration command for the first AD input; the frame bytes match the other
    ''' function-6 commands and only the CommandIndex differs.
    ''' </summary>
    Private Sub cmdSendZeroAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendZeroAD.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        ' gCMD 12= Calibração de Zero
        If gintOnLineStatus And gcstOnlineState Then
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            gCMD = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendCmdCalibrarZeroAD

            If gblnReadPSM750 Then
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If
            Sub_UpdTablePSM750A()
        End If
    End Sub
    ''' <summary>
    ''' Span counterpart of cmdSendZeroAD_Click with the same timer switch and table refresh.
    ''' </summary>
    Private Sub cmdSendSpanAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendSpanAD.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        ' gCMD 13 = Calibração de Span
        If gintOnLineStatus And gcstOnlineState Then
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            gCMD = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendCmdCalibrarSpanAD

            If gblnReadPSM750 Then
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If
            Sub_UpdTablePSM750A()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Zero calibration for the second AD input, identified by gcstAsyncOLSendCmdCalibrarZeroAD1.
    ''' </summary>
    Private Sub cmdSendZeroAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendZeroAD1.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        ' gCMD 14= Calibração de Zero
        If gintOnLineStatus And gcstOnlineState Then
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            gCMD = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendCmdCalibrarZeroAD1

            If gblnReadPSM750 Then
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True

            End If
            Sub_UpdTablePSM750A()
        End If
    End Sub

    ''' <summary>
    ''' Span calibration for the second AD input; like the other calibration buttons it does not
    ''' check the polling flag.
    ''' </summary>
    Private Sub cmdSendSpanAD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendSpanAD1.Click
        Dim lngBufferIDX As Long = 0
        Dim gCMD As String = ""

        ' gCMD 15 = Calibração de Span
        If gintOnLineStatus And gcstOnlineState Then
            lngBufferIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBufferIDX)
            gCMD = Chr(gbytID) & Chr(6) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngBufferIDX).Buffer = gCMD
            gAsyncCmmdSend(lngBufferIDX).TimeOut = 1000
            gAsyncCmmdSend(lngBufferIDX).CommandIndex = gcstAsyncOLSendCmdCalibrarSpanAD1

            If gblnReadPSM750 Then
                tmrComm.Enabled = False
                frmMain.tmrOnLineComm.Enabled = True
            End If
            Sub_UpdTablePSM750A()
        End If
    End Sub
    ''' <summary>
    ''' Lets only backspace (8) and digits 48 to 57 through; anything else is replaced with Chr(0)
    ''' and beeps. Typing '5' (53) passes, while '.' (46) and '-' (45) are rejected, so decimals and
    ''' negatives cannot be typed.
    ''' </summary>
    Private Sub txtFiltroPV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltroPV.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)


        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Marks the file changed and refreshes the table only for focused edits on an open or saved
    ''' file.
    ''' </summary>
    Private Sub txtFiltroPV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFiltroPV.TextChanged
        'Atualiza alterações se applicavel
        If (Me.txtFiltroPV.Focused() = True) AndAlso (gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True) Then
            frmMain.Sub_IndicarMudanca(True)
            Sub_UpdTablePSM750A()
        End If
    End Sub
    ''' <summary>
    ''' Same digit-and-backspace filter as txtFiltroPV_KeyPress.
    ''' </summary>
    Private Sub txtFrequenciaPV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrequenciaPV.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)


        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Digit-only filter; a space (32) is rejected like any non-digit.
    ''' </summary>
    Private Sub txtRotMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMin.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtRotMin_KeyPress.
    ''' </summary>
    Private Sub txtRotMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMax.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digit-only filter: backspace passes, every other control key is replaced.
    ''' </summary>
    Private Sub txtZero_retrans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_retrans.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtZero_retrans_KeyPress.
    ''' </summary>
    Private Sub txtSpan_retrans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_retrans.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digit-only filter for this setpoint field.
    ''' </summary>
    Private Sub txtRotMinAtuadorFechaSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMinAtuadorFechaSP.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digit-only filter, so only whole non-negative numbers can be typed.
    ''' </summary>
    Private Sub txtRotMaxAtuadorAbertoSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotMaxAtuadorAbertoSP.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digit-only filter for this time field; a decimal separator cannot be typed.
    ''' </summary>
    Private Sub txtTempExcursaoValSP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempExcursaoValSP.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digit-only filter as the other time fields.
    ''' </summary>
    Private Sub txtTempReleLig_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempReleLig.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digit-only filter as txtTempReleLig_KeyPress.
    ''' </summary>
    Private Sub txtTempReleDeslig_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTempReleDeslig.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digit-only filter, so this value can only be typed as a whole number.
    ''' </summary>
    Private Sub txtZonaMorta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZonaMorta.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digit-only filter; edits that pass raise txtRotProt_TextChanged.
    ''' </summary>
    Private Sub txtRotProt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotProt.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks the file changed and refreshes the table only when the edit happens with focus and a
    ''' file is open or saved.
    ''' </summary>
    Private Sub txtRotProt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRotProt.TextChanged
        'Atualiza alterações se applicavel
        If (Me.txtRotProt.Focused() = True) AndAlso (gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True) Then
            frmMain.Sub_IndicarMudanca(True)
            Sub_UpdTablePSM750A()
        End If
    End Sub

    ''' <summary>
    ''' Same focus and file-state rule as txtRotProt_TextChanged.
    ''' </summary>
    Private Sub txtRotFechaAtuador_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRotFechaAtuador.TextChanged
        'Atualiza alterações se applicavel
        If (Me.txtRotFechaAtuador.Focused() = True) AndAlso (gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True) Then
            frmMain.Sub_IndicarMudanca(True)
            Sub_UpdTablePSM750A()
        End If
    End Sub
    ''' <summary>
    ''' Digit-only filter feeding txtRotFechaAtuador_TextChanged.
    ''' </summary>
    Private Sub txtRotFechaAtuador_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRotFechaAtuador.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Digit-only filter for the first alarm setpoint.
    ''' </summary>
    Private Sub txtAlarme1SP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlarme1SP.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digit-only filter; a hysteresis with a fraction cannot be typed.
    ''' </summary>
    Private Sub txtHistereseAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHistereseAlarme1.KeyPress
        Dim intKeyAscii As Short

        intKeyAscii = Asc(e.KeyChar)

        If intKeyAscii <> 8 Then
            If Not ((intKeyAscii > 47 And intKeyAscii < 58)) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub


End Class
