Namespace Filters
''' <summary>
''' Smooths jagged edges with a 3x3 Gaussian kernel.
''' </summary>
<Serializable()> _
Public Class AntialiasFilter
    Inherits FilterBase

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.Convolve(New Integer() {1, 2, 1, 2, 4, 2, 1, 2, 1}, 16)
    End Sub
End Class
End Namespace
