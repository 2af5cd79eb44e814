Namespace Global.System.ComponentModel
    ''' <summary>
    ''' Stands in for the forms' .resx resources, which are not in the source: the designers' resource
    ''' manager hands out Nothing for a missing picture or control state, and blank images for an image
    ''' list, so the image keys the designers name (at most 30 a list) can be set.
    ''' </summary>
    Friend Class ComponentResourceManager
        Inherits Global.System.Resources.ResourceManager

        Public Sub New(ByVal t As Type)
            MyBase.New(t)
        End Sub

        Public Overrides Function GetObject(ByVal name As String) As Object
            If name.EndsWith(".ImageStream") Then
                Dim il As New ImageList
                Dim imgs(31) As Image
                For i As Integer = 0 To 31
                    imgs(i) = New Bitmap(16, 16)
                    il.Images.Add(imgs(i))
                Next
                Dim s As ImageListStreamer = il.ImageStream
                ' Mono's streamer made from a list keeps no images; give it the list's own.
                Dim f As Reflection.FieldInfo = GetType(ImageListStreamer).GetField("images", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If f IsNot Nothing AndAlso f.GetValue(s) Is Nothing Then
                    f.SetValue(s, imgs)
                    GetType(ImageListStreamer).GetField("image_size", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(s, il.ImageSize)
                End If
                Return s
            End If
            Try
                Return MyBase.GetObject(name)
            Catch ex As Global.System.Resources.MissingManifestResourceException
                Return Nothing
            End Try
        End Function
    End Class
End Namespace
