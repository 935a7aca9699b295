Imports Selvolia.Filters

''' <summary>
''' The filters a preset can hold, by the names the filter list shows.
''' </summary>
Public NotInheritable Class FiltersFactory

    Private Shared ReadOnly Creators() As Func(Of FilterBase) = { _
        Function() New AntialiasFilter, Function() New BlurFilter, Function() New BrightnessFilter, _
        Function() New CompressFilter, Function() New ContrastFilter, Function() New DespeckleFilter, _
        Function() New EnhanceEdgeFilter, Function() New GammaFilter, Function() New GaussianBlurFilter, _
        Function() New GrayscaleFilter, Function() New HistogramStretchFilter, Function() New InvertFilter, _
        Function() New SharpenFilter, Function() New SoftenFilter, Function() New UnsharpMaskFilter, _
        Function() New UnsharpMaskIIRFilter, Function() New PlaceRulerFilter}

    Public Shared ReadOnly Property FilterNames() As String()
        Get
            Return Array.ConvertAll(Creators, Function(Create) Create().FilterName)
        End Get
    End Property

    ''' <summary>
    ''' A new filter with its default settings, or Nothing for a name no filter has.
    ''' </summary>
    Public Shared Function CreateFilter(ByVal FilterName As String) As FilterBase
        For Each Create As Func(Of FilterBase) In Creators
            Dim Filter As FilterBase = Create()
            If Filter.FilterName = FilterName Then Return Filter
        Next Create
        Return Nothing
    End Function

End Class
