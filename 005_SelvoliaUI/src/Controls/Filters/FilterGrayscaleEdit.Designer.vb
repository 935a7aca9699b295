Namespace Controls.Filters
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterGrayscaleEdit
    Inherits FilterBaseEdit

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
        Me.txtMode = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControls.SuspendLayout()
        CType(Me.txtMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelControls.Controls.Add(Me.txtMode)
        Me.PanelControls.Controls.Add(Me.Label1)
        Me.PanelControls.Location = New System.Drawing.Point(6, 35)
        Me.PanelControls.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.PanelControls.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControls.Name = "PanelControls"
        Me.PanelControls.Size = New System.Drawing.Size(307, 26)
        Me.PanelControls.TabIndex = 6
        '
        'txtMode
        '
        Me.txtMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMode.Location = New System.Drawing.Point(167, 3)
        Me.txtMode.Name = "txtMode"
        Me.txtMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.txtMode.Properties.Items.AddRange(New Object() {"Proportional", "Weighted"})
        Me.txtMode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.txtMode.Size = New System.Drawing.Size(137, 20)
        Me.txtMode.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(124, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mode:"
        '
        'FilterGrayscaleEdit
        '
        Me.Controls.Add(Me.PanelControls)
        Me.Name = "FilterGrayscaleEdit"
        Me.Controls.SetChildIndex(Me.PanelControls, 0)
        CType(Me.txtFilterButtons.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControls.ResumeLayout(False)
        Me.PanelControls.PerformLayout()
        CType(Me.txtMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControls As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMode As DevExpress.XtraEditors.ComboBoxEdit

End Class
End Namespace
