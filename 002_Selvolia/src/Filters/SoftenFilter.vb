Namespace Filters
''' <summary>
''' A light smoothing: each pixel keeps five parts in thirteen and takes the rest from its eight
''' neighbours.
''' </summary>
<Serializable()> _
Public Class SoftenFilter
    Inherits FilterBase

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.Convolve(New Integer() {1, 1, 1, 1, 5, 1, 1, 1, 1}, 13)
    End Sub
End Class
End Namespace
