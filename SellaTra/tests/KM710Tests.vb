Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

<Collection("Program")>
Public Class KM710Tests
    ''' <summary>frmKM710_ConfigR "Sair" writes its fields into KM710_Config (relay "OU" with no box ticked keeps the stored FRA, not the SEG value); File › Save As keeps them.</summary>
    <Fact>
    Public Sub ConfigSairWritesTrabAndSavedFile()
        Said.Clear()
        NewFile(11)
        SelectNode("nCConfig")
        Dim c = MyProject.Forms.frmKM710_ConfigR
        c.nUpDowEnIndMax.Value = 800 : c.nUpDowEnIndMin.Value = -50
        Dim fra = Cfg("KM710_Config", "FRA")
        c.nUDValorSeg.Value = 7 : c.optReleSaidaOU.Checked = True
        For Each b In {c.chkSaidaRele_EntDig, c.chkReleSaida_ValSeg, c.chkReleSaida_ModManual, c.chkReleSaida_VSetPoint}
            b.Checked = False
        Next
        Dlg(Sub() c.cmdSair.PerformClick())
        Assert.Equal(800, Cfg("KM710_Config", "IHCI"))
        Assert.Equal(fra, Cfg("KM710_Config", "FRA"))
        Assert.Equal(65486, Cfg("KM710_Config", "ILCI"))
        Dim f = Path.GetFullPath("km710a.lannetor")
        File.Delete(f)
        SaveAs(f)
        Assert.Equal(800, Cfg("KM710_Config", "IHCI", file:=f))
        CloseFile()
    End Sub

    ''' <summary>Download sends the config; on frmKM710_ConfigR manual mode and the analog-output value reach the instrument and "Upload" reads a changed register back.</summary>
    <Fact>
    Public Sub DownloadDirectCommandsAndUpload()
        Said.Clear()
        Using New Instrument(11)
            NewFile(11)
            SelectNode("nCConfig")
            Dim c = MyProject.Forms.frmKM710_ConfigR
            c.nUpDowEnIndMax.Value = 900
            Dlg(Sub() c.cmdSair.PerformClick())
            Online(download:=True)
            Assert.Equal(900, Regs(15)(0))
            SelectNode("nVizualizarStatus")
            SelectNode("nCConfig")
            RunQueue()
            c = MyProject.Forms.frmKM710_ConfigR
            c.optManual.Checked = True
            Click(c.cmdSendCmdAutoManual)
            RunQueue()
            Regs(3, v:=1) ' the instrument reports manual mode in STA; "Upload" reads it and enables the output group
            Regs(15, v:=444)
            Click(c.cmdAtualizaConfig)
            RunQueue()
            Assert.Equal(444, Cfg("KM710_Config", "IHCI"))
            c.nUDValorSaidaAnalogica.Value = 250
            Click(c.cmdEnviarVSaiAna)
            RunQueue()
            Assert.Equal({250, 1}, Regs(30, 2))
            CloseFile()
        End Using
    End Sub

    ''' <summary>SET and RESET write REL into KM710_Config and the instrument; offline they do nothing.</summary>
    <Fact>
    Public Sub StatusSetAndResetRelay()
        Said.Clear()
        Using New Instrument(11)
            NewFile(11)
            SelectNode("nVizualizarStatus")
            Dim st = MyProject.Forms.frmKM710_MonitoraStatus
            Click(st.cmdSetRele)
            Assert.Equal(0.0, Cfg("KM710_Config", "REL"))
            Online(download:=True)
            SelectNode("nVizualizarStatus")
            RunQueue()
            st = MyProject.Forms.frmKM710_MonitoraStatus
            Click(st.cmdSetRele)
            RunQueue()
            Assert.Equal(1, Regs(9)(0))
            Assert.Equal(1.0, Cfg("KM710_Config", "REL"))
            Click(st.cmdResetRele)
            RunQueue()
            Assert.Equal(0, Regs(9)(0))
            CloseFile()
        End Using
    End Sub

    ''' <summary>Calibration: a wrong password keeps the steps hidden; "Span 5V" shows the instrument's reading (4.95 V, at the border, is accepted); serial number written and read back; voltage and current output steps sent; Gerenciador opens the user manager.</summary>
    <Fact>
    Public Sub CalibrationSpan5VAndSerial()
        Said.Clear()
        ModelJobs.Calibration(Of frmKM710_Calibracao)(11, "KM710/V1", Sub(c)
            Logins(c)
            Regs(&HCA04, v:=500) : Regs(&HCA05, v:=1234)
            Click(c.cmdSpan5V)
            RunQueue()
            Assert.Equal("5", c.txtSpan5V.Text)
            Regs(&HCA04, v:=495)
            Click(c.cmdSpan5V)
            RunQueue()
            Assert.Equal(DefColorOK, c.txtSpan5V.BackColor)
            c.nUDSerial.Value = 2468
            Click(c.cmdEnviarSerial)
            RunQueue()
            c.nUDSerial.Value = 0
            Click(c.cmdLerSerial)
            RunQueue()
            Assert.Equal(2468D, c.nUDSerial.Value)
            Click(c.cmdCalibrarSaidaTensao)
            Click(c.cmdCaliSaidaCorrente)
            RunQueue()
            Assert.Equal({256, 256}, {Regs(&HCA0E)(0), Regs(&HCA10)(0)})
            Assert.Equal("frmADLogger", I200Tests.Manager(c.btnADLogger))
        End Sub)
    End Sub

    ''' <summary>The workspace opens its screens offline; "KM Virtual" online shows the display the polling reads (menu index 2100: DIS).</summary>
    <Fact>
    Public Sub WorkspaceAndVirtualPanel()
        Said.Clear()
        Using New Instrument(11)
            NewFile(11)
            For Each n In {"nMonitoringModbus", "nGrafico", "nKMVirtual"}
                SelectNode(n)
            Next
            Dim open = Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name).ToList()
            Assert.Contains("frmmonitoracao", open)
            Assert.Contains("frmKM710_Chart", open)
            MyProject.Forms.frmKM710_Config.Close()
            Regs(6, v:=2100)
            Online(download:=True)
            SelectNode("nMonitoringModbus")
            SelectNode("nKMVirtual")
            Dlg(Sub() Ui.Pump(2500))
            Assert.Equal("DIS", MyProject.Forms.frmKM710_Config.lblDisplay.Text)
            CloseFile()
        End Using
    End Sub

    ''' <summary>Trend: "Iniciar" offline is refused; with a new history file online the polling appends points to KM710_Grafico; "Parar" stops; "Salvar figura" writes the JPEG named in its dialog.</summary>
    <Fact>
    Public Sub ChartWritesHistoryWhileStarted()
        Said.Clear()
        Using New Instrument(11)
            NewFile(11)
            SelectNode("nGrafico")
            Dlg(Sub() MyProject.Forms.frmKM710_Chart.cmdIniciar.PerformClick())
            Assert.Equal(0, gintOnLineStatus And gcstOLTrendState)
            Online(download:=True)
            Regs(0, v:=321)
            SelectNode("nMonitoringModbus")
            SelectNode("nGrafico")
            Dim t = Trend(MyProject.Forms.frmKM710_Chart, Path.GetFullPath("km710a.his"), "KM710_Grafico", "Entrada")
            Assert.True(t(0) > 0)
            Assert.Equal(321.0, t(1))
            Assert.Equal(0, gintOnLineStatus And gcstOLTrendState)
            Dim jpg = Path.GetFullPath("km710.jpg")
            File.Delete(jpg)
            Ui.WithDialogs(Sub() CType(MyProject.Forms.frmKM710_Chart.Controls.Find("cmdSaveChart", True)(0), Button).PerformClick(), answer:=FileAnswer(jpg))
            Assert.True(New FileInfo(jpg).Length > 0)
            File.Delete(jpg) ' see FileAnswer
            TwoDaysShowFortyEightHours(MyProject.Forms.frmKM710_Chart)
            Assert.Equal(1, MDBFunInt_UpdateHistoricoKM710()) ' one history row in Trab's KM710_Grafico
            Assert.True(IsDate(Trab("SELECT Date_Time FROM KM710_Grafico")))
            CloseFile()
        End Using
    End Sub

    ''' <summary>Workspace "Comunicação" online opens frmKM710_Dwl_Up: "Download" sends the edited config, "Upload" reads a changed register into KM710_Config, and the set point and hysteresis it shows go back unchanged; offline it opens frmOnline instead.</summary>
    <Fact>
    Public Sub DwlUpDownloadAndUpload()
        Said.Clear()
        Using New Instrument(11)
            NewFile(11)
            Dlg(Sub() SelectNode("nCommunication"))
            Assert.False(Application.OpenForms.OfType(Of frmKM710_Dwl_Up).Any())
            Online(download:=True)
            SelectNode("nMonitoringModbus")
            SelectNode("nCommunication")
            Dlg(Sub() Ui.Pump(800))
            Dim d = MyProject.Forms.frmKM710_Dwl_Up
            Assert.True(d.Visible)
            SelectNode("nCConfig")
            MyProject.Forms.frmKM710_ConfigR.nUpDowEnIndMax.Value = 650
            Click(d.cmdDownload)
            RunQueue()
            Assert.Equal(650, Regs(15)(0))
            Regs(15, v:=333)
            Regs(22, v:=255) : Regs(20, v:=15) ' set point 25.5 and hysteresis 1.5 (tenths), with no input decimals
            Click(d.cmdUpload)
            RunQueue()
            Assert.Equal(333.0, Cfg("KM710_Config", "IHCI"))
            SelectNode("nMonitoringModbus")
            SelectNode("nCConfig")
            Assert.Equal(25.5D, MyProject.Forms.frmKM710_ConfigR.nUpDowSetPoint1.Value)
            Assert.Equal(1.5D, MyProject.Forms.frmKM710_ConfigR.nUpDowHisterese1.Value)
            Click(d.cmdDownload)
            RunQueue()
            Assert.Equal(255, Regs(22)(0))
            Assert.Equal(15, Regs(20)(0))
            CloseFile()
        End Using
    End Sub
End Class
