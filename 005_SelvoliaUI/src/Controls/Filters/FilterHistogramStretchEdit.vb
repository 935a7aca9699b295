' Edits a histogram stretch filter, which has no settings here: the getter returns a newly
' constructed filter and the setter only takes the supplied filter's name.
Imports Selvolia.Filters
Namespace Controls.Filters
Public Class FilterHistogramStretchEdit
    Inherits FilterBaseEdit

    Public Sub New(Controller As FiltersEdit, Optional ByVal Filter As HistogramStretchFilter = Nothing)
        InitializeComponent()
        Me.Controller = Controller
        If Filter IsNot Nothing Then
            Me.Filter = Filter
        End If
    End Sub

    Public Overrides Property Filter() As FilterBase
        Get
            Return New HistogramStretchFilter
        End Get
        Set(value As FilterBase)
            Dim NewFilter = CType(value, HistogramStretchFilter)
            Me.FilterName = NewFilter.FilterName
        End Set
    End Property


End Class
End Namespace
