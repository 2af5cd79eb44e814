Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

''' <summary>LME200 gateway tool (Tools › Gateway): password unlock, and Upload Config of a DL200 found behind it.</summary>
<Collection("Program")>
Public Class LME200Tests
    ''' <summary>
    ''' The shared program fixture from the "Program" collection; Gateway uses it to reach the main
    ''' window's menu.
    ''' </summary>
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>LME200 Find on the loopback, then the first device found picked in the tree.</summary>
    Friend Shared Sub FindAndPick(ByVal g As frmLME200)
        Dlg(Sub()
                If g.cmdLocalizar.Text = "Find" Then g.cmdLocalizar.PerformClick() ' "Stop" would drop the devices found
                Ui.Pump(4000) ' the first broadcast goes out after tmrSendCmd's 3 s
                If g.cmdLocalizar.Text <> "Find" Then Ui.Pump(3000) ' a failed bind retries on the next tick
            End Sub)
        Dim n As TreeNode = g.trwGate.Nodes(0).Nodes(0).Nodes(0) ' Root > Eq > C<index>
        ' The handler is private, so it is found by name and called with a left click on the node;
        ' this loads the picked device's fields into the screen, as the serial read back after a
        ' second FindAndPick shows.
        g.GetType().GetMethod("trwGate_NodeClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {g.trwGate, New TreeNodeMouseClickEventArgs(n, MouseButtons.Left, 1, 0, 0)})
    End Sub

    ''' <summary>Tools › Gateway on the loopback interface (frmLME200_Interfaces), Find, then the first device picked in the tree.</summary>
    Private Function Gateway(Optional ByVal busy As Net.Sockets.Socket = Nothing) As frmLME200
        P.Main.MnuGateway.PerformClick()
        Dim interfaces As New frmLME200_Interfaces
        interfaces.Show() : interfaces.cmdLocalizar.PerformClick() : interfaces.cmdCancel.PerformClick()
        Dim g As frmLME200 = MyProject.Forms.frmLME200
        ' Points Find at a port the bound socket already holds, so its first bind fails and
        ' FindAndPick's extra 3 s pump covers the retry.
        If busy IsNot Nothing Then g.GetType().GetField("DiscoveryPort", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(g, CType(busy.LocalEndPoint, Net.IPEndPoint).Port) ' another program holds Find's local port
        FindAndPick(g)
        Return g
    End Function

    ''' <summary>Clicks a password button and types pwd into the InputBox it shows, then OK; other boxes get OK.</summary>
    Private Shared Sub Password(ByVal b As Button, ByVal pwd As String)
        Dim g As frmLME200 = CType(b.FindForm(), frmLME200)
        ' The button must be on the front tab; the serial password sits on System, every other one
        ' on Network.
        g.tabGeneral.SelectedTabPage = If(b Is g.cmdPwSerial, g.tabSystem, g.tabNetwork)
        ' The first TextBox gets the password and the first Button is OK. The click is queued with
        ' BeginInvoke so it runs on the box's own message loop after this answer returns.
        Ui.WithDialogs(Sub() b.PerformClick(), , Sub(f)
                                                     Dim t = ModelJobs.AllControls(f).OfType(Of TextBox)().FirstOrDefault()
                                                     If t Is Nothing Then Answer(f) : Return
                                                     t.Text = pwd
                                                     Dim ok = ModelJobs.AllControls(f).OfType(Of Button)().First()
                                                     f.BeginInvoke(New Action(AddressOf ok.PerformClick))
                                                 End Sub)
    End Sub

    <Fact>
    Public Sub LME200PasswordUnlocksTheSerialThenSendChangesIt()
        ' Bound to port 0 with ExclusiveAddressUse, the socket keeps a free loopback port busy for
        ' the whole test.
        Using dev As New Instrument(16, args:="--udp 4048 --sn 4321"), busy As New Net.Sockets.Socket(Net.Sockets.SocketType.Dgram, Net.Sockets.ProtocolType.Udp) With {.ExclusiveAddressUse = True}
            busy.Bind(New Net.IPEndPoint(Net.IPAddress.Loopback, 0))
            Dim g = Gateway(busy)
            Try
                Assert.Equal("255.0.0.0", g.txtMask.Text)
                Said.Clear()
                Password(g.cmdPwSerial, "wrong")
                ' Said was just cleared, so it holds only the refusal text.
                Assert.Equal({"Wrong password!"}, Said)
                Assert.True(g.txtSerialShow.ReadOnly)
                Password(g.cmdPwSerial, "002EML")
                Assert.False(g.txtSerialShow.ReadOnly)
                Assert.False(g.cmdPwSerial.Enabled)
                ' The network password differs from the serial one only in case, and both unlock.
                Password(g.cmdPasswordNet, "002eml")
                Assert.False(g.txtMacAddress.ReadOnly)
                g.txtSerialShow.Text = "5678"
                ' The changed serial is sent. Clearing the box and finding again shows that the
                ' device kept "5678".
                Dlg(Sub()
                        g.cmdEnviar.PerformClick()
                        Ui.Pump(2500)
                    End Sub)
                g.txtSerialShow.Text = ""
                FindAndPick(g)
                Assert.Equal("5678", g.txtSerialShow.Text)
                ' Makes a field invalid while a send runs. The asserts check that the button
                ' returns to "Send" and the change timer stops.
                Dlg(Sub()
                        g.cmdEnviar.PerformClick()
                        g.txtTimeOut_C1.Text = "x" ' the data turn invalid while the send runs
                        g.cmdEnviar.PerformClick()
                    End Sub)
                Assert.Equal("Send", g.cmdEnviar.Text)
                Assert.False(g.tmrCmdChangePrm.Enabled)
            Finally
                Dlg(Sub() g.Close()) ' closing validates every field
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LME200UploadConfigOfALoggerOpensANewFileWithItsRules()
        Using New Instrument(21, args:="--udp 4048 --dl200 6342")
            ' Rule 1 gives 011, 013 and 005 to EndInicial, EndFinal and Intervalo, 3 to Funcao, 04
            ' to Media, and "06 05 2030" to Data_Inicial as 6 May 2030.
            DL200Tests.Ask("DL200 CONF1 002 011 013 005 10 30 06 05 2030 3 0 0 1 09 15 06 05 2030 04 LOGA")
            DL200Tests.Ask("DL200 CONF2 001 020 025 010 11 00 07 05 2030 1 0 0 0 08 00 07 05 2030 00 LOGB")
            ' No file is open, so the upload has to open a new one.
            ModelJobs.CloseFile()
            Dim g = Gateway()
            Try
                Dlg(Sub() g.cmdUploadConfig.PerformClick())
                Assert.Equal({11, 13, 5, 3, 4}, {"EndInicial", "EndFinal", "Intervalo", "Funcao", "Media"}.Select(Function(k) CInt(Trab("SELECT " & k & " FROM DL200_Config WHERE Regra = 1"))))
                Assert.Equal(20, CInt(Trab("SELECT EndInicial FROM DL200_Config WHERE Regra = 2")))
                Assert.Equal(#5/6/2030#, CDate(Trab("SELECT Data_Inicial FROM DL200_Config WHERE Regra = 1")))
                Assert.True(ModelJobs.IsOpen("frmDL200_Explorer") And ModelJobs.IsOpen("frmDL200_Comm"))
                Assert.Equal(1, gintOnLineStatus And gcstOnlineState)
            Finally
                g.Close()
                ModelJobs.CloseFile()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LME200UploadConfigOfAnXM210ETHOpensItsWorkspace()
        Using New Instrument(26, args:="--udp 4048 --tcp 502")
            Regs(XM210Tests.Addr("XM210ETH_Modbus", "TS02"), v:=5)
            ModelJobs.CloseFile()
            Dim g = Gateway()
            Try
                Dlg(Sub()
                        ' The queue runs inside Dlg, so the reads it sends finish with their boxes
                        ' answered.
                        g.cmdUploadConfig.PerformClick()
                        ModelJobs.RunQueue()
                    End Sub)
                Assert.Equal(5, CInt(Trab("SELECT TipoSensor FROM XM210ETH_Config WHERE IndexCanal = 2")))
                Assert.True(ModelJobs.IsOpen("frmXM210ETHExplorer"))
            Finally
                g.Close()
                ModelJobs.CloseFile()
            End Try
        End Using
    End Sub
End Class
