' Exercises IM111, DL200 and LME200 jobs: saving configuration when the user leaves or closes a
' screen, refusing bad input, and carrying settings to and from an instrument. Files are created
' by equipment id with NewFile, and IM111 and DL200 settings are read back from the working
' database through the Cfg and Rule helpers. Where a device must answer, a Using block starts an
' Instrument for the model id and closes it at the end. Scan prepares an Ethernet scan on loopback
' at address 1, and its frmOnline is used to download or upload.
Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

<Collection("Program")>
Public Class DeviceJobsTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>
    ''' Reads the value stored for mnemonic mn in IM111_Config.
    ''' </summary>
    Private Shared Function Cfg(ByVal mn As String) As Double
        Return ModelJobs.Cfg("IM111_Config", mn)
    End Function

    <Fact>
    Public Sub IM111ConfigIsSavedWhenLeavingConfigNodeAndOnFechar()
        NewFile(22)
        Dim c As frmIM111_Config = MyProject.Forms.frmIM111_Config
        c.nUpDowIndMax.Value = 250 : c.nUpDowIndMin.Value = -50
        Dim ex As frmIM111_Explorer = MyProject.Forms.frmIM111_Explorer
        ' Selecting another explorer node is what saves the edits to the database and opens the
        ' status monitor.
        ex.trwIM111Config.SelectedNode = ModelJobs.Node(ex.trwIM111Config, "nVizualizarStatus")
        Ui.Pump()
        Assert.Equal(250, Cfg("ENGHI"))
        ' -50 is stored as a 16-bit two's complement value: 65536 - 50 = 65486.
        Assert.Equal(&H10000 - 50, Cfg("ENGLO"))
        Assert.True(MGE_CheckIsFormOpened("frmIM111_MonitoraStatus"))
        c.nUpDowIndMax.Value = 180
        ' Fechar must save the newer 180 and close the form.
        c.cmdfechar.PerformClick()
        Assert.Equal(180, Cfg("ENGHI"))
        Assert.False(MGE_CheckIsFormOpened("frmIM111_Config"))
    End Sub

    <Fact>
    Public Sub IM111LinearizationPointOutOfRangeIsRefusedAndZeroed()
        NewFile(22)
        Dim c As frmIM111_Config = MyProject.Forms.frmIM111_Config
        Ui.Shown.Clear()
        ' 40000 is refused with one message and the cell is set back to 0.
        Ui.WithDialogs(Sub() c.dgViewLin.Rows(1).Cells(1).Value = 40000)
        Assert.Equal(1, Ui.Shown.Count)
        Assert.Equal(0.0, CDbl(c.dgViewLin.Rows(1).Cells(1).Value))
        c.dgViewLin.Rows(2).Cells(2).Value = "12.5"
        Assert.Equal(12.0, CDbl(c.dgViewLin.Rows(2).Cells(2).Value)) ' rounded to the 0 decimals of cmbPontoDecimal
    End Sub

    Private Shared Function Scan() As frmOnline
        gbytTipoConexao = tipoCONEXAO_ETHERNET : gstrENIP = "127.0.0.1"
        Dim o As New frmOnline
        o.Show()
        o.optEndereco.Checked = True : o.nUpDownEndereco.Value = 1
        Ui.WithDialogs(Sub() o.cmdProcurar.PerformClick())
        Return o
    End Function

    <Fact>
    Public Sub IM111DownloadThenUploadCarriesTheConfigThroughTheInstrument()
        Using New Instrument(22)
            NewFile(22)
            Dim c As frmIM111_Config = MyProject.Forms.frmIM111_Config
            c.nUpDowIndMax.Value = 250 : c.nUpDowIndMin.Value = -50
            c.cmdfechar.PerformClick()
            Dim o = Scan()
            Assert.Equal(1, o.dgViewScan.Rows.Count)
            ' Any question raised by the download is answered No; the pump then gives the transfer
            ' time to finish.
            Ui.WithDialogs(Sub() o.cmdDwl.PerformClick(), DialogResult.No)
            Ui.Pump(2000)
            Assert.Equal(1, gintOnLineStatus And gcstOnlineState)
            P.Main.sub_GoOffline() : o.Close()
            NewFile(22)
            ' A fresh file starts with ENGHI at 0, so the 250 read after the upload can only come
            ' from the instrument.
            Assert.Equal(0.0, Cfg("ENGHI"))
            o = Scan()
            Ui.WithDialogs(Sub() o.cmdUpl.PerformClick(), DialogResult.No)
            Ui.Pump(2000)
            Assert.Equal(250.0, Cfg("ENGHI"))
            Assert.Equal(&H10000 - 50.0, Cfg("ENGLO"))
            ' The form's IndMin shows -50 again, decoded back from the stored 65486.
            Assert.Equal(-50D, MyProject.Forms.frmIM111_Config.nUpDowIndMin.Value)
            ' Online, frmIM111_Dwl_Up queues 801/802 for the executor: send 300, then read it back over a local 100.
            Dim d As New frmIM111_Dwl_Up
            d.Show()
            c = MyProject.Forms.frmIM111_Config
            c.nUpDowIndMax.Value = 300
            Dlg(Sub()
                    d.cmdDownload.PerformClick() : Ui.Pump(3000)
                    ' Saving a local 100 before the upload means the later 300 can only have come
                    ' back from the instrument.
                    c.nUpDowIndMax.Value = 100 : c.FunBlnSalvarConfigDB_IM111()
                    Assert.Equal(100.0, Cfg("ENGHI"))
                    d.cmdUpload.PerformClick() : Ui.Pump(3000)
                End Sub)
            Assert.Equal(300.0, Cfg("ENGHI"))
            d.Close()
            P.Main.sub_GoOffline() : o.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Reads one column of rule r from DL200_Config, with the SQL built by concatenation.
    ''' </summary>
    Private Shared Function Rule(ByVal r As Integer, ByVal col As String) As Object
        Return Trab("SELECT " & col & " FROM DL200_Config WHERE Regra = " & r)
    End Function

    <Fact>
    Public Sub DL200RulesAreSavedOnCloseAndAverageIsRefusedForCoils()
        NewFile(21)
        Dim c As frmDL200_Config = MyProject.Forms.frmDL200_Config
        c.cmbFuncao.SelectedIndex = 2 : c.optMedia.Checked = True : c.nUDQtdeMedia.Value = 5 : c.cmbMaxMin.SelectedIndex = 1
        c.cmdAgoraIni.PerformClick()
        c.Close()
        Assert.Equal(3, CInt(Rule(1, "Funcao")))
        Assert.Equal(5, CInt(Rule(1, "Media")))
        Assert.Equal(1, CInt(Rule(1, "Math")))
        Assert.Equal(Date.Today, CDate(Rule(1, "Data_Inicial")).Date)
        Dim ex As frmDL200_Explorer = MyProject.Forms.frmDL200_Explorer
        ex.trwDL200Config.SelectedNode = ModelJobs.Node(ex.trwDL200Config, "nConfigRegra2")
        c = MyProject.Forms.frmDL200_Config
        Assert.Equal("Regra: 2", c.Text)
        c.cmbFuncao.SelectedIndex = 0 : c.nUDQtdeMedia.Value = 7
        Said.Clear()
        ' With function position 0 chosen, Average is refused with a message naming Read Coil, and
        ' sampling is selected instead.
        Dlg(Sub() c.optMedia.Checked = True)
        Assert.Contains("Read Coil", Said(0))
        Assert.True(c.optAmostragem.Checked)
        c.nUDREndFinal.Value = 120 : c.nUDREndIni.Value = 60
        ' Going back to rule 1 should show its own saved values: average on and MaxMin position 1.
        Assert.Empty(ModelJobs.SelectNode(ex.trwDL200Config, "nConfigRegra1"))
        Assert.Equal({True, 1}, {c.optMedia.Checked, c.cmbMaxMin.SelectedIndex})
        c.Close()
        Assert.Equal(1, CInt(Rule(2, "Funcao")))
        Assert.Equal(0, CInt(Rule(2, "Media")))
        ' Rule 1's average of 5 must survive rule 2's edits.
        Assert.Equal(5, CInt(Rule(1, "Media")))
    End Sub

    <Fact>
    Public Sub DL200IPSettingsAreStoredAndConnectionTestReachesTheLogger()
        NewFile(21)
        Dim ex As frmDL200_Explorer = MyProject.Forms.frmDL200_Explorer
        ex.trwDL200Config.SelectedNode = ModelJobs.Node(ex.trwDL200Config, "nCommunication")
        Dim c As frmDL200_Comm = MyProject.Forms.frmDL200_Comm
        c.txtIPAddress.Text = "127.0.0.1" : c.txtMask.Text = "255.0.0.0"
        ' Apply must store the IP and mask in DL200_Comm and also set gstrENIP.
        c.cmdComSettApply.PerformClick()
        Assert.Equal("127.0.0.1", Trab("SELECT IP FROM DL200_Comm"))
        Assert.Equal("255.0.0.0", Trab("SELECT Mask FROM DL200_Comm"))
        Assert.Equal("127.0.0.1", gstrENIP)
        Said.Clear()
        ' With no logger running this test fails, giving the first two messages; inside the Using
        ' block the instrument started with the dl200 option answers, giving Conexão OK.
        Dlg(Sub() c.cmdTesteConexao.PerformClick())
        Using New Instrument(21, args:="--dl200 6342")
            Dlg(Sub() c.cmdTesteConexao.PerformClick())
        End Using
        Assert.Equal({"Erro comunicação!", "Não foi possível estabelecer conexão.", "Conexão OK!"}, Said)
        c.Close()
    End Sub

    <Fact>
    Public Sub LME200FindOnLoopbackThenSendChangesTheGatewaySettings()
        ' The instrument is started with UDP port 4048 and serial 4321, which the gateway search
        ' must show.
        Using New Instrument(16, args:="--udp 4048 --sn 4321")
            P.Main.MnuGateway.PerformClick()
            Dim g As frmLME200 = MyProject.Forms.frmLME200
            Dim interfaces As New frmLME200_Interfaces
            interfaces.Show()
            interfaces.cmdLocalizar.PerformClick()
            Assert.Equal("127.0.0.1", interfaces.dgViewInterfaces.Rows(0).Cells(0).Value)
            ' Cancel still leaves the loopback interface selected, as the next assert shows.
            interfaces.cmdCancel.PerformClick()
            Assert.Equal("127.0.0.1", gstrIP_InterfaceSel)
            LME200Tests.FindAndPick(g)
            Assert.Equal("4321", g.txtSerialShow.Text)
            g.txtIPAddress.Text = "127.1.2.3" : g.txtMask.Text = "255.255.0.0"
            Said.Clear()
            Dlg(Sub()
                    g.cmdEnviar.PerformClick()
                    Ui.Pump(2500)
                End Sub)
            ' The IP box is emptied so that a new search can only refill it from the gateway,
            ' proving that the earlier Send was applied.
            g.txtIPAddress.Text = ""
            LME200Tests.FindAndPick(g)
            Assert.Equal("127.1.2.3", g.txtIPAddress.Text)
            Assert.Equal("255.255.0.0", g.txtMask.Text)
            Said.Clear()
            g.txtIPAddress.Text = "230.1.2.3"
            Dlg(Sub() g.cmdEnviar.PerformClick())
            Assert.Equal("Invalid values for: IP Address", Said(0))
            Assert.StartsWith("Wrong data!", Said.Last())
            Assert.Equal("127.1.2.3", g.txtIPAddress.Text)
            Assert.Equal("Send", g.cmdEnviar.Text)
            g.Close()
        End Using
    End Sub
End Class
