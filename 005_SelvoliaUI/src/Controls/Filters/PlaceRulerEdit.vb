' Edits a ruler-placement filter. The setter copies a filter's length, pixel size, enlargement
' factor and location into the editor fields, and the getter builds a new filter from the current
' field values on each read.
Option Strict On
Option Explicit On
Imports System.Windows.Forms
Imports System.Windows.Forms.Form
Imports Selvolia.UI.Forms
Imports Selvolia.Filters
Imports RulerLocation = Selvolia.ImageProcessing.RulerLocation
Imports Selvolia.IO
Imports Selvolia.UI.Controls.Preview
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Namespace Controls.Filters
Public Class PlaceRulerEdit : Inherits Selvolia.UI.Controls.Filters.FilterBaseEdit



#Region "   Constructors   "
    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As PlaceRulerFilter = Nothing)
        InitializeComponent()

        Me.Controller = Controller

        ' Without a filter, the fields keep their designer defaults.
        If Not Filter Is Nothing Then Me.Filter = Filter

    End Sub
#End Region

#Region "   Properties   "
    Public Overrides Property Filter() As FilterBase
        Get

            ' Each read returns a new object, so changes to the returned filter do not reach the
            ' fields.
            Return New PlaceRulerFilter(Convert.ToInt32(txtLength.Value), _
                                  Convert.ToDouble(txtPixelSize.Value), _
                                  Convert.ToDouble(txtEnlargementFactor.Value), _
                                  CType(txtLocation.SelectedIndex, RulerLocation))

        End Get
        Set(ByVal value As FilterBase)
            ' A value of any other filter type makes this cast throw.
            Dim F As PlaceRulerFilter = CType(value, PlaceRulerFilter)

            Me.FilterName = F.FilterName

            txtLength.Value = F.Length
            txtPixelSize.Value = CDec(F.PixelSize)
            txtEnlargementFactor.Value = CDec(F.EnlargementFactor)
            ' The combo item order must match the RulerLocation enum order, because the index and
            ' the enum value are converted directly into each other.
            txtLocation.SelectedIndex = CInt(F.Location)

            F = Nothing

        End Set
    End Property
#End Region

End Class
End Namespace
