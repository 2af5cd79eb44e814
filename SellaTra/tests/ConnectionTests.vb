Imports SellaTra.My

<Collection("Program")>
Public Class ConnectionTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ' Tools › Communication: Ethernet to 127.0.0.1 or serial COM1 at 19200, no parity.
    Public Sub Settings(ByVal eth As Boolean, Optional ByVal id As Integer = 1)
        P.Main.mnuComunicacao.PerformClick()
        Dim c As frmComunicacao = MyProject.Forms.frmComunicacao
        If eth Then c.optEthernet.Checked = True Else c.optRS232.Checked = True
        c.cmbPort.SelectedIndex = 0
        c.cmbBaudRate.Text = "19200"
        c.cmbParity.Text = "None"
        c.cmbID.Text = CStr(id)
        Dim ip() As String = "127.0.0.1".Split("."c)
        c.txtENIP_1.Text = ip(0) : c.txtENIP_2.Text = ip(1) : c.txtENIP_3.Text = ip(2) : c.txtENIP_4.Text = ip(3)
        c.cmdClose.PerformClick()
    End Sub

    ' Tools › Online, Procurar over ids a..b, then act on the open frmOnline (default: Sair); returns the scan grid rows.
    Public Function Scan(ByVal a As Integer, ByVal b As Integer, Optional ByVal act As Action(Of frmOnline) = Nothing) As List(Of String)
        Dim rows As New List(Of String)
        Ui.WithDialogs(Sub() P.Main.MnuGoOnline.PerformClick(), answer:=Sub(f)
                Dim o = TryCast(f, frmOnline)
                If o Is Nothing Then f.DialogResult = DialogResult.OK : Return
                o.optEspecificar.Checked = True
                o.optChecarde.Checked = True : o.nUpDownStartID.Value = a : o.nUpDownEndID.Value = b
                Ui.WithDialogs(Sub() o.cmdProcurar_Click(Nothing, Nothing))
                For Each r As DataGridViewRow In o.dgViewScan.Rows
                    rows.Add(String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(x) CStr(x.Value))))
                Next
                If act IsNot Nothing Then act(o) Else o.cmdSair.PerformClick()
            End Sub)
        Return rows
    End Function

    <Fact>
    Public Sub OnlineFindsInstrumentOnEthernet()
        Using New Instrument(30, False, "--tcp 502 --id 3 --sn 1234")
            Settings(True)
            Assert.Equal("127.0.0.1", gstrENIP)
            Assert.Equal(2, CInt(gbytTipoConexao))
            Dim rows = Scan(1, 4)
            Assert.Equal(1, rows.Count)
            Assert.StartsWith("3|XJ102/V1|LANNETOR|04.09.09|1234|", rows(0))
        End Using
    End Sub

    ' The scan's Data/Hora column shows the configuration date the device keeps after its name (bytes YY MM DD hh mm ss)
    ' day first, whatever the culture.
    <Fact>
    Public Sub OnlineShowsTheConfigurationDateDayFirst()
        Using New Instrument(30, False, "--tcp 502 --id 3")
            For Each r In {New With {.a = 16, .v = 26 * 256 + 12}, New With {.a = 17, .v = 17 * 256 + 3}, New With {.a = 18, .v = 49 * 256 + 2}}
                ModelJobs.Regs(&HAAAA + r.a, v:=r.v, id:=3)
            Next
            Settings(True)
            Dim rows = Scan(3, 3)
            Assert.Equal("17/12/2026 03:49:02", rows(0).Split("|"c)(6))
        End Using
    End Sub

    <Fact>
    Public Sub OnlineFindsInstrumentOnSerial()
        Using New Instrument(10, True, "--tcp 502 --id 2")
            Settings(False)
            Dim rows = Scan(1, 3)
            Assert.Equal(1, rows.Count)
            Assert.StartsWith("2|", rows(0))
            Assert.Contains("|04.09.09|", rows(0))
        End Using
    End Sub

    <Fact>
    Public Sub ScanWithNoInstrumentListsNothing()
        Settings(True)
        Assert.Empty(Scan(1, 2))
    End Sub

    <Fact>
    Public Sub CommunicationTestShowsTheReply()
        ' Ciclico on a send that is refused: its one message, and the cyclic send stopped so it can be mended.
        Dim stopsAtOneMessage = Sub(t As frmTestComm)
                                    t.chkProfibus.Checked = True
                                    Msgs.Clear()
                                    Ui.WithDialogs(Sub()
                                                       t.cmdCyclic.PerformClick()
                                                       Ui.Pump(500)
                                                   End Sub, answer:=AddressOf Note)
                                    Assert.Equal({"1", "Ciclico", "False"}, {Msgs.Count.ToString(), t.cmdCyclic.Text, t.tmrProfibus.Enabled.ToString()})
                                End Sub
        Using New Instrument(30, False, "--tcp 502 --id 3")
            ModelJobs.Regs(5, v:=&HDEAD, id:=3)
            Settings(True)
            P.Main.mnuTestComm.PerformClick()
            Dim t As frmTestComm = MyProject.Forms.frmTestComm
            t.txtSend.Text = "03 03 00 05 00 01"
            t.cmdSend.PerformClick()
            Assert.StartsWith("03  03  02  DE  AD  ", t.txtRec.Text)
            t.chkProfibus.Checked = True ' shows Ciclico, which sends every txtTimer ms until pressed again; an empty interval keeps the last
            Msgs.Clear()
            Ui.WithDialogs(Sub()
                               t.cmdCyclic.PerformClick()
                               Ui.Pump(500)
                               t.txtTimer.Text = ""
                               Ui.Pump(500)
                           End Sub, answer:=AddressOf Note)
            Assert.Equal("Parar", t.cmdCyclic.Text)
            Assert.StartsWith("03  03  02  DE  AD  ", t.txtRec.Text)
            Assert.Empty(Msgs)
            t.cmdCyclic.PerformClick()
            Assert.False(t.tmrProfibus.Enabled)
            t.chkProfibus.Checked = False
            t.cmdSend.PerformClick()
            t.cmdClean.PerformClick()
            Assert.Equal("", t.txtRec.Text)
            t.txtSend.Text = "03 1FF" ' a mistake: a byte above FF is refused, nothing is sent
            Msgs.Clear()
            Ui.WithDialogs(Sub() t.cmdSend.PerformClick(), answer:=AddressOf Note)
            Assert.Equal(1, Msgs.Count)
            Assert.Equal("", t.txtRec.Text)
            stopsAtOneMessage(t)
            t.Close()
        End Using
        ' On the serial line, a cyclic send that no device answers (ID 4) shows the no-reply text.
        Using New Instrument(30, True, "--id 3")
            Settings(False)
            P.Main.mnuTestComm.PerformClick()
            Dim t As frmTestComm = MyProject.Forms.frmTestComm
            t.txtSend.Text = "04 03 00 05 00 01"
            t.chkProfibus.Checked = True
            Ui.WithDialogs(Sub()
                               t.cmdCyclic.PerformClick()
                               Ui.Pump(1000)
                           End Sub)
            t.cmdCyclic.PerformClick()
            t.chkProfibus.Checked = False
            Assert.Equal(GetStrings(99 + gintLanguage), t.txtRec.Text)
            t.Close()
        End Using
        ' With no device on Ethernet both sends fail; the wait cursor goes back.
        Settings(True)
        P.Main.mnuTestComm.PerformClick()
        Dim f As frmTestComm = MyProject.Forms.frmTestComm
        f.txtSend.Text = "03 03 00 05 00 01"
        Ui.WithDialogs(Sub() f.cmdSend.PerformClick(), answer:=AddressOf Note)
        Assert.False(Windows.Forms.Application.UseWaitCursor)
        Ui.WithDialogs(Sub() f.Sub_SendCmd_Profibus(f.txtSend.Text), answer:=AddressOf Note)
        Assert.False(Windows.Forms.Application.UseWaitCursor)
        f.Close()
        ' With no serial port, cyclic Profibus stops at the port's one message.
        Settings(False)
        P.Main.mnuTestComm.PerformClick()
        f = MyProject.Forms.frmTestComm
        stopsAtOneMessage(f)
        f.Close()
    End Sub
    Public Shared Msgs As New List(Of String)
    ' Answers a message box (OK) and keeps its text (Mono's message box draws it, so it is read from its field).
    Public Shared Sub Note(ByVal f As Form)
        Ui.Answerer(Msgs, If(f.Text = GetStrings(103 + gintLanguage), DialogResult.OK, DialogResult.Yes))(f)
    End Sub

    ' Goes offline (Tools › Online, answered Yes) and closes the configuration windows without saving.
    Public Sub Offline()
        If gintOnLineStatus And gcstOnlineState Then Ui.WithDialogs(Sub() P.Main.Sub_GoOnOffLine(), DialogResult.Yes)
        Ui.WithDialogs(Sub() P.Main.CloseAllToolStripMenuItem.PerformClick(), DialogResult.No)
        Ui.Pump(300)
    End Sub

    Private Shared Function Valor(ByVal tbl As String, ByVal off As Integer) As Double
        Dim r As DAO.Recordset = gdbTrab.OpenRecordset("SELECT Valor FROM " & tbl & " WHERE Offset = " & off)
        Valor = CDbl(r.Fields(0).Value)
        r.Close()
    End Function

    <Fact>
    Public Sub UploadFillsNewConfigurationAndGoesOnline()
        Using New Instrument(12, False, "--tcp 502 --id 3")
            ModelJobs.Regs(0, v:=1234, id:=3) : ModelJobs.Regs(2, v:=7, id:=3)
            Settings(True)
            Msgs.Clear()
            Scan(3, 3, Sub(o) Ui.WithDialogs(Sub() o.cmdUpl.PerformClick(), answer:=AddressOf Note))
            Try
                Assert.Equal(1, gintOnLineStatus And gcstOnlineState)
                Assert.Equal(1234, Valor("XM101_Modbus", 0))
                Assert.Equal(7, Valor("XM101_Modbus", 2))
                Assert.True(MGE_CheckIsFormOpened("frmXM101_Explorer"), String.Join(";", Msgs))
            Finally
                Offline()
            End Try
            Assert.Equal(0, gintOnLineStatus)
        End Using
    End Sub

    <Fact>
    Public Sub DownloadFromOnlineToolsAndToolbarWritesTheScreen()
        Using New Instrument(27)
            ModelJobs.NewFile("I210/V1")
            ModelJobs.SelectNode(MyProject.Forms.frmI210_Explorer.trwI210Config, "nCConfig")
            MyProject.Forms.frmI210_Config.nUDFiltroEntrada.Value = 35
            ModelJobs.Online(download:=True)
            Dim off = CInt(ModelJobs.Cfg("I210_Modbus", "FLTIN", "Offset"))
            Try
                Assert.Equal(35, ModelJobs.Regs(off)(0))
                For Each d In {New With {.Item = CType(P.Main.MnuDownload, ToolStripItem), .V = 40}, New With {.Item = CType(P.Main._tbToolBar_Download, ToolStripItem), .V = 45}}
                    MyProject.Forms.frmI210_Config.nUDFiltroEntrada.Value = d.V
                    Ui.WithDialogs(Sub() d.Item.PerformClick(), DialogResult.Yes)
                    ModelJobs.RunQueue()
                    Assert.Equal(d.V, ModelJobs.Regs(off)(0))
                Next
            Finally
                ModelJobs.CloseFile()
            End Try
        End Using
    End Sub

    ' frmOnline Com Prm: frmCommPrm reads the device's port settings; Enviar writes ID 5 (the generic, XM210 and SD3000
    ' senders); the device answers at its new address.
    <Theory>
    <InlineData(30, 13, "57600")>
    <InlineData(12, 22, "57600")>
    <InlineData(2, 0, "9600")>
    <InlineData(19, 0, "9600")>
    Public Sub ComPrmReadsAndSendsTheDevicePortSettings(ByVal model As Integer, ByVal off As Integer, ByVal baud As String)
        Using New Instrument(model, False, "--tcp 502 --id 3")
            For Each r In {3, 3, 0, 10, 3, 0, 10}.Select(Function(v, i) New With {v, i})
                ModelJobs.Regs(off + r.i, v:=r.v, id:=3) ' ID, then baud index, parity, reply delay of port 1 (and 2)
            Next
            Settings(True)
            Msgs.Clear()
            Scan(3, 3, Sub(s) Ui.WithDialogs(Sub() s.cmdCommPrm.PerformClick(), answer:=AddressOf Note))
            Dim c As frmCommPrm = MyProject.Forms.frmCommPrm
            Assert.Equal({"3", baud}, {c.txtAtualIDP1.Text, c.txtAtualBaudRateP1.Text})
            If model = 30 Then
                ' The generic sender: no new ID picked gives a message and the wait cursor goes back;
                ' a device that does not answer (ID 4) is a failed change.
                c.cmbNovoIDP1.SelectedIndex = -1
                Dim sent As Boolean = True
                Ui.WithDialogs(Sub() sent = c.Fun_Bln_ChangeCommPrm(3, 30), answer:=AddressOf Note)
                Assert.False(sent Or Windows.Forms.Application.UseWaitCursor)
                c.cmbNovoIDP1.SelectedIndex = 4
                c.txtAtualIDP1.Text = "4"
                Msgs.Clear()
                Ui.WithDialogs(Sub() c.cmdEnviar.PerformClick(), answer:=AddressOf Note)
                Assert.Contains("Problemas na troca de parametros de porta de comunicação.", Msgs)
                c.txtAtualIDP1.Text = "3"
                Msgs.Clear()
            End If
            c.cmbNovoIDP1.SelectedIndex = 4
            Ui.WithDialogs(Sub() c.cmdEnviar.PerformClick(), answer:=AddressOf Note)
            Assert.Equal(5, ModelJobs.Regs(off, id:=5)(0))
            ' Fechar scans again and shows frmOnline modally: it lists the device at ID 5 and is left through Sair.
            Dim o As frmOnline = MyProject.Forms.frmOnline, seen As String = Nothing, tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    If Not o.Modal Then Return
                                    tm.Stop()
                                    seen = o.dgViewScan.Rows(0).Cells(0).Value & "|" & o.cmdSair.CanSelect
                                    If o.cmdSair.CanSelect Then o.cmdSair.PerformClick() Else o.DialogResult = DialogResult.Cancel
                                End Sub
            tm.Start()
            c.cmdFechar.PerformClick()
            tm.Dispose()
            Assert.Equal("5|True", seen)
            Assert.Empty(Msgs)
            Assert.False(c.Visible Or MyProject.Forms.frmOnline.Visible)
            Assert.True(P.Main.Enabled)
        End Using
    End Sub

    ' Tools › Monitoring online: Cíclico reads the model's registers until pressed again; Limpar zeroes the counters;
    ' Exportar MS Excel writes the table to the file typed.
    <Fact>
    Public Sub MonitorCyclicReadClearAndExport()
        ModelJobs.Connected(27, "I210/V1", Sub()
            Dim off = CInt(ModelJobs.Cfg("I210_Modbus", "FLTIN", "Offset")), xls = Path.GetFullPath("mon" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".xls")
            P.Main.mnuMonitoracao.PerformClick()
            Ui.Pump(500) ' while online the window opens through tmrFormShow
            Dim m As frmmonitoracao = MyProject.Forms.frmmonitoracao
            m.cmdCyclic.PerformClick()
            For Each v In {61, 62}
                ModelJobs.Regs(off, v:=v)
                Ui.WithDialogs(Sub() Ui.Pump(2500), answer:=AddressOf Note)
                Assert.Equal(CStr(v), m.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(3).Value) = "FLTIN").Cells(1).Value.ToString())
            Next
            m.cmdCyclic.PerformClick()
            Assert.Equal(0, gintOnLineStatus And gcstOLMonitoringState)
            ModelJobs.Regs(99, v:=63) ' Ler reads the 100 rows in one block of 100 registers
            m.cmdRead.PerformClick()
            ModelJobs.RunQueue(AddressOf Note)
            Assert.Equal("63", m.DataGridView1.Rows(99).Cells(1).Value.ToString())
            Assert.NotEqual("0", m.txtTx.Text)
            m.cmdClear.PerformClick()
            Assert.Equal({"0", "0"}, {m.txtErros.Text, m.txtTx.Text})
            Ui.WithDialogs(Sub() m.cmbExportToExcel.PerformClick(), answer:=ModelJobs.FileAnswer(xls))
            Assert.Contains(vbTab & "62" & vbTab, File.ReadAllText(xls))
            m.Close()
        End Sub, before:=Sub()
                             For i = CInt(ModelJobs.Trab("SELECT COUNT(*) FROM I210_Modbus")) To 99 ' exactly 100 rows
                                 gdbTrab.Execute("INSERT INTO I210_Modbus (Mnemonico, Offset, Modbus_End, Pertence, TemPontoDecimal) VALUES ('R" & i & "', " & i & ", " & 40001 + i & ", -1, 0)")
                             Next
                         End Sub)
    End Sub

    ' Tools › Monitoring online, Ler on a one-channel model: a row flagged with a decimal point on channel 1 is
    ' stored scaled by the channel's decimal register (PD01 1: 253 gives 25.3).
    <Fact>
    Public Sub MonitorReadScalesOneChannelModel()
        ModelJobs.Connected(10, "I200/V1", Sub()
            ModelJobs.Regs(CInt(ModelJobs.Cfg("I200_Modbus", "PD01", "Offset")), v:=1)
            ModelJobs.Regs(CInt(ModelJobs.Cfg("I200_Modbus", "EAI1", "Offset")), v:=253)
            P.Main.mnuMonitoracao.PerformClick()
            Ui.Pump(500)
            Dim m As frmmonitoracao = MyProject.Forms.frmmonitoracao
            m.cmdRead.PerformClick()
            ModelJobs.RunQueue(AddressOf Note)
            Assert.Equal(25.3, ModelJobs.Cfg("I200_Modbus", "EAI1"), 3)
            m.Close()
        End Sub, before:=Sub() gdbTrab.Execute("UPDATE I200_Modbus SET Canal = 1 WHERE Mnemonico = 'EAI1'"))
    End Sub

    ' frmOnline Parar during a scan of ids 1-200: it stops before id 200, where the instrument answers.
    <Fact>
    Public Sub PararStopsTheScan()
        Using New Instrument(27, False, "--tcp 502 --id 200")
            Settings(True)
            Dim o As frmOnline = MyProject.Forms.frmOnline, tm As New Timer With {.Interval = 300}, t = Date.Now
            AddHandler tm.Tick, Sub()
                                    tm.Stop()
                                    o.cmdParar.PerformClick()
                                End Sub
            tm.Start()
            Assert.Empty(Scan(1, 200))
            Assert.InRange((Date.Now - t).TotalSeconds, 0.3, 10)
        End Using
    End Sub

    ' The instrument stops answering while online: frmMessageError comes up; Fechar closes it, Ir Offline goes offline.
    <Fact>
    Public Sub LostInstrumentShowsErrorThenIrOfflineGoesOffline()
        Dim dev As New Instrument(27)
        Try
            ModelJobs.NewFile("I210/V1")
            ModelJobs.Online(download:=True)
            dev.Dispose()
            Dim e As frmMessageError = Nothing
            For Each act In {"cmdOk", "cmdOffline"}
                For i = 1 To 100
                    Ui.WithDialogs(Sub() Ui.Pump(100), answer:=AddressOf Note)
                    e = Application.OpenForms.OfType(Of frmMessageError).FirstOrDefault()
                    If e IsNot Nothing Then Exit For
                Next
                CType(e.Controls.Find(act, True)(0), Button).PerformClick()
                Ui.Pump(300)
                Assert.False(e.Visible)
            Next
            Assert.Equal(0, gintOnLineStatus)
            For Each tipo In {"3", "5"} ' already offline, alarm notice: Fechar closes them too
                Mod_ShowFormMessageError("x", "y", tipo)
                e = Application.OpenForms.OfType(Of frmMessageError).First()
                CType(e.Controls.Find("cmdOk", True)(0), Button).PerformClick()
                Ui.Pump(300)
                Assert.False(e.Visible)
            Next
        Finally
            dev.Dispose()
            ModelJobs.CloseFile()
        End Try
    End Sub

    ' frmPrgBar Cancelar during the logger's Baixar Todos (two files): ABORT is sent, the file being fetched ends with the
    ' cancel mark, and the next file is not fetched.
    <Fact>
    Public Sub PrgBarCancelarAbortsTheLoggerDownload()
        Dim dir = Path.Combine(Path.GetTempPath(), "sellatra_dl200cancel" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(dir)
        Using New Instrument(21, args:="--dl200 6342 --tcp 502")
            Try
                ModelJobs.NewFile(21)
                Dim ex As frmDL200_Explorer = MyProject.Forms.frmDL200_Explorer
                ex.trwDL200Config.SelectedNode = ex.trwDL200Config.Nodes.Find("nCommunication", True)(0)
                Dim c As frmDL200_Comm = MyProject.Forms.frmDL200_Comm
                c.txtIPAddress.Text = "127.0.0.1"
                c.cmdComSettApply.PerformClick()
                For Each b In {c.cmdDownload, c.cmdAquiR1Iniciar, c.cmdAquiR2Iniciar, c.cmdExplorarMem}
                    c.tabComm.SelectedTab = ModelJobs.Page(b)
                    Ui.WithDialogs(Sub() b.PerformClick(), answer:=AddressOf Note)
                    ModelJobs.RunQueue()
                Next
                Assert.Equal(2, c.ListView1.Items.Count)
                c.txtFileOpened.Text = dir
                ' Cancelar is clicked as soon as the download shows it (the first file is tiny: a timer could miss it).
                Dim g = MyProject.Forms.frmPrgBar
                AddHandler g.cmdCancelar.VisibleChanged, Sub() If gblnBaixarArquivoDL200 AndAlso g.cmdCancelar.CanSelect Then g.cmdCancelar.PerformClick()
                ModelJobs.Said.Clear()
                c.MnuBaixarTodos.PerformClick()
                ModelJobs.RunQueue()
                Assert.Equal({"Cancelado transferência de dados do arquivo!"}, ModelJobs.Said)
                Dim got = Directory.GetFiles(dir)
                Assert.Equal(1, got.Length)
                Assert.Contains("Tranfer Cancelled!", File.ReadAllText(got(0)))
            Finally
                ModelJobs.CloseFile()
                Directory.Delete(dir, True)
            End Try
        End Using
    End Sub
End Class
