' Edits a blur filter through one amount control; the constructor stores the controller and, when
' given a filter, loads it through the Filter setter, which copies the filter's name and amount
' onto the form.
Namespace Controls.Filters
Public Class FilterBlurEdit
    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As Selvolia.Filters.BlurFilter = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Controller = Controller
        If Filter IsNot Nothing Then Me.Filter = Filter
    End Sub

    Public Overrides Property Filter As Selvolia.Filters.FilterBase
        Get
            ' Each read builds a new filter from the current amount.
            Return New Selvolia.Filters.BlurFilter(txtAmount.Value)
        End Get
        Set(ByVal value As Selvolia.Filters.FilterBase)
            Dim tempFilter As Selvolia.Filters.BlurFilter
            tempFilter = value
            FilterName = tempFilter.FilterName
            Me.txtAmount.Value = tempFilter.Amount
            tempFilter = Nothing
        End Set
    End Property
End Class
End Namespace
