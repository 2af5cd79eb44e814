' Tests the XM101 job from File › New and from a simulated instrument: config screens saving into
' the job's tables, download and upload, relays, multimeter, calibration, trend and status
' reading. Offline tests open a job with NewFile, change controls, leave the screen and read
' values back with Cfg. Online tests run inside Connected, whose later arguments choose whether
' the config is downloaded and can preset registers with Regs; commands are queued and RunQueue
' runs them, and async results are awaited with Run. Every test closes its file or form before it
' ends.
Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

''' <summary>XM101 jobs (models 12-15), from File › New or Tools › Online › Upload.</summary>
<Collection("Program")>
Public Class XM101Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    <Fact>
    Public Sub WorkspaceNodesOpenScreensAndLeavingConfigSavesIt()
        NewFile("XM101/V1")
        Dim ex As frmXM101_Explorer = MyProject.Forms.frmXM101_Explorer
        ' Leaving config for another node saves it, so OF01 holds 7 without a Save.
        MyProject.Forms.frmXM101_Config.nUpDowOffSet.Value = 7
        ' Cancel answers any dialog the node raises.
        SelectNode(ex.trwXM101Config, "nVizualizarStatus", DialogResult.Cancel)
        Assert.Equal(7, Cfg("XM101_Config", "OF01"))
        SelectNode(ex.trwXM101Config, "nMultimetro", DialogResult.Cancel)
        SelectNode(ex.trwXM101Config, "nGrafico", DialogResult.Cancel)
        For Each n In {"frmXM101_MonitoraStatus", "frmXM101_MonitPot", "frmXM101_Chart"}
            Assert.True(MGE_CheckIsFormOpened(n), n)
        Next
        CloseFile()
    End Sub

    <Fact>
    Public Sub ConfigFecharWritesTrabAndSaveKeepsItInTheFile()
        NewFile("XM101/V2")
        Dim cfg As frmXM101_Config = MyProject.Forms.frmXM101_Config
        cfg.cmbPontoDecimal.SelectedIndex = 1
        ' A third of the maximum, floored, keeps the value inside the range; with a maximum of
        ' 9999 it would be 3333.
        Dim v = Decimal.Floor(cfg.nUpDowIndMax.Maximum / 3)
        cfg.nUpDowIndMax.Value = v
        ' Fechar writes the screen into the config table without a Save.
        Tap(cfg.cmdfechar)
        Assert.Equal(CDbl(v), ModelJobs.Cfg("XM101_Config", "IH01"))
        Assert.Equal(1, ModelJobs.Cfg("XM101_Config", "PD01"))
        Dim file As String = Path.GetFullPath("xm101-saved.mdb")
        ' An empty file marked as already saved at this path, so the toolbar Save writes the job
        ' there.
        IO.File.WriteAllText(file, "")
        gobjFileStatus.FileSaved = True
        gobjFileStatus.FilePath = file
        Ui.WithDialogs(Sub() MyProject.Forms.frmMain._tbToolBar_Save.PerformClick())
        Assert.Equal(CDbl(v), ModelJobs.Cfg("XM101_Config", "IH01", file:=file))
        CloseFile()
    End Sub

    <Fact>
    Public Sub DownloadSendsConfigAndUploadReadsItBack()
        Connected(13, "XM101/V2", Sub()
            ' The 450 comes from register 15, which Connected's last argument sets before the job
            ' is connected.
            Assert.Equal(450.0, Cfg("XM101_Config", "IH01"))
            MyProject.Forms.frmXM101_Config.nUpDowIndMax.Value = 600
            SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nCommunication")
            Tap(MyProject.Forms.frmXM101_Dwl_Up.cmdDownload)
            RunQueue()
            ' IH01 is held in register 15, which receives the 600 on download.
            Assert.Equal(600, Regs(15)(0))
            ' Register 15 is changed in the instrument so the upload must read the new value.
            Regs(15, v:=321)
            Tap(MyProject.Forms.frmXM101_Dwl_Up.cmdUpload)
            RunQueue()
            Assert.Equal(321.0, Cfg("XM101_Config", "IH01"))
        End Sub, False, Sub() Regs(15, v:=450))
    End Sub

    <Fact>
    Public Sub RelaySetAndResetWriteR101AndNothingWhileOffline()
        Connected(12, "XM101/V1", Sub()
            SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nVizualizarStatus")
            RunQueue()
            Dim st As frmXM101_MonitoraStatus = MyProject.Forms.frmXM101_MonitoraStatus
            Tap(st.cmdSetRele)
            RunQueue()
            Assert.Equal(2, Regs(11)(0))
            Tap(st.cmdResetRele)
            RunQueue()
            Assert.Equal(1, Regs(11)(0))
        End Sub, False)
        ' Taken after Connected has gone offline; setting the relay now must not add a command to
        ' the queue.
        Dim q = UBound(gAsyncCmmdSend)
        Dim s = MyProject.Forms.frmXM101_MonitoraStatus
        s.Show()
        Tap(s.cmdSetRele)
        Assert.Equal(q, UBound(gAsyncCmmdSend))
        s.Close()
    End Sub

    <Fact>
    Public Sub MultimeterShowsReadingsAndScaleAdjustSetsLimits()
        Connected(13, "XM101/V2", Sub()
            SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nMultimetro")
            Dim m As frmXM101_MonitPot = MyProject.Forms.frmXM101_MonitPot
            Tap(m.cmdLiga)
            Dim meter = Function() DirectCast(m.VbWidgetIac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter)
            Dim needle = meter().NeedleList.Item(0)
            ' The needle shows register 2's 123 once the meter is switched on; Run waits until the
            ' condition holds.
            Assert.True(Run(Function() needle.Value = 123))
            ' Switches reading off before the scale window is opened.
            Tap(m.cmdLiga)
            Tap(m.cmdConfigEscala)
            Dim a As frmXM101_AjustEscalaMeter = MyProject.Forms.frmXM101_AjustEscalaMeter
            a.nUDCorrenteMax.Value = 50
            Tap(a.cmdAtualizar)
            ' Atualizar applies the 50 to the meter's scale maximum.
            Assert.Equal(50, meter().ScaleValueMax)
            a.Close()
        End Sub, False, Sub() Regs(2, v:=123))
    End Sub

    <Fact>
    Public Sub CalibrationZeroTrocaAndSerialAfterGerenciadorLogin()
        Connected(12, "XM101/V1", Sub()
            Dim c = LoggedIn(Of frmXM101_Calibracao)()
            Assert.True(c.gbCalibracao.Visible)
            Regs(&HCA03, v:=65486) ' the 10 V zero AD the instrument reports (-50)
            Regs(&HCA05, v:=30)
            Tap(c.cmdZero)
            RunQueue()
            ' 65486 read as a signed 16-bit value is 65486 - 65536 = -50.
            Assert.Equal({"-50", "30"}, {c.txtZero10V.Text, c.txtZero5V.Text})
            c.optXM101_BI.Checked = True
            Tap(c.cmdSendCmdTrocaXM101)
            RunQueue()
            Assert.Equal(14 * 256, Regs(&HCA33)(0)) ' subcode 25 with 0, 0, 14: the BI code in the instrument
            c.nUDSerial.Value = 2345
            Tap(c.cmdEnviarSerial)
            RunQueue()
            ' The serial is zeroed first, so the read must bring back 2345 from the instrument.
            c.nUDSerial.Value = 0
            Tap(c.cmdLerSerial)
            RunQueue()
            Assert.Equal(2345D, c.nUDSerial.Value)
            c.Close()
        End Sub, download:=False)
    End Sub

    <Fact>
    Public Sub TrendStartWithHistoryFileAppendsPointsUntilStop()
        Dim his = WorkingFiles("XM101.his")(0)
        Connected(15, "XM101/V4", Sub()
            SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nGrafico")
            RunQueue()
            Dim c As frmXM101_Chart = MyProject.Forms.frmXM101_Chart
            Logs(c, his, "XM101_Grafico")
            c.Close()
        End Sub, download:=False)
    End Sub

    <Fact>
    Public Sub Span10VAndAnalogOutputSpanS1S2ShowCalibRegistersInGrid()
        ' Sets a Windows Forms synchronization context on the test thread for the async work these
        ' screens start.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Connected(12, "XM101/V1", Sub()
            Dim c = LoggedIn(Of frmXM101_Calibracao)()
            Regs(&HCA0E, v:=1000) ' the 10 V span reading (hundredths) and its AD
            Regs(&HCA0F, v:=61000)
            Tap(c.cmdSpan10V)
            RunQueue()
            ' 1000 hundredths give 10; the AD is shown as read.
            Assert.Equal({"10", "61000"}, {c.txtSpan10V.Text, c.txtSpanAD10V.Text})
            Regs(&HCA10, v:=500) ' a correct 5 V span reading (5.00 V) with an AD inside its window
            Regs(&HCA11, v:=61000)
            Tap(c.cmdSpan5V)
            RunQueue()
            Assert.Equal({"5", "61000"}, {c.txtSpan5V.Text, c.txtSpanAD5V.Text})
            ' A 5 V span in range is marked with the OK colour.
            Assert.Equal(DefColorOK, c.txtSpan5V.BackColor)
            Dim g = c.dgCalibSaidas
            For Each b In {c.cmdSpanS1AnaTensao, c.cmdSpanS2AnaCorrente}
                Tap(b)
                ' The click starts calibration monitoring, whose flag is bit 64 of the online
                ' status.
                Assert.Equal(64, gintOnLineStatus And gcstOLMonitoringCalibration)
                Ui.Pump(2000)
                Dim s = If(b Is c.cmdSpanS1AnaTensao, "S1_Tensão", "S2_Corrente")
                ' Each button's row in the grid names its output: S1_Tensão for voltage,
                ' S2_Corrente for current.
                Assert.True(Run(Function() g.Rows.Count > 0 AndAlso CStr(g.Rows(0).Cells(2).Value) = s), s)
            Next
            c.Close()
            ' The flag is checked only after a collection has run pending finalizers.
            GC.Collect() : GC.WaitForPendingFinalizers()
            Assert.Equal(0, gintOnLineStatus And gcstOLMonitoringCalibration)
        End Sub, download:=False)
    End Sub

    <Fact>
    Public Sub WorkspaceModbusMonitorOfflineCommunicationAndAnimationNodes()
        NewFile("XM101/V3")
        Dim tv = MyProject.Forms.frmXM101_Explorer.trwXM101Config
        ' The Modbus monitor node opens frmmonitoracao even offline.
        SelectNode(tv, "nMonitoringModbus", DialogResult.Cancel)
        Assert.True(MGE_CheckIsFormOpened("frmmonitoracao"))
        Dim s = SelectNode(tv, "nCommunication", DialogResult.Cancel)
        Assert.Single(s) ' frmOnline, as offline
        Assert.False(MGE_CheckIsFormOpened("frmXM101_Dwl_Up"))
        SelectNode(tv, "nAnimation", DialogResult.Cancel)
        ' The animation node leaves the explorer's New menu enabled.
        Assert.True(MyProject.Forms.frmXM101_Explorer.MnuNovo.Enabled)
        CloseFile()
    End Sub

    <Fact>
    Public Sub StatusReadShowsAlarmAndSetResetUntilStopped()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Connected(13, "XM101/V2", Sub()
            SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nVizualizarStatus")
            RunQueue()
            Dim st As frmXM101_MonitoraStatus = MyProject.Forms.frmXM101_MonitoraStatus
            ' Register offsets come from the XM101 lookup by mnemonic, so alarm 2 is active and
            ' the set/reset state is Set.
            Regs(MDBFunInt_GetOffsetXM101("MSA1"), v:=2)
            Regs(MDBFunInt_GetOffsetXM101("SR01"), v:=1)
            Tap(st.cmdLeitura)
            ' Leitura starts reading; its flag is bit 32 of the online status.
            Assert.Equal(32, gintOnLineStatus And gcstOLUpdateStatusAlarm)
            Assert.True(Run(Function() st.lblStatusAlarme2.Text = "Ativado" AndAlso st.lblSetReset.Text = "Set"), st.lblStatusAlarme2.Text & st.lblSetReset.Text)
            Assert.Equal("Desativado", st.lblStatusAlarme1.Text)
            ' A second click stops reading and clears the flag.
            Tap(st.cmdLeitura)
            Assert.Equal(0, gintOnLineStatus And gcstOLUpdateStatusAlarm)
        End Sub, download:=False)
    End Sub

    <Fact>
    Public Sub ConfigAlarmsAndRetransmissionGoToTrab()
        NewFile("XM101/V2")
        Dim cfg As frmXM101_Config = MyProject.Forms.frmXM101_Config
        ' The set point's maximum follows the indication range, so the test uses that bound.
        Dim sp = cfg.nUpDowSetPoint1.Maximum ' the indication range bounds the setpoint
        cfg.nUpDowSetPoint1.Value = sp : cfg.nUpDowHisterese2.Value = 3 : cfg.nUpDwnLHighS1.Value = -5
        cfg.cmbTRFaixaS1.SelectedIndex = 1 : cfg.cmbTRReferenciaS1.SelectedIndex = 1
        cfg.cmbTRFaixaS2.SelectedIndex = 0 : cfg.cmbTRReferenciaS2.SelectedIndex = 1
        Tap(cfg.cmdfechar)
        ' -5 is stored as its 16-bit value, 65536 - 5 = 65531; TR01 packs the four retransmission
        ' combos into one value, 3 Or 16 = 19.
        Assert.Equal({CDbl(sp), 3, 65531, 3 Or 16}, {"S101", "H201", "RM01", "TR01"}.Select(Function(m) ModelJobs.Cfg("XM101_Config", m)).ToArray())
        CloseFile()
    End Sub
End Class
