Namespace Controls.Filters
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterUnsharpMaskEdit
    Inherits FilterBaseEdit

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelControls = New DevExpress.XtraEditors.PanelControl
        Me.txtRadius = New DevExpress.XtraEditors.SpinEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDepth = New DevExpress.XtraEditors.SpinEdit
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControls.SuspendLayout()
        CType(Me.txtRadius.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDepth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFilterName
        '
        Me.lblFilterName.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterName.Appearance.Options.UseFont = True
        '
        'txtFilterButtons
        '
        Me.txtFilterButtons.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFilterButtons.Properties.Appearance.Options.UseBackColor = True
        '
        'PanelControls
        '
        Me.PanelControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelControls.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.PanelControls.Appearance.Options.UseBackColor = True
        Me.PanelControls.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControls.Controls.Add(Me.txtRadius)
        Me.PanelControls.Controls.Add(Me.Label3)
        Me.PanelControls.Controls.Add(Me.txtDepth)
        Me.PanelControls.Controls.Add(Me.Label1)
        Me.PanelControls.Location = New System.Drawing.Point(6, 35)
        Me.PanelControls.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.PanelControls.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControls.Name = "PanelControls"
        Me.PanelControls.Size = New System.Drawing.Size(307, 26)
        Me.PanelControls.TabIndex = 6
        '
        'txtRadius
        '
        Me.txtRadius.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRadius.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtRadius.Location = New System.Drawing.Point(146, 3)
        Me.txtRadius.Name = "txtRadius"
        Me.txtRadius.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtRadius.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        CType(Me.txtRadius.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "f"
        CType(Me.txtRadius.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = True
        Me.txtRadius.Properties.MaxValue = New Decimal(New Integer() {8, 0, 0, 0})
        Me.txtRadius.Size = New System.Drawing.Size(53, 20)
        Me.txtRadius.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(97, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Radius:"
        '
        'txtDepth
        '
        Me.txtDepth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDepth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDepth.Location = New System.Drawing.Point(251, 3)
        Me.txtDepth.Name = "txtDepth"
        Me.txtDepth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.txtDepth.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        CType(Me.txtDepth.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "f"
        CType(Me.txtDepth.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = True
        Me.txtDepth.Properties.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.txtDepth.Size = New System.Drawing.Size(53, 20)
        Me.txtDepth.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(205, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Depth:"
        '
        'FilterUnsharpMaskEdit
        '
        Me.Controls.Add(Me.PanelControls)
        Me.Name = "FilterUnsharpMaskEdit"
        Me.Controls.SetChildIndex(Me.PanelControls, 0)
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControls.ResumeLayout(False)
        Me.PanelControls.PerformLayout()
        CType(Me.txtRadius.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDepth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControls As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtDepth As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRadius As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
End Namespace
