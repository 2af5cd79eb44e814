Imports SellaTra.My

''' <summary>DM310 (models 1, 5, 6) jobs from File › New: configuration, calibration, trend, alarm monitor.</summary>
<Collection("Program")>
Public Class DM310Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>File › New, picks "name/Vn" in frmSelecEquip and confirms.</summary>
    Public Shared Sub NewFile(ByVal item As String)
        Dim main As frmMain = MyProject.Forms.frmMain
        Ui.WithDialogs(Sub() main.mnuFileNew.PerformClick(), DialogResult.No)
        Ui.Pump()
        Dim sel As frmSelecEquip = MyProject.Forms.frmSelecEquip
        sel.lUESelectDevice.EditValue = item
        Ui.WithDialogs(Sub() sel.cmdFechar.PerformClick())
        Ui.Pump()
    End Sub

    Public Shared Sub CloseFile()
        Ui.WithDialogs(Sub() MyProject.Forms.frmMain.mnuFileClose.PerformClick(), DialogResult.No)
        Ui.Pump()
    End Sub

    Public Shared Function TrabValue(ByVal sql As String) As Object
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim v As Object = If(rs.EOF, Nothing, rs.Fields(0).Value)
        rs.Close()
        Return v
    End Function

    <Fact>
    Public Sub ConfigEditsChannelsAndPastesToAllIntoTrab()
        NewFile("DM310/V1")
        Try
            Dim f As frmConfigDM310 = MyProject.Forms.frmConfigDM310
            Ui.Pump()
            f.tabConfig.SelectedIndex = 1
            Assert.Equal(2, f.tabConfig.SelectedItem.Index)
            f.cmbPontoDecimal.SelectedIndex = 1
            f.nUpDowOffSet.Value = 7
            f.tabConfig.SelectedIndex = 2
            f.nUpDowOffSet.Value = 3
            f.tabConfig.SelectedIndex = 1
            f.CopiarToolStripMenuItem.PerformClick()
            f.tabConfig.SelectedIndex = 4
            f.ColarToolStripMenuItem.PerformClick()
            f.Sub_AtualizaArrayEDataBaseDM310()
            Assert.Equal(7.0, CDbl(TrabValue("SELECT Offset FROM DM310_Config WHERE IndexCanal = 5")))
            Assert.Equal(3.0, CDbl(TrabValue("SELECT Offset FROM DM310_Config WHERE IndexCanal = 3")))
            f.ColarTodosToolStripMenuItem.PerformClick()
            f.Sub_AtualizaArrayEDataBaseDM310()
            Assert.Equal(10, CInt(TrabValue("SELECT COUNT(*) FROM DM310_Config WHERE Offset = 7 AND PDecimal = 1")))
        Finally
            CloseFile()
        End Try
    End Sub

    <Fact>
    Public Sub UploadAndOkDownloadWithInstrument()
        Using d As New Instrument(1)
            XM210Tests.Reg(XM210Tests.Addr("DM310_Modbus", "OF02"), 12)
            NewFile("DM310/V1")
            Try
                XM210Tests.Upload()
                XM210Tests.RunQueue()
                Assert.Equal(1, gintOnLineStatus And 1)
                Assert.Equal(12.0, CDbl(TrabValue("SELECT Offset FROM DM310_Config WHERE IndexCanal = 2")))
                Dim f As frmConfigDM310 = MyProject.Forms.frmConfigDM310
                f.tabConfig.SelectedIndex = 3
                f.nUpDowOffSet.Value = 9
                Ui.WithDialogs(Sub() f.cmdDownload.PerformClick(), DialogResult.Yes)
                Ui.WithDialogs(Sub() XM210Tests.RunQueue())
                Assert.Equal(9, XM210Tests.Reg(XM210Tests.Addr("DM310_Modbus", "OF04")))
                Assert.Equal(12, XM210Tests.Reg(XM210Tests.Addr("DM310_Modbus", "OF02")))
            Finally
                XM210Tests.Offline()
            End Try
        End Using
    End Sub

    ''' <summary>Registers a calibration user through frmADLogger (manager password typed as a user would), then logs in on the calibration screen.</summary>
    Public Shared Sub CalibrationLogin(ByVal adLogger As Button, ByVal user As TextBox, ByVal pw As TextBox, ByVal login As Button)
        Ui.WithDialogs(Sub() adLogger.PerformClick(), answer:=Sub(f)
                                                                  Dim a = TryCast(f, frmADLogger)
                                                                  If a Is Nothing Then f.DialogResult = DialogResult.OK : Return
                                                                  a.BeginInvoke(Sub()
                                                                                    a.txtSenhaADLogger.Text = "1921681254"
                                                                                    a.btnConfirmar.PerformClick()
                                                                                    a.txtNome.Text = "Ana" : a.txtSobrenome.Text = "Souza" : a.txtUser.Text = "ana" : a.txtSenha.Text = "k1"
                                                                                    a.btnCadastrar.PerformClick()
                                                                                    a.Close()
                                                                                End Sub)
                                                              End Sub)
        user.Text = "ana" : pw.Text = "k1"
        Ui.WithDialogs(Sub()
                           login.PerformClick()
                           XM210Tests.RunQueue()
                       End Sub)
    End Sub

    <Fact>
    Public Sub CalibrationLoginAndSerialWriteReadWithInstrument()
        Using d As New Instrument(1)
            NewFile("DM310/V1")
            Try
                XM210Tests.Upload()
                XM210Tests.RunQueue()
                P.Main.MnuCalibracao.PerformClick()
                Dim c As frmGeneralCalibration = MyProject.Forms.frmGeneralCalibration
                CalibrationLogin(c.btnADLogger, c.txtUsuario, c.txtSenha, c.btnLogin)
                Assert.True(c.gbCalibracao.Visible, String.Join(";", Ui.Shown))
                c.nUDSerial.Value = 4321
                Ui.WithDialogs(Sub()
                                   c.cmdEnviarSerial.PerformClick()
                                   XM210Tests.RunQueue()
                               End Sub)
                c.nUDSerial.Value = 0
                c.cmdLerSerial.PerformClick()
                XM210Tests.RunQueue()
                Assert.Equal(4321D, c.nUDSerial.Value)
            Finally
                If MGE_CheckIsFormOpened("frmGeneralCalibration") Then MyProject.Forms.frmGeneralCalibration.Close()
                XM210Tests.Offline()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AlarmMonitorReadsStatusAndForcesRelay()
        Using d As New Instrument(6)
            XM210Tests.Reg(XM210Tests.Addr("DM310_Modbus", "MSA1"), 5)
            NewFile("DM310/V2")
            Try
                XM210Tests.Upload()
                XM210Tests.RunQueue()
                XM210Tests.Reg(XM210Tests.Addr("DM310_Modbus", "MSA1"), 6)
                P.Main.MnuMonitAlarms.PerformClick()
                Ui.Pump(500)
                Dim m As frmMonit_Alarmes = MyProject.Forms.frmMonit_Alarmes
                m.cmdLeitura.PerformClick()
                Ui.Pump(2500)
                m.cmdLeitura.PerformClick()
                Assert.Equal(6.0, CDbl(TrabValue("SELECT Valor FROM DM310_Modbus WHERE Mnemonico = 'MSA1'")))
                Ui.WithDialogs(Sub()
                                   m.cmdForceRele1.PerformClick()
                                   XM210Tests.RunQueue()
                               End Sub)
                Assert.Equal(4, XM210Tests.Reg(XM210Tests.Addr("DM310_Modbus", "R101")))
                Ui.WithDialogs(Sub()
                                   m.cmdResetRele1.PerformClick()
                                   XM210Tests.RunQueue()
                               End Sub)
                Assert.Equal(1, XM210Tests.Reg(XM210Tests.Addr("DM310_Modbus", "R101")))
                m.Close()
            Finally
                XM210Tests.Offline()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DownloadWhileOfflineQueuesNothing()
        NewFile("DM310-16/V2")
        Try
            Assert.Equal(16, CInt(TrabValue("SELECT COUNT(*) FROM [DM310-16_Config]")))
            Dim f As frmConfigDM310 = MyProject.Forms.frmConfigDM310
            Assert.Equal(16, f.tabConfig.Tabs.Count)
            Ui.Shown.Clear()
            Ui.WithDialogs(Sub() f.cmdDownload.PerformClick())
            Assert.True(gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) = 0)
            Assert.Empty(Ui.Shown)
        Finally
            CloseFile()
        End Try
    End Sub

    <Fact>
    Public Sub CalibrationZeroShowsInputReadingsAndTrocaSendsType()
        Using d As New Instrument(5)
            Try
                ModelJobs.Online()
                P.Main.MnuCalibracao.PerformClick()
                Dim c As frmGeneralCalibration = MyProject.Forms.frmGeneralCalibration
                CalibrationLogin(c.btnADLogger, c.txtUsuario, c.txtSenha, c.btnLogin)
                ModelJobs.Regs(&HCA03, v:=65436) ' 10 V zero AD: -100
                ModelJobs.Regs(&HCA05, v:=42)
                Ui.WithDialogs(Sub()
                                   XM101Tests.Click(c.cmdZero)
                                   ModelJobs.RunQueue()
                               End Sub, answer:=AddressOf ModelJobs.Answer)
                Assert.Equal({"-100", "42"}, {c.txtZero10V.Text, c.txtZero5V.Text})
                Ui.WithDialogs(Sub() XM101Tests.Click(c.cmdResetCalib), DialogResult.No)
                Assert.Equal("-100", c.txtZero10V.Text)
                Ui.WithDialogs(Sub() XM101Tests.Click(c.cmdResetCalib), DialogResult.Yes)
                Assert.Equal("", c.txtZero10V.Text & c.txtZero5V.Text)
                c.optDM310_10.Checked = True
                XM101Tests.Click(c.cmdSendCmdTrocaDM310)
                ModelJobs.RunQueue()
                Assert.Equal(6 * 256, ModelJobs.Regs(&HCA2D)(0)) ' subcode &H16 with 0, 0, 6
            Finally
                If MGE_CheckIsFormOpened("frmGeneralCalibration") Then MyProject.Forms.frmGeneralCalibration.Close()
                ModelRun.CloseFile()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TrendAppendsPointsUntilStopThenResetAxesAndSaveFigure()
        Dim w = Directory.CreateDirectory(gstrAppPath & "Working").FullName
        Dim his = Path.Combine(w, "DM310.his"), jpg = Path.Combine(w, "dm310.jpg")
        For Each f In {his, jpg}
            If File.Exists(f) Then File.Delete(f)
        Next
        Using d As New Instrument(6)
            Try
                ModelJobs.Online()
                P.Main.mnuGrafico.PerformClick()
                ModelJobs.RunQueue()
                Dim c As frmDM310_Chart = MyProject.Forms.frmDM310_Chart
                XM101Tests.Click(c.cmdHistorico)
                Ui.WithDialogs(Sub() MyProject.Forms.frmHistorico.cmdNovo.PerformClick(), answer:=ModelJobs.FileAnswer("DM310.his"))
                MyProject.Forms.frmHistorico.Close()
                Ui.WithDialogs(Sub()
                                   XM101Tests.Click(c.cmdIniciar)
                                   Ui.Pump(3000)
                                   XM101Tests.Click(c.cmdParar)
                               End Sub, answer:=AddressOf ModelJobs.Answer)
                Dim n = Count(his)
                Ui.WithDialogs(Sub() Ui.Pump(1500), answer:=AddressOf ModelJobs.Answer)
                Assert.True(n > 0 AndAlso n = Count(his), n & " " & String.Join("|", ModelJobs.Said))
                Ui.WithDialogs(Sub() XM101Tests.Click(c.Controls.Find("ResetAxesButton", True)(0)), answer:=AddressOf ModelJobs.Answer)
                Ui.WithDialogs(Sub() XM101Tests.Click(c.Controls.Find("cmdSaveChart", True)(0)), answer:=ModelJobs.FileAnswer("dm310.jpg"))
                Ui.Pump(300)
                Assert.True(File.Exists(jpg))
                c.Close()
            Finally
                ModelRun.CloseFile()
            End Try
        End Using
    End Sub

    Private Shared Function Count(ByVal his As String) As Integer
        Dim db = DAODBEngine_definst.OpenDatabase(his)
        Dim r = db.OpenRecordset("SELECT COUNT(*) FROM DM310_Grafico", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Count = CInt(r.Fields(0).Value)
        r.Close() : db.Close()
    End Function

    <Fact>
    Public Sub CalibrationFileOpenedAndDownloadedWritesItsFrames()
        File.WriteAllLines(Path.Combine(Directory.CreateDirectory(gstrAppPath & "Working").FullName, "cal.dmc"), {"01100064000102002A", "0110006500010200C8"})
        Using d As New Instrument(1)
            Try
                ModelJobs.Online()
                P.Main.MnuCalibracao.PerformClick()
                Dim c As frmGeneralCalibration = MyProject.Forms.frmGeneralCalibration
                CalibrationLogin(c.btnADLogger, c.txtUsuario, c.txtSenha, c.btnLogin)
                Ui.WithDialogs(Sub() XM101Tests.Click(c.cmdAbrir), answer:=ModelJobs.FileAnswer("cal.dmc"))
                Ui.Pump(300)
                Assert.EndsWith("cal.dmc", c.txtPathArquivoCal.Text)
                Ui.WithDialogs(Sub()
                                   XM101Tests.Click(c.cmdDownload)
                                   ModelJobs.RunQueue()
                               End Sub, answer:=AddressOf ModelJobs.Answer)
                Assert.Equal({42, 200}, ModelJobs.Regs(100, 2))
            Finally
                If MGE_CheckIsFormOpened("frmGeneralCalibration") Then MyProject.Forms.frmGeneralCalibration.Close()
                ModelRun.CloseFile()
            End Try
        End Using
    End Sub
End Class
