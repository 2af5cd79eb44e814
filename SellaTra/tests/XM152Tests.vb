Imports SellaTra.Tests.ModelJobs
<Collection("Program")>
Public Class XM152Tests
    Private ReadOnly Tv As Func(Of TreeView) = Function() F.frmXM152_Explorer.trwXM152Config
    Private ReadOnly Flt As Func(Of NumericUpDown) = Function() F.frmXM152_Config.nUDFiltroEntrada_C2

    ''' <summary>Then on the chart: an end two days after the start picks the days option with 2, a 48 h length and a 2-day view; the scale turned off and on again leaves channel 1 off the red axis.</summary>
    <Fact>
    Public Sub WorkspaceOpensScreensAndLeavingConfigSavesIt()
        Workspace("XM152/V1", "XM152", Tv, Flt, "FLTIN1")
        NewFile("XM152/V1")
        Dim c = CType(ChartOf(Tv, "XM152"), frmXM152_Chart), ch = c.chartControl.Charts(0), k = Said.Count
        Ui.WithDialogs(Sub()
                           c.dtpTimeFinal.Value = c.dtpTimeInicial.Value
                           c.dtpDataFinal.Value = c.dtpDataInicial.Value.AddDays(2)
                       End Sub, answer:=AddressOf Answer)
        Dim pv = TryCast(ch.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView, Nevron.Chart.NDateTimeAxisPagingView)
        Assert.True(c.optDias.Checked And c.nUDDias.Value = 2, String.Join("|", Said.Skip(k)))
        Assert.Equal({"48:00", TimeSpan.FromDays(2).Ticks.ToString()}, {c.MaskedTextBox1.Text, pv.Length.Ticks.ToString()})
        CType(ch.Series(0), Nevron.Chart.NLineSeries).Values.Add(1.0)
        CType(ch.Series(1), Nevron.Chart.NLineSeries).Values.Add(100.0)
        For Each v In {True, False, True}
            c.chkShowScale.Checked = v
        Next
        Assert.Equal(1.0, ch.Axis(Nevron.Chart.StandardAxis.PrimaryY).ViewRange.End)
        CloseFile()
    End Sub

    <Fact>
    Public Sub DownloadThenUploadThroughTheInstrument()
        DownUp(31, "XM152/V1", "XM152", Tv, Flt, "FLTIN1", Function() F.frmXM152_Dwl_Up.cmdUpload)
    End Sub

    <Fact>
    Public Sub RelaysForceAndResetWriteSRRL()
        Dim s = Function() F.frmXM152_MonitoraStatus
        Relays(31, "XM152/V1", "XM152", Tv, "SRRL", CType(Function() s().cmdForceRele1, Func(Of Button)), 4, CType(Function() s().cmdResetRele1, Func(Of Button)), 1,
               CType(Function() s().cmdForceRele2, Func(Of Button)), 8, CType(Function() s().cmdResetRele2, Func(Of Button)), 2)
        NewFile("XM152/V1") : SelectNode(Tv(), "nVizualizarStatus")
        gdbTrab.Execute("UPDATE XM152_Modbus SET Valor = 0 WHERE Mnemonico = 'STALR'") : gdbTrab.Execute("UPDATE XM152_Modbus SET Valor = 33 WHERE Mnemonico = 'SBRCH'")
        Dim lit = Function(w As GraphicsServer.GSNet.Widgets.VBWidgetWin) CType(w.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight).BulbList.GetBulb(0).IsActive
        Dim a = {s().funblnUpdateStatusALarm(), lit(s().VbWSBOLowC0), lit(s().VbWSBOHighC0), lit(s().VbWidgetAl1C0)} : CloseFile()
        Assert.Equal({True, True, True, False}, a) ' SBRCH 33: pump low and high of channel 0 lit, alarm 1 (STALR 0) off
    End Sub

    <Fact>
    Public Sub CalibrationLoginZeroAndSerialWriteRead()
        Calibrate(31, "XM152/V1", "cmdZeroC0")
    End Sub

    ''' <summary>After a download, Tools › Online › Upload with no file open reads a changed register into a new XM152 workspace.</summary>
    <Fact>
    Public Sub OnlineUploadReadsConfig()
        UploadNew(31, "XM152/V1", "XM152", "FLTIN1", 19)
    End Sub

    ''' <summary>Calibration online, per channel in mV: zero and span of channel 0 and the LED test are answered by the instrument with no error box; Gerenciador opens the user manager.</summary>
    <Fact>
    Public Sub CalibrationMilliVoltAndLedTest()
        Calibration(Of frmXM152_Calibracao)(31, "XM152/V1", Sub(c)
            Login(c, "cal1")
            Dim k = Said.Count
            For Each b In {c.cmdZeroMV_C0, c.cmdSpanMV_C0, c.cmdTesteLedFrontal}
                Front(b)
                b.PerformClick()
            Next
            Assert.Equal(3, UBound(gAsyncCmmdSend))
            RunQueue()
            Assert.Equal(k, Said.Count)
            Assert.Equal("frmADLogger", I200Tests.Manager(c.btnADLogger))
        End Sub)
    End Sub

    ''' <summary>Two decimals, three (limit 100 / 1000 = 0.1, not 0) and back to none rescale channel 1's maximum indication there and back, so ENH0 keeps its value.</summary>
    <Fact>
    Public Sub DecimalPointChangeRescalesIndMax()
        NewFile("XM152/V1")
        SelectNode(Tv(), "nCConfig")
        Dim c = F.frmXM152_Config
        c.nUpDowIndMax_C1.Value = 50
        c.cmbPontoDecimal_C1.SelectedIndex = 2
        Assert.Equal(0.5D, c.nUpDowIndMax_C1.Value)
        c.cmbPontoDecimal_C1.SelectedIndex = 3
        Assert.Equal(0.05D, c.nUpDowIndMax_C1.Value)
        c.cmbPontoDecimal_C1.SelectedIndex = 0
        SelectNode(Tv(), "nVizualizarStatus")
        Assert.Equal(50.0, Cfg("XM152_Config", "ENH0"))
        CloseFile()
    End Sub

    ''' <summary>A channel's sensor type is compared with that channel's stored TYIN, not with TYPIN: set back to 4-20 mA after a save, it marks the file changed.</summary>
    <Fact>
    Public Sub SensorTypeChangeMarksFileChanged()
        NewFile("XM152/V1")
        SelectNode(Tv(), "nCConfig")
        F.frmXM152_Config.cmbTipoSensor_C1.SelectedIndex = 2
        Assert.True(gobjFileStatus.Modified)
        SelectNode(Tv(), "nMonitoringModbus")
        Dim saved = IO.Path.GetFullPath("xm152s.lannetor")
        IO.File.Delete(saved)
        SaveAs(saved)
        Assert.False(gobjFileStatus.Modified)
        SelectNode(Tv(), "nCConfig")
        F.frmXM152_Config.cmbTipoSensor_C1.SelectedIndex = 0
        Assert.True(gobjFileStatus.Modified)
        CloseFile()
    End Sub

    <Fact>
    Public Sub ConfigKeptInSavedFile()
        SavedFile("XM152/V1", "XM152", Tv, Flt, "FLTIN1")
    End Sub
End Class
