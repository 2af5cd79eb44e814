Imports SellaTra.My
Imports SellaTra.Tests.ModelRun

<Collection("Program")>
Public Class KM710Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Sub Pick(ByVal node As String)
        ModelRun.Pick(MyProject.Forms.frmKM710_Explorer.trwKM710Config, node)
    End Sub

    ''' <summary>frmKM710_ConfigR "Sair" writes its fields into KM710_Config; File › Save As keeps them.</summary>
    <Fact>
    Public Sub ConfigSairWritesTrabAndSavedFile()
        Said.Clear()
        NewFile(11)
        Pick("nCConfig")
        Dim c = MyProject.Forms.frmKM710_ConfigR
        c.nUpDowEnIndMax.Value = 800 : c.nUpDowEnIndMin.Value = -50
        Dlg(Sub() c.cmdSair.PerformClick())
        Assert.Equal(800, Cfg("KM710_Config", "IHCI"))
        Assert.Equal(65486, Cfg("KM710_Config", "ILCI"))
        Dim f = Path.GetFullPath("km710a.lannetor")
        File.Delete(f)
        SaveAs(f)
        Assert.Equal(800, Cfg("KM710_Config", "IHCI", f))
        CloseFile()
    End Sub
End Class
