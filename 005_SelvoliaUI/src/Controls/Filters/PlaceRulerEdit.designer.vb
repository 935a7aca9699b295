Namespace Controls.Filters
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlaceRulerEdit
    Inherits Selvolia.UI.Controls.Filters.FilterBaseEdit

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
        Me.PanelControls = New DevExpress.XtraEditors.PanelControl
        Me.txtLocation = New DevExpress.XtraEditors.ComboBoxEdit
        Me.txtEnlargementFactor = New DevExpress.XtraEditors.SpinEdit
        Me.txtPixelSize = New DevExpress.XtraEditors.SpinEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLength = New DevExpress.XtraEditors.SpinEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControls.SuspendLayout()
        CType(Me.txtLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEnlargementFactor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPixelSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLength.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFilterName
        '
        Me.lblFilterName.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterName.Appearance.Options.UseFont = True
        '
        'txtFilterButtons.Properties
        '
        Me.txtFilterButtons.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFilterButtons.Properties.Appearance.Options.UseBackColor = True
        '
        'PanelControls
        '
        Me.PanelControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControls.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.PanelControls.Appearance.Options.UseBackColor = True
        Me.PanelControls.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControls.Controls.Add(Me.txtLocation)
        Me.PanelControls.Controls.Add(Me.txtEnlargementFactor)
        Me.PanelControls.Controls.Add(Me.txtPixelSize)
        Me.PanelControls.Controls.Add(Me.Label1)
        Me.PanelControls.Controls.Add(Me.Label2)
        Me.PanelControls.Controls.Add(Me.txtLength)
        Me.PanelControls.Controls.Add(Me.Label4)
        Me.PanelControls.Controls.Add(Me.Label3)
        Me.PanelControls.Location = New System.Drawing.Point(6, 35)
        Me.PanelControls.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.PanelControls.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControls.Name = "PanelControls"
        Me.PanelControls.Size = New System.Drawing.Size(307, 58)
        Me.PanelControls.TabIndex = 6
        '
        'txtLocation
        '
        Me.txtLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocation.Location = New System.Drawing.Point(94, 29)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtLocation.Properties.Items.AddRange(New Object() {"Top", "Left", "Right", "Bottom"})
        Me.txtLocation.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txtLocation.Size = New System.Drawing.Size(56, 20)
        Me.txtLocation.TabIndex = 4
        '
        'txtEnlargementFactor
        '
        Me.txtEnlargementFactor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEnlargementFactor.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEnlargementFactor.Location = New System.Drawing.Point(244, 29)
        Me.txtEnlargementFactor.Name = "txtEnlargementFactor"
        Me.txtEnlargementFactor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtEnlargementFactor.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.txtEnlargementFactor.Properties.Mask.EditMask = "f4"
        Me.txtEnlargementFactor.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtEnlargementFactor.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtEnlargementFactor.Size = New System.Drawing.Size(60, 20)
        Me.txtEnlargementFactor.TabIndex = 3
        '
        'txtPixelSize
        '
        Me.txtPixelSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPixelSize.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPixelSize.Location = New System.Drawing.Point(244, 3)
        Me.txtPixelSize.Name = "txtPixelSize"
        Me.txtPixelSize.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtPixelSize.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.txtPixelSize.Properties.Mask.EditMask = "f4"
        Me.txtPixelSize.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtPixelSize.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtPixelSize.Size = New System.Drawing.Size(60, 20)
        Me.txtPixelSize.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(159, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enlarg. Factor:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(156, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Pixel Size [mm]:"
        '
        'txtLength
        '
        Me.txtLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLength.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtLength.Location = New System.Drawing.Point(94, 3)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtLength.Properties.Mask.EditMask = "d"
        Me.txtLength.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtLength.Properties.MaxValue = New Decimal(New Integer() {300, 0, 0, 0})
        Me.txtLength.Size = New System.Drawing.Size(56, 20)
        Me.txtLength.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Location:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Length [mm]:"
        '
        'PlaceRulerEdit
        '
        Me.Controls.Add(Me.PanelControls)
        Me.Name = "PlaceRulerEdit"
        Me.Size = New System.Drawing.Size(320, 99)
        Me.Controls.SetChildIndex(Me.PanelControls, 0)
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControls.ResumeLayout(False)
        Me.PanelControls.PerformLayout()
        CType(Me.txtLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEnlargementFactor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPixelSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControls As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtLength As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPixelSize As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEnlargementFactor As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLocation As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
End Namespace
