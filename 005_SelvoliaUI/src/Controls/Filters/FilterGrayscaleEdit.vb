' Edits a grayscale filter by mapping the mode list's selected position to an
' ImageProcessor.GrayscaleMode value; the constructor keeps the controller and loads a supplied
' filter through the setter.
Imports Selvolia.Filters
Namespace Controls.Filters
Public Class FilterGrayscaleEdit
    Inherits FilterBaseEdit

    Public Sub New(Controller As FiltersEdit, Optional ByVal Filter As GrayscaleFilter = Nothing)
        InitializeComponent()
        Me.Controller = Controller
        If Filter IsNot Nothing Then
            Me.Filter = Filter
        End If
    End Sub

    Public Overrides Property Filter() As FilterBase
        Get
            ' The position is cast straight to the enum, so the list order must match the enum's
            ' numeric values.
            Return New GrayscaleFilter(CType(txtMode.SelectedIndex, ImageProcessor.GrayscaleMode))
        End Get
        Set(value As FilterBase)
            Dim NewFilter = CType(value, GrayscaleFilter)
            Me.FilterName = NewFilter.FilterName
            Me.txtMode.SelectedIndex = NewFilter.Mode
        End Set
    End Property

End Class
End Namespace
