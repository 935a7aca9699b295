Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PresetTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PresetTest))
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.cmdLoadImage = New DevExpress.XtraEditors.SimpleButton
        Me.txtFileName = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.txtSizeMode = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.leftPanel = New DevExpress.XtraEditors.XtraScrollableControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl
        Me.rightPanel = New DevExpress.XtraEditors.XtraScrollableControl
        Me.imgAfter = New System.Windows.Forms.PictureBox
        Me.imgBefore = New System.Windows.Forms.PictureBox
        Me.PanelTop.SuspendLayout()
        CType(Me.txtFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSizeMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.leftPanel.SuspendLayout()
        Me.rightPanel.SuspendLayout()
        CType(Me.imgAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        resources.ApplyResources(Me.PanelTop, "PanelTop")
        Me.PanelTop.Controls.Add(Me.cmdLoadImage)
        Me.PanelTop.Controls.Add(Me.txtFileName)
        Me.PanelTop.Controls.Add(Me.LabelControl4)
        Me.PanelTop.Controls.Add(Me.LabelControl3)
        Me.PanelTop.Controls.Add(Me.txtSizeMode)
        Me.PanelTop.Name = "PanelTop"
        '
        'cmdLoadImage
        '
        resources.ApplyResources(Me.cmdLoadImage, "cmdLoadImage")
        Me.cmdLoadImage.Name = "cmdLoadImage"
        '
        'txtFileName
        '
        resources.ApplyResources(Me.txtFileName, "txtFileName")
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Properties.AccessibleDescription = resources.GetString("txtFileName.Properties.AccessibleDescription")
        Me.txtFileName.Properties.AccessibleName = resources.GetString("txtFileName.Properties.AccessibleName")
        Me.txtFileName.Properties.AutoHeight = CType(resources.GetObject("txtFileName.Properties.AutoHeight"), Boolean)
        Me.txtFileName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtFileName.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtFileName.Properties.NullValuePrompt = resources.GetString("txtFileName.Properties.NullValuePrompt")
        Me.txtFileName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'LabelControl4
        '
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Name = "LabelControl4"
        '
        'LabelControl3
        '
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Name = "LabelControl3"
        '
        'txtSizeMode
        '
        resources.ApplyResources(Me.txtSizeMode, "txtSizeMode")
        Me.txtSizeMode.Name = "txtSizeMode"
        Me.txtSizeMode.Properties.AccessibleDescription = resources.GetString("txtSizeMode.Properties.AccessibleDescription")
        Me.txtSizeMode.Properties.AccessibleName = resources.GetString("txtSizeMode.Properties.AccessibleName")
        Me.txtSizeMode.Properties.AutoHeight = CType(resources.GetObject("txtSizeMode.Properties.AutoHeight"), Boolean)
        Me.txtSizeMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtSizeMode.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtSizeMode.Properties.Items.AddRange(New Object() {resources.GetString("txtSizeMode.Properties.Items"), resources.GetString("txtSizeMode.Properties.Items1"), resources.GetString("txtSizeMode.Properties.Items2")})
        Me.txtSizeMode.Properties.NullValuePrompt = resources.GetString("txtSizeMode.Properties.NullValuePrompt")
        Me.txtSizeMode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'LabelControl2
        '
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl2.Appearance.Options.UseBackColor = True
        Me.LabelControl2.Appearance.Options.UseBorderColor = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Name = "LabelControl2"
        '
        'leftPanel
        '
        resources.ApplyResources(Me.leftPanel, "leftPanel")
        Me.leftPanel.Controls.Add(Me.LabelControl1)
        Me.leftPanel.Controls.Add(Me.imgBefore)
        Me.leftPanel.Name = "leftPanel"
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.Appearance.Options.UseBorderColor = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Name = "LabelControl1"
        '
        'SplitterControl1
        '
        resources.ApplyResources(Me.SplitterControl1, "SplitterControl1")
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.TabStop = False
        '
        'rightPanel
        '
        resources.ApplyResources(Me.rightPanel, "rightPanel")
        Me.rightPanel.Controls.Add(Me.LabelControl2)
        Me.rightPanel.Controls.Add(Me.imgAfter)
        Me.rightPanel.Name = "rightPanel"
        '
        'imgAfter
        '
        resources.ApplyResources(Me.imgAfter, "imgAfter")
        Me.imgAfter.Name = "imgAfter"
        Me.imgAfter.TabStop = False
        '
        'imgBefore
        '
        resources.ApplyResources(Me.imgBefore, "imgBefore")
        Me.imgBefore.Name = "imgBefore"
        Me.imgBefore.TabStop = False
        '
        'PresetTest
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.rightPanel)
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.leftPanel)
        Me.Controls.Add(Me.PanelTop)
        Me.KeyPreview = True
        Me.Name = "PresetTest"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        CType(Me.txtFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSizeMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.leftPanel.ResumeLayout(False)
        Me.leftPanel.PerformLayout()
        Me.rightPanel.ResumeLayout(False)
        Me.rightPanel.PerformLayout()
        CType(Me.imgAfter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents txtFileName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSizeMode As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leftPanel As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents rightPanel As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents imgBefore As System.Windows.Forms.PictureBox
    Friend WithEvents imgAfter As System.Windows.Forms.PictureBox
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdLoadImage As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
