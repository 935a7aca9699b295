Namespace Filters
''' <summary>
''' Spreads the levels present over the full range: the darkest becomes 0 and the brightest 255.
''' An image of one level is left as it is.
''' </summary>
<Serializable()> _
Public Class HistogramStretchFilter
    Inherits FilterBase

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.MapLevels(Function(Level, Darkest, Brightest) _
            If(Brightest = Darkest, Level, (Level - Darkest) * 255 / (Brightest - Darkest)))
    End Sub
End Class
End Namespace
