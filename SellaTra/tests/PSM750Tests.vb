Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

<Collection("Program")>
Public Class PSM750Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Sub Type(ByVal t As TextBox, ByVal s As String)
        t.Focus()
        t.Text = s
    End Sub

    ''' <summary>An option typed on frmPSM750 goes to PSM750A_Config; Download sends it; the local setpoint is written to the instrument.</summary>
    <Fact>
    Public Sub OptionsDownloadAndSetpoint()
        Said.Clear()
        Using New Instrument(4)
            NewFile(4)
            Dim f = MyProject.Forms.frmPSM750
            Ui.Pump(200)
            f.txtHistereseAlarme1.Text = "7" ' kept when the next edit saves the form
            Type(f.txtRotMin, "150")
            Assert.Equal(150.0, Cfg("PSM750A_Config", "ROTMIN"))
            Assert.Equal(7.0, Reg(22))
            Online(download:=True)
            Assert.Equal(150, Regs(7)(0))
            f = MyProject.Forms.frmPSM750
            f.optManualSP.Checked = True
            Type(f.txtAterarParaSPLocal, "321")
            Click(f.cmdAlterarSp)
            RunQueue()
            Assert.Equal(321, Regs(2)(0))
            CloseFile()
        End Using
    End Sub

    ''' <summary>The password unlocks calibration; AD zero writes its register; the serial number is written and read back; an empty password writes 0; offline the buttons queue nothing.</summary>
    <Fact>
    Public Sub AdZeroAndSerialNumber()
        Said.Clear()
        Using New Instrument(4)
            NewFile(4)
            Dim f = MyProject.Forms.frmPSM750
            Dim n = If(gAsyncCmmdSend Is Nothing, -1, UBound(gAsyncCmmdSend))
            Click(f.cmdSendZeroAD)
            Assert.Equal(n, If(gAsyncCmmdSend Is Nothing, -1, UBound(gAsyncCmmdSend)))
            Online(download:=True)
            f = MyProject.Forms.frmPSM750
            Assert.False(f.gbCalibracao.Visible)
            Unlock(f)
            Assert.Equal(1234, Regs(28)(0))
            Assert.True(f.gbCalibracao.Visible)
            Click(f.cmdSendZeroAD)
            RunQueue()
            Assert.Equal(1500, Regs(29)(0))
            f.nUDSerial.Value = 777
            Click(f.cmdEnviarSerial)
            RunQueue()
            Assert.Equal(777, Regs(&H56CE)(0))
            f.nUDSerial.Value = 0
            Click(f.cmdLerSerial)
            RunQueue()
            Assert.Equal(777D, f.nUDSerial.Value)
            f.txtSenha.Text = ""
            Click(f.cmdConfSenha)
            RunQueue()
            Assert.Equal(0, Regs(28)(0)) ' an empty password is written as 0, two data bytes
            CloseFile()
        End Using
    End Sub

    ''' <summary>Trend (Tools › Chart): "Iniciar" with a new history file online stores the polled PV in PSM750A_Grafico; "Parar" stops; after "Prm" changes the number of points, a new run still stores its rows.</summary>
    <Fact>
    Public Sub TrendWritesHistory()
        Said.Clear()
        ModelJobs.Connected(4, "PSM750A/V1", Sub()
            Regs(0, v:=77)
            Dlg(Sub()
                    MyProject.Forms.frmMain.mnuGrafico.PerformClick()
                    Ui.Pump(500)
                End Sub)
            MyProject.Forms.frmVBChartPSM750A.chkPV.Checked = True
            Dim t = Trend(MyProject.Forms.frmVBChartPSM750A, Path.GetFullPath("psm750a.his"), "PSM750A_Grafico", "PV", "cmdStart", "cmdStop")
            Assert.True(t(0) > 0)
            Assert.Equal(77.0, t(1))
            Assert.Equal(0, gintOnLineStatus And gcstOLTrendState)
            ' "Prm" with 30 points, then a second run into a new file: the window is reloaded from a run with no rows yet, and rows are still stored.
            Dim ch = MyProject.Forms.frmVBChartPSM750A
            Click(ch.cmdEscUser)
            Dim e = MyProject.Forms.frmEscalaUsuarioTrend
            e.txtQtdPontos.Text = "30" : e.txtStartTrend.Text = "0" : e.txtPontoFinal.Text = "0"
            Click(e.cmdOk)
            IO.File.Delete(Path.GetFullPath("psm750a2.his"))
            t = Trend(ch, Path.GetFullPath("psm750a2.his"), "PSM750A_Grafico", "PV", "cmdStart", "cmdStop")
            Click(ch.cmdZoomOut)
            Assert.True(t(0) > 0, String.Join("|", Said))
            Assert.Equal(77.0, t(1))
        End Sub)
    End Sub

    Private Shared Function Reg(ByVal offset As Integer) As Double
        Return CDbl(ModelJobs.Trab("SELECT Valor FROM PSM750A_Config WHERE Offset = " & offset))
    End Function

    ''' <summary>Picks each option as a user does, the queue run; returns register 3 after each.</summary>
    Private Shared Function Modes(ParamArray ByVal o() As RadioButton) As Integer()
        Return o.Select(Function(x)
                            Dlg(Sub() x.PerformClick())
                            RunQueue()
                            Return Regs(3)(0)
                        End Function).ToArray()
    End Function

    ''' <summary>The password typed and confirmed unlocks calibration.</summary>
    Private Shared Sub Unlock(ByVal f As frmPSM750)
        f.txtSenha.Text = "1234"
        Click(f.cmdConfSenha)
        RunQueue()
    End Sub

    ''' <summary>"Ler" starts the periodic read (the polled PV lands in PSM750A_Config) and stops it; Manual, Up and Stop write register 3; span AD of both inputs writes 1500 to registers 30 and 32.</summary>
    <Fact>
    Public Sub ReadModesAndSpan()
        Said.Clear()
        ModelJobs.Connected(4, "PSM750A/V1", Sub()
            Dim f = MyProject.Forms.frmPSM750
            Regs(0, v:=88)
            Click(f.cmdLeitura)
            Assert.Equal(16, gintOnLineStatus And 16)
            Dlg(Sub() Ui.Pump(2500))
            Assert.Equal(88.0, Reg(0))
            Click(f.cmdLeitura)
            Assert.Equal(0, gintOnLineStatus And 16)
            Assert.Equal({1, 17, 1}, Modes(f.optManual, f.optUp, f.optParar))
            Unlock(f)
            Click(f.cmdSendSpanAD)
            Click(f.cmdSendSpanAD1)
            RunQueue()
            Assert.Equal({1500, 0, 1500}, Regs(30, 3))
        End Sub)
    End Sub

    ''' <summary>Trend offline: "Prm" (frmEscalaUsuarioTrend) refuses an empty start point, then Ok keeps the user scale and window, swapping start and end; "Zoom Out" goes back to 60 points, auto scale; after "Sair" Tools › Chart opens it again.</summary>
    <Fact>
    Public Sub TrendPrmAndZoomOut()
        Said.Clear()
        NewFile(4)
        Dlg(Sub() MyProject.Forms.frmMain.mnuGrafico.PerformClick())
        Dim ch = MyProject.Forms.frmVBChartPSM750A
        Click(ch.cmdEscUser)
        Dim e = MyProject.Forms.frmEscalaUsuarioTrend
        e.optEscAuto.Checked = False
        e.ndVMaxX.Value = 500 : e.ndVMinX.Value = 10 : e.txtQtdPontos.Text = "30"
        e.txtStartTrend.Text = ""
        Click(e.cmdOk)
        Assert.Contains(GetStrings(266 + gintLanguage), Said)
        Assert.True(e.Visible)
        e.txtStartTrend.Text = "5" : e.txtPontoFinal.Text = "2"
        Click(e.cmdOk)
        Assert.False(e.Visible)
        Assert.Equal({1.0, 500, 30, 2, 5}, {gstrucChart.TipoEscala, gstrucChart.EsUsVMaxY, gstrucChart.PontosJanela, gstrucChart.PlotPontoInicial, gstrucChart.PlotPontoFinal})
        Click(ch.cmdZoomOut)
        Assert.Equal({0.0, 60}, {gstrucChart.TipoEscala, gstrucChart.PontosJanela})
        Click(ch.cmdClose)
        Dlg(Sub() MyProject.Forms.frmMain.mnuGrafico.PerformClick())
        Assert.True(MyProject.Forms.frmVBChartPSM750A.Visible)
        MyProject.Forms.frmVBChartPSM750A.Close()
        CloseFile()
    End Sub

    ''' <summary>Remote setpoint puts 0 in PSM750A_Config offset 5 and register 5 and locks the local setpoint entry; local writes 1 and opens it again. Down and Automatic write register 3; zero AD of input 2 writes register 31.</summary>
    <Fact>
    Public Sub SetpointRemoteAndLocal()
        Said.Clear()
        ModelJobs.Connected(4, "PSM750A/V1", Sub()
            Dim f = MyProject.Forms.frmPSM750
            Regs(5, v:=7)
            Dlg(Sub() f.optSPRemoto.PerformClick())
            RunQueue()
            Assert.Equal({0, 0, 1}, {CInt(Reg(5)), Regs(5)(0), If(f.txtAterarParaSPLocal.ReadOnly, 1, 0)})
            Dlg(Sub() f.optSPLocal.PerformClick())
            RunQueue()
            Assert.Equal({1, 1, 0}, {CInt(Reg(5)), Regs(5)(0), If(f.txtAterarParaSPLocal.ReadOnly, 1, 0)})
            Dim r = Modes(f.optDown, f.optAutomatico)
            Unlock(f)
            Click(f.cmdSendZeroAD1)
            RunQueue()
            Assert.Equal({32, 32, 1500}, {r(0), r(1), Regs(31)(0)})
        End Sub)
    End Sub
End Class
