' Edits a despeckle filter's radius, black level and white level through three numeric fields; the
' constructor fills them from a supplied filter, and reading Filter packs the current values into
' a new DespeckleFilter.
Imports Selvolia.Filters
Imports DevExpress.XtraEditors
Imports Selvolia.UI.Controls.Filters

Namespace Controls.Filters
Partial Public Class FilterDespeckleEdit

    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As DespeckleFilter = Nothing)
        InitializeComponent()
        Me.Controller = Controller
        If Filter IsNot Nothing Then Me.Filter = Filter
    End Sub

    Public Overrides Property Filter() As Selvolia.Filters.FilterBase
        Get
            ' Convert.ToInt32 rounds fractional field values to the nearest integer with halves
            ' going to even, so 2.5 becomes 2.
            Return New DespeckleFilter( _
                Convert.ToInt32(txtRadius.Value), _
                Convert.ToInt32(txtBlackLevel.Value), _
                Convert.ToInt32(txtWhiteLevel.Value))
        End Get
        Set(ByVal Fltr As Selvolia.Filters.FilterBase)
            With DirectCast(Fltr, DespeckleFilter)
                FilterName = .FilterName
                txtRadius.Value = .Radius
                txtBlackLevel.Value = .BlackLevel
                txtWhiteLevel.Value = .WhiteLevel
            End With
        End Set
    End Property

End Class
End Namespace
