Namespace Filters
''' <summary>
''' The editor steps both settings by 0.1; the native filter takes them rounded to whole numbers.
''' </summary>
<Serializable()> _
Public Class UnsharpMaskFilter
    Inherits FilterBase

    Public Radius As Single
    Public Depth As Single

    Public Sub New(Optional ByVal Radius As Single = 1, Optional ByVal Depth As Single = 1)
        Me.Radius = Radius
        Me.Depth = Depth
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.UnsharpMaskFilter With {.Radius = CInt(Radius), .Depth = CInt(Depth)})
    End Sub
End Class
End Namespace
