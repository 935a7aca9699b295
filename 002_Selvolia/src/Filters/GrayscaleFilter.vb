Namespace Filters
''' <summary>
''' Turns colours to gray, by the plain mean of red, green and blue or by their weights to the eye.
''' </summary>
<Serializable()> _
Public Class GrayscaleFilter
    Inherits FilterBase

    Public Mode As ImageProcessor.GrayscaleMode

    Public Sub New(Optional ByVal Mode As ImageProcessor.GrayscaleMode = ImageProcessor.GrayscaleMode.Weighted)
        Me.Mode = Mode
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.Grayscale(Mode)
    End Sub
End Class
End Namespace
