Namespace Filters
''' <summary>
''' Runs with the native filter's own level, as the editor has no setting for it.
''' </summary>
<Serializable()> _
Public Class SharpenFilter
    Inherits FilterBase

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.SharpenFilter)
    End Sub
End Class
End Namespace
