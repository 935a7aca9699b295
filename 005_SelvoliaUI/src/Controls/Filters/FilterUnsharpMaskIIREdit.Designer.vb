Namespace Controls.Filters
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterUnsharpMaskIIREdit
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
        Me.PanelControls = New DevExpress.XtraEditors.PanelControl()
        Me.txtThreshold = New DevExpress.XtraEditors.SpinEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRadius = New DevExpress.XtraEditors.SpinEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAmount = New DevExpress.XtraEditors.SpinEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControls.SuspendLayout()
        CType(Me.txtThreshold.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRadius.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelControls.Controls.Add(Me.txtThreshold)
        Me.PanelControls.Controls.Add(Me.Label2)
        Me.PanelControls.Controls.Add(Me.txtRadius)
        Me.PanelControls.Controls.Add(Me.Label3)
        Me.PanelControls.Controls.Add(Me.txtAmount)
        Me.PanelControls.Controls.Add(Me.Label1)
        Me.PanelControls.Location = New System.Drawing.Point(6, 35)
        Me.PanelControls.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.PanelControls.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControls.Name = "PanelControls"
        Me.PanelControls.Size = New System.Drawing.Size(307, 26)
        Me.PanelControls.TabIndex = 6
        '
        'txtThreshold
        '
        Me.txtThreshold.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtThreshold.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtThreshold.Location = New System.Drawing.Point(264, 3)
        Me.txtThreshold.Name = "txtThreshold"
        Me.txtThreshold.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtThreshold.Properties.Mask.EditMask = "d"
        Me.txtThreshold.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtThreshold.Properties.MaxValue = New Decimal(New Integer() {255, 0, 0, 0})
        Me.txtThreshold.Size = New System.Drawing.Size(40, 20)
        Me.txtThreshold.TabIndex = 2
        Me.txtThreshold.ToolTip = "Threshold [0..255]:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(234, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Thr:"
        '
        'txtRadius
        '
        Me.txtRadius.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRadius.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtRadius.Location = New System.Drawing.Point(65, 3)
        Me.txtRadius.Name = "txtRadius"
        Me.txtRadius.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtRadius.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtRadius.Properties.Mask.EditMask = "f"
        Me.txtRadius.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtRadius.Properties.MaxValue = New Decimal(New Integer() {20, 0, 0, 0})
        Me.txtRadius.Size = New System.Drawing.Size(53, 20)
        Me.txtRadius.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Radius:"
        '
        'txtAmount
        '
        Me.txtAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAmount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAmount.Location = New System.Drawing.Point(175, 3)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAmount.Properties.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.txtAmount.Properties.Mask.EditMask = "f"
        Me.txtAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtAmount.Properties.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtAmount.Size = New System.Drawing.Size(53, 20)
        Me.txtAmount.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(124, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Amount:"
        '
        'FilterUnsharpMaskIIREdit
        '
        Me.Controls.Add(Me.PanelControls)
        Me.Name = "FilterUnsharpMaskIIREdit"
        Me.Controls.SetChildIndex(Me.PanelControls, 0)
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControls.ResumeLayout(False)
        Me.PanelControls.PerformLayout()
        CType(Me.txtThreshold.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRadius.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControls As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtAmount As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRadius As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtThreshold As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
End Namespace
