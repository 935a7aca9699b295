' Lets the user create or edit a preset: either a regular preset covering a file-size range
' entered in kilobytes, or a quick preset bound to one of the aliases A to D, each with a list of
' filters. ShowAdd and ShowEdit open the form modally and copy the control values into the preset
' only when the dialog returns OK. ShowPreview opens it modelessly together with a Main and a
' PresetTest form, and Save then writes the preset itself. Whether MainForm is Nothing is how the
' save and cancel handlers tell the modal and preview modes apart.
Namespace Forms
Public Class PresetEdit
 
    Private Preset As Preset
    Private OtherPresets As List(Of Preset)
    Private MainForm As Main
    Private PresetTestForm As PresetTest

#Region " PUBLIC Methods "
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns the new preset, or Nothing if the dialog is not confirmed; OtherPresets is only used
    ''' to check for overlapping size ranges.
    ''' </summary>
    Public Function ShowAdd(ByVal OtherPresets As List(Of Preset)) As Preset
        Preset = New Preset
        Me.OtherPresets = OtherPresets
        cmdPreview.Visible = False

        ' Controls are reset before ShowDialog so values from an earlier use of the form do not
        ' carry over.
        LoadDefaults()
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SavePreset()
            Return Preset
        Else
            Return Nothing
        End If
    End Function

    Public Function ShowEdit(ByVal Preset As Preset, ByVal OtherPresets As List(Of Preset)) As Boolean
        Me.Preset = Preset
        Me.OtherPresets = OtherPresets
        cmdPreview.Visible = False

        LoadPreset()
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SavePreset()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Preview mode: the form stays open beside PresetTestForm, and both must be supplied because
    ''' the save, preview and cancel handlers use them without null checks.
    ''' </summary>
    Public Function ShowPreview(ByVal Preset As Preset, ByVal OtherPresets As List(Of Preset), ByVal MainForm As Main, ByVal PresetTestForm As PresetTest) As Boolean
        Me.Preset = Preset
        Me.OtherPresets = OtherPresets
        Me.MainForm = MainForm
        Me.PresetTestForm = PresetTestForm
        cmdPreview.Visible = True

        LoadPreset()
        Me.Show()
    End Function

#End Region


#Region " PRIVATE Event Handlers "
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadAvailableFilters()
    End Sub

    ''' <summary>
    ''' Each double-click adds a new filter of the selected type, so the same filter type can be
    ''' added more than once.
    ''' </summary>
    Private Sub lstFilters_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFilters.DoubleClick
        If lstFilters.SelectedItem Is Nothing Then Exit Sub
        With FiltersEditor
            .AddFilterEditor(FiltersFactory.CreateFilter(lstFilters.SelectedItem.ToString()))
        End With
    End Sub

    ''' <summary>
    ''' In modal mode, setting DialogResult closes the dialog and the waiting ShowAdd or ShowEdit
    ''' call does the save; in preview mode the save and the refresh of the main form happen here.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If ValidatePreset() Then
            If MainForm Is Nothing Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                SavePreset()
                MainForm.RefreshPresets()
                PresetTestForm.Close()
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends a fresh copy built from the controls, so the edited preset itself stays unchanged
    ''' until Save is clicked.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        If PresetTestForm.Visible Then
            PresetTestForm.Preset = GetPreset()
        End If
    End Sub

    ''' <summary>
    ''' Only preview mode is handled here; in modal mode this handler does nothing.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If Not MainForm Is Nothing Then
            PresetTestForm.Close()
            Me.Close()
        End If
    End Sub

    Private Sub optRegularPreset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRegularPreset.CheckedChanged
        regularPresetPanel.Enabled = True
        quickPresetPanel.Enabled = False
    End Sub

    Private Sub optQuickPreset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optQuickPreset.CheckedChanged
        regularPresetPanel.Enabled = False
        quickPresetPanel.Enabled = True
    End Sub
#End Region

