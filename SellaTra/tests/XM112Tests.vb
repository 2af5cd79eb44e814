' Drives the XM112 screens of the running program and checks the results in the working
' configuration, in the registers of a simulated Instrument and on the trend chart. The first
' class edits the input filter and reads it back after a node change, a download or an upload, and
' it drives the trend pickers and the linearization graph; several of its cases hand XM112's forms
' to shared IM111Tests routines. The second class runs the online jobs (relays, calibration,
' upload, trend), each through a shared routine given 24 and the model path.
Imports SellaTra.Tests.ModelJobs
''' <summary>
''' Tests in the same xUnit collection share one fixture instance and do not run in parallel with
''' each other.
''' </summary>
<Collection("Program")>
Public Class XM112Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    <Fact>
    Public Sub WorkspaceOpensScreensAndLeavingConfigSavesIt()
        ' The filter value is set while the config node is selected, and moving to the other nodes
        ' is what stores it, so selecting nCConfig first is required.
        NewFile("XM112/V1")
        Dim tv = F.frmXM112_Explorer.trwXM112Config
        SelectNode(tv, "nCConfig")
        F.frmXM112_Config.nUDFiltroEntrada.Value = 27
        For Each nm In {"nVizualizarStatus", "nMonitoringModbus", "nGrafico"}
            ' Each node change must return an empty result while it opens its screen.
            Assert.Empty(SelectNode(tv, nm))
        Next
        Assert.Equal(27.0, Cfg("XM112_Config", "FLTIN"))
        Assert.True(IsOpen("frmXM112_MonitoraStatus") And IsOpen("frmmonitoracao") And IsOpen("frmXM112_Chart"))
        ' Trend: a picked range of one whole day selects the days unit; a scroll with no history open
        ' leaves the pickers working, so a range of 45 s then gives a 45 s view; Horas after Dias enables
        ' its box alone, and 2 in Dias gives a 2-day view; a second cursor pen and the Data Cursor tool
        ' leave one cursor per axis.
        Dim c = F.frmXM112_Chart
        Dim bf = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The four pickers are assigned while the private flag is set, then the flag is cleared
        ' and the private update is invoked by reflection once, so it reads the complete start and
        ' end together.
        Dim pick = Sub(t0 As Date, t1 As Date)
                       GetType(frmXM112_Chart).GetField("fblnControlChart", bf).SetValue(c, True)
                       c.dtpDataInicial.Value = t0 : c.dtpTimeInicial.Value = t0 : c.dtpDataFinal.Value = t1 : c.dtpTimeFinal.Value = t1
                       GetType(frmXM112_Chart).GetField("fblnControlChart", bf).SetValue(c, False)
                       GetType(frmXM112_Chart).GetMethod("SubUpdateScalaTempoXFromDateTimePicker", bf).Invoke(c, Nothing)
                   End Sub
        Dim ch = c.chartControl.Charts(0), x = ch.Axis(Nevron.Chart.StandardAxis.PrimaryX)
        ' The start is three days back at 10:00, so a one-day range ends two days back at 10:00.
        Dim t = Date.Today.AddDays(-3).AddHours(10)
        ' Searches all nested controls by name and takes the first match, so it fails if no combo
        ' box has that name.
        Dim cb = Function(n As String) CType(c.Controls.Find(n, True)(0), ComboBox)
        Dlg(Sub()
                pick(t, t.AddDays(1))
                Assert.True(c.optDias.Checked And c.nUDDias.Value = 1)
                Assert.Equal("24:00", c.MaskedTextBox1.Text) ' the length counts the day into the hours
                gstructDadosTrend.strPathFileHistoricoTrend = ""
                x.ScrollBar.Value = x.ScrollBar.Value
                pick(t, t.AddSeconds(45))
                ' The paging length is read in ticks and turned into a TimeSpan: a 45-second range
                ' gives 45.0 seconds.
                Assert.Equal(45.0, New TimeSpan(CType(x.PagingView, Nevron.Chart.NDateTimeAxisPagingView).Length.Ticks).TotalSeconds)
                c.optHoras.Checked = True
                Assert.True(c.nUDHoras.Enabled And Not c.nUDDias.Enabled)
                c.optDias.Checked = True : c.nUDDias.Value = 2
                ' With Dias chosen, the value 2 in nUDDias gives a paging length of 2.0 days.
                Assert.Equal(2.0, New TimeSpan(CType(x.PagingView, Nevron.Chart.NDateTimeAxisPagingView).Length.Ticks).TotalDays)
                cb("CursorPen").SelectedIndex = 1
                cb("CursorPen").SelectedIndex = 2
                Assert.Empty(ch.Axis(Nevron.Chart.StandardAxis.SecondaryY).Cursors)
                cb("InteractivityToolComboBox").SelectedIndex = 2
                Assert.Single(x.Cursors)
            End Sub)
        CloseFile()
    End Sub

    <Fact>
    Public Sub DownloadThenUploadThroughTheInstrument()
        ' The simulated instrument lives only inside this Using block, so the file is closed
        ' before it is disposed.
        Using New Instrument(24)
            NewFile("XM112/V1")
            SelectNode(F.frmXM112_Explorer.trwXM112Config, "nCConfig")
            F.frmXM112_Config.nUDFiltroEntrada.Value = 35
            Online(download:=True)
            ' The register offset of FLTIN comes from the XM112_Modbus table, so the test finds it
            ' without a fixed address.
            Dim off = CInt(Cfg("XM112_Modbus", "FLTIN", "Offset"))
            Assert.Equal(35, Regs(off)(0))
            ' Writing 45 straight into the instrument makes the later upload observable, since the
            ' file still holds 35.
            Regs(off, v:=45)
            F.frmXM112_Dwl_Up.Show()
            F.frmXM112_Dwl_Up.cmdUpload.PerformClick()
            RunQueue()
            ' The uploaded register value replaced the 35 in the configuration.
            Assert.Equal(45.0, Cfg("XM112_Config", "FLTIN"))
            CloseFile()
        End Using
    End Sub

    <Fact>
    Public Sub WorkspaceMonitorChartCommunicationAnimation()
        ' The forms are passed as lambdas, so each one is looked up only when the shared routine
        ' calls it, after its own file has opened the XM112 explorer.
        IM111Tests.Screens(24, "XM112/V1", "XM112", Function() F.frmXM112_Explorer.trwXM112Config, Function() F.frmXM112_Explorer.MnuNovo)
    End Sub

    <Fact>
    Public Sub ConfigRangeAlarmRetransmissionSavedInFile()
        IM111Tests.Config("XM112/V1", "XM112", Function() F.frmXM112_Explorer.trwXM112Config, "nUpDwnLHigh1", "RTMAX1")
    End Sub

    <Fact>
    Public Sub LinearizationTableSortMultiplyDeleteAddMoveSaved()
        IM111Tests.Table("XM112/V1", "XM112", Function() F.frmXM112_Explorer.trwXM112Config, Function() F.frmXM112_Config)
        IM111Tests.TableDecimals("XM112/V1", Function() F.frmXM112_Explorer.trwXM112Config, Function() F.frmXM112_Config)
    End Sub

    <Fact>
    Public Sub LinearizationGraphValidarAndCancelar()
        IM111Tests.Graph("XM112/V1", Function() F.frmXM112_Explorer.trwXM112Config, Function() F.frmXM112_Config)
        ' Points typed several steps at once (até 10 › 5 › 8, De 1 › 3 › 1) keep one row per point; a drag
        ' ending while the chart is selected (NovoXY) keeps them too.
        NewFile("XM112/V1")
        SelectNode(F.frmXM112_Explorer.trwXM112Config, "nCConfig")
        Dim pts = ""
        ' BeginInvoke posts the action to the dialog's message loop, so it runs once the modal
        ' graph dialog is up.
        IM111Tests.Press(F.frmXM112_Config.cmdLinAnaGrafico, answer:=Sub(d) d.BeginInvoke(New Action(Sub()
                Dim r = F.frmXM112_RepGrafLin
                Try
                    ' The bounds go 5, then 3, then 1 for the start, then 8 for the end, so the
                    ' final range is 1 to 8.
                    r.nUDNumFinalReg.Value = 5 : r.nUDNumInicialReg.Value = 3 : r.nUDNumInicialReg.Value = 1 : r.nUDNumFinalReg.Value = 8
                    r.NovoXY()
                    pts = String.Join(",", r.dgViewLin.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(0).Value)))
                Finally
                    ' Cancel runs even when a step above throws, so the modal dialog always closes
                    ' and Press can return.
                    r.cmdCancelar.PerformClick()
                End Try
            End Sub)))
        ' One row per point from 1 to 8, with no duplicates from the intermediate bounds.
        Assert.Equal("1,2,3,4,5,6,7,8", pts)
        CloseFile()
    End Sub
