Namespace Filters
''' <summary>
''' Compresses the brightness range, lifting the dark levels most: Mode 0 by square roots, Mode 1
''' logarithmically.
''' </summary>
<Serializable()> _
Public Class CompressFilter
    Inherits FilterBase

    Public Mode As Integer

    Public Sub New(Optional ByVal Mode As Integer = 0)
        Me.Mode = Mode
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.MapLevels(Function(Level, Darkest, Brightest) _
            If(Mode = 1, 255 * Math.Log(1 + Level) / Math.Log(256), 255 * Math.Sqrt(Level / 255)))
    End Sub
End Class
End Namespace
