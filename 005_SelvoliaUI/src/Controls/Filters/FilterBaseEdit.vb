' Provides the base panel for editing one filter: it shows the filter name in a label and removes
' itself through its owning FiltersEdit when a button is clicked. Derived editors override Filter
' to build and load their own filter type.
Namespace Controls.Filters
Public Class FilterBaseEdit

#Region " Variables Declaration "

    Private mController As FiltersEdit

#End Region

#Region " Properties "

    Public Property Controller() As FiltersEdit
        Get
            Return mController
        End Get
        Protected Set(ByVal value As FiltersEdit)
            mController = value
        End Set
    End Property

    Public Property FilterName() As String
        Get
            Return lblFilterName.Text
        End Get
        Protected Set(ByVal value As String)
            lblFilterName.Text = value
        End Set
    End Property

    Public Overridable Property Filter() As Selvolia.Filters.FilterBase
        Get
            ' The base editor returns Nothing and ignores assignments, so only derived editors
            ' produce a real filter.
            Return Nothing
        End Get
        Set(ByVal value As Selvolia.Filters.FilterBase)

        End Set
    End Property

#End Region

#Region " Constructor "

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Event Handlers "

    Private Sub txtFilterButtons_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFilterButtons.ButtonClick
        ' Every button of the edit removes this editor, so Controller must already be set, as
        ' derived constructors do.
        Controller.RemoveFilterEditor(Me)
    End Sub

#End Region

End Class
End Namespace
