' Edits an unsharp-mask IIR filter through three numeric inputs for radius, amount and threshold.
' Reading Filter builds a new filter from the current inputs, and setting it loads an existing
' filter's name and values into them.
Imports Selvolia.Filters
Imports DevExpress.XtraEditors.Repository
Namespace Controls.Filters
Public Class FilterUnsharpMaskIIREdit
    Inherits FilterBaseEdit
    Public Sub New(ByVal Controller As FiltersEdit, Optional ByVal Filter As UnsharpMaskIIRFilter = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Controller = Controller
        ' With no filter passed, the inputs keep their designer defaults.
        If Filter IsNot Nothing Then
            Me.Filter = Filter
        End If
    End Sub

    Public Overrides Property Filter() As FilterBase
        Get
            ' Convert.ToInt32 rounds a fractional threshold to the nearest integer.
            Return New UnsharpMaskIIRFilter(Convert.ToSingle(Me.txtRadius.Value), Convert.ToSingle(txtAmount.Value), Convert.ToInt32(txtThreshold.Value))
        End Get

        Set(ByVal value As FilterBase)
            ' The implicit narrowing cast throws InvalidCastException for any other FilterBase
            ' subtype.
            Dim fltr As UnsharpMaskIIRFilter = value
            Me.FilterName = fltr.FilterName

            Me.txtRadius.Value = fltr.Radius
            Me.txtAmount.Value = fltr.Amount
            Me.txtThreshold.Value = fltr.Threshold
            fltr = Nothing
        End Set
    End Property
End Class
End Namespace
