Namespace Controls.Filters
Public Class FilterSoftenEdit

#Region "Constructors"
    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As Selvolia.Filters.SoftenFilter = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Save the controller reference.
        Me.Controller = Controller

        ' Check if we have a filter specified
        If Not Filter Is Nothing Then
            Me.Filter = Filter
        End If
    End Sub
#End Region

    Public Overrides Property Filter() As Selvolia.Filters.FilterBase
        Get
            ' Nothing beyond the name is edited, so every read gives a new SoftenFilter with
            ' default settings.
            Return New Selvolia.Filters.SoftenFilter()
        End Get
        Set(ByVal value As Selvolia.Filters.FilterBase)
            Dim _frmFilter As Selvolia.Filters.SoftenFilter
            ' DirectCast rejects any other filter type with InvalidCastException. Only FilterName
            ' is kept.
            _frmFilter = DirectCast(value, Selvolia.Filters.SoftenFilter)

            ' Set the common values
            Me.FilterName = _frmFilter.FilterName

            ' Clear the form filter object
            _frmFilter = Nothing
        End Set
    End Property
End Class
End Namespace
