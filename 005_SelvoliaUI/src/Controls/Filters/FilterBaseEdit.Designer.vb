Namespace Controls.Filters
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterBaseEdit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.PanelContents = New DevExpress.XtraEditors.PanelControl
        Me.lblFilterName = New DevExpress.XtraEditors.LabelControl
        Me.txtFilterButtons = New DevExpress.XtraEditors.ButtonEdit
        CType(Me.PanelContents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContents.SuspendLayout()
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelContents
        '
        Me.PanelContents.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.PanelContents.Appearance.BackColor2 = System.Drawing.Color.WhiteSmoke
        Me.PanelContents.Appearance.BorderColor = System.Drawing.Color.LightGray
        Me.PanelContents.Appearance.Options.UseBackColor = True
        Me.PanelContents.Appearance.Options.UseBorderColor = True
        Me.PanelContents.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.PanelContents.Controls.Add(Me.lblFilterName)
        Me.PanelContents.Controls.Add(Me.txtFilterButtons)
        Me.PanelContents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContents.Location = New System.Drawing.Point(1, 1)
        Me.PanelContents.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.PanelContents.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelContents.Name = "PanelContents"
        Me.PanelContents.Size = New System.Drawing.Size(318, 65)
        Me.PanelContents.TabIndex = 5
        '
        'lblFilterName
        '
        Me.lblFilterName.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterName.Appearance.Options.UseFont = True
        Me.lblFilterName.Location = New System.Drawing.Point(8, 8)
        Me.lblFilterName.Name = "lblFilterName"
        Me.lblFilterName.Size = New System.Drawing.Size(64, 13)
        Me.lblFilterName.TabIndex = 2
        Me.lblFilterName.Text = "Filter Name"
        '
        'txtFilterButtons
        '
        Me.txtFilterButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilterButtons.Location = New System.Drawing.Point(294, 6)
        Me.txtFilterButtons.Name = "txtFilterButtons"
        Me.txtFilterButtons.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFilterButtons.Properties.Appearance.Options.UseBackColor = True
        Me.txtFilterButtons.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtFilterButtons.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.txtFilterButtons.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txtFilterButtons.Size = New System.Drawing.Size(18, 18)
        Me.txtFilterButtons.TabIndex = 4
        '
        'FilterBaseEdit
        '
        Me.Controls.Add(Me.PanelContents)
        Me.Name = "FilterBaseEdit"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(320, 67)
        CType(Me.PanelContents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContents.ResumeLayout(False)
        Me.PanelContents.PerformLayout()
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelContents As DevExpress.XtraEditors.PanelControl
    Protected WithEvents lblFilterName As DevExpress.XtraEditors.LabelControl
    Protected WithEvents txtFilterButtons As DevExpress.XtraEditors.ButtonEdit

End Class
End Namespace
