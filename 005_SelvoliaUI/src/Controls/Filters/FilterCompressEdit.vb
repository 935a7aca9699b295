' Edits a compress filter by picking its mode from a list; the list position and the filter's Mode
' stand for each other in both directions of the Filter property.
Namespace Controls.Filters
Public Class FilterCompressEdit
    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As Selvolia.Filters.CompressFilter = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Controller = Controller
        If Filter IsNot Nothing Then Me.Filter = Filter
    End Sub

    Public Overrides Property Filter As Selvolia.Filters.FilterBase
        Get
            Return New Selvolia.Filters.CompressFilter(txtMode.SelectedIndex)
        End Get
        Set(ByVal value As Selvolia.Filters.FilterBase)
            Dim tempFilter As Selvolia.Filters.CompressFilter
            tempFilter = value
            FilterName = tempFilter.FilterName
            ' Mode becomes the list index directly, so it must fall within the list's item range.
            Me.txtMode.SelectedIndex = tempFilter.Mode
            tempFilter = Nothing
        End Set
    End Property
End Class
End Namespace
