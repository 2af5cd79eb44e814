Namespace My
    ' With the custom Sub Main, My.Application is a console application; the forms read these two
    ' members of the Windows Forms application model from it.
    Partial Friend Class MyApplication
        Public ReadOnly Property OpenForms() As FormCollection
            Get
                Return Global.System.Windows.Forms.Application.OpenForms
            End Get
        End Property

        Public Sub DoEvents()
            Global.System.Windows.Forms.Application.DoEvents()
        End Sub
    End Class
End Namespace
