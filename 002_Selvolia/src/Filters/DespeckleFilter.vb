Namespace Filters
''' <summary>
''' Passes Radius, BlackLevel and WhiteLevel to the native despeckle filter, which works through
''' ImageProcessor.ApplyFilter on the grayscale copy. A filter added from the list starts with 3, 7
''' and 248.
''' </summary>
<Serializable()> _
Public Class DespeckleFilter
    Inherits FilterBase

    Public Radius As Integer
    Public BlackLevel As Integer
    Public WhiteLevel As Integer

    Public Sub New(Optional ByVal Radius As Integer = 3, Optional ByVal BlackLevel As Integer = 7, Optional ByVal WhiteLevel As Integer = 248)
        Me.Radius = Radius
        Me.BlackLevel = BlackLevel
        Me.WhiteLevel = WhiteLevel
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.DespeckleFilter With {.Radius = Radius, .BlackLevel = BlackLevel, .WhiteLevel = WhiteLevel})
    End Sub
End Class
End Namespace
