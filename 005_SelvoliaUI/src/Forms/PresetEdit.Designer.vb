Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PresetEdit
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PresetEdit))
        Me.FrameDetails = New DevExpress.XtraEditors.GroupControl
        Me.quickPresetPanel = New System.Windows.Forms.Panel
        Me.optD = New DevExpress.XtraEditors.CheckEdit
        Me.optC = New DevExpress.XtraEditors.CheckEdit
        Me.optB = New DevExpress.XtraEditors.CheckEdit
        Me.optA = New DevExpress.XtraEditors.CheckEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.regularPresetPanel = New System.Windows.Forms.Panel
        Me.txtName = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMinSize = New DevExpress.XtraEditors.SpinEdit
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtMaxSize = New DevExpress.XtraEditors.SpinEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.optQuickPreset = New DevExpress.XtraEditors.CheckEdit
        Me.optRegularPreset = New DevExpress.XtraEditors.CheckEdit
        Me.FrameFilters = New DevExpress.XtraEditors.GroupControl
        Me.PanelFilters = New DevExpress.XtraEditors.PanelControl
        Me.lstFilters = New DevExpress.XtraEditors.ListBoxControl
        Me.FiltersEditor = New Selvolia.UI.Controls.Filters.FiltersEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPreview = New DevExpress.XtraEditors.SimpleButton
        CType(Me.FrameDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameDetails.SuspendLayout()
        Me.quickPresetPanel.SuspendLayout()
        CType(Me.optD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.regularPresetPanel.SuspendLayout()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaxSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optQuickPreset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRegularPreset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrameFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameFilters.SuspendLayout()
        CType(Me.PanelFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFilters.SuspendLayout()
        CType(Me.lstFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameDetails
        '
        resources.ApplyResources(Me.FrameDetails, "FrameDetails")
        Me.FrameDetails.Controls.Add(Me.quickPresetPanel)
        Me.FrameDetails.Controls.Add(Me.regularPresetPanel)
        Me.FrameDetails.Controls.Add(Me.optQuickPreset)
        Me.FrameDetails.Controls.Add(Me.optRegularPreset)
        Me.FrameDetails.Name = "FrameDetails"
        '
        'quickPresetPanel
        '
        resources.ApplyResources(Me.quickPresetPanel, "quickPresetPanel")
        Me.quickPresetPanel.Controls.Add(Me.optD)
        Me.quickPresetPanel.Controls.Add(Me.optC)
        Me.quickPresetPanel.Controls.Add(Me.optB)
        Me.quickPresetPanel.Controls.Add(Me.optA)
        Me.quickPresetPanel.Controls.Add(Me.Label3)
        Me.quickPresetPanel.Name = "quickPresetPanel"
        '
        'optD
        '
        resources.ApplyResources(Me.optD, "optD")
        Me.optD.Name = "optD"
        Me.optD.Properties.AccessibleDescription = resources.GetString("optD.Properties.AccessibleDescription")
        Me.optD.Properties.AccessibleName = resources.GetString("optD.Properties.AccessibleName")
        Me.optD.Properties.AutoHeight = CType(resources.GetObject("optD.Properties.AutoHeight"), Boolean)
        Me.optD.Properties.Caption = resources.GetString("optD.Properties.Caption")
        Me.optD.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optD.Properties.DisplayValueChecked = resources.GetString("optD.Properties.DisplayValueChecked")
        Me.optD.Properties.DisplayValueGrayed = resources.GetString("optD.Properties.DisplayValueGrayed")
        Me.optD.Properties.DisplayValueUnchecked = resources.GetString("optD.Properties.DisplayValueUnchecked")
        Me.optD.Properties.RadioGroupIndex = 2
        Me.optD.TabStop = False
        '
        'optC
        '
        resources.ApplyResources(Me.optC, "optC")
        Me.optC.Name = "optC"
        Me.optC.Properties.AccessibleDescription = resources.GetString("optC.Properties.AccessibleDescription")
        Me.optC.Properties.AccessibleName = resources.GetString("optC.Properties.AccessibleName")
        Me.optC.Properties.AutoHeight = CType(resources.GetObject("optC.Properties.AutoHeight"), Boolean)
        Me.optC.Properties.Caption = resources.GetString("optC.Properties.Caption")
        Me.optC.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optC.Properties.DisplayValueChecked = resources.GetString("optC.Properties.DisplayValueChecked")
        Me.optC.Properties.DisplayValueGrayed = resources.GetString("optC.Properties.DisplayValueGrayed")
        Me.optC.Properties.DisplayValueUnchecked = resources.GetString("optC.Properties.DisplayValueUnchecked")
        Me.optC.Properties.RadioGroupIndex = 2
        Me.optC.TabStop = False
        '
        'optB
        '
        resources.ApplyResources(Me.optB, "optB")
        Me.optB.Name = "optB"
        Me.optB.Properties.AccessibleDescription = resources.GetString("optB.Properties.AccessibleDescription")
        Me.optB.Properties.AccessibleName = resources.GetString("optB.Properties.AccessibleName")
        Me.optB.Properties.AutoHeight = CType(resources.GetObject("optB.Properties.AutoHeight"), Boolean)
        Me.optB.Properties.Caption = resources.GetString("optB.Properties.Caption")
        Me.optB.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optB.Properties.DisplayValueChecked = resources.GetString("optB.Properties.DisplayValueChecked")
        Me.optB.Properties.DisplayValueGrayed = resources.GetString("optB.Properties.DisplayValueGrayed")
        Me.optB.Properties.DisplayValueUnchecked = resources.GetString("optB.Properties.DisplayValueUnchecked")
        Me.optB.Properties.RadioGroupIndex = 2
        Me.optB.TabStop = False
        '
        'optA
        '
        resources.ApplyResources(Me.optA, "optA")
        Me.optA.Name = "optA"
        Me.optA.Properties.AccessibleDescription = resources.GetString("optA.Properties.AccessibleDescription")
        Me.optA.Properties.AccessibleName = resources.GetString("optA.Properties.AccessibleName")
        Me.optA.Properties.AutoHeight = CType(resources.GetObject("optA.Properties.AutoHeight"), Boolean)
        Me.optA.Properties.Caption = resources.GetString("optA.Properties.Caption")
        Me.optA.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optA.Properties.DisplayValueChecked = resources.GetString("optA.Properties.DisplayValueChecked")
        Me.optA.Properties.DisplayValueGrayed = resources.GetString("optA.Properties.DisplayValueGrayed")
        Me.optA.Properties.DisplayValueUnchecked = resources.GetString("optA.Properties.DisplayValueUnchecked")
        Me.optA.Properties.RadioGroupIndex = 2
        Me.optA.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'regularPresetPanel
        '
        resources.ApplyResources(Me.regularPresetPanel, "regularPresetPanel")
        Me.regularPresetPanel.Controls.Add(Me.txtName)
        Me.regularPresetPanel.Controls.Add(Me.Label1)
        Me.regularPresetPanel.Controls.Add(Me.txtMinSize)
        Me.regularPresetPanel.Controls.Add(Me.Label8)
        Me.regularPresetPanel.Controls.Add(Me.txtMaxSize)
        Me.regularPresetPanel.Controls.Add(Me.Label7)
        Me.regularPresetPanel.Controls.Add(Me.Label6)
        Me.regularPresetPanel.Name = "regularPresetPanel"
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        Me.txtName.Properties.AccessibleDescription = resources.GetString("txtName.Properties.AccessibleDescription")
        Me.txtName.Properties.AccessibleName = resources.GetString("txtName.Properties.AccessibleName")
        Me.txtName.Properties.AutoHeight = CType(resources.GetObject("txtName.Properties.AutoHeight"), Boolean)
        Me.txtName.Properties.Mask.AutoComplete = CType(resources.GetObject("txtName.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtName.Properties.Mask.BeepOnError = CType(resources.GetObject("txtName.Properties.Mask.BeepOnError"), Boolean)
        Me.txtName.Properties.Mask.EditMask = resources.GetString("txtName.Properties.Mask.EditMask")
        Me.txtName.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtName.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtName.Properties.Mask.MaskType = CType(resources.GetObject("txtName.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtName.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtName.Properties.Mask.PlaceHolder"), Char)
        Me.txtName.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtName.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtName.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtName.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtName.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtName.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.txtName.Properties.NullValuePrompt = resources.GetString("txtName.Properties.NullValuePrompt")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtMinSize
        '
        resources.ApplyResources(Me.txtMinSize, "txtMinSize")
        Me.txtMinSize.Name = "txtMinSize"
        Me.txtMinSize.Properties.AccessibleDescription = resources.GetString("txtMinSize.Properties.AccessibleDescription")
        Me.txtMinSize.Properties.AccessibleName = resources.GetString("txtMinSize.Properties.AccessibleName")
        Me.txtMinSize.Properties.AutoHeight = CType(resources.GetObject("txtMinSize.Properties.AutoHeight"), Boolean)
        Me.txtMinSize.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtMinSize.Properties.Mask.AutoComplete = CType(resources.GetObject("txtMinSize.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtMinSize.Properties.Mask.BeepOnError = CType(resources.GetObject("txtMinSize.Properties.Mask.BeepOnError"), Boolean)
        Me.txtMinSize.Properties.Mask.EditMask = resources.GetString("txtMinSize.Properties.Mask.EditMask")
        Me.txtMinSize.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtMinSize.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtMinSize.Properties.Mask.MaskType = CType(resources.GetObject("txtMinSize.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtMinSize.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtMinSize.Properties.Mask.PlaceHolder"), Char)
        Me.txtMinSize.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtMinSize.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtMinSize.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtMinSize.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtMinSize.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtMinSize.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.txtMinSize.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtMinSize.Properties.NullValuePrompt = resources.GetString("txtMinSize.Properties.NullValuePrompt")
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtMaxSize
        '
        resources.ApplyResources(Me.txtMaxSize, "txtMaxSize")
        Me.txtMaxSize.Name = "txtMaxSize"
        Me.txtMaxSize.Properties.AccessibleDescription = resources.GetString("txtMaxSize.Properties.AccessibleDescription")
        Me.txtMaxSize.Properties.AccessibleName = resources.GetString("txtMaxSize.Properties.AccessibleName")
        Me.txtMaxSize.Properties.AutoHeight = CType(resources.GetObject("txtMaxSize.Properties.AutoHeight"), Boolean)
        Me.txtMaxSize.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtMaxSize.Properties.Mask.AutoComplete = CType(resources.GetObject("txtMaxSize.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.txtMaxSize.Properties.Mask.BeepOnError = CType(resources.GetObject("txtMaxSize.Properties.Mask.BeepOnError"), Boolean)
        Me.txtMaxSize.Properties.Mask.EditMask = resources.GetString("txtMaxSize.Properties.Mask.EditMask")
        Me.txtMaxSize.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("txtMaxSize.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.txtMaxSize.Properties.Mask.MaskType = CType(resources.GetObject("txtMaxSize.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtMaxSize.Properties.Mask.PlaceHolder = CType(resources.GetObject("txtMaxSize.Properties.Mask.PlaceHolder"), Char)
        Me.txtMaxSize.Properties.Mask.SaveLiteral = CType(resources.GetObject("txtMaxSize.Properties.Mask.SaveLiteral"), Boolean)
        Me.txtMaxSize.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("txtMaxSize.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.txtMaxSize.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtMaxSize.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.txtMaxSize.Properties.MaxValue = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtMaxSize.Properties.NullValuePrompt = resources.GetString("txtMaxSize.Properties.NullValuePrompt")
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'optQuickPreset
        '
        resources.ApplyResources(Me.optQuickPreset, "optQuickPreset")
        Me.optQuickPreset.Name = "optQuickPreset"
        Me.optQuickPreset.Properties.AccessibleDescription = resources.GetString("optQuickPreset.Properties.AccessibleDescription")
        Me.optQuickPreset.Properties.AccessibleName = resources.GetString("optQuickPreset.Properties.AccessibleName")
        Me.optQuickPreset.Properties.AutoHeight = CType(resources.GetObject("optQuickPreset.Properties.AutoHeight"), Boolean)
        Me.optQuickPreset.Properties.Caption = resources.GetString("optQuickPreset.Properties.Caption")
        Me.optQuickPreset.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optQuickPreset.Properties.DisplayValueChecked = resources.GetString("optQuickPreset.Properties.DisplayValueChecked")
        Me.optQuickPreset.Properties.DisplayValueGrayed = resources.GetString("optQuickPreset.Properties.DisplayValueGrayed")
        Me.optQuickPreset.Properties.DisplayValueUnchecked = resources.GetString("optQuickPreset.Properties.DisplayValueUnchecked")
        Me.optQuickPreset.Properties.RadioGroupIndex = 1
        Me.optQuickPreset.TabStop = False
        '
        'optRegularPreset
        '
        resources.ApplyResources(Me.optRegularPreset, "optRegularPreset")
        Me.optRegularPreset.Name = "optRegularPreset"
        Me.optRegularPreset.Properties.AccessibleDescription = resources.GetString("optRegularPreset.Properties.AccessibleDescription")
        Me.optRegularPreset.Properties.AccessibleName = resources.GetString("optRegularPreset.Properties.AccessibleName")
        Me.optRegularPreset.Properties.AutoHeight = CType(resources.GetObject("optRegularPreset.Properties.AutoHeight"), Boolean)
        Me.optRegularPreset.Properties.Caption = resources.GetString("optRegularPreset.Properties.Caption")
        Me.optRegularPreset.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optRegularPreset.Properties.DisplayValueChecked = resources.GetString("optRegularPreset.Properties.DisplayValueChecked")
        Me.optRegularPreset.Properties.DisplayValueGrayed = resources.GetString("optRegularPreset.Properties.DisplayValueGrayed")
        Me.optRegularPreset.Properties.DisplayValueUnchecked = resources.GetString("optRegularPreset.Properties.DisplayValueUnchecked")
        Me.optRegularPreset.Properties.RadioGroupIndex = 1
        Me.optRegularPreset.TabStop = False
        '
        'FrameFilters
        '
        resources.ApplyResources(Me.FrameFilters, "FrameFilters")
        Me.FrameFilters.Controls.Add(Me.PanelFilters)
        Me.FrameFilters.Controls.Add(Me.FiltersEditor)
        Me.FrameFilters.Controls.Add(Me.Label2)
        Me.FrameFilters.Name = "FrameFilters"
        '
        'PanelFilters
        '
        resources.ApplyResources(Me.PanelFilters, "PanelFilters")
        Me.PanelFilters.Controls.Add(Me.lstFilters)
        Me.PanelFilters.Name = "PanelFilters"
        '
        'lstFilters
        '
        resources.ApplyResources(Me.lstFilters, "lstFilters")
        Me.lstFilters.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lstFilters.Name = "lstFilters"
        '
        'FiltersEditor
        '
        resources.ApplyResources(Me.FiltersEditor, "FiltersEditor")
        Me.FiltersEditor.Appearance.BackColor = System.Drawing.Color.White
        Me.FiltersEditor.Appearance.Options.UseBackColor = True
        Me.FiltersEditor.Name = "FiltersEditor"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = My.Resources.Resources.Cancel16
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = My.Resources.Resources.Confirm16
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdPreview
        '
        resources.ApplyResources(Me.cmdPreview, "cmdPreview")
        Me.cmdPreview.Name = "cmdPreview"
        '
        'PresetEdit
        '
        Me.AcceptButton = Me.cmdSave
        resources.ApplyResources(Me, "$this")
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.CancelButton = Me.cmdCancel
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.FrameFilters)
        Me.Controls.Add(Me.FrameDetails)
        Me.Name = "PresetEdit"
        CType(Me.FrameDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameDetails.ResumeLayout(False)
        Me.quickPresetPanel.ResumeLayout(False)
        Me.quickPresetPanel.PerformLayout()
        CType(Me.optD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.regularPresetPanel.ResumeLayout(False)
        Me.regularPresetPanel.PerformLayout()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaxSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optQuickPreset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRegularPreset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrameFilters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameFilters.ResumeLayout(False)
        Me.FrameFilters.PerformLayout()
        CType(Me.PanelFilters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFilters.ResumeLayout(False)
        CType(Me.lstFilters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FrameFilters As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMaxSize As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtMinSize As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lstFilters As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelFilters As DevExpress.XtraEditors.PanelControl
    Friend WithEvents FiltersEditor As Selvolia.UI.Controls.Filters.FiltersEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdPreview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optQuickPreset As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents optRegularPreset As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents quickPresetPanel As System.Windows.Forms.Panel
    Friend WithEvents optD As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents optC As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents optB As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents optA As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents regularPresetPanel As System.Windows.Forms.Panel
End Class
End Namespace
