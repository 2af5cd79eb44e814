' Opens the program's help file (frmMain: Help > Contents and the Help toolbar button pass SellaTra.chm from the program folder).
Public Class cls_help

    ''' <summary>
    ''' Hands the file to the system's viewer. The callers pass no topic and no parent window.
    ''' </summary>
    Public Sub Show(ByVal pstrHelpFile As String, ByVal pstrTopic As String, ByVal pobjParent As Object)
        ' The callers build the path with "\"; the viewer is another process, outside MONO_IOMAP.
        Process.Start(pstrHelpFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
    End Sub

End Class
