' Checks the language switch and the exit path. English relabels the main form's menus and is read
' back by Sub_GetLanguage. A copied program run as its own Mono process writes SellaTra.INI when
' File › Exit is clicked through xdotool, which X runs.
Imports System.Threading

<Collection("Program")>
Public Class StartExitTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Function X(ByVal args As String) As String
        ' Output is read to the end before WaitForExit, so a full pipe cannot block the child
        ' process.
        Using pr = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim s = pr.StandardOutput.ReadToEnd()
            pr.WaitForExit()
            Return s
        End Using
    End Function

    <Fact>
    Public Sub EnglishRelabelsMenusAndIsReadBackOnStart()
        Try
            P.Main.mnuLangEnglish.PerformClick()
            Assert.Equal(GetStrings(11 + 10000), P.Main.FileMenu.Text)
            ' The language is cleared first, so the 10000 asserted below can only come from what
            ' Sub_GetLanguage reads back.
            gintLanguage = -1
            Sub_GetLanguage() ' what frmMain_Load reads first on the next start
            Assert.Equal(10000, gintLanguage)
        Finally
            P.Main.mnuLangPortuguese.PerformClick()
        End Try
        Assert.Equal("&Arquivo", P.Main.FileMenu.Text)
    End Sub

    ' SellaTra.exe runs as its own process (own folder and registry); File > Exit is clicked with the mouse.
    <Fact>
    Public Sub FileExitWritesTheIniAndEndsTheProcess()
        Dim app = Path.Combine(Path.GetTempPath(), "sellatra_exit")
        If Directory.Exists(app) Then Directory.Delete(app, True)
        Directory.CreateDirectory(app)
        For Each f In Directory.GetFiles(".").Where(Function(n) {".mdb", ".dll", ".exe"}.Contains(Path.GetExtension(n)))
            File.Copy(f, Path.Combine(app, Path.GetFileName(f)))
        Next
        Dim si As New ProcessStartInfo("mono", "SellaTra.exe") With {.WorkingDirectory = app, .UseShellExecute = False}
        ' A separate folder and registry path keep this process from sharing state with the test
        ' run.
        si.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(app, "reg")
        Using pr = Process.Start(si)
            Dim w = X("search --sync --onlyvisible --pid " & pr.Id & " --name ^SellaTra$").Split(ChrW(10))(0)
            Dim ini = Path.Combine(app, "SellaTra.INI")
            Assert.True(SpinWait.SpinUntil(Function() File.Exists(Path.Combine(app, "DB_Inst_1", "Trab.mdb")), 10000))
            Assert.True(File.Exists(ini)) ' written by the start when missing
            ' The INI is deleted, so finding it again after Sair proves that the exit wrote it.
            File.Delete(ini)
            Thread.Sleep(3500) ' the splash closes
            X("mousemove --window " & w & " 45 14 click 1") ' Arquivo
            Thread.Sleep(1000)
            X("mousemove --window " & w & " 62 192 click 1") ' Sair
            Assert.True(pr.WaitForExit(20000))
            Assert.Contains("Time Out User = 3000", File.ReadAllText(ini))
        End Using
    End Sub
End Class
