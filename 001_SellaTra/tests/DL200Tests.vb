Imports SellaTra.My
Imports SellaTra.Tests.W7

''' <summary>DL200 (model 21): the logger screen frmDL200_Comm online against the stand-in's text protocol on 6342.</summary>
<Collection("Program")>
Public Class DL200Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>One request to the stand-in's text protocol; its reply.</summary>
    Private Shared Function Ask(ByVal cmd As String) As String
        Using c As New Net.Sockets.TcpClient("127.0.0.1", 6342), s = c.GetStream()
            Dim b = Text.Encoding.ASCII.GetBytes(cmd), r(2047) As Byte
            s.Write(b, 0, b.Length)
            Return Text.Encoding.ASCII.GetString(r, 0, s.Read(r, 0, r.Length))
        End Using
    End Function

    ''' <summary>New DL200 file; rule 1 logs registers 3..5 every second; logger screen pointed at 127.0.0.1.</summary>
    Private Function Comm(ByVal first As Integer) As frmDL200_Comm
        NewFile(21)
        Dim r As frmDL200_Config = MyProject.Forms.frmDL200_Config
        r.nUDREndIni.Value = first : r.nUDREndFinal.Value = first + 2 : r.nUDRIntervalo.Value = 1
        Dim ex As frmDL200_Explorer = MyProject.Forms.frmDL200_Explorer
        ex.trwDL200Config.SelectedNode = ex.trwDL200Config.Nodes.Find("nCommunication", True)(0)
        Dim c As frmDL200_Comm = MyProject.Forms.frmDL200_Comm
        c.txtIPAddress.Text = "127.0.0.1"
        c.cmdComSettApply.PerformClick()
        Return c
    End Function

    ''' <summary>Clicks a button on its tab of the logger screen (a hidden button does not click), answering boxes with OK.</summary>
    Private Shared Sub Click(ByVal b As Button)
        Dim c As frmDL200_Comm = CType(b.FindForm(), frmDL200_Comm)
        c.tabComm.SelectedTab = ModelJobs.Page(b)
        Ui.WithDialogs(Sub() b.PerformClick(), , Answer(DialogResult.OK))
    End Sub

    Private Sub Done()
        If (gintOnLineStatus And 1) <> 0 Then P.Main.sub_GoOffline()
        ModelJobs.CloseFile()
    End Sub

    <Fact>
    Public Sub DL200RulesAreSentThenReadBackFromTheLogger()
        Using New Instrument(21, args:="--dl200 6342")
            Dim c = Comm(3)
            Texts.Clear()
            Click(c.cmdDownload)
            Console.WriteLine("DBG " & c.cmdDownload.Enabled & c.cmdDownload.Visible & c.Visible & String.Join("|", Ui.Shown) & gintOnLineStatus & c.lblMsgDwlRegras.Text)
            Assert.Empty(Texts)
            Assert.Equal(1, gintOnLineStatus And 1)
            Console.WriteLine("DBG ask")
            Console.WriteLine("DBG " & Ask("DL200 UPLOAD1"))
            Assert.StartsWith("DL200 UPLOAD1,1,001,003,005,001", Ask("DL200 UPLOAD1"))
            Dim r As frmDL200_Config = MyProject.Forms.frmDL200_Config
            Ui.WithDialogs(Sub()
                               r.nUDREndIni.Value = 4 : r.Close()
                           End Sub, , Answer(DialogResult.OK))
            Console.WriteLine("DBG " & String.Join("|", Texts))
            Assert.Equal(4, CInt(Trab("SELECT EndInicial FROM DL200_Config WHERE Regra = 1")))
            Click(c.cmdUploadRegras)
            Console.WriteLine("DBG q")
            ModelJobs.RunQueue()
            Console.WriteLine("DBG q2")
            Assert.Equal(3, CInt(Trab("SELECT EndInicial FROM DL200_Config WHERE Regra = 1")))
            Assert.Equal(5, CInt(Trab("SELECT EndFinal FROM DL200_Config WHERE Regra = 1")))
            Done()
        End Using
    End Sub
End Class
