Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

''' <summary>DL200 (model 21): the logger screen frmDL200_Comm online against the stand-in's text protocol on 6342.</summary>
<Collection("Program")>
Public Class DL200Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>One request to the stand-in's text protocol; its reply.</summary>
    Friend Shared Function Ask(ByVal cmd As String) As String
        ' The reply is whatever the first Read returns, at most 2048 bytes; the connection is
        ' closed after that one exchange.
        Using c As New Net.Sockets.TcpClient("127.0.0.1", 6342), s = c.GetStream()
            Dim b = Text.Encoding.ASCII.GetBytes(cmd), r(2047) As Byte
            s.Write(b, 0, b.Length)
            Return Text.Encoding.ASCII.GetString(r, 0, s.Read(r, 0, r.Length))
        End Using
    End Function

    ''' <summary>New DL200 file; rule 1 logs registers 3..5 every second; logger screen pointed at 127.0.0.1.</summary>
    Private Function Comm(ByVal first As Integer) As frmDL200_Comm
        NewFile(21)
        Dim r As frmDL200_Config = MyProject.Forms.frmDL200_Config
        ' Comm(3) gives start 3, end 5 and interval 1, which is the "003,005,001" tail that the
        ' UPLOAD1 reply is checked for.
        r.nUDREndIni.Value = first : r.nUDREndFinal.Value = first + 2 : r.nUDRIntervalo.Value = 1
        Dim ex As frmDL200_Explorer = MyProject.Forms.frmDL200_Explorer
        ex.trwDL200Config.SelectedNode = ex.trwDL200Config.Nodes.Find("nCommunication", True)(0)
        Dim c As frmDL200_Comm = MyProject.Forms.frmDL200_Comm
        c.txtIPAddress.Text = "127.0.0.1"
        c.cmdComSettApply.PerformClick()
        Return c
    End Function

    ''' <summary>Clicks a button on its tab of the logger screen (a hidden button does not click), answering boxes with OK.</summary>
    Private Shared Sub Click(ByVal b As Button)
        Dim c As frmDL200_Comm = CType(b.FindForm(), frmDL200_Comm)
        c.tabComm.SelectedTab = ModelJobs.Page(b)
        Dlg(Sub() b.PerformClick())
    End Sub

    ''' <summary>With the logger stand-in running: a new file, rules sent (which puts the screen online), then steps; offline and closed after.</summary>
    Private Sub Online(ByVal steps As Action(Of frmDL200_Comm), Optional ByVal tcp As String = "")
        Using New Instrument(21, args:="--dl200 6342" & tcp)
            Try
                Dim c = Comm(3)
                ' The rules are sent before any step because commands clicked while offline are
                ' refused with a message and queue nothing.
                Click(c.cmdDownload)
                steps(c)
            Finally
                CloseFile()
            End Try
        End Using
    End Sub

    ''' <summary>Clicks a button of the logger screen, then runs the online queue.</summary>
    Private Shared Sub Run(ByVal b As Button)
        Click(b)
        ModelJobs.RunQueue()
    End Sub

    Private Shared Function Status() As String
        ' The first 32 characters are dropped, leaving one flag per rule 1 to 4; after starting
        ' rules 1 and 2 this reads ",1,1,0,0".
        Return Ask("DL200 STATUS").Substring(32)
    End Function

    <Fact>
    Public Sub DL200RulesAreSentThenReadBackFromTheLogger()
        Said.Clear()
        Online(Sub(c)
                   Assert.Empty(Said)
                   Assert.Equal(1, gintOnLineStatus And gcstOnlineState)
                   Assert.StartsWith("DL200 UPLOAD1,1,001,003,005,001", Ask("DL200 UPLOAD1"))
                   Dim r As frmDL200_Config = MyProject.Forms.frmDL200_Config
                   ' Closing the form saves start 4 into Trab; the read-back that follows restores
                   ' 3 and 5, which shows the values come from the logger and not from the form.
                   r.nUDREndIni.Value = 4 : r.Close()
                   Assert.Equal(4, CInt(Trab("SELECT EndInicial FROM DL200_Config WHERE Regra = 1")))
                   Run(c.cmdUploadRegras)
                   Assert.Equal(3, CInt(Trab("SELECT EndInicial FROM DL200_Config WHERE Regra = 1")))
                   Assert.Equal(5, CInt(Trab("SELECT EndFinal FROM DL200_Config WHERE Regra = 1")))
                   Dim u = Ask("DL200 UPLOAD1").Split(","c), tv = MyProject.Forms.frmDL200_Explorer.trwDL200Config
                   ' Selecting rule 2 and then rule 1 reloads frmDL200_Config with rule 1, so its
                   ' end hour, end minute and file name can be compared with fields 6, 7 and 21 of
                   ' the upload reply.
                   Assert.Empty(ModelJobs.SelectNode(tv, "nConfigRegra2").Concat(ModelJobs.SelectNode(tv, "nConfigRegra1")))
                   r = MyProject.Forms.frmDL200_Config
                   Assert.Equal({u(6), u(7), u(21)}, {r.dtpRTimeTermino.Value.ToString("HH"), r.dtpRTimeTermino.Value.ToString("mm"), r.txtRNomeArquivo.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub DL200RulesStartAndStopAndTheStatusScreenShowsThem()
        Online(Sub(c)
                   ' Rule 1 is only clicked, and the single queue run after rule 2 is enough for
                   ' both starts to show in the status.
                   Click(c.cmdAquiR1Iniciar) : Run(c.cmdAquiR2Iniciar)
                   Assert.Equal(",1,1,0,0", Status())
                   ' While rule 1 is logging, its start button stays disabled.
                   Assert.False(c.cmdAquiR1Iniciar.Enabled)
                   Run(c.cmdAquiR2Parar)
                   Assert.Equal(",1,0,0,0", Status())
                   ModelJobs.SelectNode(MyProject.Forms.frmDL200_Explorer.trwDL200Config, "nAlarmeStatus")
                   ' The 3-second pump gives the status screen time to poll the logger before its
                   ' labels are read.
                   Ui.Pump(3000)
                   Dim st As frmDL200_MonitoraStatus = MyProject.Forms.frmDL200_MonitoraStatus
                   Assert.Equal({"Logando", "Não Logando"}, {st.lblStatusRegra1.Text, st.lblStatusRegra2.Text})
                   st.Close()
                   Click(c.cmdAquiR3Iniciar) : Run(c.cmdAquiR4Iniciar)
                   Assert.Equal(",1,0,1,1", Status())
                   Run(c.cmdAquiR3Parar) : Run(c.cmdAquiR4Parar) : Run(c.cmdAquiR1Parar)
                   Assert.Equal(",0,0,0,0", Status())
               End Sub)
    End Sub

    <Fact>
    Public Sub DL200ClockIsSetFromThePcOrTypedAndReadBackAndBatteryRead()
        Online(Sub(c)
                   Click(c.cmdRelogioPC)
                   Run(c.cmdEnviarRelogio)
                   Assert.StartsWith("Time: " & Date.Today.ToString("yyyy/MM/dd"), c.lblDataHora.Text)
                   ' The typed clock is 2030-05-06 10:20:30; the later read-back only checks
                   ' "10:2", so it allows for the clock running on between send and read.
                   c.dtpDataRelogioPC.Value = #5/6/2030# : c.dtpTimeRelogioPC.Value = #5/6/2030 10:20:30 AM#
                   Run(c.cmdEnviarRelogio)
                   Assert.Equal("Time: 2030/05/06 10:20:30", c.lblDataHora.Text)
                   c.lblDataHora.Text = ""
                   Run(c.cmdLerDataHora)
                   Assert.StartsWith("Time: 2030/05/06 10:2", c.lblDataHora.Text)
                   Run(c.cmdLerVoltBat)
                   Assert.Equal("0 V", c.lblVoltsBat.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DL200FilesAreListedDownloadedDeletedAndTheCardFormatted()
        Dim dir = Path.Combine(Path.GetTempPath(), "sellatra_dl200files" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(dir)
        Online(Sub(c)
                   ' Registers 3 and 5 hold 7 and 9 while 4 stays 0, so each logged sample carries
                   ' ",7,0,9".
                   Regs(3, v:=7) : Regs(5, v:=9)
                   Click(c.cmdAquiR1Iniciar) : Run(c.cmdAquiR2Iniciar)
                   ' With a 1-second interval, 2.5 seconds of logging gives both running rules
                   ' samples in their files before they are stopped.
                   Ui.Pump(2500)
                   Click(c.cmdAquiR1Parar) : Run(c.cmdAquiR2Parar)
                   Run(c.cmdExplorarMem)
                   Assert.Equal(2, c.ListView1.Items.Count)
                   Dim f1 = c.ListView1.Items(0).Text, f2 = c.ListView1.Items(1).Text
                   c.txtFileOpened.Text = dir
                   c.ListView1.Items(0).Selected = True
                   Said.Clear()
                   Dlg(Sub()
                           c.MnuBaixarFile.PerformClick()
                           Ui.Pump(500)
                           ' The single-file download runs on a background worker; pumping until
                           ' it is no longer busy makes sure the file is on disk before it is
                           ' read.
                           Do While c.bgwThread_Comm_Baixar_DL200.IsBusy
                               Ui.Pump(100)
                           Loop
                       End Sub)
                   Assert.Contains(",7,0,9" & vbLf, File.ReadAllText(Path.Combine(dir, f1)))
                   Said.Clear()
                   Dlg(Sub() c.MnuAbrirArqNotePad.PerformClick())
                   c.ListView1.Items(1).Selected = True
                   Dlg(Sub() c.MnuAbrirArqNotePad.PerformClick())
                   ' Only f1 was downloaded into dir, so opening f2 reports that its path under
                   ' dir does not exist.
                   Assert.Equal({"Cannot find the specified file", "O arquivo " & dir & "\" & f2 & " não existe."}, Said)
                   File.Delete(Path.Combine(dir, f1))
                   c.MnuBaixarTodos.PerformClick()
                   ModelJobs.RunQueue()
                   Assert.Contains(",7,0,9,0,0", File.ReadAllText(Path.Combine(dir, f2)))
                   c.ListView1.Items(1).Selected = True
                   c.MnuDeletar.PerformClick()
                   ModelJobs.RunQueue()
                   ' Deleting the selected second entry removes f2 from the logger's listing and
                   ' leaves f1.
                   Assert.DoesNotContain(f2, Ask("DL200 DIR"))
                   Assert.Contains(f1, Ask("DL200 DIR"))
                   Run(c.cmdFormatarMem)
                   Assert.Equal("No files.", Ask("DL200 DIR"))
               End Sub, " --tcp 502")
        ' The directory is removed only when Online returns without an exception.
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub DL200CommandWhileOfflineIsRefusedAndQueuesNothing()
        Dim c = Comm(3)
        Said.Clear()
        Click(c.cmdAquiR1Iniciar)
        Click(c.cmdExplorarMem)
        Assert.Equal({"É necessário estar em modo ONLINE para concluir esta operação.", "É necessário estar em modo ONLINE para concluir esta operação."}, Said)
        ' An unallocated queue or one whose upper bound is 0 counts as nothing queued.
        Assert.True(gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) = 0)
        CloseFile()
    End Sub

    ''' <summary>Rule 3's end: a day before the start is refused and set back to the start date; "Agora" sets it to now; saved into Trab on close.</summary>
    <Fact>
    Public Sub DL200RuleEndBeforeStartIsRefusedAndAgoraEndIsSavedOnClose()
        NewFile(21)
        ModelJobs.SelectNode(MyProject.Forms.frmDL200_Explorer.trwDL200Config, "nConfigRegra3")
        Dim r As frmDL200_Config = MyProject.Forms.frmDL200_Config
        ' Agora sets the start to now, so yesterday's end date falls before it.
        r.cmdAgoraIni.PerformClick()
        Said.Clear()
        ' The refusal shows a message as soon as the value changes, so the assignment runs inside
        ' Dlg to answer it.
        Dlg(Sub() r.dtpRDataTermino.Value = Date.Today.AddDays(-1))
        Assert.Equal({"A data/hora final deve ser maior ou igual a data inicial."}, Said)
        Assert.Equal(Date.Today, r.dtpRDataTermino.Value.Date)
        r.cmdAgoraFin.PerformClick()
        r.Close()
        Assert.Equal(Date.Today, CDate(Trab("SELECT Data_Final FROM DL200_Config WHERE Regra = 3")).Date)
        ' Hora_Final must lie within one minute before now, the moment cmdAgoraFin was pressed.
        Assert.InRange(Now - CDate(Trab("SELECT Hora_Final FROM DL200_Config WHERE Regra = 3")), TimeSpan.Zero, TimeSpan.FromMinutes(1))
        CloseFile()
    End Sub

    ''' <summary>IP settings Ok: an out-of-range address is refused (screen stays open, nothing saved), then a good one is saved and the screen closes.</summary>
    <Fact>
    Public Sub DL200IPSettingsOkRefusesAnOutOfRangeAddressThenSavesAndCloses()
        Dim c = Comm(3)
        ' The last octet 300 is above 255, which makes the address out of range.
        c.txtIPAddress.Text = "10.0.0.300" : c.txtMask.Text = "255.255.0.0"
        Said.Clear()
        Dlg(Sub() c.cmdOk.PerformClick())
        Assert.Equal({"Invalid values for: IP Address", "Wrong data! It is not possible to continue."}, Said)
        Assert.Equal("127.0.0.1", Trab("SELECT IP FROM DL200_Comm"))
        Assert.True(ModelJobs.IsOpen("frmDL200_Comm"))
        c.txtIPAddress.Text = "10.0.0.30"
        Dlg(Sub() c.cmdOk.PerformClick())
        Assert.Equal({"10.0.0.30", "255.255.0.0"}, {Trab("SELECT IP FROM DL200_Comm"), Trab("SELECT Mask FROM DL200_Comm")})
        Assert.False(ModelJobs.IsOpen("frmDL200_Comm"))
        CloseFile()
    End Sub
End Class
