' Reads configuration values back from the connected device into the local database, and queues a
' one-off command for the asynchronous sender. The upload opens the serial or Ethernet link and
' counts the rows of the equipment's Modbus table. It then splits that range into fixed-size read
' requests, checks each reply's CRC, and writes the register values into the rows whose Offset
' falls in the requested window. The command-17 routine only appends a frame, with a 1000 ms
' timeout and its command index, to the shared gAsyncCmmdSend queue. Both routines use gbytID as
' the device address and check the global polling and online flags first.
Partial Module Mod_Comm


    'Constant tag base for command async


    Public Sub MDC_SubSendCmd11()
        Dim bytBuffer As Long 'armazena o buffer a ser transmitido
        Dim strBufToSend As String

        ' A manual command is refused while the polling cycle owns the port; the user gets the
        ' message and nothing is queued.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
        Else
            ' The frame is queued only when the online bit of gintOnLineStatus is set; otherwise
            ' the call does nothing.
            If (gintOnLineStatus And gcstOnlineState) <> 0 Then 'verifica se opcao reset esta ativa
                ' Appends one slot past the current upper bound. UBound requires gAsyncCmmdSend to
                ' be allocated already, and ReDim Preserve keeps the pending entries ahead of the
                ' new one.
                bytBuffer = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(bytBuffer)

                ' The frame is just the device address byte followed by command code 17.
                strBufToSend = Chr(gbytID) + Chr(17)

                gAsyncCmmdSend(bytBuffer).Buffer = strBufToSend
                gAsyncCmmdSend(bytBuffer).TimeOut = 1000
                gAsyncCmmdSend(bytBuffer).CommandIndex = gcstAsyncOLSendcmd11
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every chunk was read and stored. Each early exit leaves the return
    ''' value at its default False, and gblnUpload, set below, is not cleared by this function.
    ''' </summary>
    Public Function FunBlnUploadConfigXM210() As Boolean

        Dim blnTemp As Boolean
        Dim blnError As Boolean
        Dim intE As Integer
        Dim intIndex As Integer
        Dim bytContTotSend As Integer
        Dim intPtrSend As Integer
        Dim intHighByteA As Integer
        Dim intPtrReceived As Integer
        Dim intTotReceived As Integer
        Dim intTotCmmd As Integer
        Dim bytLastFrameBuffLenOut As Integer
        Dim strBuffIn As String
        Dim strError As String
        Dim strSql As String
        Dim rs As DAO.Recordset
        Dim lngComProg As Integer
        Dim intAux As Integer
        Dim lngReadData As Integer
        Dim bytAuxLenBuffOut As Short
        Dim intCont As Integer
        Dim lngOffAux As Integer
        Dim strEquip As String
        Dim intId As Integer
        Dim strBuffOut As String
        Dim intNumPointRead As Integer

        'set initial state to function
        blnTemp = False

        gblnUpload = True

        'calclate address and length to read
        intPtrSend = 0
        intTotReceived = 0
        strBuffIn = String.Empty

        ' Builds the parity,data,stop string. A case-insensitive text match selects even or odd
        ' parity, and anything else falls back to none, always with 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E" + "," + "8" + "," + "1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O" + "," + "8" + "," + "1"
        Else
            gstrConfigPorta = "N" + "," + "8" + "," + "1"
        End If

        blnError = False
        strError = Nothing
        'this subroutine set local variable to show an exception or error
        MCO_SubChecaPortaCom(blnError, strError)

        ' A failed port check aborts before any UI or database work and releases the polling flag.
        If (blnError = True) Then
            MsgBox(strError, MsgBoxStyle.Critical, gcstPrgExcp)
            System.Windows.Forms.Application.UseWaitCursor() = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        Else
            ' Connection types numbered below the Ethernet value are treated as serial ports;
            ' gblnErrorPortNumber is read right after MCO_AjustaPorta to abort on a bad port.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
                If gblnErrorPortNumber = True Then
                    gblnIsCommPolling.IsCommPoll = False
                    Exit Function
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                sub_ConnectEneth()
            End If

            'set control to wait cursor
            System.Windows.Forms.Application.UseWaitCursor() = True

            'open form to show the progresse bar
            frmPrgBar.Show()
            If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") Then
                frmXm210AlarmeConfig.Close()
            End If
            If MGE_CheckIsFormOpened("frmXM210ETHAlarmeConfig") Then
                frmXM210ETHAlarmeConfig.Close()
            End If

            'set comm control
            sub_EnableImg(True)

            'show progress bar
            frmPrgBar.Show()
            frmPrgBar.imgRXOff.BringToFront()
            frmMain.sbStatusBar_Panel3.Visible = True

            intId = 0
            strEquip = ""
            ' strEquip, filled in by this call, prefixes the table name, so both queries target
            ' the equipment's own _Modbus table.
            Call Sub_GetIDandNomeEqui(intId, strEquip)

            'set recordset to query points saved in database to send to equip
            strSql = "SELECT * FROM [" + strEquip + "_Modbus] ; "
            rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ''set start
            If Not rs.EOF Then
                rs.MoveFirst()
                rs.MoveLast(0)
                'get number point
                intNumPointRead = rs.RecordCount
                rs.MoveFirst()
            End If
            rs.Close()

            'initialize buffer out and buffer in
            strBuffOut = Nothing

            'calculate the number of commands
            intTotCmmd = (intNumPointRead \ gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) + 1
            'verify the number of packet to send the last frame
            bytLastFrameBuffLenOut = intNumPointRead Mod gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

            'set maximum value to the progress bar
            Call sub_SettingPartProg(2, intTotCmmd)

            'set min and max value to progress time
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = intTotCmmd

            'change label text of form prg bar
            frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

            ' An exact multiple leaves an empty trailing command, which is dropped unless it is
            ' the only one. With zero rows intTotCmmd stays 1, and the final branch still requests
            ' a full chunk.
            If (bytLastFrameBuffLenOut = 0 And intTotCmmd <> 1) Then
                intTotCmmd = intTotCmmd - 1
            End If
            For intIndex = 1 To intTotCmmd
                'codigo para fazer a chamada dos pontos mais o codigo da configuração
                If intIndex <= (intTotCmmd - 1) Then
                    intPtrSend = ((intIndex - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intHighByteA = ((intIndex - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                    intPtrReceived = 0
                    intTotReceived = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                    strBuffOut = Chr(gbytID) + Chr(&H3) + Chr(intPtrSend) + Chr(intHighByteA) + Chr(intPtrReceived) + Chr(intTotReceived)
                ElseIf (intTotCmmd = 1 And bytLastFrameBuffLenOut <> 0) Then
                    intPtrSend = ((intIndex - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intHighByteA = ((intIndex - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                    intPtrReceived = 0
                    intTotReceived = bytLastFrameBuffLenOut

                    strBuffOut = Chr(gbytID) + Chr(&H3) + Chr(intPtrSend) + Chr(intHighByteA) + Chr(intPtrReceived) + Chr(intTotReceived)
                Else
                    intPtrSend = ((intIndex - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intHighByteA = ((intIndex - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                    intPtrReceived = 0
                    If bytLastFrameBuffLenOut = 0 Then
                        intTotReceived = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                    Else
                        intTotReceived = bytLastFrameBuffLenOut
                    End If

                    strBuffOut = Chr(gbytID) + Chr(&H3) + Chr(intPtrSend) + Chr(intHighByteA) + Chr(intPtrReceived) + Chr(intTotReceived)
                End If
                ' Expected reply length is two bytes per register plus five bytes for address,
                ' function, byte count and the two CRC bytes; 10 registers give 25.
                bytAuxLenBuffOut = (intPtrReceived * gcstOLXM101_Meter + intTotReceived) * 2 + 5

                'increment progress
                bytContTotSend = bytContTotSend + 1

                sub_UpdatePrgBar(bytContTotSend, False)

                frmMain.sbStatusBar_Panel3.Value = bytContTotSend

                'start while loop to retransmite
                For intE = 1 To (gbytNumRetrans + 1)
                    strBuffIn = Nothing
                    sub_RxTxImg(False)

                    If MCO_FunboolEnvRecDado(intE, strBuffOut,
                                             strBuffIn, bytAuxLenBuffOut,
                                             False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) = False Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        System.Windows.Forms.Application.UseWaitCursor() = False

                        Exit Function
                    End If
                    'gera CRC e compara
                    MCO_Sub_GeraCRC_TCP_Com(strBuffIn)
                    If Len(strBuffIn) > 2 Then
                        If MCO_funbool_ComparaCRC(strBuffIn) Then

                            ' Byte 2 of the reply is the function code; 131 is function 3 with its
                            ' high bit set, the exception form, whose code sits in byte 3.
                            If Asc(Mid(strBuffIn, 2, 1)) <> 131 Then
                                'then if check ok will start readdress equip
                                lngOffAux = (intIndex - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                                ' Byte 3 holds the data byte count; the data starts at byte 4 and
                                ' is cut to exactly that many bytes, which drops the trailing CRC.
                                intAux = Asc(Mid(strBuffIn, 3, 1))
                                strBuffIn = Mid(strBuffIn, 4, intAux)

                                ' Last offset covered is the start plus the register count minus
                                ' one: start 20 with 20 data bytes gives rows 20 to 29.
                                lngComProg = CInt(lngOffAux + intAux / 2 - 1)
                                'write a query to init add 
                                strSql = "SELECT * FROM [" + strEquip + "_Modbus] " + "WHERE Offset >= " + CStr(lngOffAux) + " AND Offset <= " + CStr(lngComProg) + " ORDER BY Offset ASC ;"

                                rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                If Not rs.EOF Then
                                    intCont = 1
                                    ' Rows are walked in Offset order and paired with consecutive
                                    ' byte pairs, so values land correctly only when the table
                                    ' holds one row per offset with no gaps.
                                    While Not rs.EOF
                                        rs.Edit()
                                        ' Each value is the first byte weighted by
                                        ' gcstOLXM101_Meter plus the second byte.
                                        lngReadData = Asc(Mid(strBuffIn,
                                                              intCont, 1)) * gcstOLXM101_Meter + Asc(Mid(strBuffIn,
                                                                                                         intCont + 1, 1))
                                        rs.Fields("Valor").Value = lngReadData
                                        intCont = intCont + 2
                                        rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                                        rs.MoveNext()
                                    End While
                                End If
                                rs.Close()
                                ' Exit For leaves only the inner retry loop, so the next chunk
                                ' follows.
                                Exit For
                            ElseIf Asc(Mid(strBuffIn, 2, 1)) = 131 Then
                                ' Shows the device's exception code from byte 3 and logs both
                                ' frames before aborting.
                                MsgBox(GetStrings(104 + gintLanguage) + " " + CStr(Asc(Mid(strBuffIn, 3, 1))) + vbLf + vbCr + "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                                frmPrgBar.Close()
                                System.Windows.Forms.Application.UseWaitCursor() = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Mod_SubRegistraLogError("BufferOut: " + DebugBin(strBuffOut))
                                Mod_SubRegistraLogError("BufferIn: " + DebugBin(strBuffIn))
                                Exit Function
                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage) + vbLf + vbCr + GetStrings(109 + gintLanguage), MsgBoxStyle.Critical) 'Error CRC
                            frmPrgBar.Close()
                            System.Windows.Forms.Application.UseWaitCursor() = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Mod_SubRegistraLogError("BufferOut: " + DebugBin(strBuffOut))
                            Mod_SubRegistraLogError("BufferIn: " + DebugBin(strBuffIn))
                            Exit Function
                        End If

                    End If

                    ' Reached only when the reply was too short; on the final attempt this ends
                    ' the upload as a communication failure.
                    If intE > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage) + vbLf + vbCr + GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor() = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Mod_SubRegistraLogError("BufferOut: " + DebugBin(strBuffOut))
                        Mod_SubRegistraLogError("BufferIn: " + DebugBin(strBuffIn))
                        Exit Function
                    End If
                Next
            Next intIndex
            ' A failure here is reported but does not change the result: the function still
            ' returns True.
            If Mod_Funbool_UpdateUploadXM210() = False Then
                MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)
                frmMain.sbStatusBar_Panel3.Visible = False
            End If
            ' Once all chunks are stored, gintFlagControl is set to 1 and the status bar shows the
            ' link as offline.
            gintFlagControl = 1
            frmMain.stBarLblOnOff.Text = "Offline"
            frmPrgBar.Close()
            System.Windows.Forms.Application.UseWaitCursor() = False
            frmMain.sbStatusBar_Panel3.Visible = False
            blnTemp = True
        End If

        FunBlnUploadConfigXM210 = blnTemp
    End Function

End Module
