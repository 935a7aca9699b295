Namespace Filters
''' <summary>
''' Amount is the number of blur passes.
''' </summary>
<Serializable()> _
Public Class BlurFilter
    Inherits FilterBase

    Public Amount As Integer

    Public Sub New(Optional ByVal Amount As Integer = 1)
        Me.Amount = Amount
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.BlurFilter With {.Level = Amount})
    End Sub
End Class
End Namespace
