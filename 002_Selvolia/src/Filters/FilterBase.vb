Imports System.Text.RegularExpressions

Namespace Filters
''' <summary>
''' One step of a preset's filter chain. The settings are public fields, so they are saved with the
''' preset.
''' </summary>
<Serializable()> _
Public MustInherit Class FilterBase

    ''' <summary>
    ''' The type name less "Filter", in words: GaussianBlurFilter gives "Gaussian Blur". The filter
    ''' list shows this name and FiltersFactory.CreateFilter takes it.
    ''' </summary>
    Public ReadOnly Property FilterName() As String
        Get
            Return Regex.Replace(Regex.Replace(Me.GetType.Name, "Filter$", ""), "(?<=[a-z])(?=[A-Z])", " ")
        End Get
    End Property

    ''' <summary>
    ''' Changes the image the processor holds, in place of the one before.
    ''' </summary>
    Public MustOverride Sub Apply(ByVal ImageProcessor As ImageProcessor)

    Public Overrides Function ToString() As String
        Return FilterName
    End Function

End Class
End Namespace
