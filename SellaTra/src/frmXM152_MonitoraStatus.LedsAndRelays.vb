' Drives the lamps and relay buttons of this status form. AtualizaLeds turns each StopLight lamp
' on or off from one bit of four status masks, then repaints the form. Each of the four relay
' click handlers does the same things. It appends one entry to the shared gAsyncCmmdSend array and
' reads the register offset of mnemonic SRRL from the equipment's Modbus table. It then fills the
' entry with a Modbus write-single-register frame whose value selects force or reset of relay 1 or
' 2. Each handler does nothing while the online bit of gintOnLineStatus is clear, and it removes
' its entry again when the lookup finds no row.
Imports GraphicsServer.GSNet.Widgets
Imports DAO

Partial Public Class frmXM152_MonitoraStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mask layout: sintVlrSTALR bits 0-4 are alarm 1 for channels 0-4 and bits 5-9 are alarm 2.
    ''' sintSBRCH bits 0-4 are the low pump lamps and bits 5-9 the high pump lamps of channels 0-4.
    ''' sintSRL bits 0 and 1 are the two forced relays. sintSGER bits 0, 1 and 2 are the memorized,
    ''' reset default and reset relay lamps. Every lamp is set on or off on each call, so a cleared
    ''' bit turns its lamp off. Example: sintVlrSTALR = 33 (1 + 32) lights both alarm lamps of
    ''' channel 0, and sintSBRCH = 33 both pump lamps of channel 0.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal sintVlrSTALR As Integer, ByVal sintSBRCH As Integer, ByVal sintSRL As Integer, ByVal sintSGER As Integer)

        ' Each lamp is bulb 0 of the StopLight that is device 0 of its widget. The five channel
        ' variables VbBulbC0 to VbBulbC4 are filled once for the alarm 1 lamps and again for the
        ' alarm 2 lamps.
        Dim VbBulbC0, VbBulbC1, VbBulbC2, VbBulbC3, VbBulbC4 As Bulb
        Dim VbBulbHighC0, VbBulbHighC1, VbBulbHighC2, VbBulbHighC3, VbBulbHighC4 As Bulb
        Dim VbBulbLowC0, VbBulbLowC1, VbBulbLowC2, VbBulbLowC3, VbBulbLowC4 As Bulb
        Dim VbBulbReleRem1, VbBulbReleRem2 As Bulb
        Dim VbBulbMem, VbBulbRdef As Bulb
        Dim intIDEqui As Integer
        Dim strNomeEqui As String

        intIDEqui = 0
        strNomeEqui = ""
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' CANAL 1
        ' ALARME 1

        Dim VbSL1 As StopLight = VbWidgetAl1C0.Widget.DeviceList(0)
        ' Widget VbWidgetAl1C0 holds the channel 0 alarm 1 lamp, and the following widgets hold
        ' channels 1 to 4 in the same order.
        VbBulbC0 = VbSL1.BulbList.GetBulb(0)

        Dim VbSL2 As StopLight = VbWidgetAl1C1.Widget.DeviceList(0)
        VbBulbC1 = VbSL2.BulbList.GetBulb(0)

        Dim VbSL3 As StopLight = VbWidgetAl1C2.Widget.DeviceList(0)
        VbBulbC2 = VbSL3.BulbList.GetBulb(0)

        Dim VbSL4 As StopLight = VbWidgetAl1C3.Widget.DeviceList(0)
        VbBulbC3 = VbSL4.BulbList.GetBulb(0)

        Dim VbSL5 As StopLight = VbWidgetAl1C4.Widget.DeviceList(0)
        VbBulbC4 = VbSL5.BulbList.GetBulb(0)

        'CANALE 1
        If ((sintVlrSTALR And 1) = 1) Then
            VbBulbC0.IsActive = True
        Else
            VbBulbC0.IsActive = False
        End If

        ' Each channel's mask doubles the one before: channel 1 tests 2, channel 2 tests 4, up to
        ' 16 for channel 4.
        If ((sintVlrSTALR And 2) = 2) Then
            VbBulbC1.IsActive = True
        Else
            VbBulbC1.IsActive = False
        End If

        If ((sintVlrSTALR And 4) = 4) Then
            VbBulbC2.IsActive = True
        Else
            VbBulbC2.IsActive = False
        End If

        If ((sintVlrSTALR And 8) = 8) Then
            VbBulbC3.IsActive = True
        Else
            VbBulbC3.IsActive = False
        End If

        If ((sintVlrSTALR And 16) = 16) Then
            VbBulbC4.IsActive = True
        Else
            VbBulbC4.IsActive = False
        End If

        'ALARME 2
        Dim VbSL6 As StopLight = VbWidgetAl2C0.Widget.DeviceList(0)
        ' Reassigning VbBulbC0 to VbBulbC4 here does not touch the alarm 1 lamps, because their
        ' IsActive values were already written above. From now on the variables point at the alarm
        ' 2 lamps.
        VbBulbC0 = VbSL6.BulbList.GetBulb(0)

        Dim VbSL7 As StopLight = VbWidgetAl2C1.Widget.DeviceList(0)
        VbBulbC1 = VbSL7.BulbList.GetBulb(0)

        Dim VbSL8 As StopLight = VbWidgetAl2C2.Widget.DeviceList(0)
        VbBulbC2 = VbSL8.BulbList.GetBulb(0)

        Dim VbSL9 As StopLight = VbWidgetAl2C3.Widget.DeviceList(0)
        VbBulbC3 = VbSL9.BulbList.GetBulb(0)

        Dim VbSL10 As StopLight = VbWidgetAl2C4.Widget.DeviceList(0)
        VbBulbC4 = VbSL10.BulbList.GetBulb(0)

        ' Alarm 2 masks are the alarm 1 masks times 32, that is, shifted five bits. Example:
        ' channel 2 uses 4 for alarm 1 and 4 * 32 = 128 here, so sintVlrSTALR = 132 lights both
        ' alarm lamps of channel 2.
        If ((sintVlrSTALR And 32) = 32) Then
            VbBulbC0.IsActive = True
        Else
            VbBulbC0.IsActive = False
        End If

        If ((sintVlrSTALR And 64) = 64) Then
            VbBulbC1.IsActive = True
        Else
            VbBulbC1.IsActive = False
        End If

        If ((sintVlrSTALR And 128) = 128) Then
            VbBulbC2.IsActive = True
        Else
            VbBulbC2.IsActive = False
        End If

        If ((sintVlrSTALR And 256) = 256) Then
            VbBulbC3.IsActive = True
        Else
            VbBulbC3.IsActive = False
        End If

        If ((sintVlrSTALR And 512) = 512) Then
            VbBulbC4.IsActive = True
        Else
            VbBulbC4.IsActive = False
        End If

        ' SAIDA DIGITAL BOMBA ALTO E BAIXO
        Dim VbSL25 As StopLight = VbWSBOLowC0.Widget.DeviceList(0)
        ' The low pump lamps read bits 0-4 and the high pump lamps bits 5-9 of the pump status
        ' sintSBRCH.
        VbBulbLowC0 = VbSL25.BulbList.GetBulb(0)

        Dim VbSL26 As StopLight = VbWSBOLowC1.Widget.DeviceList(0)
        VbBulbLowC1 = VbSL26.BulbList.GetBulb(0)

        Dim VbSL27 As StopLight = VbWSBOLowC2.Widget.DeviceList(0)
        VbBulbLowC2 = VbSL27.BulbList.GetBulb(0)

        Dim VbSL28 As StopLight = VbWSBOLowC3.Widget.DeviceList(0)
        VbBulbLowC3 = VbSL28.BulbList.GetBulb(0)

        Dim VbSL21 As StopLight = VbWSBOLowC4.Widget.DeviceList(0)
        VbBulbLowC4 = VbSL21.BulbList.GetBulb(0)

        ' Example: sintSBRCH = 0 takes the Else branch in all ten pump tests below and turns every
        ' pump lamp off.
        If ((sintSBRCH And 1) = 1) Then
            VbBulbLowC0.IsActive = True
        Else
            VbBulbLowC0.IsActive = False
        End If
        If ((sintSBRCH And 2) = 2) Then
            VbBulbLowC1.IsActive = True
        Else
            VbBulbLowC1.IsActive = False
        End If
        If ((sintSBRCH And 4) = 4) Then
            VbBulbLowC2.IsActive = True
        Else
            VbBulbLowC2.IsActive = False
        End If
        If ((sintSBRCH And 8) = 8) Then
            VbBulbLowC3.IsActive = True
        Else
            VbBulbLowC3.IsActive = False
        End If
        If ((sintSBRCH And 16) = 16) Then
            VbBulbLowC4.IsActive = True
        Else
            VbBulbLowC4.IsActive = False
        End If

        Dim VbSL20 As StopLight = VbWSBOHighC0.Widget.DeviceList(0)
        VbBulbHighC0 = VbSL20.BulbList.GetBulb(0)

        Dim VbSL15 As StopLight = VbWSBOHighC1.Widget.DeviceList(0)
        VbBulbHighC1 = VbSL15.BulbList.GetBulb(0)

        Dim VbSL14 As StopLight = VbWSBOHighC2.Widget.DeviceList(0)
        VbBulbHighC2 = VbSL14.BulbList.GetBulb(0)

        Dim VbSL13 As StopLight = VbWSBOHighC3.Widget.DeviceList(0)
        VbBulbHighC3 = VbSL13.BulbList.GetBulb(0)

        Dim VbSL12 As StopLight = VbWSBOHighC4.Widget.DeviceList(0)
        VbBulbHighC4 = VbSL12.BulbList.GetBulb(0)

        ' Example: sintSBRCH = 514 (512 + 2) passes the low pump test for channel 1 above and the
        ' high pump test for channel 4 here; all other pump lamps go off.
        If ((sintSBRCH And 32) = 32) Then
            VbBulbHighC0.IsActive = True
        Else
            VbBulbHighC0.IsActive = False
        End If
        If ((sintSBRCH And 64) = 64) Then
            VbBulbHighC1.IsActive = True
        Else
            VbBulbHighC1.IsActive = False
        End If
        If ((sintSBRCH And 128) = 128) Then
            VbBulbHighC2.IsActive = True
        Else
            VbBulbHighC2.IsActive = False
        End If
        If ((sintSBRCH And 256) = 256) Then
            VbBulbHighC3.IsActive = True
        Else
            VbBulbHighC3.IsActive = False
        End If
        If ((sintSBRCH And 512) = 512) Then
            VbBulbHighC4.IsActive = True
        Else
            VbBulbHighC4.IsActive = False
        End If

        ' RELES FORCADOS TECLADO 01 E 02
        Dim VbSL16 As StopLight = VbWidgetRele1.Widget.DeviceList(0)
        VbBulbReleRem1 = VbSL16.BulbList.GetBulb(0)

        Dim VbSL17 As StopLight = VbWidgetRele2.Widget.DeviceList(0)
        VbBulbReleRem2 = VbSL17.BulbList.GetBulb(0)

        ' Only masks 1 and 2 of sintSRL are read, so higher bits have no effect. A value of 3
        ' lights both forced relay lamps.
        If ((sintSRL And 1) = 1) Then
            VbBulbReleRem1.IsActive = True
        Else
            VbBulbReleRem1.IsActive = False
        End If

        If ((sintSRL And 2) = 2) Then
            VbBulbReleRem2.IsActive = True
        Else
            VbBulbReleRem2.IsActive = False
        End If


        ' RESETS MEMORIZADO E RELES FORCADO
        Dim VbSL18 As StopLight = VbWidgetMem.Widget.DeviceList(0)
        VbBulbMem = VbSL18.BulbList.GetBulb(0)

        Dim VbSL19 As StopLight = VbWidgetResetDefault.Widget.DeviceList(0)
        VbBulbRdef = VbSL19.BulbList.GetBulb(0)

        Dim VbSL20A As StopLight = VbWidgetResetRele.Widget.DeviceList(0)
        ' VbBulbReleRem2 is reused for the reset relay lamp only after the relay 2 lamp has been
        ' set. So mask 2 of sintSRL and mask 4 of sintSGER drive two different lamps.
        VbBulbReleRem2 = VbSL20A.BulbList.GetBulb(0)

        'MEMORIZADO E RELES FORCADO
        If ((sintSGER And 1) = 1) Then
            VbBulbMem.IsActive = True
        Else
            VbBulbMem.IsActive = False
        End If
        If ((sintSGER And 2) = 2) Then
            VbBulbRdef.IsActive = True
        Else
            VbBulbRdef.IsActive = False
        End If
        If ((sintSGER And 4) = 4) Then
            VbBulbReleRem2.IsActive = True
        Else
            VbBulbReleRem2.IsActive = False
        End If

        ' Repaints the whole form so the new IsActive states of all lamps show at once.
        Me.Refresh()

    End Sub

    Private Sub cmdForceRele1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdForceRele1.Click
        Dim llngCommIndex As Long
        Dim lintAddress As Integer
        Dim strBuffer As String
        Dim tstrSQLCmmnd As String
        Dim VbMbRs As Recordset
        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        llngCommIndex = 0

        strBuffer = ""
        ' With the online bit clear the click is ignored before any queue entry is made.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        ' Defines a preliminar part of the command
        llngCommIndex = UBound(gAsyncCmmdSend) + 1
        ' The slot is appended before the table lookup. The failure branch below resizes the array
        ' back to llngCommIndex - 1, so a missing row leaves gAsyncCmmdSend at its former size.
        ' Example: UBound 3 gives slot 4, and a failed lookup returns the bound to 3.
        ReDim Preserve gAsyncCmmdSend(llngCommIndex)

        ' Fills it's own ID
        lintIDEqui = 0
        lstrNomeEqui = ""
        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
        ' The table name is the equipment name with "_Modbus" appended, in brackets. The SRRL row
        ' supplies the register address that all four relay commands write.
        tstrSQLCmmnd = "SELECT * FROM [" & lstrNomeEqui & "_Modbus] " & _
                              "Where Mnemonico = 'SRRL' ; "

        VbMbRs = gdbTrab.OpenRecordset(tstrSQLCmmnd, RecordsetTypeEnum.dbOpenDynaset)

        ' Sets those common command arguments
        lintAddress = 0
        If Not VbMbRs.EOF Then
            ' Only the Offset of the first matching row is used.
            lintAddress = VbMbRs.Fields("Offset").Value
        Else
            ' The message comes from GetStrings at index 233 shifted by gintLanguage.
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            VbMbRs.Close()
            ReDim Preserve gAsyncCmmdSend(llngCommIndex - 1)
            Exit Sub
        End If
        VbMbRs.Close()

        ' The frame is the Modbus write single register request (function 6): unit ID, register
        ' high and low byte, then the 16-bit value 0x0004. Example: Offset 300 gives 300 \ 256 = 1
        ' and 300 Mod 256 = 44, so the bytes are ID, 6, 1, 44, 0, 4. Across the four handlers the
        ' value is 4 to force relay 1, 8 to force relay 2, 1 to reset relay 1 and 2 to reset relay
        ' 2.
        strBuffer = Chr(gbytID) & Chr(6) & Chr(lintAddress \ &H100) & Chr(lintAddress Mod &H100) & Chr(0) & Chr(4)

        ' Uses that
        gAsyncCmmdSend(llngCommIndex).Buffer = strBuffer
        gAsyncCmmdSend(llngCommIndex).TimeOut = 1000
        ' CommandIndex marks which of the four relay commands this entry holds; the frames differ
        ' only in their last byte.
        gAsyncCmmdSend(llngCommIndex).CommandIndex = gcstAsyncOLSendCmdForceRele1XM152

    End Sub

    Private Sub cmdResetRele1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdResetRele1.Click
        Dim llngCommIndex As Long
        Dim lintAddress As Integer
        Dim strBuffer As String
        Dim tstrSQLCmmnd As String
        Dim VbMbRs As Recordset
        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        llngCommIndex = 0

        strBuffer = ""
        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        ' Defines a preliminar part of the command
        llngCommIndex = UBound(gAsyncCmmdSend) + 1
        ' Same reserve-then-shrink slot handling as in cmdForceRele1_Click, so a missing SRRL row
        ' leaves the array at its former size.
        ReDim Preserve gAsyncCmmdSend(llngCommIndex)

        ' Fills it's own ID
        lintIDEqui = 0
        lstrNomeEqui = ""
        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
        tstrSQLCmmnd = "SELECT * FROM [" & lstrNomeEqui & "_Modbus] " & _
                              "Where Mnemonico = 'SRRL' ; "

        VbMbRs = gdbTrab.OpenRecordset(tstrSQLCmmnd, RecordsetTypeEnum.dbOpenDynaset)

        ' Sets those common command arguments
        lintAddress = 0
        If Not VbMbRs.EOF Then
            lintAddress = VbMbRs.Fields("Offset").Value
        Else
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            VbMbRs.Close()
            ReDim Preserve gAsyncCmmdSend(llngCommIndex - 1)
            Exit Sub
        End If
        VbMbRs.Close()

        ' Same frame as the force relay 1 command except for the value 1. With Offset 300 the
        ' bytes are ID, 6, 1, 44, 0, 1.
        strBuffer = Chr(gbytID) & Chr(6) & Chr(lintAddress \ &H100) & Chr(lintAddress Mod &H100) & Chr(0) & Chr(1)

        ' Uses that
        gAsyncCmmdSend(llngCommIndex).Buffer = strBuffer
        gAsyncCmmdSend(llngCommIndex).TimeOut = 1000
        ' TimeOut is 1000 for all four relay commands; only the buffer's last byte and this
        ' CommandIndex differ.
        gAsyncCmmdSend(llngCommIndex).CommandIndex = gcstAsyncOLSendCmdXM152ResetRele1
    End Sub

    Private Sub cmdResetRele2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdResetRele2.Click
        Dim llngCommIndex As Long
        Dim lintAddress As Integer
        Dim strBuffer As String
        Dim tstrSQLCmmnd As String
        Dim VbMbRs As Recordset
        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        llngCommIndex = 0

        strBuffer = ""
        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        ' Defines a preliminar part of the command
        llngCommIndex = UBound(gAsyncCmmdSend) + 1
        ' Same slot handling as the other relay handlers: the entry is added here and dropped
        ' again if SRRL is not found.
        ReDim Preserve gAsyncCmmdSend(llngCommIndex)

        ' Fills it's own ID
        lintIDEqui = 0
        lstrNomeEqui = ""
        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
        tstrSQLCmmnd = "SELECT * FROM [" & lstrNomeEqui & "_Modbus] " & _
                              "Where Mnemonico = 'SRRL' ; "

        VbMbRs = gdbTrab.OpenRecordset(tstrSQLCmmnd, RecordsetTypeEnum.dbOpenDynaset)

        ' Sets those common command arguments
        lintAddress = 0
        If Not VbMbRs.EOF Then
            lintAddress = VbMbRs.Fields("Offset").Value
        Else
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            VbMbRs.Close()
            ReDim Preserve gAsyncCmmdSend(llngCommIndex - 1)
            Exit Sub
        End If
        VbMbRs.Close()

        ' Value 2 selects reset of relay 2. With Offset 300 the bytes are ID, 6, 1, 44, 0, 2.
        strBuffer = Chr(gbytID) & Chr(6) & Chr(lintAddress \ &H100) & Chr(lintAddress Mod &H100) & Chr(0) & Chr(2)

        ' Uses that
        gAsyncCmmdSend(llngCommIndex).Buffer = strBuffer
        gAsyncCmmdSend(llngCommIndex).TimeOut = 1000
        gAsyncCmmdSend(llngCommIndex).CommandIndex = gcstAsyncOLSendCmdXM152ResetRele2

    End Sub

    Private Sub cmdForceRele2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdForceRele2.Click
        Dim llngCommIndex As Long
        Dim lintAddress As Integer
        Dim strBuffer As String
        Dim tstrSQLCmmnd As String
        Dim VbMbRs As Recordset
        Dim lintIDEqui As Integer
        Dim lstrNomeEqui As String

        llngCommIndex = 0

        strBuffer = ""
        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        ' Defines a preliminar part of the command
        llngCommIndex = UBound(gAsyncCmmdSend) + 1
        ' Same slot handling as the other relay handlers: the entry is added here and dropped
        ' again if SRRL is not found.
        ReDim Preserve gAsyncCmmdSend(llngCommIndex)

        ' Fills it's own ID
        lintIDEqui = 0
        lstrNomeEqui = ""
        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
        tstrSQLCmmnd = "SELECT * FROM [" & lstrNomeEqui & "_Modbus] " & _
                              "Where Mnemonico = 'SRRL' ; "

        VbMbRs = gdbTrab.OpenRecordset(tstrSQLCmmnd, RecordsetTypeEnum.dbOpenDynaset)

        ' Sets those common command arguments
        lintAddress = 0
        If Not VbMbRs.EOF Then
            lintAddress = VbMbRs.Fields("Offset").Value
        Else
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            VbMbRs.Close()
            ReDim Preserve gAsyncCmmdSend(llngCommIndex - 1)
            Exit Sub
        End If
        VbMbRs.Close()

        ' Value 8 selects force of relay 2, the bit above the value 4 used to force relay 1. With
        ' Offset 300 the bytes are ID, 6, 1, 44, 0, 8.
        strBuffer = Chr(gbytID) & Chr(6) & Chr(lintAddress \ &H100) & Chr(lintAddress Mod &H100) & Chr(0) & Chr(8)

        ' Uses that
        gAsyncCmmdSend(llngCommIndex).Buffer = strBuffer
        gAsyncCmmdSend(llngCommIndex).TimeOut = 1000
        ' This CommandIndex marks the entry as the force relay 2 command.
        gAsyncCmmdSend(llngCommIndex).CommandIndex = gcstAsyncOLSendCmdForceRele2XM152

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        ' Form.Close raises the form's closing events before the form goes away.
        Me.Close()
    End Sub

End Class
