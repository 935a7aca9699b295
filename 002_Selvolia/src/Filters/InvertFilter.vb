Namespace Filters
''' <summary>
''' Runs the native invert filter through ApplyFilter, so it inverts the 8-bit grayscale copy, not
''' the separate colour channels.
''' </summary>
<Serializable()> _
Public Class InvertFilter
    Inherits FilterBase

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.InvertFilter)
    End Sub
End Class
End Namespace
