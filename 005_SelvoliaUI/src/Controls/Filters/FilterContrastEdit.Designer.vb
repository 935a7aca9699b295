Namespace Controls.Filters
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterContrastEdit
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
        Me.txtAmount = New DevExpress.XtraEditors.SpinEdit
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControls.SuspendLayout()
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
        Me.PanelControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControls.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.PanelControls.Appearance.Options.UseBackColor = True
        Me.PanelControls.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControls.Controls.Add(Me.txtAmount)
        Me.PanelControls.Controls.Add(Me.Label1)
        Me.PanelControls.Location = New System.Drawing.Point(6, 35)
        Me.PanelControls.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.PanelControls.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControls.Name = "PanelControls"
        Me.PanelControls.Size = New System.Drawing.Size(307, 26)
        Me.PanelControls.TabIndex = 6
        '
        'txtAmount
        '
        Me.txtAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAmount.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAmount.Location = New System.Drawing.Point(224, 3)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAmount.Properties.IsFloatValue = False
        Me.txtAmount.Properties.Mask.EditMask = "N00"
        Me.txtAmount.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtAmount.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.txtAmount.Size = New System.Drawing.Size(80, 20)
        Me.txtAmount.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(111, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Amount [-100..100]:"
        '
        'FilterContrastEdit
        '
        Me.Controls.Add(Me.PanelControls)
        Me.Name = "FilterContrastEdit"
        Me.Controls.SetChildIndex(Me.PanelControls, 0)
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControls.ResumeLayout(False)
        Me.PanelControls.PerformLayout()
        CType(Me.txtAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAmount As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents PanelControls As DevExpress.XtraEditors.PanelControl

End Class
End Namespace
