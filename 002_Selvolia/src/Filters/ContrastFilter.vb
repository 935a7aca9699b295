Namespace Filters
''' <summary>
''' Amount runs from -100 to 100.
''' </summary>
<Serializable()> _
Public Class ContrastFilter
    Inherits FilterBase

    ''' <summary>
    ''' Amount is passed unchanged as Level, so nothing here limits it to -100 to 100.
    ''' </summary>
    Public Amount As Integer

    ''' <summary>
    ''' FiltersFactory calls this with no argument, so a filter added from the list starts at 20.
    ''' </summary>
    Public Sub New(Optional ByVal Amount As Integer = 20)
        Me.Amount = Amount
    End Sub

    Public Overrides Sub Apply(ByVal ImageProcessor As ImageProcessor)
        ImageProcessor.ApplyFilter(New ImageProcessing.ContrastFilter With {.Level = Amount})
    End Sub
End Class
End Namespace
