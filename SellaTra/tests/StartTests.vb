''' <summary>
''' Checks that the start left Trab.mdb and Constante.mdb in the database folder and labelled the
''' File menu from the language table in Portuguese.
''' </summary>
<Collection("Program")>
Public Class StartTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    <Fact>
    Public Sub StartMakesWorkFolderAndLabelsMenusFromLanguageTable()
        Assert.True(File.Exists(gstrAppPathDB & "Trab.mdb"))
        Assert.True(File.Exists(gstrAppPathDB & "Constante.mdb"))
        Assert.Equal(GetStrings(11 + gintLanguage), P.Main.FileMenu.Text)
        Assert.Equal("&Arquivo", P.Main.FileMenu.Text)
    End Sub
End Class
