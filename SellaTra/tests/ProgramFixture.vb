Imports SellaTra.My

''' <summary>
''' Starts the program once for all tests, as Sub Main does (main window, then the splash), in the
''' test folder that holds SellaTra.exe and its data files; the message loop is the tests' own.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Sub New()
        Directory.SetCurrentDirectory(Path.GetDirectoryName(GetType(Mod_General).Assembly.Location))
        ' The runner's own arguments reach frmMain_Load as a file to open; its message is answered.
        Ui.WithDialogs(Sub() MyProject.Forms.frmMain.Show())
        MyProject.Forms.frmSplash.Show()
        Ui.Pump(500)
    End Sub

    Public ReadOnly Property Main() As frmMain
        Get
            Return MyProject.Forms.frmMain
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
