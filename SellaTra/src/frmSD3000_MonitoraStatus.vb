''' <summary>
''' Shows the live status of an SD3000 device as lamps and lets the user queue relay force and reset
''' commands. The constructor sets captions through sub_UpdateLanguage_frmSD3000_MonitoraStatus.
''' funblnUpdateStatusALarm is public and is not called within the form. It reads three status words
''' (alarms, relays, probe) and hands them to AtualizaLeds, which lights one bulb per bit. Each of
''' the four relay buttons looks up the register offset of the 'RSA' row in the equipment's Modbus
''' table, builds a six-byte write-single-register frame and appends it to the shared gAsyncCmmdSend
''' array with a command index; the buttons do nothing while the global online flag is clear.
''' </summary>
Public Class frmSD3000_MonitoraStatus
    Sub New()

        ' Essa chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        ' The form opens as an MDI child of the default frmMain instance, and frmMain is shown so
        ' that the child has a visible container.
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Captions are set after InitializeComponent because the controls they write to only exist
        ' once it has run.
        Call sub_UpdateLanguage_frmSD3000_MonitoraStatus()
    End Sub
    Public Sub sub_UpdateLanguage_frmSD3000_MonitoraStatus()
        ' Any failure jumps to the empty handler and leaves the method. Captions after the failing
        ' one keep their designer text, and no error reaches the caller.
        On Error GoTo trata_erro

        ' Each caption is GetStrings at gintLanguage plus a fixed index, so gintLanguage shifts
        ' the whole block of indexes at once; the trailing comments give the Portuguese text.
        xtabStatusRele.Text = GetStrings(gintLanguage + 545) 'Status Rele
        xtabStatusAlarme.Text = GetStrings(gintLanguage + 546) 'Status Alarme
        xtabStatusSonda.Text = GetStrings(gintLanguage + 547) 'Status Sonda

        lblRele1.Text = GetStrings(gintLanguage + 548) 'Rele 1
        lblAl1AR1.Text = GetStrings(gintLanguage + 549) 'Alarme 1 Atuou Rele 1
        lblAl1AR2.Text = GetStrings(gintLanguage + 550) 'Alarme 1 Atuou Rele 2
        lblAl2AR1.Text = GetStrings(gintLanguage + 551) 'Alarme 2 Atuou Rele 1
        lblAl2AR2.Text = GetStrings(gintLanguage + 552) 'Alarme 2 Atuou Rele 2
        lblModAR1.Text = GetStrings(gintLanguage + 553) 'Modbus Atuou Rele 1
        lblModAR2.Text = GetStrings(gintLanguage + 554) 'Modbus Atuou Rele 2
        cmdResetRele1.Text = GetStrings(gintLanguage + 555) 'Reset Rele 1
        cmdResetRele2.Text = GetStrings(gintLanguage + 556) 'Reset Rele 2
        cmdForceRele1.Text = GetStrings(gintLanguage + 557) 'Force Rele 1
        cmdForceRele2.Text = GetStrings(gintLanguage + 558) 'Force Rele 2
        cmdClose.Text = GetStrings(gintLanguage + 559) 'Fechar

        gbAlarme1.Text = GetStrings(gintLanguage + 560) 'Alarme 1
        gbAlarme2.Text = GetStrings(gintLanguage + 561) 'Alarme 2
        lblStatusSLock.Text = GetStrings(gintLanguage + 562) 'Sonda Lock

        lblSSCtrlOff.Text = GetStrings(gintLanguage + 563) 'Controle Off
        lblSSDefMenor.Text = GetStrings(gintLanguage + 564) 'Def Menor
        lblSSDefMaior.Text = GetStrings(gintLanguage + 565) 'Def Maior
        lblSSLoop.Text = GetStrings(gintLanguage + 566) 'Loop
        lblSSProbCS5524.Text = GetStrings(gintLanguage + 567) 'Problemas no CS5524
        lblSSErroEprom.Text = GetStrings(gintLanguage + 568) 'Erro Eprom
        lblErroLinea.Text = GetStrings(gintLanguage + 569) 'Erro Linearização
        lblSSAccessoReg.Text = GetStrings(gintLanguage + 570) 'Accesso Reg Protegidos

        Exit Sub

trata_erro:

    End Sub
    ''' <summary>
    ''' Returns True only when funbln_GetStatusAlarm reports success and the lamps have been
    ''' updated. A False from the read returns False with the lamps untouched. Any error, including
    ''' one raised inside AtualizaLeds, also returns False and may leave the lamps partly updated.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        ' The three words start at 0. They are passed on exactly as funbln_GetStatusAlarm leaves
        ' them, so AtualizaLeds sees whatever that call wrote.
        Dim lintVlrSTA As Integer = 0 'Alarmes
        Dim lintVlrSTR As Integer = 0 'Reles
        Dim lintVlrSTS As Integer = 0 'Sonda

        On Error GoTo trata_erro

        If funbln_GetStatusAlarm(lintVlrSTA, lintVlrSTR, lintVlrSTS) = True Then
            Call AtualizaLeds(lintVlrSTA, lintVlrSTR, lintVlrSTS)
            funblnUpdateStatusALarm = True
        Else
            funblnUpdateStatusALarm = False
        End If

        Exit Function

trata_erro:
        funblnUpdateStatusALarm = False

    End Function
    ''' <summary>
    ''' Maps each status bit to one lamp. For every widget it takes the first device as a StopLight
    ''' and that device's first bulb, then sets IsActive from a bitmask test. Every bulb is written
    ''' on each call, so a cleared bit turns its lamp off. There is no local error handler, so an
    ''' exception here surfaces in the caller's handler.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrSTA As Integer, ByVal pintVlrSTR As Integer, ByVal pintVlrSTS As Integer)
        Dim lintIdEqui As Integer = 0
        Dim lstrNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(lintIdEqui, lstrNomeEqui)

        'Status Alarme
        Dim stopLight1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb1 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight1 = VbWidgetAl1C1.Widget.DeviceList(0)
        bulb1 = stopLight1.BulbList.GetBulb(0)
        ' Alarm word: value 1 (bit 0) drives the Al1 lamp and value 2 (bit 1) drives the Al2 lamp;
        ' no other bits of pintVlrSTA are read.
        If (pintVlrSTA And 1) = 1 Then bulb1.IsActive = True Else bulb1.IsActive = False

        Dim stopLight2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb2 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight2 = VbWidgetAl2C1.Widget.DeviceList(0)
        bulb2 = stopLight2.BulbList.GetBulb(0)
        If (pintVlrSTA And 2) = 2 Then bulb2.IsActive = True Else bulb2.IsActive = False

        'Status Rele
        Dim stopLight3 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb3_r1 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight3 = VbWSRRele1.Widget.DeviceList(0)
        bulb3_r1 = stopLight3.BulbList.GetBulb(0)

        Dim stopLight4 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb3_r2 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight4 = VbWSRRele2.Widget.DeviceList(0)
        bulb3_r2 = stopLight4.BulbList.GetBulb(0)

        ' The low bits of the relay word give the relay states: value 1 for relay 1 and value 2
        ' for relay 2.
        If (pintVlrSTR And 1) = 1 Then bulb3_r1.IsActive = True Else bulb3_r1.IsActive = False
        If (pintVlrSTR And 2) = 2 Then bulb3_r2.IsActive = True Else bulb3_r2.IsActive = False

        Dim stopLight5 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb4_al1r1 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight5 = VbWSRA1R1.Widget.DeviceList(0)
        bulb4_al1r1 = stopLight5.BulbList.GetBulb(0)
        ' Bits 8 to 13 (256 through 8192) light, in order, the A1R1, A1R2, A2R1, A2R2, ModAtuaR1
        ' and ModAtuaR2 lamps. Example: pintVlrSTR = 769 (&H301 = 512 + 256 + 1) lights relay 1,
        ' A1R1 and A1R2, and leaves relay 2 and the other four lamps off.
        If (pintVlrSTR And 256) = 256 Then bulb4_al1r1.IsActive = True Else bulb4_al1r1.IsActive = False

        Dim stopLight6 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb5_al1r2 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight6 = VbWSRA1R2.Widget.DeviceList(0)
        bulb5_al1r2 = stopLight6.BulbList.GetBulb(0)
        If (pintVlrSTR And 512) = 512 Then bulb5_al1r2.IsActive = True Else bulb5_al1r2.IsActive = False

        Dim stopLight7 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb6_al2r1 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight7 = VbWSRA2R1.Widget.DeviceList(0)
        bulb6_al2r1 = stopLight7.BulbList.GetBulb(0)
        If (pintVlrSTR And 1024) = 1024 Then bulb6_al2r1.IsActive = True Else bulb6_al2r1.IsActive = False

        Dim stopLight8 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb7_al2r2 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight8 = VbWSRA2R2.Widget.DeviceList(0)
        bulb7_al2r2 = stopLight8.BulbList.GetBulb(0)
        If (pintVlrSTR And 2048) = 2048 Then bulb7_al2r2.IsActive = True Else bulb7_al2r2.IsActive = False

        Dim stopLight9 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb8_modr1 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight9 = VbWSRModAtuaR1.Widget.DeviceList(0)
        bulb8_modr1 = stopLight9.BulbList.GetBulb(0)
        If (pintVlrSTR And 4096) = 4096 Then bulb8_modr1.IsActive = True Else bulb8_modr1.IsActive = False

        Dim stopLight10 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb9_modr2 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight10 = VbWSRModAtuaR2.Widget.DeviceList(0)
        bulb9_modr2 = stopLight10.BulbList.GetBulb(0)
        If (pintVlrSTR And 8192) = 8192 Then bulb9_modr2.IsActive = True Else bulb9_modr2.IsActive = False

        'Status sonda
        Dim stopLight11 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb1_lock As GraphicsServer.GSNet.Widgets.Bulb
        stopLight11 = VbWSSLock.Widget.DeviceList(0)
        bulb1_lock = stopLight11.BulbList.GetBulb(0)
        ' Probe word: values 1, 2, 4, 8 and 16 drive the SLock, CtrlOff, DEF_MENOR, DefMaior and
        ' Loop lamps. Value 32 has no lamp, and 64 through 512 drive the CS5524, EPROM,
        ' linearisation and protected-register lamps.
        If (pintVlrSTS And 1) = 1 Then bulb1_lock.IsActive = True Else bulb1_lock.IsActive = False

        Dim stopLight12 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb2_ctrloff As GraphicsServer.GSNet.Widgets.Bulb
        stopLight12 = VbWSSCtrlOff.Widget.DeviceList(0)
        bulb2_ctrloff = stopLight12.BulbList.GetBulb(0)
        If (pintVlrSTS And 2) = 2 Then bulb2_ctrloff.IsActive = True Else bulb2_ctrloff.IsActive = False

        Dim stopLight13 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb3_defmenor As GraphicsServer.GSNet.Widgets.Bulb
        stopLight13 = VbWSSDEF_MENOR.Widget.DeviceList(0)
        bulb3_defmenor = stopLight13.BulbList.GetBulb(0)
        If (pintVlrSTS And 4) = 4 Then bulb3_defmenor.IsActive = True Else bulb3_defmenor.IsActive = False

        Dim stopLight14 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb4_defmaior As GraphicsServer.GSNet.Widgets.Bulb
        stopLight14 = VbWSSDefMaior.Widget.DeviceList(0)
        bulb4_defmaior = stopLight14.BulbList.GetBulb(0)
        If (pintVlrSTS And 8) = 8 Then bulb4_defmaior.IsActive = True Else bulb4_defmaior.IsActive = False

        Dim stopLight15 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb5_loop As GraphicsServer.GSNet.Widgets.Bulb
        stopLight15 = VbWSSLoop.Widget.DeviceList(0)
        bulb5_loop = stopLight15.BulbList.GetBulb(0)
        If (pintVlrSTS And 16) = 16 Then bulb5_loop.IsActive = True Else bulb5_loop.IsActive = False

        Dim stopLight16 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb6_cs5524 As GraphicsServer.GSNet.Widgets.Bulb
        stopLight16 = VbWSSProblemaCS5524.Widget.DeviceList(0)
        bulb6_cs5524 = stopLight16.BulbList.GetBulb(0)
        ' Example: pintVlrSTS = 66 (64 + 2) lights only the CS5524 and CtrlOff lamps and turns
        ' every other probe lamp off.
        If (pintVlrSTS And 64) = 64 Then bulb6_cs5524.IsActive = True Else bulb6_cs5524.IsActive = False

        Dim stopLight17 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb7_eprom As GraphicsServer.GSNet.Widgets.Bulb
        stopLight17 = VbWSSErroEprom.Widget.DeviceList(0)
        bulb7_eprom = stopLight17.BulbList.GetBulb(0)
        If (pintVlrSTS And 128) = 128 Then bulb7_eprom.IsActive = True Else bulb7_eprom.IsActive = False

        Dim stopLight18 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb8_linear As GraphicsServer.GSNet.Widgets.Bulb
        stopLight18 = VbWSSErroLinea.Widget.DeviceList(0)
        bulb8_linear = stopLight18.BulbList.GetBulb(0)
        If (pintVlrSTS And 256) = 256 Then bulb8_linear.IsActive = True Else bulb8_linear.IsActive = False

        Dim stopLight19 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulb9_accesso As GraphicsServer.GSNet.Widgets.Bulb
        stopLight19 = VbWSSAccessoReg.Widget.DeviceList(0)
        bulb9_accesso = stopLight19.BulbList.GetBulb(0)
        If (pintVlrSTS And 512) = 512 Then bulb9_accesso.IsActive = True Else bulb9_accesso.IsActive = False

        ' Repaints the form at once so the new bulb states show without waiting for the next paint
        ' cycle.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Queues a Modbus write of value 4 to the 'RSA' register. When the online flag bit is clear,
    ''' the click is ignored without any message.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngNrCmd As Long = 0
        Dim lngAddr As Integer
        Dim lstrBuf As String = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim lintIdEqui As Integer = 0
            Dim lstrIdxTable As String = ""
            ' The second output of Sub_GetIDandNomeEqui is used as the prefix of the equipment's
            ' table name.
            Call Sub_GetIDandNomeEqui(lintIdEqui, lstrIdxTable)
            Dim lrsTable_Modbus As DAO.Recordset
            Dim lstrSql As String = ""
            ' The table name is that prefix plus '_Modbus', and the query selects the row whose
            ' Mnemonico is 'RSA'; that row's Offset field is the target register address.
            lstrSql = "SELECT * FROM [" & lstrIdxTable & "_Modbus] Where Mnemonico = 'RSA' ; " 'Retorna os vetores de alarmes
            lrsTable_Modbus = gdbTrab.OpenRecordset(lstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not lrsTable_Modbus.EOF Then
                lngAddr = lrsTable_Modbus.Fields("Offset").Value
            Else
                lrsTable_Modbus.Close()
                MsgBox(GetStrings(gintLanguage + 233), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lrsTable_Modbus.Close()

            ' Appends one slot to the shared gAsyncCmmdSend array. ReDim Preserve keeps the
            ' commands already queued, and this handler only fills the new entry; it neither
            ' transmits it nor waits for a reply.
            lngNrCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNrCmd)

            ' The frame is the device ID, function 6 (Modbus write single register), the address
            ' high and low bytes, then the 16-bit value 4, high byte first. Example: Offset 300
            ' gives address bytes 1 (300 \ 256) and 44 (300 Mod 256).
            lstrBuf = Chr(gbytID) & Chr(&H6) & Chr(lngAddr \ 256) & Chr(lngAddr Mod 256) & Chr(&H0) & Chr(&H4)
            gAsyncCmmdSend(lngNrCmd).Buffer = lstrBuf
            gAsyncCmmdSend(lngNrCmd).TimeOut = 1000
            gAsyncCmmdSend(lngNrCmd).CommandIndex = gcstAsyncOLSendCmdSD3000ForceRele1 'Force Rele 1

        End If

    End Sub

    ''' <summary>
    ''' Uses the same lookup and queuing as cmdForceRele1_Click, writing value 1 to the 'RSA'
    ''' register under the Reset Rele 1 command index.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim lngNrCmd As Long = 0
        Dim lngAddr As Integer
        Dim lstrBuf As String = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim lintIdEqui As Integer = 0
            Dim lstrIdxTable As String = ""
            Call Sub_GetIDandNomeEqui(lintIdEqui, lstrIdxTable)
            Dim lrsTable_Modbus As DAO.Recordset
            Dim lstrSql As String = ""
            lstrSql = "SELECT * FROM [" & lstrIdxTable & "_Modbus] Where Mnemonico = 'RSA' ; " 'Retorna os vetores de alarmes
            lrsTable_Modbus = gdbTrab.OpenRecordset(lstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not lrsTable_Modbus.EOF Then
                lngAddr = lrsTable_Modbus.Fields("Offset").Value
            Else
                lrsTable_Modbus.Close()
                MsgBox(GetStrings(gintLanguage + 233), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lrsTable_Modbus.Close()

            lngNrCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNrCmd)

            ' Only the last byte differs between the four buttons: 1 resets relay 1, 2 resets
            ' relay 2, 4 forces relay 1 and 8 forces relay 2. Each value is a single bit in the
            ' written register.
            lstrBuf = Chr(gbytID) & Chr(&H6) & Chr(lngAddr \ 256) & Chr(lngAddr Mod 256) & Chr(&H0) & Chr(&H1)
            gAsyncCmmdSend(lngNrCmd).Buffer = lstrBuf
            gAsyncCmmdSend(lngNrCmd).TimeOut = 1000
            gAsyncCmmdSend(lngNrCmd).CommandIndex = gcstAsyncOLSendCmdSD3000ResetRele1 'Reset Rele 1

        End If
    End Sub

    ''' <summary>
    ''' Writes value 2 to the 'RSA' register and tags the queued entry with
    ''' gcstAsyncOLSendCmdI200ResetRele2 as its command index.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click
        Dim lngNrCmd As Long = 0
        Dim lngAddr As Integer
        Dim lstrBuf As String = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim lintIdEqui As Integer = 0
            Dim lstrIdxTable As String = ""
            Call Sub_GetIDandNomeEqui(lintIdEqui, lstrIdxTable)
            Dim lrsTable_Modbus As DAO.Recordset
            Dim lstrSql As String = ""
            lstrSql = "SELECT * FROM [" & lstrIdxTable & "_Modbus] Where Mnemonico = 'RSA' ; " 'Retorna os vetores de alarmes
            lrsTable_Modbus = gdbTrab.OpenRecordset(lstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not lrsTable_Modbus.EOF Then
                lngAddr = lrsTable_Modbus.Fields("Offset").Value
            Else
                lrsTable_Modbus.Close()
                MsgBox(GetStrings(gintLanguage + 233), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lrsTable_Modbus.Close()

            lngNrCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNrCmd)

            lstrBuf = Chr(gbytID) & Chr(&H6) & Chr(lngAddr \ 256) & Chr(lngAddr Mod 256) & Chr(&H0) & Chr(&H2)
            gAsyncCmmdSend(lngNrCmd).Buffer = lstrBuf
            gAsyncCmmdSend(lngNrCmd).TimeOut = 1000
            gAsyncCmmdSend(lngNrCmd).CommandIndex = gcstAsyncOLSendCmdI200ResetRele2 'Reset Rele 2

        End If
    End Sub

    ''' <summary>
    ''' Writes value 8 to the 'RSA' register. As in the other handlers, an offline state or a
    ''' missing 'RSA' row means nothing is queued.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click
        Dim lngNrCmd As Long = 0
        Dim lngAddr As Integer
        Dim lstrBuf As String = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim lintIdEqui As Integer = 0
            Dim lstrIdxTable As String = ""
            Call Sub_GetIDandNomeEqui(lintIdEqui, lstrIdxTable)
            Dim lrsTable_Modbus As DAO.Recordset
            Dim lstrSql As String = ""
            lstrSql = "SELECT * FROM [" & lstrIdxTable & "_Modbus] Where Mnemonico = 'RSA' ; " 'Retorna os vetores de alarmes
            lrsTable_Modbus = gdbTrab.OpenRecordset(lstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not lrsTable_Modbus.EOF Then
                lngAddr = lrsTable_Modbus.Fields("Offset").Value
            Else
                lrsTable_Modbus.Close()
                MsgBox(GetStrings(gintLanguage + 233), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            lrsTable_Modbus.Close()

            lngNrCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNrCmd)

            lstrBuf = Chr(gbytID) & Chr(&H6) & Chr(lngAddr \ 256) & Chr(lngAddr Mod 256) & Chr(&H0) & Chr(&H8)
            gAsyncCmmdSend(lngNrCmd).Buffer = lstrBuf
            gAsyncCmmdSend(lngNrCmd).TimeOut = 1000
            gAsyncCmmdSend(lngNrCmd).CommandIndex = gcstAsyncOLSendCmdForceRele2 'Force Rele 2

        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmSD3000_MonitoraStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
