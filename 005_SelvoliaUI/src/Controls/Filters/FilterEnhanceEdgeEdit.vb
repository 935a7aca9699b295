' Edits the parameterless edge enhancement filter: assigning Filter copies only the filter name,
' and reading Filter returns a new EnhanceEdgeFilter without passing that name to it.
Imports Selvolia.Filters
Imports Selvolia.UI.Controls.Filters

Namespace Controls.Filters
Partial Public Class FilterEnhanceEdgeEdit

    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As EnhanceEdgeFilter = Nothing)
        InitializeComponent()
        Me.Controller = Controller
        If Filter IsNot Nothing Then Me.Filter = Filter
    End Sub

    Public Overrides Property Filter() As Selvolia.Filters.FilterBase
        Get
            Return New EnhanceEdgeFilter()
        End Get
        Set(ByVal Fltr As Selvolia.Filters.FilterBase)
            With DirectCast(Fltr, EnhanceEdgeFilter)
                FilterName = .FilterName
            End With
        End Set
    End Property

End Class
End Namespace
