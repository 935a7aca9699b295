' Edits a gamma filter: the constructor keeps the FiltersEdit controller and loads any supplied
' filter through the Filter setter, while reading Filter builds a GammaFilter from the amount box.
Imports Selvolia.Filters
Namespace Controls.Filters
Public Class FilterGammaEdit
    Inherits FilterBaseEdit

    Public Sub New(Controller As FiltersEdit, Optional ByVal Filter As GammaFilter = Nothing)
        InitializeComponent()
        Me.Controller = Controller
        If Filter IsNot Nothing Then
            Me.Filter = Filter
        End If
    End Sub

    Public Overrides Property Filter() As FilterBase
        Get
            Return New GammaFilter(txtAmount.Value)

        End Get
        Set(value As FilterBase)
            ' Passing any other filter type makes this cast throw InvalidCastException.
            Dim NewFilter = CType(value, GammaFilter)
            Me.FilterName = NewFilter.FilterName
            Me.txtAmount.Value = NewFilter.Amount
        End Set
    End Property

End Class
End Namespace