End Class

<Collection("Program")>
Public Class XM112OnlineTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    <Fact>
    Public Sub RelayForceAndResetWriteLDREL()
        Dim s = Function() F.frmXM112_MonitoraStatus
        ' Force pairs with the value 4 and Reset with 1 for the LDREL mnemonic.
        Relays(24, "XM112/V1", "XM112", Function() F.frmXM112_Explorer.trwXM112Config, "LDREL", CType(Function() s().cmdForceRele1, Func(Of Button)), 4, CType(Function() s().cmdResetRele1, Func(Of Button)), 1)
    End Sub

    <Fact>
    Public Sub CalibrationLoginZeroAndSerialWriteRead()
        Calibrate(24, "XM112/V1", "cmdZero")
    End Sub

    <Fact>
    Public Sub OnlineUploadBringsTheInstrumentConfig()
        IM111Tests.OnlineUpload(24, "XM112/V1", "XM112", "FLTIN", 41)
    End Sub

    <Fact>
    Public Sub CalibrationGerenciadorLoginAndSpan10V()
        IM111Tests.Span(24, "XM112/V1")
    End Sub

    <Fact>
    Public Sub TrendHistoryResetAxesSaveFigure()
        IM111Tests.Chart(24, "XM112/V1", "XM112", Function() F.frmXM112_Explorer.trwXM112Config)
    End Sub
End Class
