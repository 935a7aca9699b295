Namespace Controls.Filters
Public Class FilterSharpenEdit

#Region "Constructors"
    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As Selvolia.Filters.SharpenFilter = Nothing)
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
            ' No settings are edited here, so each read returns a new SharpenFilter with its own
            ' defaults.
            Return New Selvolia.Filters.SharpenFilter()
        End Get
        Set(ByVal value As Selvolia.Filters.FilterBase)
            Dim _frmFilter As Selvolia.Filters.SharpenFilter
            ' Throws InvalidCastException for any other filter type. Only the name is copied.
            _frmFilter = DirectCast(value, Selvolia.Filters.SharpenFilter)

            ' Set the common values
            Me.FilterName = _frmFilter.FilterName

            ' Clear the form filter object
            _frmFilter = Nothing
        End Set
    End Property
End Class
End Namespace
