' Drives the XM210 (model 2) and XM210ETH (model 26) workspaces and checks what lands in the
' working database (Trab), in the simulated instrument's registers and on the forms. Offline tests
' edit channel screens, the alarm output grid and copy/paste through the explorer tree, where the
' tree's channel node n stands for IndexCanal n + 1. Online tests either wrap their body in
' Uploaded, whose second delegate seeds registers for the body to find, or open their own
' Instrument and call Upload. Addr resolves a mnemonic to its register offset for those checks,
' and Alarms, OpenExistingHistory and Btn are shared steps; every test closes its file in a
' Finally or inside the delegate it hands over.
Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

''' <summary>XM210 and XM210ETH (models 2, 26) jobs from File › New: workspace, channel matrix, download/upload, calibration, trend, alarms.</summary>
<Collection("Program")>
Public Class XM210Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    <Fact>
    Public Sub WorkspaceChannelSensorAndCopyPasteIntoTrab()
        NewFile("XM210/V1")
        Try
            Dim ex As frmXM210Explorer = MyProject.Forms.frmXM210Explorer
            ' Under nCConfig, Nodes(1) is channel 2, Nodes(2) channel 3 and Nodes(3) channel 4, as
            ' the IndexCanal in the queries below shows.
            Dim cfg As TreeNode = Node(ex.trwXM210Config, "nCConfig")
            ex.trwXM210Config.SelectedNode = cfg.Nodes(1)
            Ui.Pump()
            Dim f As frmXm210AlarmeConfig = MyProject.Forms.frmXm210AlarmeConfig
            f.cmbTipoSensor.SelectedIndex = 4
            f.nUpDowSetPoint1.Value = 500
            f.cmbPontoDecimal.SelectedIndex = 1
            f.nUpDowOffSet.Value = 5
            ' Leaving channel 2's screen for channel 3 is what writes its edits to XM210_Config
            ' and XM210_Alarm.
            ex.trwXM210Config.SelectedNode = cfg.Nodes(2)
            Ui.Pump()
            Assert.Equal(4, CInt(Trab("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 2")))
            Assert.Equal(50.0, CDbl(Trab("SELECT SetPoint FROM XM210_Alarm WHERE IndexCanal = 2 AND Alarme = 1"))) ' one decimal divides 500 once
            Assert.Equal(5.0, CDbl(Trab("SELECT Offset FROM XM210_Config WHERE IndexCanal = 2")))
            ' Channel 3 was not edited, so it still holds type 13.
            Assert.Equal(13, CInt(Trab("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 3")))
            ex.trwXM210Config.SelectedNode = cfg.Nodes(1)
            ex.MnuCopiar.PerformClick()
            ex.trwXM210Config.SelectedNode = cfg.Nodes(3)
            ' Pasting the copied channel 2 onto channel 4 changes only that channel: channel 5
            ' keeps 13.
            Ui.WithDialogs(Sub() ex.MnuColar.PerformClick())
            Assert.Equal(4, CInt(Trab("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 4")))
            Assert.Equal(13, CInt(Trab("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 5")))
            ' The open screen now shows channel 4, so the offset 7 goes to channel 4 when the node
            ' changes, and channel 2 keeps 5.
            MyProject.Forms.frmXm210AlarmeConfig.nUpDowOffSet.Value = 7
            ex.trwXM210Config.SelectedNode = cfg.Nodes(1)
            Ui.Pump()
            Assert.Equal({7.0, 5.0}, {CDbl(Trab("SELECT Offset FROM XM210_Config WHERE IndexCanal = 4")), CDbl(Trab("SELECT Offset FROM XM210_Config WHERE IndexCanal = 2"))})
            ' Paste to all spreads channel 2's type 4 and offset 5, so 16 channel rows match
            ' afterwards.
            Ui.WithDialogs(Sub() ex.MnuColarTodos.PerformClick())
            Assert.Equal(16, CInt(Trab("SELECT COUNT(*) FROM XM210_Config WHERE TipoSensor = 4 AND Offset = 5")))
            ' Right-clicks: a channel while the root is selected; screen B while screen A is selected, then Delete removes B.
            Dim click = GetType(frmXM210Explorer).GetMethod("trwXM210Config_NodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Calls the private mouse handler by reflection with a right-button event for a node
            ' other than the selected one.
            Dim right = Sub(n As TreeNode) click.Invoke(ex, {ex.trwXM210Config, New TreeNodeMouseClickEventArgs(n, MouseButtons.Right, 1, 0, 0)})
            ex.trwXM210Config.SelectedNode = ex.trwXM210Config.Nodes(0)
            right(cfg.Nodes(0))
            Dim anim As TreeNode = Node(ex.trwXM210Config, "nAnimation")
            ' Creates screens A then B under nAnimation, naming each in the property dialog; any
            ' other dialog gets the default answer.
            For Each nm In {"A", "B"}
                ex.trwXM210Config.SelectedNode = anim
                Ui.WithDialogs(Sub() ex.MnuNovo.PerformClick(), answer:=Sub(fm)
                                                                          Dim sp = TryCast(fm, frmScreenPropriedade)
                                                                          If sp Is Nothing Then Answer(fm) : Return
                                                                          sp.txtName.Text = nm : sp.cmdOk.PerformClick()
                                                                      End Sub)
            Next
            ex.trwXM210Config.SelectedNode = anim.Nodes(0)
            ' Right-clicks B while A is selected, so the Delete that follows must act on B.
            right(anim.Nodes(1))
            ex.MnuDeletar.PerformClick()
            ' A survives as the first row of TelasDef and the first child of nAnimation.
            Assert.Equal({"A", "A"}, {CStr(Trab("SELECT Nome FROM TelasDef")), anim.Nodes(0).Text})
            ' The screen window created for A is closed before the file closes.
            gstrucPropTela(0).frmTela.Close()
        Finally
            CloseFile()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the Offset of a mnemonic from a table in the constants database, taking the first
    ''' matching row: Addr("XM210ETH_Modbus", "TS03") gives the register that the instrument holds
    ''' channel 3's sensor type in.
    ''' </summary>
    Public Shared Function Addr(ByVal table As String, ByVal mn As String) As Integer
        Dim rs = gdbConst.OpenRecordset("SELECT Offset FROM [" & table & "] WHERE Mnemonico = '" & mn & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Addr = CInt(rs.Fields(0).Value)
        rs.Close()
    End Function

    <Fact>
    Public Sub EthUploadOverEthernetAndDownloadWritesInstrument()
        ' The second delegate writes 5 to TS02 in the instrument, and the body's first check finds
        ' 5 in channel 2's row, so that delegate runs before the upload.
        Uploaded(26, "XM210ETH/V1", Sub()
            Assert.Equal(5, CInt(Trab("SELECT TipoSensor FROM XM210ETH_Config WHERE IndexCanal = 2")))
            Dim ex As frmXM210ETHExplorer = MyProject.Forms.frmXM210ETHExplorer
            Dim cfg As TreeNode = Node(ex.trwXM210ETHConfig, "nCConfig")
            ' Nodes(2) is channel 3: type 6 there is downloaded into TS03, while channel 2 keeps
            ' the 5 that came from the instrument.
            ex.trwXM210ETHConfig.SelectedNode = cfg.Nodes(2)
            Ui.Pump()
            MyProject.Forms.frmXM210ETHAlarmeConfig.cmbTipoSensor.SelectedIndex = 6
            ex.trwXM210ETHConfig.SelectedNode = Node(ex.trwXM210ETHConfig, "nCommunication")
            Ui.Pump()
            MyProject.Forms.frmXM210ETH_Dwl_Up.cmdDownload.PerformClick()
            RunQueue()
            Assert.Equal(6, Regs(Addr("XM210ETH_Modbus", "TS03"))(0))
            Assert.Single(Instrument.Heard.ToArray(), Function(h) h.StartsWith("tcp < 01 10 AA AA")) ' the name and date-time go once; block 17 has no burnout for model 26
            Assert.Equal(5, Regs(Addr("XM210ETH_Modbus", "TS02"))(0))
            ' An edit left on the open channel screen, then the Comunicação screen's Upload: the screen and a save hold the instrument's 6.
            SelectNode(ex.trwXM210ETHConfig, "nConfigCanal3")
            MyProject.Forms.frmXM210ETHAlarmeConfig.cmbTipoSensor.SelectedIndex = 7
            SelectNode(ex.trwXM210ETHConfig, "nCommunication")
            MyProject.Forms.frmXM210ETH_Dwl_Up.cmdUpload.PerformClick()
            RunQueue()
            SelectNode(ex.trwXM210ETHConfig, "nConfigCanal3")
            Assert.Equal(6, MyProject.Forms.frmXM210ETHAlarmeConfig.cmbTipoSensor.SelectedIndex)
            ' The saved copy is written to a fresh working file, and Trab with that path reads the
            ' saved file rather than the open workspace.
            Dim s = WorkingFiles("eth210.lannetor")(0)
            MyProject.Forms.frmMain.mnuFileSaveAs.PerformClick()
            RunQueue(FileAnswer(s))
            ' The saved file holds 6, the uploaded value, not the 7 typed before the upload.
            Assert.Equal(6, CInt(Trab("SELECT TipoSensor FROM XM210ETH_Config WHERE IndexCanal = 3", s)))
        End Sub, Sub() Regs(Addr("XM210ETH_Modbus", "TS02"), v:=5))
    End Sub

    <Fact>
    Public Sub DownloadWhileOfflineQueuesNothing()
        NewFile("XM210/V1")
        Try
            Dim dw As frmXM210_Dwl_Up = MyProject.Forms.frmXM210_Dwl_Up
            dw.Show()
            dw.cmdDownload.PerformClick()
            dw.cmdUpload.PerformClick()
            ' An upper bound of 0 means no command past slot 0; elsewhere three commands give an
            ' upper bound of 3.
            Assert.True(gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) = 0)
            dw.Close()
        Finally
            CloseFile()
        End Try
    End Sub

    <Fact>
    Public Sub CalibrationLoginAndSerialOverEthernet()
        Uploaded(26, "XM210ETH/V1", Sub()
            Dim c = LoggedIn(Of frmXM210Calibration)()
            Assert.True(c.gbCalibracao.Visible, String.Join(";", Ui.Shown))
            ' Sends 777, clears the box and reads it back, so the 777 shown at the end came from
            ' the instrument.
            c.nUDSerial.Value = 777
            Click(c.cmdEnviarSerial) : RunQueue()
            c.nUDSerial.Value = 0
            Click(c.cmdLerSerial) : RunQueue()
            Assert.Equal(777D, c.nUDSerial.Value)
            c.Close()
        End Sub)
    End Sub

    ''' <summary>Calibration file download over Ethernet: a name line (code &amp;H41) the instrument accepts lets the next line go, which writes TS03.</summary>
    <Fact>
    Public Sub CalibrationFileDownloadGoesOnAfterNameLine()
        Uploaded(26, "XM210ETH/V1", Sub()
            Dim c = LoggedIn(Of frmXM210Calibration)()
            Dim dmc = WorkingFiles("xm210cal.dmc")(0), a = Addr("XM210ETH_Modbus", "TS03")
            ' Two lines are written: a name line, then one whose register field is the TS03 offset
            ' in four hex digits, so its value can only reach the instrument if the name line was
            ' accepted.
            IO.File.WriteAllLines(dmc, {"014141424344", "0110" & a.ToString("X4") & "0001020007"})
            Ui.WithDialogs(Sub() Tap(c.cmdAbrir), answer:=FileAnswer("xm210cal.dmc"))
            Ui.Pump(300)
            Ui.WithDialogs(Sub()
                               Tap(c.cmdDownload)
                               RunQueue()
                           End Sub, answer:=AddressOf Answer)
            ' TS03 holds 7, so the download went past the name line to the second one.
            Assert.Equal(7, Regs(a)(0))
            c.Close()
        End Sub)
    End Sub

    ''' <summary>Tools › Alarm monitor online: Leitura reads the alarm status mn the instrument holds (v) into m's _Modbus table; Force (4) and Reset (1) of relay 1 write R101.</summary>
    Public Shared Sub Alarms(ByVal m As String, ByVal mn As String, ByVal v As Integer, ParamArray ByVal r101() As Integer)
        ' Seeds the status mnemonic in the instrument before the monitor opens; with m "XM210ETH",
        ' mn "MSA2" and v 3, Leitura must bring 3 into XM210ETH_Modbus.
        Regs(Addr(m & "_Modbus", mn), v:=v)
        MyProject.Forms.frmMain.MnuMonitAlarms.PerformClick()
        Ui.Pump(500)
        Dim a As frmMonit_Alarmes = MyProject.Forms.frmMonit_Alarmes
        a.cmdLeitura.PerformClick()
        Ui.Pump(2500)
        a.cmdLeitura.PerformClick()
        Assert.Equal(CDbl(v), CDbl(Trab("SELECT Valor FROM " & m & "_Modbus WHERE Mnemonico = '" & mn & "'")))
        ' Each value picks a button: 4 clicks Force and any other value clicks Reset, and R101
        ' must then hold that value; Alarms(..., 4) forces once and expects 4.
        For Each r In r101
            Dim b = If(r = 4, a.cmdForceRele1, a.cmdResetRele1)
            Ui.WithDialogs(Sub()
                               b.PerformClick()
                               RunQueue()
                           End Sub)
            Assert.Equal(r, Regs(Addr(m & "_Modbus", "R101"))(0))
        Next
        a.Close()
    End Sub

    <Fact>
    Public Sub EthAlarmMonitorReadsStatusAndForcesRelay()
        Uploaded(26, "XM210ETH/V1", Sub() Alarms("XM210ETH", "MSA2", 3, 4))
    End Sub

    <Fact>
    Public Sub AlarmOutputMatrixSavedIntoTrab()
        NewFile("XM210/V1")
        Try
            Dim ex As frmXM210Explorer = MyProject.Forms.frmXM210Explorer
            ex.trwXM210Config.SelectedNode = Node(ex.trwXM210Config, "nAlarmeSaida")
            Ui.Pump()
            Dim g As DataGridView = MyProject.Forms.frmXm210AlarmeConfig.dgViewSaida
            ' Row r is channel r + 1 and column 1 or 2 is Alarme_1 or Alarme_2; the cell texts are
            ' the language strings 90 and 91, stored as 1 and 2.
            g.Rows(3).Cells(1).Value = GetStrings(90 + gintLanguage)
            g.Rows(5).Cells(2).Value = GetStrings(91 + gintLanguage)
            Assert.Equal(1, CInt(Trab("SELECT Alarme_1 FROM XM210_Config WHERE IndexCanal = 4")))
            Assert.Equal(2, CInt(Trab("SELECT Alarme_2 FROM XM210_Config WHERE IndexCanal = 6")))
            ' Channel 4's second alarm column was not touched, so it stays 0.
            Assert.Equal(0, CInt(Trab("SELECT Alarme_2 FROM XM210_Config WHERE IndexCanal = 4")))
        Finally
            CloseFile()
        End Try
    End Sub
    ''' <summary>Calibration online: a wrong password keeps the steps hidden; channel 1's 20 mA zero and span, PT100 zero (A/D count folded to signed) and PT100 span show the readings the instrument holds.</summary>
    <Fact>
    Public Sub CalibrationZeroAndSpanShowInstrumentReadings()
        Uploaded(26, "XM210ETH/V1", Sub()
            MyProject.Forms.frmMain.MnuCalibracao.PerformClick()
            Dim c As frmXM210Calibration = MyProject.Forms.frmXM210Calibration
            ' A wrong password must leave the calibration group hidden before the real login.
            c.txtUsuario.Text = "ana" : c.txtSenha.Text = "wrong"
            Ui.WithDialogs(Sub() c.btnLogin.PerformClick())
            Assert.False(c.gbCalibracao.Visible)
            Login(c, "cal1")
            Click(c.cmdZeroCorrente_20mA_C1) : RunQueue()
            Click(c.cmdSpanCorrente_20mA_C1) : RunQueue()
            ' CStr formats the expected readings with the current culture's decimal separator, as
            ' the form does.
            Assert.Equal({CStr(0.12), "170", CStr(20.04), "31700"}, {c.txtZeroCorrente_20mA_C1.Text, c.txtZeroCorrenteAD_20mA_C1.Text, c.txtSpanCorrente_20mA_C1.Text, c.txtSpanCorrenteAD_20mA_C1.Text})
            Click(c.cmdZeroPT100_C1) : RunQueue()
            Click(c.cmdSpanPT100_620mV) : RunQueue()
            Assert.Equal({"-5", CStr(0.62), "17850"}, {c.txtZeroPT100AD_C1.Text, c.txtSpanPT100_620mV.Text, c.txtSpanPT100_AD620mV.Text})
            ' Raising the span register to 62000 makes the next span read show 620.
            Regs(&HCA1C, v:=62000) : Click(c.cmdSpanPT100_620mV) : RunQueue()
            Assert.Equal({CStr(620), DefColorOK.Name}, {c.txtSpanPT100_620mV.Text, c.txtSpanPT100_620mV.BackColor.Name}) ' 620.00 mV, the nominal, is OK
            c.Close()
        End Sub, Sub()
                     ' Readings are stored in hundredths (12 gives 0.12, 2004 gives 20.04, 62
                     ' gives 0.62) while A/D counts show unchanged, except 65531, which folds to
                     ' 65531 − 65536 = −5.
                     Regs(&HCA22, v:=12) : Regs(&HCA23, v:=170) : Regs(&HCA24, v:=2004) : Regs(&HCA25, v:=31700) : Regs(&HCA1B, v:=65531) : Regs(&HCA1C, v:=62) : Regs(&HCA1D, v:=17850) ' '@' code s reads &HCA00 + 2s, +1
                 End Sub)
    End Sub

    ''' <summary>Histórico › Existente on the chart's history button: opens the file's first recording.</summary>
    Private Shared Sub OpenExistingHistory(ByVal historico As Control, ByVal his As String)
        Tap(historico)
        Ui.WithDialogs(Sub() MyProject.Forms.frmHistorico.cmdExistente.PerformClick(), answer:=FileAnswer(his))
        ' Selecting the first row tells OK which recording to open.
        MyProject.Forms.frmHistorico.dgridHistorico.CurrentCell = MyProject.Forms.frmHistorico.dgridHistorico.Rows(0).Cells(0)
        Ui.WithDialogs(Sub() MyProject.Forms.frmHistorico.cmdOk.PerformClick(), answer:=AddressOf Answer)
        MyProject.Forms.frmHistorico.Close()
    End Sub

    ''' <summary>
    ''' Searches all nested controls by name and takes the first match; it throws if none exists or
    ''' the match is not a Button.
    ''' </summary>
    Private Shared Function Btn(ByVal f As Form, ByVal name As String) As Button
        Return CType(f.Controls.Find(name, True)(0), Button)
    End Function

    ''' <summary>Trend: offline Iniciar is refused, Salvar figura writes the image; online with a history file (Histórico › Novo) Iniciar appends points to XM210ETH_Grafico and Parar stops them.</summary>
    <Fact>
    Public Sub EthTrendStartStopAndSaveFigure()
        ' The image is deleted first, so File.Exists proves that this run wrote it.
        Dim his = WorkingFiles("XM210ETH.his")(0), jpg = Path.GetFullPath("xm210eth.jpg")
        File.Delete(jpg)
        Using New Instrument(26)
            NewFile("XM210ETH/V1")
            Try
                Dim ex As frmXM210ETHExplorer = MyProject.Forms.frmXM210ETHExplorer
                SelectNode(ex.trwXM210ETHConfig, "nGrafico")
                Dim c As frmXM210ETH_Chart = MyProject.Forms.frmXM210ETH_Chart
                Dim k = Said.Count
                ' Offline, Iniciar must answer with exactly one message box.
                Ui.WithDialogs(Sub() c.cmdIniciar.PerformClick(), answer:=AddressOf Answer)
                Assert.Equal(k + 1, Said.Count)
                Ui.WithDialogs(Sub() Btn(c, "cmdSaveChart").PerformClick(), answer:=FileAnswer(jpg))
                Assert.True(File.Exists(jpg))
                File.Delete(jpg) ' see FileAnswer
                c.Close()
                Upload()
                RunQueue()
                ex = MyProject.Forms.frmXM210ETHExplorer
                ' Leaving the chart node and coming back makes the explorer show the chart again
                ' now that the workspace is online.
                SelectNode(ex.trwXM210ETHConfig, "nAlarmeSaida")
                SelectNode(ex.trwXM210ETHConfig, "nGrafico")
                Assert.True(Run(Function() IsOpen("frmXM210ETH_Chart"))) ' online, frmMain's poll shows the chart
                c = MyProject.Forms.frmXM210ETH_Chart
                Logs(c, his, "XM210ETH_Grafico")
                Ui.WithDialogs(Sub() Btn(c, "ResetAxesButton").PerformClick(), answer:=AddressOf Answer)
                ' Reset axes adds no message: the count still stands at the one from the offline
                ' Iniciar.
                Assert.Equal(k + 1, Said.Count)
                ' The recording's first point moved two days back, then opened through Histórico › Existente: the length shows 48 hours.
                Dim db = DAODBEngine_definst.OpenDatabase(his), rs = db.OpenRecordset("SELECT * FROM XM210ETH_Grafico ORDER BY IndexTotal", DAO.RecordsetTypeEnum.dbOpenDynaset)
                rs.Edit() : rs.Fields("Date_Time").Value = CDate(rs.Fields("Date_Time").Value).AddDays(-2) : rs.Update()
                rs.Close() : db.Close()
                OpenExistingHistory(c.cmdHistorico, his)
                Assert.Equal("48:00", c.MaskedTextBox1.Text)
                c.Close()
            Finally
                CloseFile()
            End Try
        End Using
    End Sub
    ''' <summary>XM210 (model 2): the workspace opens alarm status, Modbus monitor and chart offline; Upload reads channel 4's sensor from the instrument and leaves the workspace usable; Communication's Download writes channel 5's.</summary>
    <Fact>
    Public Sub WorkspaceScreensUploadAndDownloadWithInstrument()
        Dim forms = {"frmMonit_Alarmes", "frmmonitoracao", "frmXM210_Chart"}
        Using New Instrument(2)
            ' TS04 is seeded with 7 before the workspace exists; the upload later must bring it
            ' into channel 4.
            Regs(Addr("XM210_Modbus", "TS04"), v:=7)
            NewFile("XM210/V1")
            Try
                Dim ex As frmXM210Explorer = MyProject.Forms.frmXM210Explorer
                For Each nm In {"nAlarmeStatus", "nMonitoringModbus", "nGrafico"}
                    ex.trwXM210Config.SelectedNode = Node(ex.trwXM210Config, nm)
                    Ui.Pump()
                Next
                Assert.All(forms, Sub(f) Assert.True(IsOpen(f), f))
                ' Trend, Minutos then Horas then Dias: the Dias box is the one enabled; with 3 days between
                ' the pickers, 5 in Dias gives a 5-day view.
                Dim c As frmXM210_Chart = MyProject.Forms.frmXM210_Chart, k = Said.Count
                ' Choosing Minutos, then Horas, then Dias leaves only the last choice's box
                ' enabled.
                c.optMinutos.Checked = True : c.optHoras.Checked = True : c.optDias.Checked = True
                Assert.True(c.nUDDias.Enabled And Not c.nUDHoras.Enabled)
                Dlg(Sub() c.dtpDataInicial.Value = c.dtpDataFinal.Value.AddDays(-3))
                Assert.Equal("72:00", c.MaskedTextBox1.Text) ' the length counts the days into the hours
                Dlg(Sub() c.nUDDias.Value = 5)
                Assert.Equal(5.0, New TimeSpan(CType(c.chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView, Nevron.Chart.NDateTimeAxisPagingView).Length.Ticks).TotalDays)
                ' None of the trend changes raised a message.
                Assert.Equal(k, Said.Count)
                ' A history whose recording lasts two days, opened through Histórico › Existente: the length shows 48 hours.
                Dim his = WorkingFiles("xm210days.his")(0)
                NewHistory(c, IO.Path.GetFileName(his))
                Dim db = DAODBEngine_definst.OpenDatabase(his), rs = db.OpenRecordset("XM210_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' Two points two days apart (i = 1 at 10:00, i = 2 at 10:00 two days later) give a
                ' recording length of 48 hours.
                For i = 1 To 2
                    rs.AddNew()
                    For Each fld In {"Sequencia", "Canal_1", "Canal_2", "TAMB", "TempAmbiente"} : rs.Fields(fld).Value = 1 : Next
                    rs.Fields("Index").Value = i : rs.Fields("IndexTotal").Value = i : rs.Fields("Tipo_Equip").Value = 2
                    rs.Fields("Date_Time").Value = New Date(2024, 1, 1, 10, 0, 0).AddDays(2 * (i - 1))
                    rs.Update()
                Next
                rs.Close() : db.Close()
                OpenExistingHistory(c.cmdHistorico, his)
                Assert.Equal("48:00", c.MaskedTextBox1.Text)
                ' ToList takes a copy first, because closing a form changes Application.OpenForms
                ' while it is being enumerated.
                For Each o In Application.OpenForms.Cast(Of Form).Where(Function(x) forms.Contains(x.Name)).ToList()
                    o.Close()
                Next
                Upload()
                RunQueue()
                Assert.Equal(7, CInt(Trab("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 4")))
                ex = MyProject.Forms.frmXM210Explorer
                ' After the upload both the explorer and the channel screen must still accept
                ' input.
                Assert.True(ex.Enabled And MyProject.Forms.frmXm210AlarmeConfig.Enabled)
                ' Nodes(4) is channel 5: type 3 there is downloaded into TS05, and TS04 must keep
                ' the uploaded 7.
                ex.trwXM210Config.SelectedNode = Node(ex.trwXM210Config, "nCConfig").Nodes(4)
                Ui.Pump()
                MyProject.Forms.frmXm210AlarmeConfig.cmbTipoSensor.SelectedIndex = 3
                ex.trwXM210Config.SelectedNode = Node(ex.trwXM210Config, "nCommunication")
                Run(Function() IsOpen("frmXM210_Dwl_Up")) ' online, the poll's timer opens it
                MyProject.Forms.frmXM210_Dwl_Up.cmdDownload.PerformClick()
                RunQueue()
                Assert.Equal({3, 7}, {Regs(Addr("XM210_Modbus", "TS05"))(0), Regs(Addr("XM210_Modbus", "TS04"))(0)})
            Finally
                CloseFile()
            End Try
        End Using
    End Sub
    ''' <summary>XM210ETH channel matrix: channel 4's sensor and decimal point saved when the screen closes, the output grid's alarm 1 of channel 8, channel 4 pasted to all.</summary>
    <Fact>
    Public Sub EthChannelSavedOnCloseOutputsAndPasteToAll()
        NewFile("XM210ETH/V1")
        Try
            Dim ex As frmXM210ETHExplorer = MyProject.Forms.frmXM210ETHExplorer
            Dim cfg As TreeNode = Node(ex.trwXM210ETHConfig, "nCConfig")
            ' Nodes(3) is channel 4; closing its screen, not a node change, has to store the
            ' edits.
            ex.trwXM210ETHConfig.SelectedNode = cfg.Nodes(3)
            Ui.Pump()
            Dim f As frmXM210ETHAlarmeConfig = MyProject.Forms.frmXM210ETHAlarmeConfig
            f.cmbTipoSensor.SelectedIndex = 2
            f.nUpDowOffSet.Value = 50 : f.nUpDowSetPoint1.Value = 5
            f.cmbPontoDecimal.SelectedIndex = 2
            f.Close()
            Assert.Equal({2, 2}, {CInt(Trab("SELECT TipoSensor FROM XM210ETH_Config WHERE IndexCanal = 4")), CInt(Trab("SELECT PDecimal FROM XM210ETH_Config WHERE IndexCanal = 4"))})
            ' Two decimals divide the offset and the set point once each: 0.5 within the new limit 1, 0.05 within 0..0.1.
            Assert.Equal({0.5, 0.05}, {Math.Round(CDbl(Trab("SELECT Offset FROM XM210ETH_Config WHERE IndexCanal = 4")), 4), Math.Round(CDbl(Trab("SELECT SetPoint FROM XM210ETH_Alarm WHERE IndexCanal = 4 AND Alarme = 1")), 4)})
            ex.trwXM210ETHConfig.SelectedNode = Node(ex.trwXM210ETHConfig, "nAlarmeSaida")
            Ui.Pump()
            ' Row 7 is channel 8, and the string 90 sets its Alarme_1 to 1.
            MyProject.Forms.frmXM210ETHAlarmeConfig.dgViewSaida.Rows(7).Cells(1).Value = GetStrings(90 + gintLanguage)
            Assert.Equal(1, CInt(Trab("SELECT Alarme_1 FROM XM210ETH_Config WHERE IndexCanal = 8")))
            ex.trwXM210ETHConfig.SelectedNode = cfg.Nodes(3)
            Ui.Pump()
            ' Copies channel 4 and pastes it to all, so all 16 channel rows end up with type 2 and
            ' two decimals.
            ex.MnuCopiar.PerformClick()
            Ui.WithDialogs(Sub() ex.MnuColarTodos.PerformClick())
            Assert.Equal(16, CInt(Trab("SELECT COUNT(*) FROM XM210ETH_Config WHERE TipoSensor = 2 AND PDecimal = 2")))
        Finally
            CloseFile()
        End Try
    End Sub
End Class