#Region " PRIVATE Methods"

    Private Sub LoadDefaults()
        txtName.Text = ""
        txtMinSize.Value = 0
        txtMaxSize.Value = 1024
        optRegularPreset.Checked = True
        SetQuickPresetAlias("")
        FiltersEditor.Clear()
    End Sub

    ''' <summary>
    ''' Conditions hold sizes in bytes and the controls show kilobytes, so a MinFileSize of 2048
    ''' appears as 2. A quick preset's stored name is not shown.
    ''' </summary>
    Private Sub LoadPreset()
        With Preset
            If .IsQuickPreset Then
                optQuickPreset.Checked = True
                txtName.Text = ""
            Else
                optRegularPreset.Checked = True
                txtName.Text = .Name
            End If

            txtMinSize.Value = .Conditions.MinFileSize / 1024
            txtMaxSize.Value = .Conditions.MaxFileSize / 1024
            SetQuickPresetAlias(.QuickPresetAlias)
            FiltersEditor.Clear()
            FiltersEditor.AddFilters(.Filters)
        End With
    End Sub

    ''' <summary>
    ''' Writes into Me.Preset unless another target is passed in, which is how GetPreset makes a
    ''' copy without touching the edited preset.
    ''' </summary>
    Private Sub SavePreset(Optional ByVal Preset As Preset = Nothing)
        If Preset Is Nothing Then Preset = Me.Preset
        With Preset
            .IsQuickPreset = optQuickPreset.Checked
            .QuickPresetAlias = GetQuickPresetAlias()

            ' A quick preset takes its alias as its name, so a preset on alias B is named "B".
            .Name = IIf(.IsQuickPreset, .QuickPresetAlias, txtName.Text)
            ' Kilobytes are turned back into bytes; for example, 1.5 in the control becomes 1536.
            .Conditions.MinFileSize = CInt(txtMinSize.Value * 1024)
            .Conditions.MaxFileSize = CInt(txtMaxSize.Value * 1024)
            .Filters = FiltersEditor.Filters
        End With
    End Sub

    Private Function GetPreset() As Preset
        Dim Preset As New Preset()
        SavePreset(Preset)
        Return Preset
    End Function

    Private Sub LoadAvailableFilters()
        With lstFilters.Items
            .Clear()
            For Each filter As String In FiltersFactory.FilterNames
                .Add(filter)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Only regular presets get range checks; a quick preset just needs one alias selected.
    ''' </summary>
    Private Function ValidatePreset() As Boolean
        If optRegularPreset.Checked Then
            Dim min, max As Integer
            min = CInt(txtMinSize.Value * 1024)
            max = CInt(txtMaxSize.Value * 1024)

            ' Equal bounds are rejected too, so 0 to 0 fails.
            If max <= min Then
                MsgBox("Max Size should be bigger than Min Size!", MsgBoxStyle.Exclamation)
                Return False
            End If

            For Each p In OtherPresets
                ' Compared by reference, so a preset being edited is not checked against its own
                ' old range.
                If Preset Is p Then Continue For
                If p.IsQuickPreset Then Continue For
                If IsOverlapping(min, max, p.Conditions.MinFileSize, p.Conditions.MaxFileSize) Then
                    MsgBox(String.Format("Your file size range of [{0}-{1}] overlaps with the file size range of [{2}-{3}] defined by the preset named '{4}'. " & vbCrLf & "Please change your range to avoid overlapping.", _
                                         min / 1024, max / 1024, _
                                         p.Conditions.MinFileSize / 1024, p.Conditions.MaxFileSize / 1024, _
                                         p.Name))
                    Return False
                End If
            Next
        Else
            If GetQuickPresetAlias() = "" Then
                MsgBox("Please select a preset alias!", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Treats both ranges as closed, so touching ends count as overlap: [0,1024] and [1024,2048]
    ''' overlap, because neither 1024 &lt; 1024 nor 0 &gt; 2048 holds.
    ''' </summary>
    Private Function IsOverlapping(ByVal a As Integer, ByVal b As Integer, ByVal x As Integer, ByVal y As Integer)
        Return Not (b < x Or a > y)
    End Function

    ''' <summary>
    ''' Matching ignores case; any other value, including an empty one, leaves all four alias
    ''' buttons unchecked.
    ''' </summary>
    Private Sub SetQuickPresetAlias(ByVal quickPresetAlias As String)
        If String.IsNullOrEmpty(quickPresetAlias) = False Then
            quickPresetAlias = quickPresetAlias.ToUpper
        End If
        optA.Checked = (quickPresetAlias = "A")
        optB.Checked = (quickPresetAlias = "B")
        optC.Checked = (quickPresetAlias = "C")
        optD.Checked = (quickPresetAlias = "D")
    End Sub

    ''' <summary>
    ''' Returns an empty string when no alias is checked, which ValidatePreset rejects for quick
    ''' presets.
    ''' </summary>
    Private Function GetQuickPresetAlias() As String
        If optA.Checked = True Then Return "A"
        If optB.Checked = True Then Return "B"
        If optC.Checked = True Then Return "C"
        If optD.Checked = True Then Return "D"
        Return ""
    End Function
#End Region

End Class
End Namespace
