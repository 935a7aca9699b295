Namespace Filters
''' <summary>
''' Adds to each pixel half its difference from its eight neighbours, so edges stand out.
''' </summary>
<Serializable()> _
Public Class EnhanceEdgeFilter
    Inherits FilterBase

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.Convolve(New Integer() {-1, -1, -1, -1, 10, -1, -1, -1, -1}, 2)
    End Sub
End Class
End Namespace
