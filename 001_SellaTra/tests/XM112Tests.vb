Imports SellaTra.My

<Collection("Program")>
Public Class XM112Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    <Fact>
    Public Sub Explore()
        NewFile("XM112/V1")
        Assert.True(IsOpen("frmXM112_Explorer"))
        Dim tv = F.frmXM112_Explorer.trwXM112Config
        For Each nm In {"nCConfig", "nVizualizarStatus", "nMonitoringModbus", "nGrafico", "nCommunication", "nCConfig"}
            Console.WriteLine(nm & ": " & String.Join(" | ", SelectNode(tv, nm, DialogResult.Cancel)))
            Console.WriteLine(String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name)))
        Next
        CloseFile()
    End Sub
End Class
<Collection("Program")>
Public Class XM112Online
    <Fact>
    Public Sub ExploreOnline()
        Using New Instrument(24)
            Upload()
            Console.WriteLine(String.Join(vbLf, Said))
            Console.WriteLine(gintOnLineStatus & " " & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name)))
            CloseFile()
        End Using
    End Sub
End Class
