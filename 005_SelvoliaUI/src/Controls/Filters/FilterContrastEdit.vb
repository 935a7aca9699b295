' Edits a contrast filter through one numeric amount field: reading Filter builds a new
' ContrastFilter from that field, and assigning Filter loads an existing filter's name and amount
' into the form.
Imports Selvolia.Filters
Imports DevExpress.XtraEditors
Imports Selvolia.UI.Controls.Filters

Namespace Controls.Filters
Partial Public Class FilterContrastEdit

    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As ContrastFilter = Nothing)
        InitializeComponent()
        Me.Controller = Controller
        If Filter IsNot Nothing Then Me.Filter = Filter
    End Sub

    Public Overrides Property Filter() As Selvolia.Filters.FilterBase
        Get
            Return New ContrastFilter( _
               Convert.ToInt32(txtAmount.Value))
        End Get
        Set(ByVal Fltr As Selvolia.Filters.FilterBase)
            ' DirectCast throws InvalidCastException when given any other filter type.
            With DirectCast(Fltr, ContrastFilter)
                FilterName = .FilterName
                txtAmount.Value = .Amount
            End With
        End Set
    End Property

End Class
End Namespace
