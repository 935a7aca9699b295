Imports Selvolia.Filters

Namespace Controls.Filters
Public Class FilterAntialiasEdit

#Region " Constructor "

    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As AntialiasFilter = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Controller = Controller
        If Filter IsNot Nothing Then Me.Filter = Filter
    End Sub

#End Region

    Public Overrides Property Filter() As FilterBase
        Get
            ' Each read returns a new default instance, built without any value from this editor.
            Return New AntialiasFilter
        End Get
        Set(ByVal value As FilterBase)
            ' Any other filter type throws InvalidCastException here. The constructor skips
            ' Nothing.
            With DirectCast(value, AntialiasFilter)
                Me.FilterName = .FilterName
            End With
        End Set
    End Property
End Class
End Namespace
