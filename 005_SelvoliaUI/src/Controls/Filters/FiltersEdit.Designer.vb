Namespace Controls.Filters
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FiltersEdit
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.PanelFrame = New DevExpress.XtraEditors.PanelControl
        Me.PanelContents = New System.Windows.Forms.Panel
        CType(Me.PanelFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFrame
        '
        Me.PanelFrame.Controls.Add(Me.PanelContents)
        Me.PanelFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFrame.Location = New System.Drawing.Point(2, 2)
        Me.PanelFrame.Name = "PanelFrame"
        Me.PanelFrame.Size = New System.Drawing.Size(375, 289)
        Me.PanelFrame.TabIndex = 0
        '
        'PanelContents
        '
        Me.PanelContents.AutoScroll = True
        Me.PanelContents.AutoScrollMargin = New System.Drawing.Size(6, 6)
        Me.PanelContents.AutoScrollMinSize = New System.Drawing.Size(0, 10)
        Me.PanelContents.BackColor = System.Drawing.Color.Transparent
        Me.PanelContents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContents.Location = New System.Drawing.Point(2, 2)
        Me.PanelContents.Name = "PanelContents"
        Me.PanelContents.Size = New System.Drawing.Size(371, 285)
        Me.PanelContents.TabIndex = 1
        '
        'FiltersEdit
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.Controls.Add(Me.PanelFrame)
        Me.DoubleBuffered = True
        Me.Name = "FiltersEdit"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(379, 293)
        CType(Me.PanelFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFrame.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelFrame As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelContents As System.Windows.Forms.Panel

End Class
End Namespace
