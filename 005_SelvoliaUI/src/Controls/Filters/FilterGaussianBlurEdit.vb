' Edits a Gaussian blur filter: the constructor keeps the controller and loads a supplied filter
' through the setter, and the getter rebuilds the filter from the amount box.
Imports Selvolia.Filters
Namespace Controls.Filters
Public Class FilterGaussianBlurEdit
    Inherits FilterBaseEdit

    Public Sub New(Controller As FiltersEdit, Optional ByVal Filter As GaussianBlurFilter = Nothing)
        InitializeComponent()
        Me.Controller = Controller
        If Filter IsNot Nothing Then
            Me.Filter = Filter
        End If
    End Sub

    Public Overrides Property Filter() As FilterBase
        Get
            ' A fractional amount is rounded to the nearest Integer, with halves going to even, so
            ' 2.5 gives 2 and 3.5 gives 4.
            Return New GaussianBlurFilter(CType(txtAmount.Value, Integer))
        End Get
        Set(value As FilterBase)
            Dim NewFilter = CType(value, GaussianBlurFilter)
            Me.FilterName = NewFilter.FilterName
            Me.txtAmount.Value = NewFilter.Amount
        End Set
    End Property
End Class
End Namespace
