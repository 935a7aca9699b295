Namespace Controls.Filters
Public Class FilterUnsharpMaskEdit

#Region "Constructors"
    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As Selvolia.Filters.UnsharpMaskFilter = Nothing)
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
            ' Each read builds a new filter from the spin values. Radius is capped at 8 and depth
            ' at 4, and both step by 0.1.
            Return New Selvolia.Filters.UnsharpMaskFilter(Convert.ToSingle(Me.txtRadius.Value), Convert.ToSingle(Me.txtDepth.Value))
        End Get
        Set(ByVal value As Selvolia.Filters.FilterBase)
            Dim _frmFilter As Selvolia.Filters.UnsharpMaskFilter
            ' Any other filter type throws InvalidCastException here.
            _frmFilter = DirectCast(value, Selvolia.Filters.UnsharpMaskFilter)

            ' Set the common values
            Me.FilterName = _frmFilter.FilterName
            Me.txtRadius.Value = CDec(_frmFilter.Radius)
            Me.txtDepth.Value = CDec(_frmFilter.Depth)

            ' Clear the form filter object
            _frmFilter = Nothing
        End Set
    End Property
End Class
End Namespace
