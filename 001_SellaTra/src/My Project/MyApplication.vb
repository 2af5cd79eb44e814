Namespace My
    ' With the custom Sub Main, My.Application is a console application; the forms read these two
    ' members of the Windows Forms application model from it.
    Partial Friend Class MyApplication
        Public ReadOnly Property OpenForms() As FormCollection
            Get
                Return Application.OpenForms
            End Get
        End Property

        Public Sub DoEvents()
            Application.DoEvents()
        End Sub
    End Class
End Namespace
