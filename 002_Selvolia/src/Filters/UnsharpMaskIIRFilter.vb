Namespace Filters
''' <summary>
''' Unlike UnsharpMaskFilter, Radius and Amount go to the native filter as Single values without
''' rounding, and Threshold goes as a whole number. A filter added from the list starts with 5, 0.5
''' and 0.
''' </summary>
<Serializable()> _
Public Class UnsharpMaskIIRFilter
    Inherits FilterBase

    Public Radius As Single
    Public Amount As Single
    Public Threshold As Integer

    Public Sub New(Optional ByVal Radius As Single = 5, Optional ByVal Amount As Single = 0.5F, Optional ByVal Threshold As Integer = 0)
        Me.Radius = Radius
        Me.Amount = Amount
        Me.Threshold = Threshold
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.UnsharpMaskIIRFilter With {.Radius = Radius, .Amount = Amount, .Threshold = Threshold})
    End Sub
End Class
End Namespace
