Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports Selvolia.UI.Controls.Filters

Namespace Controls.Filters
''' <summary>
''' Hosts one editor control per filter in PanelContents. The order of Editors is both the
''' top-to-bottom display order and the order in which Filters returns the chain.
''' </summary>
Public Class FiltersEdit
    Inherits DevExpress.XtraEditors.XtraUserControl
    ''' <summary>
    ''' The an list with the editors for all the filters.
    ''' </summary>
    ''' <remarks></remarks>
    Private Editors As New List(Of FilterBaseEdit)

    ''' <summary>
    ''' This method adds a range of filters to the control.
    ''' </summary>
    ''' <param name="Filters">The list with filters to add.</param>
    ''' <remarks></remarks>
    Public Sub AddFilters(ByVal Filters As List(Of Selvolia.Filters.FilterBase))
        ' Each filter relays out the whole panel, so n filters position it n times.
        For Each _Filter As Selvolia.Filters.FilterBase In Filters
            AddFilterEditor(_Filter)
        Next
    End Sub

    ''' <summary>
    ''' Adds a new filter editor for the specified type.
    ''' </summary>
    ''' <param name="Filter">The filter to add the editor control for.</param>
    ''' <returns>An instance of the new editor.</returns>
    ''' <remarks></remarks>
    Public Function AddFilterEditor(ByVal Filter As Selvolia.Filters.FilterBase) As FilterBaseEdit
        Dim _NewEdit As FilterBaseEdit

        ' For a filter type not listed in CreateFilterEditor this is Nothing, and Nothing is still
        ' added to Editors.
        _NewEdit = CreateFilterEditor(Filter)
        Editors.Add(_NewEdit)

        'Position the elements
        PositionElements()

        Return _NewEdit
    End Function

    ''' <summary>
    ''' Returns False when Index is outside the list, because RemoveAt then throws.
    ''' </summary>
    Public Function RemoveFilterEditor(ByVal Index As Integer) As Boolean
        Try
            Editors.RemoveAt(Index)

            'Position the elements
            PositionElements()

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' List.Remove does not throw for an editor that is not in the list, so this returns True in
    ''' that case too.
    ''' </summary>
    Public Function RemoveFilterEditor(ByVal Editor As FilterBaseEdit) As Boolean
        Try
            Editors.Remove(Editor)

            'Position the elements
            PositionElements()

            Return True
        Catch
            Return False
        End Try
    End Function

    Public Sub Clear()
        Editors.Clear()

        'Position the elements
        PositionElements()
    End Sub

    ''' <summary>
    ''' A new list is built on each read. Each editor's Filter getter makes a fresh filter from its
    ''' current settings, so changing the returned objects does not change the editors.
    ''' </summary>
    Public ReadOnly Property Filters() As List(Of Selvolia.Filters.FilterBase)
        Get
            Dim _FilterList As New List(Of Selvolia.Filters.FilterBase)
            For Each _Editor As FilterBaseEdit In Editors
                _FilterList.Add(_Editor.Filter)
            Next
            Return _FilterList
        End Get
    End Property

    ''' <summary>
    ''' TypeOf also matches subclasses, so the first branch naming a base of Filter wins. A derived
    ''' filter type must be tested before its base.
    ''' </summary>
    Private Function CreateFilterEditor(ByVal Filter As Selvolia.Filters.FilterBase) As FilterBaseEdit
        ' Antialias Filter
        If TypeOf Filter Is Selvolia.Filters.AntialiasFilter Then
            Return New FilterAntialiasEdit(Me, CType(Filter, Selvolia.Filters.AntialiasFilter))
            ' Blur Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.BlurFilter Then
            Return New FilterBlurEdit(Me, CType(Filter, Selvolia.Filters.BlurFilter))
            ' Brightness Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.BrightnessFilter Then
            Return New FilterBrightnessEdit(Me, CType(Filter, Selvolia.Filters.BrightnessFilter))
            ' Compress Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.CompressFilter Then
            Return New FilterCompressEdit(Me, CType(Filter, Selvolia.Filters.CompressFilter))
            'Contrast Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.ContrastFilter Then
            Return New FilterContrastEdit(Me, CType(Filter, Selvolia.Filters.ContrastFilter))
            'Despeckle Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.DespeckleFilter Then
            Return New FilterDespeckleEdit(Me, CType(Filter, Selvolia.Filters.DespeckleFilter))
            'Enhance Edge Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.EnhanceEdgeFilter Then
            Return New FilterEnhanceEdgeEdit(Me, CType(Filter, Selvolia.Filters.EnhanceEdgeFilter))
            'Gamma Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.GammaFilter Then
            Return New FilterGammaEdit(Me, CType(Filter, Selvolia.Filters.GammaFilter))
            'GaussianBlur Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.GaussianBlurFilter Then
            Return New FilterGaussianBlurEdit(Me, CType(Filter, Selvolia.Filters.GaussianBlurFilter))
            ' Grayscale Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.GrayscaleFilter Then
            Return New FilterGrayscaleEdit(Me, CType(Filter, Selvolia.Filters.GrayscaleFilter))
            ' Invert Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.InvertFilter Then
            Return New FilterInvertEdit(Me, CType(Filter, Selvolia.Filters.InvertFilter))
            ' Optimize Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.HistogramStretchFilter Then
            Return New FilterHistogramStretchEdit(Me, CType(Filter, Selvolia.Filters.HistogramStretchFilter))
            ' Sharpen Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.SharpenFilter Then
            Return New FilterSharpenEdit(Me, CType(Filter, Selvolia.Filters.SharpenFilter))
            ' Soften Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.SoftenFilter Then
            Return New FilterSoftenEdit(Me, CType(Filter, Selvolia.Filters.SoftenFilter))
            ' UnsharpMask Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.UnsharpMaskFilter Then
            Return New FilterUnsharpMaskEdit(Me, CType(Filter, Selvolia.Filters.UnsharpMaskFilter))
            ' Unsharp Mask Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.UnsharpMaskIIRFilter Then
            Return New FilterUnsharpMaskIIREdit(Me, CType(Filter, Selvolia.Filters.UnsharpMaskIIRFilter))
            ' Place Ruler Filter
        ElseIf TypeOf Filter Is Selvolia.Filters.PlaceRulerFilter Then
            Return New PlaceRulerEdit(Me, CType(Filter, Selvolia.Filters.PlaceRulerFilter))
        End If
        Return Nothing
    End Function

    Private Sub PositionElements()
        Me.Visible = False

        ' Read before Controls.Clear, since clearing shrinks the scroll range and can reset the
        ' scroll position.
        Dim _StartPos As Point = PanelContents.AutoScrollPosition
        Dim _Left As Integer = 6
        Dim _Top As Integer = 4
        ' Leaves a 6-pixel margin on each side, so a client width of 371 gives editors 359 wide.
        Dim _Width As Integer = PanelContents.ClientSize.Width - 12

        ' This is a bit hackish to avoid flicker but it will suffice for a temporary fix
        PanelContents.Controls.Clear()
        PanelContents.SuspendLayout()

        For Each _Editor As FilterBaseEdit In Editors
            ' The first editor sits at y 8 and each one after sits 6 pixels below the last. With
            ' 60-pixel editors the second goes at 4 + 60 + 6 + 4 = 74.
            _Editor.Location = New Point(_Left, _Top + 4)
            _Editor.Width = _Width
            PanelContents.Controls.Add(_Editor)
            _Top += _Editor.Height + 6
        Next
        PanelContents.ResumeLayout()

        ' AutoScrollPosition reads back negative but is set with positive offsets, hence Math.Abs.
        ' Y comes from the position saved before clearing.
        PanelContents.AutoScrollPosition = New Point(Math.Abs(PanelContents.AutoScrollPosition.X), _
                                Math.Abs(_StartPos.Y))

        ' Visible ends up True whatever it was on entry.
        Me.Visible = True
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Refresh repaints the panel and its editors at once while scrolling.
    ''' </summary>
    Private Sub PanelContents_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelContents.Scroll
        Me.PanelContents.Refresh()
    End Sub

    ''' <summary>
    ''' Editor widths come from the panel's client width, so each resize lays them out again.
    ''' </summary>
    Private Sub PanelContents_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelContents.SizeChanged
        ' Position the elements
        PositionElements()
    End Sub
End Class
End Namespace
