Imports SellaTra.My

''' <summary>XM210 and XM210ETH (models 2, 26) jobs from File › New: workspace, channel matrix, download/upload, calibration, trend, alarms.</summary>
<Collection("Program")>
Public Class XM210Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Function Node(ByVal tree As TreeView, ByVal name As String) As TreeNode
        Return tree.Nodes.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub WorkspaceChannelSensorAndCopyPasteIntoTrab()
        DM310Tests.NewFile("XM210/V1")
        Try
            Dim ex As frmXM210Explorer = MyProject.Forms.frmXM210Explorer
            Dim cfg As TreeNode = Node(ex.trwXM210Config, "nCConfig")
            ex.trwXM210Config.SelectedNode = cfg.Nodes(1)
            Ui.Pump()
            Dim f As frmXm210AlarmeConfig = MyProject.Forms.frmXm210AlarmeConfig
            f.cmbTipoSensor.SelectedIndex = 4
            f.cmbPontoDecimal.SelectedIndex = 1
            f.nUpDowOffSet.Value = 5
            ex.trwXM210Config.SelectedNode = cfg.Nodes(2)
            Ui.Pump()
            Assert.Equal(4, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 2")))
            Assert.Equal(5.0, CDbl(DM310Tests.TrabValue("SELECT Offset FROM XM210_Config WHERE IndexCanal = 2")))
            Assert.Equal(13, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 3")))
            ex.trwXM210Config.SelectedNode = cfg.Nodes(1)
            ex.MnuCopiar.PerformClick()
            ex.trwXM210Config.SelectedNode = cfg.Nodes(3)
            Ui.WithDialogs(Sub() ex.MnuColar.PerformClick())
            Assert.Equal(4, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 4")))
            Assert.Equal(13, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 5")))
            Ui.WithDialogs(Sub() ex.MnuColarTodos.PerformClick())
            Assert.Equal(16, CInt(DM310Tests.TrabValue("SELECT COUNT(*) FROM XM210_Config WHERE TipoSensor = 4 AND Offset = 5")))
        Finally
            DM310Tests.CloseFile()
        End Try
    End Sub

    ''' <summary>Tools › Online over Ethernet to 127.0.0.1:502: Procurar, then Upload of the device found.</summary>
    Public Shared Sub Upload()
        gbytTipoConexao = 2
        gstrENIP = "127.0.0.1"
        ' A frmOnline an earlier suite showed modeless is left hidden in OpenForms, so WithDialogs would not answer it.
        MyProject.Forms.frmOnline = Nothing
        Ui.WithDialogs(Sub() MyProject.Forms.frmMain.MnuGoOnline.PerformClick(), answer:=Sub(f)
                                                                                          Dim o = TryCast(f, frmOnline)
                                                                                          If o Is Nothing Then f.DialogResult = DialogResult.OK : Return
                                                                                          o.BeginInvoke(Sub()
                                                                                                            o.cmdProcurar.PerformClick()
                                                                                                            If o.cmdUpl.Enabled Then o.cmdUpl.PerformClick()
                                                                                                            If o.Visible Then o.Close()
                                                                                                        End Sub)
                                                                                      End Sub)
        Ui.Pump(300)
    End Sub

    ''' <summary>Pumps until the online queue is empty (or 5 s).</summary>
    Public Shared Sub RunQueue()
        For i = 1 To 50
            Ui.Pump(100)
            If gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) < 1 Then Return
        Next
    End Sub

    ''' <summary>Reads (or, with v, writes) holding register a of the instrument through Modbus TCP.</summary>
    Public Shared Function Reg(ByVal a As Integer, Optional ByVal v As Integer = -1) As Integer
        Using c As New Net.Sockets.TcpClient("127.0.0.1", 502)
            Dim q As Byte() = {0, 0, 0, 0, 0, 6, 1, If(v < 0, 3, 6), a >> 8, a And 255, If(v < 0, 0, v >> 8), If(v < 0, 1, v And 255)}
            c.GetStream().Write(q, 0, q.Length)
            Dim b(15) As Byte, n = 0
            Do
                Dim k = c.GetStream().Read(b, n, 16 - n)
                If k <= 0 Then Exit Do
                n += k
            Loop
            Return If(v < 0, b(9) * 256 + b(10), v)
        End Using
    End Function

    Public Shared Function Addr(ByVal table As String, ByVal mn As String) As Integer
        Dim rs = gdbConst.OpenRecordset("SELECT Offset FROM [" & table & "] WHERE Mnemonico = '" & mn & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Addr = CInt(rs.Fields(0).Value)
        rs.Close()
    End Function

    ''' <summary>Goes offline (answering Yes) and File › Close.</summary>
    Public Shared Sub Offline()
        Ui.WithDialogs(Sub()
                           If gintOnLineStatus <> 0 Then MyProject.Forms.frmMain.MnuGoOnline.PerformClick()
                           RunQueue()
                       End Sub, DialogResult.Yes)
        DM310Tests.CloseFile()
    End Sub

    <Fact>
    Public Sub EthUploadOverEthernetAndDownloadWritesInstrument()
        Using d As New Instrument(26)
            Reg(Addr("XM210ETH_Modbus", "TS02"), 5)
            DM310Tests.NewFile("XM210ETH/V1")
            Try
                Upload()
                RunQueue()
                Assert.Equal(5, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210ETH_Config WHERE IndexCanal = 2")))
                Dim ex As frmXM210ETHExplorer = MyProject.Forms.frmXM210ETHExplorer
                Dim cfg As TreeNode = Node(ex.trwXM210ETHConfig, "nCConfig")
                ex.trwXM210ETHConfig.SelectedNode = cfg.Nodes(2)
                Ui.Pump()
                MyProject.Forms.frmXM210ETHAlarmeConfig.cmbTipoSensor.SelectedIndex = 6
                ex.trwXM210ETHConfig.SelectedNode = Node(ex.trwXM210ETHConfig, "nCommunication")
                Ui.Pump()
                MyProject.Forms.frmXM210ETH_Dwl_Up.cmdDownload.PerformClick()
                RunQueue()
                Assert.Equal(6, Reg(Addr("XM210ETH_Modbus", "TS03")))
                Assert.Equal(5, Reg(Addr("XM210ETH_Modbus", "TS02")))
            Finally
                Offline()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DownloadWhileOfflineQueuesNothing()
        DM310Tests.NewFile("XM210/V1")
        Try
            Dim dw As frmXM210_Dwl_Up = MyProject.Forms.frmXM210_Dwl_Up
            dw.Show()
            dw.cmdDownload.PerformClick()
            dw.cmdUpload.PerformClick()
            Assert.True(gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) = 0)
            dw.Close()
        Finally
            DM310Tests.CloseFile()
        End Try
    End Sub

    ''' <summary>Brings the tab pages holding b to the front, then clicks it.</summary>
    Public Shared Sub Click(ByVal b As Button)
        Dim c As Control = b
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        Ui.WithDialogs(Sub()
                           b.PerformClick()
                           RunQueue()
                       End Sub)
    End Sub

    <Fact>
    Public Sub CalibrationLoginAndSerialOverEthernet()
        Using d As New Instrument(26)
            DM310Tests.NewFile("XM210ETH/V1")
            Try
                Upload()
                RunQueue()
                MyProject.Forms.frmMain.MnuCalibracao.PerformClick()
                Dim c As frmXM210Calibration = MyProject.Forms.frmXM210Calibration
                DM310Tests.CalibrationLogin(c.btnADLogger, c.txtUsuario, c.txtSenha, c.btnLogin)
                Assert.True(c.gbCalibracao.Visible, String.Join(";", Ui.Shown))
                c.nUDSerial.Value = 777
                Click(c.cmdEnviarSerial)
                c.nUDSerial.Value = 0
                Click(c.cmdLerSerial)
                Assert.Equal(777D, c.nUDSerial.Value)
            Finally
                If MGE_CheckIsFormOpened("frmXM210Calibration") Then MyProject.Forms.frmXM210Calibration.Close()
                Offline()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EthAlarmMonitorReadsStatusAndForcesRelay()
        Using d As New Instrument(26)
            DM310Tests.NewFile("XM210ETH/V1")
            Try
                Upload()
                RunQueue()
                Reg(Addr("XM210ETH_Modbus", "MSA2"), 3)
                MyProject.Forms.frmMain.MnuMonitAlarms.PerformClick()
                Ui.Pump(500)
                Dim m As frmMonit_Alarmes = MyProject.Forms.frmMonit_Alarmes
                m.cmdLeitura.PerformClick()
                Ui.Pump(2500)
                m.cmdLeitura.PerformClick()
                Assert.Equal(3.0, CDbl(DM310Tests.TrabValue("SELECT Valor FROM XM210ETH_Modbus WHERE Mnemonico = 'MSA2'")))
                Ui.WithDialogs(Sub()
                                   m.cmdForceRele1.PerformClick()
                                   RunQueue()
                               End Sub)
                Assert.Equal(4, Reg(Addr("XM210ETH_Modbus", "R101")))
                m.Close()
            Finally
                Offline()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AlarmOutputMatrixSavedIntoTrab()
        DM310Tests.NewFile("XM210/V1")
        Try
            Dim ex As frmXM210Explorer = MyProject.Forms.frmXM210Explorer
            ex.trwXM210Config.SelectedNode = Node(ex.trwXM210Config, "nAlarmeSaida")
            Ui.Pump()
            Dim g As DataGridView = MyProject.Forms.frmXm210AlarmeConfig.dgViewSaida
            g.Rows(3).Cells(1).Value = GetStrings(90 + gintLanguage)
            g.Rows(5).Cells(2).Value = GetStrings(91 + gintLanguage)
            Assert.Equal(1, CInt(DM310Tests.TrabValue("SELECT Alarme_1 FROM XM210_Config WHERE IndexCanal = 4")))
            Assert.Equal(2, CInt(DM310Tests.TrabValue("SELECT Alarme_2 FROM XM210_Config WHERE IndexCanal = 6")))
            Assert.Equal(0, CInt(DM310Tests.TrabValue("SELECT Alarme_2 FROM XM210_Config WHERE IndexCanal = 4")))
        Finally
            DM310Tests.CloseFile()
        End Try
    End Sub
    ''' <summary>Calibration online: a wrong password keeps the steps hidden; channel 1's 20 mA zero and span, PT100 zero (A/D count folded to signed) and PT100 span show the readings the instrument holds.</summary>
    <Fact>
    Public Sub CalibrationZeroAndSpanShowInstrumentReadings()
        Using d As New Instrument(26)
            Reg(&HCA22, 12) : Reg(&HCA23, 170) : Reg(&HCA24, 2004) : Reg(&HCA25, 31700) : Reg(&HCA1B, 65531) : Reg(&HCA1C, 62) : Reg(&HCA1D, 17850) ' '@' code s reads &HCA00 + 2s, +1
            DM310Tests.NewFile("XM210ETH/V1")
            Try
                Upload()
                RunQueue()
                MyProject.Forms.frmMain.MnuCalibracao.PerformClick()
                Dim c As frmXM210Calibration = MyProject.Forms.frmXM210Calibration
                c.txtUsuario.Text = "ana" : c.txtSenha.Text = "wrong"
                Ui.WithDialogs(Sub() c.btnLogin.PerformClick())
                Assert.False(c.gbCalibracao.Visible)
                DM310Tests.CalibrationLogin(c.btnADLogger, c.txtUsuario, c.txtSenha, c.btnLogin)
                Click(c.cmdZeroCorrente_20mA_C1)
                Click(c.cmdSpanCorrente_20mA_C1)
                Assert.Equal({CStr(0.12), "170", CStr(20.04), "31700"}, {c.txtZeroCorrente_20mA_C1.Text, c.txtZeroCorrenteAD_20mA_C1.Text, c.txtSpanCorrente_20mA_C1.Text, c.txtSpanCorrenteAD_20mA_C1.Text})
                Click(c.cmdZeroPT100_C1)
                Click(c.cmdSpanPT100_620mV)
                Assert.Equal({"-5", CStr(0.62), "17850"}, {c.txtZeroPT100AD_C1.Text, c.txtSpanPT100_620mV.Text, c.txtSpanPT100_AD620mV.Text})
            Finally
                If MGE_CheckIsFormOpened("frmXM210Calibration") Then MyProject.Forms.frmXM210Calibration.Close()
                Offline()
            End Try
        End Using
    End Sub

    Private Shared Function Btn(ByVal f As Form, ByVal name As String) As Button
        Return CType(f.Controls.Find(name, True)(0), Button)
    End Function

    Private Shared Function Points(ByVal his As String) As Integer
        Dim db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(his)
        Dim r = db.OpenRecordset("SELECT COUNT(*) FROM XM210ETH_Grafico", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Points = CInt(r.Fields(0).Value)
        r.Close() : db.Close()
    End Function

    ''' <summary>Trend: offline Iniciar is refused, Salvar figura writes the image; online with a history file (Histórico › Novo) Iniciar appends points to XM210ETH_Grafico and Parar stops them.</summary>
    <Fact>
    Public Sub EthTrendStartStopAndSaveFigure()
        Dim his = Path.Combine(Directory.CreateDirectory(gstrAppPath & "Working").FullName, "XM210ETH.his"), jpg = Path.GetFullPath("xm210eth.jpg")
        File.Delete(his) : File.Delete(jpg)
        Using d As New Instrument(26)
            DM310Tests.NewFile("XM210ETH/V1")
            Try
                Dim ex As frmXM210ETHExplorer = MyProject.Forms.frmXM210ETHExplorer
                ex.trwXM210ETHConfig.SelectedNode = Node(ex.trwXM210ETHConfig, "nGrafico")
                Ui.Pump()
                Dim c As frmXM210ETH_Chart = MyProject.Forms.frmXM210ETH_Chart
                Dim k = ModelJobs.Said.Count
                Ui.WithDialogs(Sub() c.cmdIniciar.PerformClick(), answer:=AddressOf ModelJobs.Answer)
                Assert.Equal(k + 1, ModelJobs.Said.Count)
                Ui.WithDialogs(Sub() Btn(c, "cmdSaveChart").PerformClick(), answer:=ModelJobs.FileAnswer(jpg))
                Assert.True(File.Exists(jpg))
                c.Close()
                Upload()
                RunQueue()
                ex = MyProject.Forms.frmXM210ETHExplorer
                ex.trwXM210ETHConfig.SelectedNode = Node(ex.trwXM210ETHConfig, "nAlarmeSaida")
                ex.trwXM210ETHConfig.SelectedNode = Node(ex.trwXM210ETHConfig, "nGrafico")
                ModelJobs.RunQueue() ' online, frmMain's poll shows the chart
                c = MyProject.Forms.frmXM210ETH_Chart
                c.cmdHistorico.PerformClick()
                Ui.WithDialogs(Sub() MyProject.Forms.frmHistorico.cmdNovo.PerformClick(), answer:=ModelJobs.FileAnswer("XM210ETH.his"))
                MyProject.Forms.frmHistorico.Close()
                c.cmdIniciar.PerformClick()
                Ui.WithDialogs(Sub() Ui.Pump(3000), answer:=AddressOf ModelJobs.Answer)
                c.cmdParar.PerformClick()
                Dim n = Points(his)
                Ui.WithDialogs(Sub() Ui.Pump(1500), answer:=AddressOf ModelJobs.Answer)
                Assert.True(n > 0 And n = Points(his), String.Join("|", ModelJobs.Said.Skip(k)))
                Ui.WithDialogs(Sub() Btn(c, "ResetAxesButton").PerformClick(), answer:=AddressOf ModelJobs.Answer)
                Assert.Equal(k + 1, ModelJobs.Said.Count)
                c.Close()
            Finally
                Offline()
            End Try
        End Using
    End Sub
    ''' <summary>XM210 (model 2): the workspace opens alarm status, Modbus monitor and chart offline; Upload reads channel 4's sensor from the instrument and leaves the workspace usable; Communication's Download writes channel 5's.</summary>
    <Fact>
    Public Sub WorkspaceScreensUploadAndDownloadWithInstrument()
        Dim forms = {"frmMonit_Alarmes", "frmmonitoracao", "frmXM210_Chart"}
        Using d As New Instrument(2)
            Reg(Addr("XM210_Modbus", "TS04"), 7)
            DM310Tests.NewFile("XM210/V1")
            Try
                Dim ex As frmXM210Explorer = MyProject.Forms.frmXM210Explorer
                For Each nm In {"nAlarmeStatus", "nMonitoringModbus", "nGrafico"}
                    ex.trwXM210Config.SelectedNode = Node(ex.trwXM210Config, nm)
                    Ui.Pump()
                Next
                Assert.All(forms, Sub(f) Assert.True(ModelJobs.IsOpen(f), f))
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) forms.Contains(x.Name)).ToList()
                    f.Close()
                Next
                Upload()
                RunQueue()
                Assert.Equal(7, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 4")))
                ex = MyProject.Forms.frmXM210Explorer
                Assert.True(ex.Enabled And MyProject.Forms.frmXm210AlarmeConfig.Enabled)
                ex.trwXM210Config.SelectedNode = Node(ex.trwXM210Config, "nCConfig").Nodes(4)
                Ui.Pump()
                MyProject.Forms.frmXm210AlarmeConfig.cmbTipoSensor.SelectedIndex = 3
                ex.trwXM210Config.SelectedNode = Node(ex.trwXM210Config, "nCommunication")
                RunQueue()
                MyProject.Forms.frmXM210_Dwl_Up.cmdDownload.PerformClick()
                RunQueue()
                Assert.Equal({3, 7}, {Reg(Addr("XM210_Modbus", "TS05")), Reg(Addr("XM210_Modbus", "TS04"))})
            Finally
                Offline()
            End Try
        End Using
    End Sub
    ''' <summary>XM210ETH channel matrix: channel 4's sensor and decimal point saved when the screen closes, the output grid's alarm 1 of channel 8, channel 4 pasted to all.</summary>
    <Fact>
    Public Sub EthChannelSavedOnCloseOutputsAndPasteToAll()
        DM310Tests.NewFile("XM210ETH/V1")
        Try
            Dim ex As frmXM210ETHExplorer = MyProject.Forms.frmXM210ETHExplorer
            Dim cfg As TreeNode = Node(ex.trwXM210ETHConfig, "nCConfig")
            ex.trwXM210ETHConfig.SelectedNode = cfg.Nodes(3)
            Ui.Pump()
            Dim f As frmXM210ETHAlarmeConfig = MyProject.Forms.frmXM210ETHAlarmeConfig
            f.cmbTipoSensor.SelectedIndex = 2
            f.cmbPontoDecimal.SelectedIndex = 2
            f.Close()
            Assert.Equal({2, 2}, {CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210ETH_Config WHERE IndexCanal = 4")), CInt(DM310Tests.TrabValue("SELECT PDecimal FROM XM210ETH_Config WHERE IndexCanal = 4"))})
            ex.trwXM210ETHConfig.SelectedNode = Node(ex.trwXM210ETHConfig, "nAlarmeSaida")
            Ui.Pump()
            MyProject.Forms.frmXM210ETHAlarmeConfig.dgViewSaida.Rows(7).Cells(1).Value = GetStrings(90 + gintLanguage)
            Assert.Equal(1, CInt(DM310Tests.TrabValue("SELECT Alarme_1 FROM XM210ETH_Config WHERE IndexCanal = 8")))
            ex.trwXM210ETHConfig.SelectedNode = cfg.Nodes(3)
            Ui.Pump()
            ex.MnuCopiar.PerformClick()
            Ui.WithDialogs(Sub() ex.MnuColarTodos.PerformClick())
            Assert.Equal(16, CInt(DM310Tests.TrabValue("SELECT COUNT(*) FROM XM210ETH_Config WHERE TipoSensor = 2 AND PDecimal = 2")))
        Finally
            DM310Tests.CloseFile()
        End Try
    End Sub
End Class
