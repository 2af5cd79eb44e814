' Drives the DM310 configuration, calibration, trend and alarm screens through the menu items and
' buttons a user presses. It then checks the results in the working database, in the instrument's
' registers as read with Regs, and on the forms. Tests that need an instrument run their steps
' inside Uploaded or Connected, which take the model number; Uploaded also takes a file to start
' from and a closing step. The other tests open a file with NewFile and close it in a Finally, so
' the next test in the Program collection starts with no file open. Register addresses come from
' XM210Tests.Addr by mnemonic, or are given as numbers.
Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

''' <summary>DM310 (models 1, 5, 6) jobs from File › New: configuration, calibration, trend, alarm monitor.</summary>
<Collection("Program")>
Public Class DM310Tests
    ''' <summary>
    ''' Set once per test instance by xUnit from the Program collection's fixture; used here to
    ''' reach the main form's menu items.
    ''' </summary>
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    <Fact>
    Public Sub ConfigEditsChannelsAndPastesToAllIntoTrab()
        NewFile("DM310/V1")
        Try
            Dim f As frmConfigDM310 = MyProject.Forms.frmConfigDM310
            Ui.Pump()
            ' Tab positions are zero-based and the channels are numbered from 1, so position 1 is
            ' channel 2; the next line asserts that offset between them.
            f.tabConfig.SelectedIndex = 1
            Assert.Equal(2, f.tabConfig.SelectedItem.Index)
            f.cmbPontoDecimal.SelectedIndex = 1
            ' Offset 7 goes to channel 2 (position 1) and offset 3 to channel 3 (position 2), so
            ' the two edits are kept apart.
            f.nUpDowOffSet.Value = 7
            f.tabConfig.SelectedIndex = 2
            f.nUpDowOffSet.Value = 3
            f.tabConfig.SelectedIndex = 1
            f.CopiarToolStripMenuItem.PerformClick()
            f.tabConfig.SelectedIndex = 4
            f.ColarToolStripMenuItem.PerformClick()
            ' The asserts read the working database rather than the form, so the screen's values
            ' are brought there first by this call.
            f.Sub_AtualizaArrayEDataBaseDM310()
            Assert.Equal(7.0, CDbl(Trab("SELECT Offset FROM DM310_Config WHERE IndexCanal = 5")))
            Assert.Equal(3.0, CDbl(Trab("SELECT Offset FROM DM310_Config WHERE IndexCanal = 3")))
            Assert.Equal(13, CInt(Trab("SELECT TipoSensor FROM DM310_Config WHERE IndexCanal = 1"))) ' the first tab change keeps channel 1's
            f.ColarTodosToolStripMenuItem.PerformClick()
            f.Sub_AtualizaArrayEDataBaseDM310()
            ' After Paste to all, ten rows are expected to hold the copied offset 7 and decimal
            ' point 1.
            Assert.Equal(10, CInt(Trab("SELECT COUNT(*) FROM DM310_Config WHERE Offset = 7 AND PDecimal = 1")))
        Finally
            CloseFile()
        End Try
    End Sub

    ''' <summary>Tools › Online › Upload (the new screen shows channel 1's), then the screen's Upload while channel 2 is shown: channel 2 shows the instrument's offset, which a tab change, Download and Save As keep; a Download of a map without the alarm masks stops and holds nothing.</summary>
    <Fact>
    Public Sub UploadAndOkDownloadWithInstrument()
        ' of02 is the register address behind mnemonic OF02; s is the path the Save As below
        ' writes to.
        Dim of02 = XM210Tests.Addr("DM310_Modbus", "OF02"), s = WorkingFiles("dm310up.lannetor")(0)
        ' The last lambda writes 12 back to OF02, the offset the upload is expected to bring in
        ' for channel 2, so the instrument starts each run the same way.
        Uploaded(1, "DM310/V1", Sub()
            ' The online bit must be set once Upload has finished.
            Assert.Equal(1, gintOnLineStatus And gcstOnlineState)
            Assert.Equal(12.0, CDbl(Trab("SELECT Offset FROM DM310_Config WHERE IndexCanal = 2")))
            Dim f As frmConfigDM310 = MyProject.Forms.frmConfigDM310
            Assert.Equal(0, f.cmbTipoSensor.SelectedIndex)
            f.tabConfig.SelectedIndex = 1
            Assert.Equal(12D, f.nUpDowOffSet.Value)
            ' The instrument's OF02 is changed to 15, so the screen's own Upload must show 15
            ' where the earlier upload brought 12.
            Regs(of02, v:=15)
            Ui.WithDialogs(Sub() f.cmdUpload.PerformClick())
            RunQueue()
            f.tabConfig.SelectedIndex = 1
            Assert.Equal(15D, f.nUpDowOffSet.Value)
            f.tabConfig.SelectedIndex = 3
            ' Position 3 is channel 4, so this offset 9 should reach OF04, while OF02 keeps the 15
            ' read back above.
            f.nUpDowOffSet.Value = 9
            Ui.WithDialogs(Sub() f.cmdDownload.PerformClick(), DialogResult.Yes)
            RunQueue()
            Assert.Equal({9, 15}, {Regs(XM210Tests.Addr("DM310_Modbus", "OF04"))(0), Regs(of02)(0)})
            P.Main.mnuFileSaveAs.PerformClick()
            RunQueue(FileAnswer(s))
            ' The file written by Save As is read directly, showing it holds the uploaded 15 for
            ' channel 2 and not the earlier 12.
            Assert.Equal(15.0, CDbl(Trab("SELECT Offset FROM DM310_Config WHERE IndexCanal = 2", s)))
            ' A map without the alarm mask rows: the download stops with its message and leaves nothing held.
            gdbTrab.Execute("DELETE FROM DM310_Modbus WHERE Mnemonico IN ('MA11', 'MA12', 'MA21', 'MA22')")
            ' With the mask rows gone, this Download must end without leaving polling, the wait
            ' cursor or the progress form behind.
            Ui.WithDialogs(Sub() f.cmdDownload.PerformClick(), DialogResult.Yes)
            RunQueue()
            Assert.Equal({False, False, False}, {gblnIsCommPolling.IsCommPoll, System.Windows.Forms.Application.UseWaitCursor, IsOpen("frmPrgBar")})
        End Sub, Sub() Regs(of02, v:=12))
    End Sub

    ''' <summary>The 0x1B block read of a map that starts at offset 100: every row of the block gets its register.</summary>
    <Fact>
    Public Sub BlockReadFillsTheRowsOfAMapStartingAboveZero()
        Connected(1, Nothing, Sub()
            ' Dropping every row below offset 100 makes the map start at 100.
            gdbTrab.Execute("DELETE FROM DM310_Modbus WHERE Offset < 100")
            ' Every Valor is set to -1 first, so a row the block read fills can be told from one
            ' it missed.
            gdbTrab.Execute("UPDATE DM310_Modbus SET Valor = -1")
            Dim e As Integer
            ' Any stops at the first read that returns True, so there are at most three tries.
            Assert.True(Enumerable.Range(0, 3).Any(Function(x) Funbln_UpdateTabelaModbusCmd1B(e))) ' as the poll does, a read that gets no reply is tried again
            ' Both the first row at offset 100 and the TSCA row must equal the instrument's
            ' registers.
            Assert.Equal({CDbl(Regs(100)(0)), CDbl(Regs(XM210Tests.Addr("DM310_Modbus", "TSCA"))(0))}, {CDbl(Trab("SELECT Valor FROM DM310_Modbus WHERE Offset = 100")), Cfg("DM310_Modbus", "TSCA")})
        End Sub, False)
    End Sub

    <Fact>
    Public Sub CalibrationLoginAndSerialWriteReadWithInstrument()
        ' Logs in to calibration, writes serial 4321, clears the field and reads it back,
        ' expecting the instrument to return the same value.
        Uploaded(1, "DM310/V1", Sub()
            Dim c = LoggedIn(Of frmGeneralCalibration)()
            Assert.True(c.gbCalibracao.Visible, String.Join(";", Ui.Shown))
            c.nUDSerial.Value = 4321
            Ui.WithDialogs(Sub()
                               c.cmdEnviarSerial.PerformClick()
                               RunQueue()
                           End Sub)
            ' Zeroing the field first means the 4321 seen after Read can only come from the
            ' instrument.
            c.nUDSerial.Value = 0
            c.cmdLerSerial.PerformClick()
            RunQueue()
            Assert.Equal(4321D, c.nUDSerial.Value)
            c.Close()
        End Sub)
    End Sub

    <Fact>
    Public Sub AlarmMonitorReadsStatusAndForcesRelay()
        ' Model 6 with file DM310/V2; the checks on the MSA1 status are done by XM210Tests.Alarms,
        ' and the closing step writes 5 to MSA1.
        Uploaded(6, "DM310/V2", Sub() XM210Tests.Alarms("DM310", "MSA1", 6, 4, 1), Sub() Regs(XM210Tests.Addr("DM310_Modbus", "MSA1"), v:=5))
    End Sub

    <Fact>
    Public Sub DownloadWhileOfflineQueuesNothing()
        ' The 16-channel model needs no instrument: the Download below runs while offline.
        NewFile("DM310-16/V2")
        Try
            ' The hyphen in the table name makes the square brackets necessary in the SQL.
            Assert.Equal(16, CInt(Trab("SELECT COUNT(*) FROM [DM310-16_Config]")))
            Dim f As frmConfigDM310 = MyProject.Forms.frmConfigDM310
            Assert.Equal(16, f.tabConfig.Tabs.Count)
            ' Cleared so that the Empty assert at the end only sees what Download showed.
            Ui.Shown.Clear()
            Ui.WithDialogs(Sub() f.cmdDownload.PerformClick())
            ' Offline, the send array must stay unset or hold only its zero slot.
            Assert.True(gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) = 0)
            Assert.Empty(Ui.Shown)
        Finally
            CloseFile()
        End Try
    End Sub

    <Fact>
    Public Sub CalibrationZeroShowsInputReadingsAndTrocaSendsType()
        Connected(5, Nothing, Sub()
            Dim c = LoggedIn(Of frmGeneralCalibration)()
            Regs(&HCA03, v:=65436) ' 10 V zero AD: -100
            Regs(&HCA05, v:=42)
            Ui.WithDialogs(Sub()
                               Tap(c.cmdZero)
                               RunQueue()
                           End Sub, answer:=AddressOf Answer)
            Assert.Equal({"-100", "42"}, {c.txtZero10V.Text, c.txtZero5V.Text})
            ' Answering No keeps the zero readings; answering Yes on the next line clears both
            ' boxes.
            Ui.WithDialogs(Sub() Tap(c.cmdResetCalib), DialogResult.No)
            Assert.Equal("-100", c.txtZero10V.Text)
            Ui.WithDialogs(Sub() Tap(c.cmdResetCalib), DialogResult.Yes)
            Assert.Equal("", c.txtZero10V.Text & c.txtZero5V.Text)
            ' The 10 V option selects the type the Troca button sends, which is checked in
            ' register &HCA2D.
            c.optDM310_10.Checked = True
            Tap(c.cmdSendCmdTrocaDM310)
            RunQueue()
            Assert.Equal(6 * 256, Regs(&HCA2D)(0)) ' subcode &H16 with 0, 0, 6
            c.Close()
        End Sub, False)
    End Sub

    <Fact>
    Public Sub TrendAppendsPointsUntilStopThenResetAxesAndSaveFigure()
        ' his and jpg are the trend history file and the figure's path, in that order.
        Dim w = WorkingFiles("DM310.his", "dm310.jpg"), his = w(0), jpg = w(1)
        Connected(6, Nothing, Sub()
            P.Main.mnuGrafico.PerformClick()
            RunQueue()
            Dim c As frmDM310_Chart = MyProject.Forms.frmDM310_Chart
            ' Chart logging goes to the his file's DM310_Grafico table, so the row count taken
            ' next is the baseline.
            Logs(c, his, "DM310_Grafico")
            Dim n = HisRows(his, "DM310_Grafico")
            c.FunblnUpdateChartDM310(True) ' a failed reading: its row holds 0, ambient too
            ' COUNT(TempAmbiente) counts only non-null values, so reaching n + 1 shows that the
            ' failed reading's row also got an ambient value.
            Assert.Equal({n + 1, n + 1}, {HisRows(his, "DM310_Grafico"), CInt(Trab("SELECT COUNT(TempAmbiente) FROM DM310_Grafico", his))})
            Ui.WithDialogs(Sub() Tap(c.Controls.Find("ResetAxesButton", True)(0)), answer:=AddressOf Answer)
            Ui.WithDialogs(Sub() Tap(c.Controls.Find("cmdSaveChart", True)(0)), answer:=FileAnswer("dm310.jpg"))
            Ui.Pump(300)
            ' The figure must be on disk after the save dialog is answered with dm310.jpg.
            Assert.True(File.Exists(jpg))
            File.Delete(jpg) ' see FileAnswer
            ' Horas, then Dias without Minutos: only the Dias box is enabled, and 2 in it gives a 2-day window.
            c.optHoras.Checked = True
            c.optDias.Checked = True
            c.nUDDias.Value = 2
            Assert.Equal({False, True}, {c.nUDHoras.Enabled, c.nUDDias.Enabled})
            ' The X axis paging view's length must equal the 2-day window chosen in the Dias box.
            Assert.Equal(TimeSpan.FromDays(2), New TimeSpan(CType(c.chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView, Nevron.Chart.NDateTimeAxisPagingView).Length.Ticks))
            Assert.Equal("48:00", c.MaskedTextBox1.Text) ' the length counts the days into the hours
            c.Close()
        End Sub, False)
    End Sub

    <Fact>
    Public Sub CalibrationFileOpenedAndDownloadedWritesItsFrames()
        ' Writes a two-line calibration file into the Working folder, where the file dialog's
        ' answer below looks for it.
        File.WriteAllLines(Path.Combine(Directory.CreateDirectory(gstrAppPath & "Working").FullName, "cal.dmc"), {"01100064000102002A", "0110006500010200C8"})
        Connected(1, Nothing, Sub()
            Dim c = LoggedIn(Of frmGeneralCalibration)()
            ' The open dialog is answered with cal.dmc; the path box must then end with that name.
            Ui.WithDialogs(Sub() Tap(c.cmdAbrir), answer:=FileAnswer("cal.dmc"))
            Ui.Pump(300)
            Assert.EndsWith("cal.dmc", c.txtPathArquivoCal.Text)
            Ui.WithDialogs(Sub()
                               Tap(c.cmdDownload)
                               RunQueue()
                           End Sub, answer:=AddressOf Answer)
            ' After Download, the two registers read from 100 onward must hold 42 and 200.
            Assert.Equal({42, 200}, Regs(100, 2))
            c.Close()
        End Sub, False)
    End Sub
End Class
