Imports SellaTra.My

''' <summary>XM101 jobs (models 12-15), from File › New or Tools › Online › Upload.</summary>
<Collection("Program")>
Public Class XM101Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>File › New, picks the model's "Nome/Vn" in frmSelecEquip and confirms.</summary>
    Public Shared Sub NewFile(ByVal item As String)
        Ui.WithDialogs(Sub() MyProject.Forms.frmMain.mnuFileNew.PerformClick(), DialogResult.No)
        Dim f As frmSelecEquip = MyProject.Forms.frmSelecEquip
        f.comboTest.SelectedIndex = f.comboTest.FindStringExact(item)
        Ui.WithDialogs(Sub() Click(f.cmdFechar))
        Ui.Pump(300)
    End Sub

    ''' <summary>Goes offline (answering Yes) and File › Close.</summary>
    Public Shared Sub CloseFile()
        For Each s In Ui.Shown : Console.WriteLine("SHOWN " & s) : Next : Ui.Shown.Clear()
        Ui.WithDialogs(Sub()
                           If gintOnLineStatus <> 0 Then MyProject.Forms.frmMain.MnuGoOnline.PerformClick()
                           Run(Function() gintOnLineStatus = 0)
                       End Sub, DialogResult.Yes)
        Ui.WithDialogs(Sub() MyProject.Forms.frmMain.mnuFileClose.PerformClick(), DialogResult.No)
        Ui.Pump(200)
    End Sub

    ''' <summary>Tools › Online over Ethernet 127.0.0.1:502: Procurar, then Upload of the device found.</summary>
    Public Shared Sub Upload()
        gbytTipoConexao = 2
        gstrENIP = "127.0.0.1"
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

    ''' <summary>Pumps until done holds (or 5 s) and the online queue is empty.</summary>
    Public Shared Function Run(ByVal done As Func(Of Boolean)) As Boolean
        For i = 1 To 50
            Ui.Pump(100)
            If done() AndAlso (gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) < 1) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Reads (or, with v, writes) holding register a of the instrument through Modbus TCP.</summary>
    Public Shared Function Reg(ByVal a As Integer, Optional ByVal v As Integer = -1) As Integer
        Using c As New Net.Sockets.TcpClient("127.0.0.1", 502)
            Dim q As Byte() = {0, 0, 0, 0, 0, 6, gbytID, If(v < 0, 3, 6), a >> 8, a And 255, If(v < 0, 0, v >> 8), If(v < 0, 1, v And 255)}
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

    ''' <summary>Valor of a Mnemonico in a table of the work database.</summary>
    Public Shared Function Trab(ByVal table As String, ByVal mn As String, Optional ByVal db As DAO.Database = Nothing) As Double
        Dim rs = If(db, gdbTrab).OpenRecordset("SELECT Valor FROM " & table & " WHERE Mnemonico = '" & mn & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Trab = CDbl(rs.Fields("Valor").Value)
        rs.Close()
    End Function

    ''' <summary>A user's click on a button (PerformClick does nothing on a control Mono deems unselectable).</summary>
    Public Shared Sub Click(ByVal b As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
        Ui.Pump(100)
    End Sub

    <Fact>
    Public Sub WorkspaceNodesOpenScreensAndLeavingConfigSavesIt()
        ModelJobs.NewFile("XM101/V1")
        Dim ex As frmXM101_Explorer = MyProject.Forms.frmXM101_Explorer
        MyProject.Forms.frmXM101_Config.nUpDowOffSet.Value = 7
        ModelJobs.SelectNode(ex.trwXM101Config, "nVizualizarStatus", DialogResult.Cancel)
        Assert.Equal(7, Trab("XM101_Config", "OF01"))
        ModelJobs.SelectNode(ex.trwXM101Config, "nMultimetro", DialogResult.Cancel)
        ModelJobs.SelectNode(ex.trwXM101Config, "nGrafico", DialogResult.Cancel)
        For Each n In {"frmXM101_MonitoraStatus", "frmXM101_MonitPot", "frmXM101_Chart"}
            Assert.True(MGE_CheckIsFormOpened(n), n)
        Next
        ModelRun.CloseFile()
    End Sub

    <Fact>
    Public Sub ConfigFecharWritesTrabAndSaveKeepsItInTheFile()
        ModelJobs.NewFile("XM101/V2")
        Dim cfg As frmXM101_Config = MyProject.Forms.frmXM101_Config
        cfg.cmbPontoDecimal.SelectedIndex = 1
        Dim v = Decimal.Floor(cfg.nUpDowIndMax.Maximum / 3)
        cfg.nUpDowIndMax.Value = v
        Click(cfg.cmdfechar)
        Assert.Equal(CDbl(v), Trab("XM101_Config", "IH01"))
        Assert.Equal(1, Trab("XM101_Config", "PD01"))
        Dim file As String = Path.GetFullPath("xm101-saved.mdb")
        IO.File.WriteAllText(file, "")
        gobjFileStatus.FileSaved = True
        gobjFileStatus.FilePath = file
        Ui.WithDialogs(Sub() MyProject.Forms.frmMain._tbToolBar_Save.PerformClick())
        Dim db = DAODBEngine_definst.OpenDatabase(file)
        Assert.Equal(CDbl(v), Trab("XM101_Config", "IH01", db))
        db.Close()
        ModelRun.CloseFile()
    End Sub

    <Fact>
    Public Sub DownloadSendsConfigAndUploadReadsItBack()
        Using New Instrument(13)
            ModelJobs.NewFile("XM101/V2")
            ModelJobs.Regs(15, v:=450)
            ModelJobs.Online()
            Assert.Equal(450.0, Trab("XM101_Config", "IH01"))
            MyProject.Forms.frmXM101_Config.nUpDowIndMax.Value = 600
            ModelJobs.SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nCommunication")
            Click(MyProject.Forms.frmXM101_Dwl_Up.cmdDownload)
            ModelJobs.RunQueue()
            Assert.Equal(600, ModelJobs.Regs(15)(0))
            ModelJobs.Regs(15, v:=321)
            Click(MyProject.Forms.frmXM101_Dwl_Up.cmdUpload)
            ModelJobs.RunQueue()
            Assert.Equal(321.0, Trab("XM101_Config", "IH01"))
            ModelRun.CloseFile()
        End Using
    End Sub

    <Fact>
    Public Sub RelaySetAndResetWriteR101AndNothingWhileOffline()
        Using New Instrument(12)
            ModelJobs.NewFile("XM101/V1")
            ModelJobs.Online()
            ModelJobs.SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nVizualizarStatus")
            ModelJobs.RunQueue()
            Dim st As frmXM101_MonitoraStatus = MyProject.Forms.frmXM101_MonitoraStatus
            Click(st.cmdSetRele)
            ModelJobs.RunQueue()
            Assert.Equal(2, ModelJobs.Regs(11)(0))
            Click(st.cmdResetRele)
            ModelJobs.RunQueue()
            Assert.Equal(1, ModelJobs.Regs(11)(0))
            ModelRun.CloseFile()
            Dim q = UBound(gAsyncCmmdSend)
            st = MyProject.Forms.frmXM101_MonitoraStatus
            st.Show()
            Click(st.cmdSetRele)
            Assert.Equal(q, UBound(gAsyncCmmdSend))
            st.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MultimeterShowsReadingsAndScaleAdjustSetsLimits()
        Using New Instrument(13) ' models 14 and 15 have no multimeter
            ModelJobs.NewFile("XM101/V2")
            ModelJobs.Regs(2, v:=123)
            ModelJobs.Online()
            ModelJobs.SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nMultimetro")
            Dim m As frmXM101_MonitPot = MyProject.Forms.frmXM101_MonitPot
            Click(m.cmdLiga)
            Dim meter = Function() DirectCast(m.VbWidgetIac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter)
            Dim needle = DirectCast(meter().NeedleList.Item(0), GraphicsServer.GSNet.Widgets.NeedleBase)
            Assert.True(Run(Function() needle.Value = 123))
            Click(m.cmdLiga)
            Click(m.cmdConfigEscala)
            Dim a As frmXM101_AjustEscalaMeter = MyProject.Forms.frmXM101_AjustEscalaMeter
            a.nUDCorrenteMax.Value = 50
            Click(a.cmdAtualizar)
            Assert.Equal(50, meter().ScaleValueMax)
            a.Close()
            ModelRun.CloseFile()
        End Using
    End Sub

    <Fact>
    Public Sub CalibrationZeroTrocaAndSerialAfterGerenciadorLogin()
        Using New Instrument(12)
            ModelJobs.NewFile("XM101/V1")
            ModelJobs.Online()
            MyProject.Forms.frmMain.MnuCalibracao.PerformClick()
            Dim c As frmXM101_Calibracao = MyProject.Forms.frmXM101_Calibracao
            DM310Tests.CalibrationLogin(c.btnADLogger, c.txtUsuario, c.txtSenha, c.btnLogin)
            Assert.True(c.gbCalibracao.Visible)
            ModelJobs.Regs(&HCA03, v:=65486) ' the 10 V zero AD the instrument reports (-50)
            ModelJobs.Regs(&HCA05, v:=30)
            Click(c.cmdZero)
            ModelJobs.RunQueue()
            Assert.Equal({"-50", "30"}, {c.txtZero10V.Text, c.txtZero5V.Text})
            c.optXM101_BI.Checked = True
            Click(c.cmdSendCmdTrocaXM101)
            ModelJobs.RunQueue()
            Assert.Equal(14 * 256, ModelJobs.Regs(&HCA33)(0)) ' subcode 25 with 0, 0, 14: the BI code in the instrument
            c.nUDSerial.Value = 2345
            Click(c.cmdEnviarSerial)
            ModelJobs.RunQueue()
            c.nUDSerial.Value = 0
            Click(c.cmdLerSerial)
            ModelJobs.RunQueue()
            Assert.Equal(2345D, c.nUDSerial.Value)
            c.Close()
            ModelRun.CloseFile()
        End Using
    End Sub

    <Fact>
    Public Sub TrendStartWithHistoryFileAppendsPointsUntilStop()
        Dim his = Path.Combine(Directory.CreateDirectory(gstrAppPath & "Working").FullName, "XM101.his")
        If File.Exists(his) Then File.Delete(his)
        Using New Instrument(15)
            ModelJobs.NewFile("XM101/V4")
            ModelJobs.Online()
            ModelJobs.SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nGrafico")
            ModelJobs.RunQueue()
            Dim c As frmXM101_Chart = MyProject.Forms.frmXM101_Chart
            Click(c.cmdHistorico)
            Ui.WithDialogs(Sub() MyProject.Forms.frmHistorico.cmdNovo.PerformClick(), answer:=ModelJobs.FileAnswer("XM101.his"))
            MyProject.Forms.frmHistorico.Close()
            Ui.WithDialogs(Sub()
                               Click(c.cmdIniciar)
                               Ui.Pump(3000)
                           End Sub, answer:=AddressOf ModelJobs.Answer)
            Click(c.cmdParar)
            Dim n = Points(his)
            Ui.WithDialogs(Sub() Ui.Pump(1500), answer:=AddressOf ModelJobs.Answer)
            Assert.True(n > 0 AndAlso n = Points(his), n & " " & String.Join("|", ModelJobs.Said))
            c.Close()
            ModelRun.CloseFile()
        End Using
    End Sub

    Private Shared Function Points(ByVal his As String) As Integer
        Dim db = DAODBEngine_definst.OpenDatabase(his)
        Dim r = db.OpenRecordset("SELECT COUNT(*) FROM XM101_Grafico", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Points = CInt(r.Fields(0).Value)
        r.Close() : db.Close()
    End Function

    <Fact>
    Public Sub Span10VAndAnalogOutputSpanS1S2ShowCalibRegistersInGrid()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Using New Instrument(12)
            ModelJobs.NewFile("XM101/V1")
            ModelJobs.Online()
            MyProject.Forms.frmMain.MnuCalibracao.PerformClick()
            Dim c As frmXM101_Calibracao = MyProject.Forms.frmXM101_Calibracao
            DM310Tests.CalibrationLogin(c.btnADLogger, c.txtUsuario, c.txtSenha, c.btnLogin)
            ModelJobs.Regs(&HCA0E, v:=1000) ' the 10 V span reading (hundredths) and its AD
            ModelJobs.Regs(&HCA0F, v:=61000)
            Click(c.cmdSpan10V)
            ModelJobs.RunQueue()
            Assert.Equal({"10", "61000"}, {c.txtSpan10V.Text, c.txtSpanAD10V.Text})
            Dim g = c.dgCalibSaidas
            For Each b In {c.cmdSpanS1AnaTensao, c.cmdSpanS2AnaCorrente}
                Click(b)
                Assert.Equal(64, gintOnLineStatus And 64)
                Ui.Pump(2000)
                Dim s = If(b Is c.cmdSpanS1AnaTensao, "S1_Tensão", "S2_Corrente")
                Assert.True(Run(Function() g.Rows.Count > 0 AndAlso CStr(g.Rows(0).Cells(2).Value) = s), s)
            Next
            c.Close()
            GC.Collect() : GC.WaitForPendingFinalizers()
            Assert.Equal(0, gintOnLineStatus And 64)
            ModelRun.CloseFile()
        End Using
    End Sub

    <Fact>
    Public Sub WorkspaceModbusMonitorOfflineCommunicationAndAnimationNodes()
        ModelJobs.NewFile("XM101/V3")
        Dim tv = MyProject.Forms.frmXM101_Explorer.trwXM101Config
        ModelJobs.SelectNode(tv, "nMonitoringModbus", DialogResult.Cancel)
        Assert.True(MGE_CheckIsFormOpened("frmmonitoracao"))
        Dim s = ModelJobs.SelectNode(tv, "nCommunication", DialogResult.Cancel)
        Assert.Single(s) ' frmOnline, as offline
        Assert.False(MGE_CheckIsFormOpened("frmXM101_Dwl_Up"))
        ModelJobs.SelectNode(tv, "nAnimation", DialogResult.Cancel)
        Assert.True(MyProject.Forms.frmXM101_Explorer.MnuNovo.Enabled)
        ModelRun.CloseFile()
    End Sub

    <Fact>
    Public Sub StatusReadShowsAlarmAndSetResetUntilStopped()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Using New Instrument(13)
            ModelJobs.NewFile("XM101/V2")
            ModelJobs.Online()
            ModelJobs.SelectNode(MyProject.Forms.frmXM101_Explorer.trwXM101Config, "nVizualizarStatus")
            ModelJobs.RunQueue()
            Dim st As frmXM101_MonitoraStatus = MyProject.Forms.frmXM101_MonitoraStatus
            ModelJobs.Regs(MDBFunInt_GetOffsetXM101("MSA1"), v:=2)
            ModelJobs.Regs(MDBFunInt_GetOffsetXM101("SR01"), v:=1)
            Click(st.cmdLeitura)
            Assert.Equal(32, gintOnLineStatus And 32)
            Assert.True(Run(Function() st.lblStatusAlarme2.Text = "Ativado" AndAlso st.lblSetReset.Text = "Set"), st.lblStatusAlarme2.Text & st.lblSetReset.Text)
            Assert.Equal("Desativado", st.lblStatusAlarme1.Text)
            Click(st.cmdLeitura)
            Assert.Equal(0, gintOnLineStatus And 32)
            ModelRun.CloseFile()
        End Using
    End Sub

    <Fact>
    Public Sub ConfigAlarmsAndRetransmissionGoToTrab()
        ModelJobs.NewFile("XM101/V2")
        Dim cfg As frmXM101_Config = MyProject.Forms.frmXM101_Config
        Dim sp = cfg.nUpDowSetPoint1.Maximum ' the indication range bounds the setpoint
        cfg.nUpDowSetPoint1.Value = sp : cfg.nUpDowHisterese2.Value = 3 : cfg.nUpDwnLHighS1.Value = -5
        cfg.cmbTRFaixaS1.SelectedIndex = 1 : cfg.cmbTRReferenciaS1.SelectedIndex = 1
        cfg.cmbTRFaixaS2.SelectedIndex = 0 : cfg.cmbTRReferenciaS2.SelectedIndex = 1
        Click(cfg.cmdfechar)
        Assert.Equal({CDbl(sp), 3, 65531, 3 Or 16}, {"S101", "H201", "RM01", "TR01"}.Select(Function(m) Trab("XM101_Config", m)).ToArray())
        ModelRun.CloseFile()
    End Sub
End Class
