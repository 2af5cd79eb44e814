Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

<Collection("Program")>
Public Class I200Tests
    ''' <summary>Edits made offline go to I200_Config on leaving the Config node (a setpoint typed with a decimal comma under a comma culture keeps its fraction); File › Save As keeps them.</summary>
    <Fact>
    Public Sub ConfigEditsGoToTrabAndSavedFile()
        Said.Clear()
        NewFile(10)
        SelectNode("nCConfig")
        Dim c = MyProject.Forms.frmI200_Config
        c.nUpDowIndMax.Value = 500 : c.nUpDowIndMin.Value = -20 : c.cmbTipoSensor.SelectedIndex = 2
        Dim ci = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            c.txtTotSP_Al1.Text = "1,5"
            SelectNode("nVizualizarStatus")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ci
        End Try
        Assert.Empty(Said)
        Assert.Equal(16320, Cfg("I200_Config", "SPT1_W1")) ' 1.5 as a float is &H3FC00000
        Assert.Equal(500, Cfg("I200_Config", "IH01"))
        Assert.Equal(65516, Cfg("I200_Config", "IL01"))
        Assert.Equal(2, Cfg("I200_Config", "TS01"))
        Dim f = Path.GetFullPath("i200a.lannetor")
        File.Delete(f)
        SaveAs(f)
        Assert.Equal(500, Cfg("I200_Config", "IH01", file:=f))
        CloseFile()
    End Sub

    ''' <summary>Two decimals and back to none rescale the root-extraction limit there and back, so RQ_LIM_H keeps its value; at three decimals a linearization output of 10 stays (outputs may go to ±30).</summary>
    <Fact>
    Public Sub DecimalPointChangeRescalesRootLimit()
        NewFile(10)
        SelectNode("nCConfig")
        Dim c = MyProject.Forms.frmI200_Config
        c.nUDLimiteHi.Value = 50
        c.cmbPontoDecimal.SelectedIndex = 2
        Assert.Equal(0.5D, c.nUDLimiteHi.Value)
        c.cmbPontoDecimal.SelectedIndex = 0
        SelectNode("nVizualizarStatus")
        Assert.Equal(50, Cfg("I200_Config", "RQ_LIM_H"))
        SelectNode("nCConfig")
        c = MyProject.Forms.frmI200_Config
        c.dgViewLin.Rows(1).Cells(2).Value = 10 ' LIN_OUT_01
        Dlg(Sub() c.cmbPontoDecimal.SelectedIndex = 3)
        Assert.Equal(10.0, CDbl(c.dgViewLin.Rows(1).Cells(2).Value))
        CloseFile()
    End Sub

    ''' <summary>Download sends the edited config (a negative one as its 16-bit word) to the instrument; frmI200_Dwl_Up "Upload" reads a changed register back into I200_Config.</summary>
    <Fact>
    Public Sub DownloadThenUpload()
        Said.Clear()
        Using New Instrument(10)
            NewFile(10)
            MyProject.Forms.frmI200_Config.nUpDowIndMax.Value = 700 : MyProject.Forms.frmI200_Config.nUpDowIndMin.Value = -20
            SelectNode("nMonitoringModbus")
            Online(download:=True)
            Assert.Equal(700, Regs(11)(0))
            Assert.Equal(65516, Regs(CInt(Cfg("I200_Modbus", "IL01", "Offset")))(0))
            Regs(11, v:=321)
            Dlg(Sub() MyProject.Forms.frmI200_Dwl_Up.Show())
            Dlg(Sub() MyProject.Forms.frmI200_Dwl_Up.cmdUpload.PerformClick())
            RunQueue()
            Assert.Equal(321, Cfg("I200_Config", "IH01"))
            CloseFile()
        End Using
    End Sub

    ''' <summary>Force and reset of relay 1 and 2 write R101; offline the buttons queue nothing.</summary>
    <Fact>
    Public Sub RelaysForceAndReset()
        Said.Clear()
        Using New Instrument(10)
            NewFile(10)
            Dim st = MyProject.Forms.frmI200_MonitoraStatus
            st.Show()
            Dim n = If(gAsyncCmmdSend Is Nothing, -1, UBound(gAsyncCmmdSend))
            st.cmdForceRele1.PerformClick()
            Assert.Equal(n, If(gAsyncCmmdSend Is Nothing, -1, UBound(gAsyncCmmdSend)))
            st.Close()
            Online(download:=True)
            SelectNode("nVizualizarStatus")
            RunQueue()
            st = MyProject.Forms.frmI200_MonitoraStatus
            Dim r As New List(Of Integer)
            For Each b In {st.cmdForceRele1, st.cmdForceRele2, st.cmdResetRele1, st.cmdResetRele2}
                b.PerformClick()
                RunQueue()
                r.Add(Regs(7)(0))
            Next
            Assert.Equal({4, 8, 1, 2}, r.ToArray())
            CloseFile()
        End Using
    End Sub

    ''' <summary>Clicks a calibration screen's "Gerenciador"; returns the name of the modal form it opened.</summary>
    Friend Shared Function Manager(ByVal b As Button) As String
        Dim n As String = ""
        Ui.WithDialogs(Sub() b.PerformClick(), answer:=Sub(f)
                                                          n = f.Name
                                                          f.DialogResult = DialogResult.Cancel
                                                      End Sub)
        Return n
    End Function

    ''' <summary>Calibration: a wrong password keeps the commands hidden; a registered user gets them; the 10 V span shows the instrument's AD; serial number written and read back; an empty analog-output zero is refused, a typed one is sent; Gerenciador opens the user manager.</summary>
    <Fact>
    Public Sub CalibrationLoginAndSerial()
        Said.Clear()
        ModelJobs.Calibration(Of frmI200_Calibracao)(10, "I200/V1", Sub(c)
            Logins(c)
            Regs(&HCA10, v:=100) : Regs(&HCA11, v:=58000)
            Click(c.cmdSpan10V)
            RunQueue()
            Assert.Equal("58000", c.txtSpanAD10V.Text)
            c.nUDSerial.Value = 4321
            c.tabCalibracao.SelectedTab = c.TabTrocaSerial
            Dlg(Sub() c.cmdEnviarSerial.PerformClick())
            RunQueue()
            c.nUDSerial.Value = 0
            Dlg(Sub() c.cmdLerSerial.PerformClick())
            RunQueue()
            Assert.Equal(4321D, c.nUDSerial.Value)
            c.txtZeroSaidaAna.Text = ""
            Click(c.cmdZeroSaidaAnalogica)
            Assert.Contains(GetStrings(250 + gintLanguage), Said)
            c.txtZeroSaidaAna.Text = "1000"
            Click(c.cmdZeroSaidaAnalogica)
            RunQueue()
            Assert.Equal(1000, Regs(&HCA28)(0))
            Assert.Equal("frmADLogger", Manager(c.btnADLogger))
        End Sub)
    End Sub

    ''' <summary>"Limpar" writes TOT_CTRL with the clear bit into the instrument; offline it sends nothing.</summary>
    <Fact>
    Public Sub LimparClearsTotaliser()
        Said.Clear()
        Using New Instrument(10)
            NewFile(10)
            Dim c = MyProject.Forms.frmI200_Config
            Click(c.cmdLimparTot)
            Assert.Equal(0.0, Cfg("I200_Config", "TOT_CTRL"))
            Online(download:=True)
            c = MyProject.Forms.frmI200_Config
            c.optLigaTot.Checked = True : c.optAtuaTecDesab.Checked = True
            Click(c.cmdLimparTot)
            RunQueue()
            Assert.Equal(7, Regs(35)(0))
            Assert.Equal(7.0, Cfg("I200_Config", "TOT_CTRL"))
            CloseFile()
        End Using
    End Sub

    ''' <summary>The workspace opens status, Modbus monitor and chart offline, frmOnline for communication offline and frmI200_Dwl_Up online.</summary>
    <Fact>
    Public Sub WorkspaceOpensScreens()
        Said.Clear()
        Using New Instrument(10)
            NewFile(10)
            For Each n In {"nVizualizarStatus", "nMonitoringModbus", "nGrafico", "nCommunication"}
                SelectNode(n)
            Next
            Dim open = Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name).ToList()
            Assert.Contains("Procurar", Said) ' frmOnline, offline
            For Each n In {"frmI200_MonitoraStatus", "frmmonitoracao", "frmI200_Chart"}
                Assert.Contains(n, open)
            Next
            Online(download:=True)
            SelectNode("nGrafico")
            SelectNode("nCommunication")
            Dlg(Sub() Ui.Pump(500))
            Assert.True(MyProject.Forms.frmI200_Dwl_Up.Visible)
            CloseFile()
        End Using
    End Sub

    ''' <summary>"Resetar eixos" sets the Y axis to the history's range; "Salvar figura" writes the JPEG named in its dialog.</summary>
    Friend Shared Sub Chart(ByVal ch As Form, ByVal max As Double)
        Dim b = Function(n As String) CType(ch.Controls.Find(n, True)(0), Button)
        Click(b("ResetAxesButton"))
        Dim c = CType(ch.Controls.Find("chartControl", True)(0), Nevron.Chart.WinForm.NChartControl)
        Assert.Equal(max, c.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY).ViewRange.End)
        Dim jpg = Path.GetFullPath(ch.Name & ".jpg")
        File.Delete(jpg)
        Ui.WithDialogs(Sub() b("cmdSaveChart").PerformClick(), answer:=FileAnswer(jpg))
        Assert.True(New FileInfo(jpg).Length > 0)
        File.Delete(jpg) ' see FileAnswer
    End Sub

    ''' <summary>Trend: "Iniciar" offline is refused; with a new history file online the polling appends points to I200_Grafico; "Parar" stops.</summary>
    <Fact>
    Public Sub ChartWritesHistoryWhileStarted()
        Said.Clear()
        Using New Instrument(10)
            NewFile(10)
            SelectNode("nGrafico")
            Dim ch = MyProject.Forms.frmI200_Chart
            Dlg(Sub() ch.cmdIniciar.PerformClick())
            Assert.Equal(0, gintOnLineStatus And gcstOLTrendState)
            Online(download:=True)
            Regs(0, v:=1234)
            SelectNode("nMonitoringModbus")
            SelectNode("nGrafico")
            Dim t = Trend(MyProject.Forms.frmI200_Chart, Path.GetFullPath("i200a.his"), "I200_Grafico", "EAI1")
            Assert.True(t(0) > 0)
            Assert.Equal(1234.0, t(1))
            Assert.DoesNotContain("Error internal!", Said)
            Assert.Equal(0, gintOnLineStatus And gcstOLTrendState)
            Chart(MyProject.Forms.frmI200_Chart, 1234.0)
            TwoDaysShowFortyEightHours(ch)
            CloseFile()
        End Using
    End Sub
    ''' <summary>After a download, Tools › Online › Upload with no file open reads the instrument's changed register into a new I200 workspace.</summary>
    <Fact>
    Public Sub OnlineUploadReadsConfig()
        Said.Clear()
        ModelJobs.UploadNew(10, "I200/V1", "I200", "IH01", 612)
    End Sub
End Class
