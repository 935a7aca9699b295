Namespace Filters
''' <summary>
''' Amount is the gamma factor, from 0.1 to 5.
''' </summary>
<Serializable()> _
Public Class GammaFilter
    Inherits FilterBase

    Public Amount As Double

    Public Sub New(Optional ByVal Amount As Double = 1.5)
        Me.Amount = Amount
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.GammaAdjustFilter With {.Level = Amount})
    End Sub
End Class
End Namespace
