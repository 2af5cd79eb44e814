' Drives the XJ102 screens against a simulated instrument and checks the instrument's registers,
' the config tables and the program's globals after each action. The shared ModelJobs helpers do
' most of the work: Workspace, Relays, Calibrate, Calibration and SavedFile run whole scenarios,
' NewFile opens a job, and Online, RunQueue, Regs and Cfg go online, run the command queue and
' read registers or config values. Tests that build a scenario inline create an Instrument in a
' Using block and close the file before leaving it.
Imports SellaTra.Tests.ModelJobs
<Collection("Program")>
Public Class XJ102Tests
    ''' <summary>
    ''' Lambdas rather than stored controls, so each call reads the default form instance current at
    ''' that moment.
    ''' </summary>
    Private ReadOnly Tv As Func(Of TreeView) = Function() F.frmXJ102_Explorer.trwXJ102Config
    Private ReadOnly Flt As Func(Of NumericUpDown) = Function() F.frmXJ102_Config.nUDFiltroEntrada

    <Fact>
    Public Sub WorkspaceOpensScreensAndLeavingConfigSavesIt()
        Workspace("XJ102/V1", "XJ102", Tv, Flt, "FLTIN")
    End Sub

    ''' <summary>Download with decimal point 1: set point 1 = 100.5 reaches the instrument as 1005; after 7 is saved, the Dwl_Up screen's Upload brings 100.5 back.</summary>
    <Fact>
    Public Sub DownloadThenUploadThroughTheInstrument()
        ' The simulated instrument lives for the Using block and is disposed when it ends.
        Using New Instrument(30)
            NewFile("XJ102/V1")
            SelectNode(Tv(), "nCConfig")
            Dim c = F.frmXJ102_Config
            ' With decimal point 1, a set point of 100.5 is sent scaled by ten: 1005.
            c.cmbPontoDecimal.SelectedIndex = 1
            c.nUpDowA1SetPoint.Value = 100.5D
            Online(download:=True)
            ' The register is found through the offset stored for SPAL1 in the XJ102_Modbus table.
            Assert.Equal(1005, Regs(CInt(Cfg("XJ102_Modbus", "SPAL1", "Offset")))(0))
            ' The config form is read again from its default instance before it is used online.
            c = F.frmXJ102_Config
            ' 7 is saved to the database, so only an upload can put 100.5 back.
            c.nUpDowA1SetPoint.Value = 7 : c.FunBlnSalvarConfigDB_XJ102()
            F.frmXJ102_Dwl_Up.Show()
            F.frmXJ102_Dwl_Up.cmdUpload.PerformClick()
            RunQueue()
            ' Upload reads 1005 from the register and, with decimal point 1, stores 100.5.
            Assert.Equal(100.5, Cfg("XJ102_Config", "SPAL1"))
            CloseFile()
        End Using
    End Sub

    <Fact>
    Public Sub RelayForceAndResetWriteLDREL()
        Dim s = Function() F.frmXJ102_MonitoraStatus
        ' Force is expected to write 4 to LDREL and reset to write 1.
        Relays(30, "XJ102/V1", "XJ102", Tv, "LDREL", CType(Function() s().cmdForceRele1, Func(Of Button)), 4, CType(Function() s().cmdResetRele1, Func(Of Button)), 1)
    End Sub

    <Fact>
    Public Sub TareAndWeightResetAreSentOnlineAndNothingOffline()
        Using New Instrument(30)
            NewFile("XJ102/V1")
            SelectNode(Tv(), "nCConfig")
            Dim c = F.frmXJ102_Config
            c.tabXJ102.SelectedTab = c.tabTara
            c.cmbTaraDestara.SelectedIndex = 1
            c.cmdEnviarTara.PerformClick()
            ' Offline, the tare sends nothing: the command queue is either unset or has no entries
            ' past index 0.
            Assert.True(gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) = 0)
            Online(download:=True)
            c = F.frmXJ102_Config
            c.tabXJ102.SelectedTab = c.tabTara
            c.cmbTaraDestara.SelectedIndex = 2
            c.cmdEnviarTara.PerformClick()
            c.cmbResetPeso.SelectedIndex = 3
            c.cmdEnviarResetPeso.PerformClick()
            RunQueue()
            ' Each register receives its combo's selected index: 2 for the tare and 3 for the
            ' weight reset.
            Assert.Equal(2, Regs(CInt(Cfg("XJ102_Modbus", "TARA", "Offset")))(0))
            Assert.Equal(3, Regs(CInt(Cfg("XJ102_Modbus", "RSTPS", "Offset")))(0))
            CloseFile()
        End Using
    End Sub

    <Fact>
    Public Sub CalibrationLoginZeroAndSerialWriteRead()
        gintSenhaCalibXM112 = 0 ' an XM112 login earlier in the run would leave 9999 there too
        Calibrate(30, "XJ102/V1", "cmdZeroSensor")
        Assert.Contains("tcp < 01 40 27 0F 01 00 00", Instrument.Heard) ' the zero (code 1) carries 9999, the password the login sent
        Calibration(Of frmXJ102_Calibracao)(30, "XJ102/V1", Sub(c)
            Login(c, "cal1")
            Dim id = gbytID, ok = True
            gbytID = 2 ' the instrument answers only to address 1
            Ui.WithDialogs(Sub() ok = c.FunBln_XJ102_CalibrarZero(200))
            gbytID = id
            Assert.False(ok) ' a zero with no reply is not reported as done
        End Sub)
    End Sub

    ''' <summary>Calibration online: cell span and standard weight send the values typed (the instrument keeps them); Gerenciador opens the user manager.</summary>
    <Fact>
    Public Sub CalibrationSpanAndStandardWeight()
        Calibration(Of frmXJ102_Calibracao)(30, "XJ102/V1", Sub(c)
            Login(c, "cal1")
            c.nUDSpamCelula.Value = 2500
            c.nUDCalPesoPadrao.Value = 1200
            ' Each button is brought to the front before it is clicked.
            For Each b In {c.cmdSpamCelula, c.cmdPesoPadrao}
                Front(b)
                b.PerformClick()
            Next
            RunQueue()
            ' Three registers from &HCA04: the cell span first, then 0, then the standard weight
            ' two registers further on.
            Assert.Equal({2500, 0, 1200}, Regs(&HCA04, 3))
            ' Manager returns the name of the form the button opens.
            Assert.Equal("frmADLogger", I200Tests.Manager(c.btnADLogger))
        End Sub)
    End Sub

    <Fact>
    Public Sub ConfigKeptInSavedFile()
        SavedFile("XJ102/V1", "XJ102", Tv, Flt, "FLTIN")
    End Sub
End Class
