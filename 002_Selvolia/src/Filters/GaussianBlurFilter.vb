Namespace Filters
''' <summary>
''' Amount is the number of Gaussian blur passes.
''' </summary>
<Serializable()> _
Public Class GaussianBlurFilter
    Inherits FilterBase

    Public Amount As Integer

    Public Sub New(Optional ByVal Amount As Integer = 1)
        Me.Amount = Amount
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.GaussianBlurFilter With {.Level = Amount})
    End Sub
End Class
End Namespace
