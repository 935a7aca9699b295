Namespace Filters
''' <summary>
''' Draws a ruler of Length millimetres into the image; PixelSize is in millimetres.
''' </summary>
<Serializable()> _
Public Class PlaceRulerFilter
    Inherits FilterBase

    ''' <summary>
    ''' Length is in millimetres, like PixelSize.
    ''' </summary>
    Public Length As Integer
    Public PixelSize As Double
    ''' <summary>
    ''' EnlargementFactor is passed unchanged to the native filter, and it defaults to 1.
    ''' </summary>
    Public EnlargementFactor As Double
    Public Location As ImageProcessing.RulerLocation

    ''' <summary>
    ''' FiltersFactory calls this with no arguments, so a ruler added from the list is 10 mm long,
    ''' with 0.01 mm pixels, a factor of 1, and is placed on the right.
    ''' </summary>
    Public Sub New(Optional ByVal Length As Integer = 10, Optional ByVal PixelSize As Double = 0.01, Optional ByVal EnlargementFactor As Double = 1, Optional ByVal Location As ImageProcessing.RulerLocation = ImageProcessing.RulerLocation.Right)
        Me.Length = Length
        Me.PixelSize = PixelSize
        Me.EnlargementFactor = EnlargementFactor
        Me.Location = Location
    End Sub

    ''' <summary>
    ''' All four fields are copied to the native ruler filter, which draws on the grayscale copy.
    ''' </summary>
    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.PlaceRulerFilter With {.Length = Length, .PixelSize = PixelSize, .EnlargementFactor = EnlargementFactor, .Location = Location})
    End Sub
End Class
End Namespace
