<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PatientImagesControl
    Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PatientImagesControl))
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.filtersPanel = New System.Windows.Forms.Panel()
        Me.undoButton = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.aPresetButton = New DevExpress.XtraEditors.SimpleButton()
        Me.bPresetButton = New DevExpress.XtraEditors.SimpleButton()
        Me.cPresetButton = New DevExpress.XtraEditors.SimpleButton()
        Me.dPresetButton = New DevExpress.XtraEditors.SimpleButton()
        Me.saveButton = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gammaTrackBar = New DevExpress.XtraEditors.TrackBarControl()
        Me.contrastTrackBar = New DevExpress.XtraEditors.TrackBarControl()
        Me.brightnessTrackBar = New DevExpress.XtraEditors.TrackBarControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ThumbnailsListView = New System.Windows.Forms.ListView()
        Me.thumbnailsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.saveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.thumbnailImages = New System.Windows.Forms.ImageList(Me.components)
        Me.PatientDetailsPanel = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PatientNumberLabel = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.FirstNameLabel = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LastNameLabel = New DevExpress.XtraEditors.LabelControl()
        Me.BirthDateLabel = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.pictureBoxContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StretchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.PicturePanel = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.MainLabel = New DevExpress.XtraEditors.LabelControl()
        Me.pictureBox = New System.Windows.Forms.PictureBox()
        Me.sendToPrinterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelLeft.SuspendLayout()
        Me.filtersPanel.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gammaTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gammaTrackBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.contrastTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.contrastTrackBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brightnessTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brightnessTrackBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.thumbnailsContextMenu.SuspendLayout()
        CType(Me.PatientDetailsPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PatientDetailsPanel.SuspendLayout()
        Me.pictureBoxContextMenu.SuspendLayout()
        Me.PicturePanel.SuspendLayout()
        CType(Me.pictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelLeft
        '
        Me.PanelLeft.BackColor = System.Drawing.Color.White
        Me.PanelLeft.Controls.Add(Me.filtersPanel)
        Me.PanelLeft.Controls.Add(Me.ThumbnailsListView)
        Me.PanelLeft.Controls.Add(Me.PatientDetailsPanel)
        Me.PanelLeft.Controls.Add(Me.LabelControl5)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(189, 537)
        Me.PanelLeft.TabIndex = 18
        '
        'filtersPanel
        '
        Me.filtersPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.filtersPanel.Controls.Add(Me.undoButton)
        Me.filtersPanel.Controls.Add(Me.PictureBox2)
        Me.filtersPanel.Controls.Add(Me.aPresetButton)
        Me.filtersPanel.Controls.Add(Me.bPresetButton)
        Me.filtersPanel.Controls.Add(Me.cPresetButton)
        Me.filtersPanel.Controls.Add(Me.dPresetButton)
        Me.filtersPanel.Controls.Add(Me.saveButton)
        Me.filtersPanel.Controls.Add(Me.PictureBox3)
        Me.filtersPanel.Controls.Add(Me.PictureBox1)
        Me.filtersPanel.Controls.Add(Me.gammaTrackBar)
        Me.filtersPanel.Controls.Add(Me.contrastTrackBar)
        Me.filtersPanel.Controls.Add(Me.brightnessTrackBar)
        Me.filtersPanel.Controls.Add(Me.LabelControl4)
        Me.filtersPanel.Location = New System.Drawing.Point(6, 337)
        Me.filtersPanel.Name = "filtersPanel"
        Me.filtersPanel.Size = New System.Drawing.Size(180, 195)
        Me.filtersPanel.TabIndex = 12
        '
        'undoButton
        '
        Me.undoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.undoButton.Location = New System.Drawing.Point(105, 169)
        Me.undoButton.Name = "undoButton"
        Me.undoButton.Size = New System.Drawing.Size(70, 25)
        Me.undoButton.TabIndex = 17
        Me.undoButton.Text = "Undo"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(12, 35)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'aPresetButton
        '
        Me.aPresetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.aPresetButton.Location = New System.Drawing.Point(64, 0)
        Me.aPresetButton.Name = "aPresetButton"
        Me.aPresetButton.Size = New System.Drawing.Size(25, 25)
        Me.aPresetButton.TabIndex = 21
        Me.aPresetButton.Text = "A"
        '
        'bPresetButton
        '
        Me.bPresetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bPresetButton.Location = New System.Drawing.Point(91, 0)
        Me.bPresetButton.Name = "bPresetButton"
        Me.bPresetButton.Size = New System.Drawing.Size(25, 25)
        Me.bPresetButton.TabIndex = 20
        Me.bPresetButton.Text = "B"
        '
        'cPresetButton
        '
        Me.cPresetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cPresetButton.Location = New System.Drawing.Point(118, 0)
        Me.cPresetButton.Name = "cPresetButton"
        Me.cPresetButton.Size = New System.Drawing.Size(25, 25)
        Me.cPresetButton.TabIndex = 25
        Me.cPresetButton.Text = "C"
        '
        'dPresetButton
        '
        Me.dPresetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dPresetButton.Location = New System.Drawing.Point(145, 0)
        Me.dPresetButton.Name = "dPresetButton"
        Me.dPresetButton.Size = New System.Drawing.Size(25, 25)
        Me.dPresetButton.TabIndex = 24
        Me.dPresetButton.Text = "D"
        '
        'saveButton
        '
        Me.saveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.saveButton.Location = New System.Drawing.Point(29, 169)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(70, 25)
        Me.saveButton.TabIndex = 23
        Me.saveButton.Text = "Save"
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(9, 124)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(21, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 16
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(11, 80)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'gammaTrackBar
        '
        Me.gammaTrackBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gammaTrackBar.EditValue = Nothing
        Me.gammaTrackBar.Location = New System.Drawing.Point(33, 121)
        Me.gammaTrackBar.Name = "gammaTrackBar"
        Me.gammaTrackBar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.gammaTrackBar.Properties.LargeChange = 10
        Me.gammaTrackBar.Properties.Maximum = 50
        Me.gammaTrackBar.Properties.Minimum = -50
        Me.gammaTrackBar.Properties.ShowValueToolTip = True
        Me.gammaTrackBar.Properties.TickFrequency = 5
        Me.gammaTrackBar.Size = New System.Drawing.Size(137, 45)
        Me.gammaTrackBar.TabIndex = 14
        Me.gammaTrackBar.ToolTip = "Gamma"
        '
        'contrastTrackBar
        '
        Me.contrastTrackBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.contrastTrackBar.EditValue = Nothing
        Me.contrastTrackBar.Location = New System.Drawing.Point(33, 76)
        Me.contrastTrackBar.Name = "contrastTrackBar"
        Me.contrastTrackBar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.contrastTrackBar.Properties.LargeChange = 10
        Me.contrastTrackBar.Properties.Maximum = 100
        Me.contrastTrackBar.Properties.Minimum = -100
        Me.contrastTrackBar.Properties.ShowValueToolTip = True
        Me.contrastTrackBar.Properties.SmallChange = 5
        Me.contrastTrackBar.Properties.TickFrequency = 10
        Me.contrastTrackBar.Size = New System.Drawing.Size(137, 45)
        Me.contrastTrackBar.TabIndex = 19
        Me.contrastTrackBar.ToolTip = "Contrast"
        '
        'brightnessTrackBar
        '
        Me.brightnessTrackBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.brightnessTrackBar.EditValue = Nothing
        Me.brightnessTrackBar.Location = New System.Drawing.Point(33, 31)
        Me.brightnessTrackBar.Name = "brightnessTrackBar"
        Me.brightnessTrackBar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.brightnessTrackBar.Properties.LargeChange = 10
        Me.brightnessTrackBar.Properties.Maximum = 100
        Me.brightnessTrackBar.Properties.Minimum = -100
        Me.brightnessTrackBar.Properties.ShowValueToolTip = True
        Me.brightnessTrackBar.Properties.SmallChange = 5
        Me.brightnessTrackBar.Properties.TickFrequency = 10
        Me.brightnessTrackBar.Size = New System.Drawing.Size(137, 45)
        Me.brightnessTrackBar.TabIndex = 18
        Me.brightnessTrackBar.ToolTipTitle = "Brightness"
        '
        'LabelControl4
        '
        Me.LabelControl4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(11, 4)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "Filtering:"
        '
        'ThumbnailsListView
        '
        Me.ThumbnailsListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThumbnailsListView.BackColor = System.Drawing.Color.White
        Me.ThumbnailsListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ThumbnailsListView.ContextMenuStrip = Me.thumbnailsContextMenu
        Me.ThumbnailsListView.LargeImageList = Me.thumbnailImages
        Me.ThumbnailsListView.Location = New System.Drawing.Point(12, 220)
        Me.ThumbnailsListView.MultiSelect = False
        Me.ThumbnailsListView.Name = "ThumbnailsListView"
        Me.ThumbnailsListView.Size = New System.Drawing.Size(164, 109)
        Me.ThumbnailsListView.TabIndex = 10
        Me.ThumbnailsListView.UseCompatibleStateImageBehavior = False
        '
        'thumbnailsContextMenu
        '
        Me.thumbnailsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.saveAsMenuItem, Me.sendToPrinterMenuItem})
        Me.thumbnailsContextMenu.Name = "ContextMenu"
        Me.thumbnailsContextMenu.Size = New System.Drawing.Size(189, 70)
        '
        'saveAsMenuItem
        '
        Me.saveAsMenuItem.Name = "saveAsMenuItem"
        Me.saveAsMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.saveAsMenuItem.Text = "Save As"
        '
        'thumbnailImages
        '
        Me.thumbnailImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.thumbnailImages.ImageSize = New System.Drawing.Size(120, 80)
        Me.thumbnailImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'PatientDetailsPanel
        '
        Me.PatientDetailsPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PatientDetailsPanel.Controls.Add(Me.LabelControl1)
        Me.PatientDetailsPanel.Controls.Add(Me.PatientNumberLabel)
        Me.PatientDetailsPanel.Controls.Add(Me.LabelControl6)
        Me.PatientDetailsPanel.Controls.Add(Me.LabelControl3)
        Me.PatientDetailsPanel.Controls.Add(Me.FirstNameLabel)
        Me.PatientDetailsPanel.Controls.Add(Me.LabelControl2)
        Me.PatientDetailsPanel.Controls.Add(Me.LastNameLabel)
        Me.PatientDetailsPanel.Controls.Add(Me.BirthDateLabel)
        Me.PatientDetailsPanel.Location = New System.Drawing.Point(12, 12)
        Me.PatientDetailsPanel.Name = "PatientDetailsPanel"
        Me.PatientDetailsPanel.Size = New System.Drawing.Size(164, 190)
        Me.PatientDetailsPanel.TabIndex = 10
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Patient Number:"
        '
        'PatientNumberLabel
        '
        Me.PatientNumberLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PatientNumberLabel.Appearance.Options.UseFont = True
        Me.PatientNumberLabel.Location = New System.Drawing.Point(20, 32)
        Me.PatientNumberLabel.Name = "PatientNumberLabel"
        Me.PatientNumberLabel.Size = New System.Drawing.Size(0, 13)
        Me.PatientNumberLabel.TabIndex = 2
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(20, 139)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl6.TabIndex = 4
        Me.LabelControl6.Text = "Birth Date:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(20, 98)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Last Name:"
        '
        'FirstNameLabel
        '
        Me.FirstNameLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FirstNameLabel.Appearance.Options.UseFont = True
        Me.FirstNameLabel.Location = New System.Drawing.Point(20, 74)
        Me.FirstNameLabel.Name = "FirstNameLabel"
        Me.FirstNameLabel.Size = New System.Drawing.Size(0, 13)
        Me.FirstNameLabel.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(20, 56)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "First Name:"
        '
        'LastNameLabel
        '
        Me.LastNameLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LastNameLabel.Appearance.Options.UseFont = True
        Me.LastNameLabel.Location = New System.Drawing.Point(20, 116)
        Me.LastNameLabel.Name = "LastNameLabel"
        Me.LastNameLabel.Size = New System.Drawing.Size(0, 13)
        Me.LastNameLabel.TabIndex = 2
        '
        'BirthDateLabel
        '
        Me.BirthDateLabel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BirthDateLabel.Appearance.Options.UseFont = True
        Me.BirthDateLabel.Location = New System.Drawing.Point(20, 158)
        Me.BirthDateLabel.Name = "BirthDateLabel"
        Me.BirthDateLabel.Size = New System.Drawing.Size(0, 13)
        Me.BirthDateLabel.TabIndex = 2
        '
        'LabelControl5
        '
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.LineVisible = True
        Me.LabelControl5.Location = New System.Drawing.Point(10, 325)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(170, 13)
        Me.LabelControl5.TabIndex = 12
        '
        'pictureBoxContextMenu
        '
        Me.pictureBoxContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClipToolStripMenuItem, Me.StretchToolStripMenuItem, Me.ZoomToolStripMenuItem})
        Me.pictureBoxContextMenu.Name = "ContextMenu"
        Me.pictureBoxContextMenu.Size = New System.Drawing.Size(112, 70)
        '
        'ClipToolStripMenuItem
        '
        Me.ClipToolStripMenuItem.Name = "ClipToolStripMenuItem"
        Me.ClipToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.ClipToolStripMenuItem.Text = "Clip"
        '
        'StretchToolStripMenuItem
        '
        Me.StretchToolStripMenuItem.Name = "StretchToolStripMenuItem"
        Me.StretchToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.StretchToolStripMenuItem.Text = "Stretch"
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.ZoomToolStripMenuItem.Text = "Zoom"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Location = New System.Drawing.Point(189, 0)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(6, 537)
        Me.SplitterControl1.TabIndex = 19
        Me.SplitterControl1.TabStop = False
        '
        'PicturePanel
        '
        Me.PicturePanel.Appearance.BackColor = System.Drawing.Color.White
        Me.PicturePanel.Appearance.Options.UseBackColor = True
        Me.PicturePanel.Controls.Add(Me.MainLabel)
        Me.PicturePanel.Controls.Add(Me.pictureBox)
        Me.PicturePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicturePanel.Location = New System.Drawing.Point(195, 0)
        Me.PicturePanel.Name = "PicturePanel"
        Me.PicturePanel.Size = New System.Drawing.Size(613, 537)
        Me.PicturePanel.TabIndex = 22
        '
        'MainLabel
        '
        Me.MainLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MainLabel.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.MainLabel.Appearance.Options.UseBackColor = True
        Me.MainLabel.Appearance.Options.UseTextOptions = True
        Me.MainLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.MainLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.MainLabel.Location = New System.Drawing.Point(167, 262)
        Me.MainLabel.Name = "MainLabel"
        Me.MainLabel.Size = New System.Drawing.Size(279, 20)
        Me.MainLabel.TabIndex = 11
        '
        'pictureBox
        '
        Me.pictureBox.BackColor = System.Drawing.Color.White
        Me.pictureBox.ContextMenuStrip = Me.pictureBoxContextMenu
        Me.pictureBox.Location = New System.Drawing.Point(0, 0)
        Me.pictureBox.Name = "pictureBox"
        Me.pictureBox.Size = New System.Drawing.Size(464, 411)
        Me.pictureBox.TabIndex = 9
        Me.pictureBox.TabStop = False
        '
        'sendToPrinterMenuItem
        '
        Me.sendToPrinterMenuItem.Name = "sendToPrinterMenuItem"
        Me.sendToPrinterMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.sendToPrinterMenuItem.Text = "Send Image to Printer"
        '
        'PatientImagesControl
        '
        Me.Controls.Add(Me.PicturePanel)
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.PanelLeft)
        Me.Name = "PatientImagesControl"
        Me.Size = New System.Drawing.Size(808, 537)
        Me.PanelLeft.ResumeLayout(False)
        Me.filtersPanel.ResumeLayout(False)
        Me.filtersPanel.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gammaTrackBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gammaTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.contrastTrackBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.contrastTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brightnessTrackBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brightnessTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.thumbnailsContextMenu.ResumeLayout(False)
        CType(Me.PatientDetailsPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PatientDetailsPanel.ResumeLayout(False)
        Me.PatientDetailsPanel.PerformLayout()
        Me.pictureBoxContextMenu.ResumeLayout(False)
        Me.PicturePanel.ResumeLayout(False)
        CType(Me.pictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents PatientDetailsPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BirthDateLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LastNameLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FirstNameLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PatientNumberLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ThumbnailsListView As System.Windows.Forms.ListView
    Friend WithEvents thumbnailImages As System.Windows.Forms.ImageList
    Friend WithEvents pictureBoxContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClipToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StretchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents PicturePanel As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents MainLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents filtersPanel As System.Windows.Forms.Panel
    Friend WithEvents undoButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents aPresetButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bPresetButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cPresetButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dPresetButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents saveButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents gammaTrackBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents contrastTrackBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents brightnessTrackBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents thumbnailsContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents saveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents sendToPrinterMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
