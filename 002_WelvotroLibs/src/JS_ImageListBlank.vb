''' <summary>
''' The blank placeholder of a designer's image list (its ImageStream in the form's .resx): the
''' resources hold the number of images, and reading them gives an ImageListStreamer of that many
''' blank images, so the designer can name each image.
''' </summary>
<Serializable>
Public Class JS_ImageListBlank
    Implements Runtime.Serialization.IObjectReference
    Public Count As Integer

    Public Function GetRealObject(context As Runtime.Serialization.StreamingContext) As Object Implements Runtime.Serialization.IObjectReference.GetRealObject
        Dim list As New ImageList With {.ImageSize = New Size(16, 16)}
        Dim images = Enumerable.Range(0, Count).Select(Function(i) CType(New Bitmap(16, 16), Image)).ToArray()
        list.Images.AddRange(images)
        Dim streamer = list.ImageStream
        ' Mono's image list takes a streamer's images from these fields, which only a streamer read
        ' from resources fills.
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        streamer.GetType().GetField("images", flags)?.SetValue(streamer, images)
        streamer.GetType().GetField("image_size", flags)?.SetValue(streamer, list.ImageSize)
        Return streamer
    End Function
End Class
