' Edits an invert filter, which has no parameters: the constructor keeps the controller, the
' setter copies only the filter name, and the getter returns a new InvertFilter.
Imports Selvolia.Filters

Namespace Controls.Filters
Public Class FilterInvertEdit
    Inherits FilterBaseEdit


    Public Sub New(Controller As FiltersEdit, Optional ByVal Filter As InvertFilter = Nothing)
        InitializeComponent()
        Me.Controller = Controller
        If Filter IsNot Nothing Then
            Me.Filter = Filter
        End If
    End Sub

    Public Overrides Property Filter() As FilterBase
        Get
            Return New InvertFilter
        End Get
        Set(value As FilterBase)
            Dim NewFilter = CType(value, InvertFilter)
            Me.FilterName = NewFilter.FilterName
        End Set
    End Property

End Class
End Namespace
