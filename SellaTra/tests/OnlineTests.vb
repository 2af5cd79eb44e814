' Each test drives a frmMain menu while connected to an instrument and checks that the command is
' only queued, not run. `Queued` reads the last entry of `gAsyncCmmdSend` to get the command
' index. The test then runs the queue, answers the dialogs it raises and checks the effect on the
' file or the online state. The Brix test writes log rows straight into a new log database through
' DAO and reads back the chart series the form builds. All tests share the one program started by
' `ProgramFixture`.
Imports SellaTra.Tests.ModelJobs

''' <summary>Commands frmMain queues while online (Save 901, Online/Offline 902) and the SD3000 Brix screen.</summary>
<Collection("Program")>
Public Class OnlineTests
    Private ReadOnly P As ProgramFixture
    ''' <summary>
    ''' Relative to the current directory, which `ProgramFixture` sets to the test assembly's
    ''' folder; `CreateDirectory` also returns an existing folder.
    ''' </summary>
    Private ReadOnly Work As String = IO.Directory.CreateDirectory("Working").FullName

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>
    ''' The newest queued command is the array's last element; this needs at least one entry, so
    ''' call it only after a click that queues.
    ''' </summary>
    Private Shared Function Queued() As Integer
        Return gAsyncCmmdSend(UBound(gAsyncCmmdSend)).CommandIndex
    End Function

    <Fact>
    Public Sub SaveWhileOnlineIsQueuedThenSavesTheScreenIntoTheFile()
        Dim file As String = IO.Path.Combine(Work, "online901.lannetor")
        ' Deleting first makes the later not-exists check prove that only running the queue writes
        ' the file.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        ' The `before` action selects the configuration node so that `frmI210_Config` is loaded
        ' for the edit.
        Connected(27, "I210/V1", Sub()
            ' A new file: Save As (Buffer 2), then an edit and Save (Buffer 1), each run by the queue.
            P.Main.mnuFileSaveAs.PerformClick()
            Assert.Equal(901, Queued())
            Assert.False(IO.File.Exists(file))
            RunQueue(FileAnswer(file))
            Assert.Equal(file, gobjFileStatus.FilePath)
            ' Index 3 must come back as `TYPIN` 3.0 from the saved file, proving the second Save
            ' wrote the edit.
            F.frmI210_Config.cmbTipoSensor.SelectedIndex = 3 ' an edit the file keeps
            P.Main.mnuFileSave.PerformClick()
            Assert.Equal(901, Queued())
            RunQueue(AddressOf Answer)
            Assert.Equal(3.0, Cfg("I210_Config", "TYPIN", file:=file))
        End Sub, before:=Sub() SelectNode(F.frmI210_Explorer.trwI210Config, "nCConfig"))
    End Sub

    <Fact>
    Public Sub OnlineToggleIsQueuedAndGoesOfflineOnlyWhenConfirmed()
        Connected(27, "I210/V1", Sub()
            Assert.Equal(1, gintOnLineStatus And gcstOnlineState)
            ' Answered No: stays online.
            P.Main.MnuGoOnline.PerformClick()
            Assert.Equal(902, Queued())
            ' A No answer must leave the online bit set.
            RunQueue(Sub(f) f.DialogResult = DialogResult.No)
            Assert.Equal(1, gintOnLineStatus And gcstOnlineState)
            P.Main.MnuGoOnline.PerformClick()
            RunQueue(Sub(f) f.DialogResult = DialogResult.Yes)
            ' After Yes the whole status word is 0, not just the online bit.
            Assert.Equal(0, gintOnLineStatus)
            Assert.False(P.Main.MnuGoOnline.Checked)
        End Sub)
    End Sub

    <Fact>
    Public Sub SD3000BrixChartPlotsTheSelectedLogRecordsByXS()
        Dim log As String = IO.Path.Combine(Work, "brix.Log")
        Try
            NewFile("SD3000/V1")
            SelectNode(F.frmSD3000_Explorer.trwSD3000Config, "nDataLog", DialogResult.Cancel)
            Dim d As frmSD3000_DataLog = F.frmSD3000_DataLog
            Ui.WithDialogs(Sub() d.cmdNovo.PerformClick(), answer:=FileAnswer(log))
            Assert.Equal(log, gstrFilePathLOG)
            Dim db = DAODBEngine_definst.OpenDatabase(log)
            ' Two selected records, one not selected, one selected without lab Brix: the last two are left out.
            For Each v As String In {"'A', 20, 4.5, -1", "'B', 12, 1.5, -1", "'C', 30, 9, 0", "'D', NULL, 2, -1"}
                ' Columns are `TAG`, `BrixMassa`, `XS`, `Selecionado`; -1 is the Jet value for
                ' True.
                db.Execute("INSERT INTO SD3000_Log (TAG, BrixMassa, XS, Selecionado) VALUES (" & v & ")")
            Next
            db.Close()
            d.cmdGraficoBrixXS.PerformClick()
            Ui.Pump(200)
            Dim s As Object = F.frmSD3000_GrafBRIX.m_ChartControlBrix.Charts(0).Series(0)
            ' Points come out ordered by `XS` (B at 1.5, then A at 4.5), not in insertion order.
            Assert.Equal({1.5, 4.5}, Enumerable.Cast(Of Double)(s.XValues).ToArray())
            Assert.Equal({12.0, 20.0}, Enumerable.Cast(Of Double)(s.Values).ToArray())
            Assert.Equal({"B", "A"}, Enumerable.Cast(Of String)(s.Labels).ToArray())
            F.frmSD3000_GrafBRIX.Close()
        Finally
            ' `Finally` closes the file even when an assert fails, so the next test starts without
            ' it.
            CloseFile()
            gstrFilePathLOG = "" ' its rows leave out fields the program always writes
        End Try
    End Sub
End Class
