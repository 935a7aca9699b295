#Region "Using directives"

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

#End Region

Namespace UI.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PatientsList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Windows Form Designer generated code"
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PatientsList))
        Me.colPatientID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.contextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RefreshMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.NewPatientMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditPatientMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewPatientImagesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.bindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.logoPictureBox = New System.Windows.Forms.PictureBox
        Me.loadImagesTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tabControl = New DevExpress.XtraTab.XtraTabControl
        Me.patientsTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.detailsGroupControl = New DevExpress.XtraEditors.GroupControl
        Me.selectPatientButton = New DevExpress.XtraEditors.CheckButton
        Me.newPatientButton = New DevExpress.XtraEditors.SimpleButton
        Me.editButton = New DevExpress.XtraEditors.SimpleButton
        Me.saveButton = New DevExpress.XtraEditors.SimpleButton
        Me.birthDateTextEdit = New DevExpress.XtraEditors.DateEdit
        Me.notesMemoEdit = New DevExpress.XtraEditors.MemoEdit
        Me.lastNameTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.labelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.patientNumberTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.cityTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.zipTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.streetTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.firstNameTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
        Me.labelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.labelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.labelControl12 = New DevExpress.XtraEditors.LabelControl
        Me.labelControl15 = New DevExpress.XtraEditors.LabelControl
        Me.labelControl14 = New DevExpress.XtraEditors.LabelControl
        Me.labelControl13 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.labelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.lblPatientImagesInfo = New DevExpress.XtraEditors.LabelControl
        Me.labelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.lastPatientImagePictureEdit = New DevExpress.XtraEditors.PictureEdit
        Me.pictureBoxContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.saveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sendToPrinterMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.snapshotPictureEdit = New DevExpress.XtraEditors.PictureEdit
        Me.greenBorderPanel = New System.Windows.Forms.Panel
        Me.gridControl = New DevExpress.XtraGrid.GridControl
        Me.gridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colPatientNumber = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFirstName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLastName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBirthDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colStreet = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCity = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colZip = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNotes = New DevExpress.XtraGrid.Columns.GridColumn
        Me.imagesTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.PatientImagesControl = New PatientImagesControl
        Me.blinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.contextMenuStrip.SuspendLayout()
        CType(Me.bindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.logoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControl.SuspendLayout()
        Me.patientsTabPage.SuspendLayout()
        CType(Me.detailsGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.detailsGroupControl.SuspendLayout()
        CType(Me.birthDateTextEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.birthDateTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.notesMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lastNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.patientNumberTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cityTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zipTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.streetTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.firstNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lastPatientImagePictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pictureBoxContextMenu.SuspendLayout()
        CType(Me.snapshotPictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.imagesTabPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'colPatientID
        '
        Me.colPatientID.FieldName = "PatientID"
        Me.colPatientID.Name = "colPatientID"
        '
        'contextMenuStrip
        '
        Me.contextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshMenuItem, Me.ToolStripSeparator3, Me.NewPatientMenuItem, Me.EditPatientMenuItem, Me.DeleteMenuItem, Me.ToolStripSeparator2, Me.ViewPatientImagesMenuItem})
        Me.contextMenuStrip.Name = "contextMenuStrip"
        resources.ApplyResources(Me.contextMenuStrip, "contextMenuStrip")
        '
        'RefreshMenuItem
        '
        Me.RefreshMenuItem.Name = "RefreshMenuItem"
        resources.ApplyResources(Me.RefreshMenuItem, "RefreshMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'NewPatientMenuItem
        '
        Me.NewPatientMenuItem.Name = "NewPatientMenuItem"
        resources.ApplyResources(Me.NewPatientMenuItem, "NewPatientMenuItem")
        '
        'EditPatientMenuItem
        '
        Me.EditPatientMenuItem.Name = "EditPatientMenuItem"
        resources.ApplyResources(Me.EditPatientMenuItem, "EditPatientMenuItem")
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        resources.ApplyResources(Me.DeleteMenuItem, "DeleteMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ViewPatientImagesMenuItem
        '
        Me.ViewPatientImagesMenuItem.Name = "ViewPatientImagesMenuItem"
        resources.ApplyResources(Me.ViewPatientImagesMenuItem, "ViewPatientImagesMenuItem")
        '
        'bindingSource
        '
        Me.bindingSource.DataSource = GetType(Database.PatientsDataTable)
        '
        'logoPictureBox
        '
        resources.ApplyResources(Me.logoPictureBox, "logoPictureBox")
        Me.logoPictureBox.Name = "logoPictureBox"
        Me.logoPictureBox.TabStop = False
        '
        'loadImagesTimer
        '
        Me.loadImagesTimer.Interval = 1000
        '
        'tabControl
        '
        resources.ApplyResources(Me.tabControl, "tabControl")
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedTabPage = Me.patientsTabPage
        Me.tabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.patientsTabPage, Me.imagesTabPage})
        '
        'patientsTabPage
        '
        resources.ApplyResources(Me.patientsTabPage, "patientsTabPage")
        Me.patientsTabPage.Controls.Add(Me.detailsGroupControl)
        Me.patientsTabPage.Controls.Add(Me.logoPictureBox)
        Me.patientsTabPage.Controls.Add(Me.gridControl)
        Me.patientsTabPage.Name = "patientsTabPage"
        '
        'detailsGroupControl
        '
        resources.ApplyResources(Me.detailsGroupControl, "detailsGroupControl")
        Me.detailsGroupControl.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.detailsGroupControl.Appearance.Options.UseBackColor = True
        Me.detailsGroupControl.Controls.Add(Me.selectPatientButton)
        Me.detailsGroupControl.Controls.Add(Me.newPatientButton)
        Me.detailsGroupControl.Controls.Add(Me.editButton)
        Me.detailsGroupControl.Controls.Add(Me.saveButton)
        Me.detailsGroupControl.Controls.Add(Me.birthDateTextEdit)
        Me.detailsGroupControl.Controls.Add(Me.notesMemoEdit)
        Me.detailsGroupControl.Controls.Add(Me.lastNameTextEdit)
        Me.detailsGroupControl.Controls.Add(Me.labelControl2)
        Me.detailsGroupControl.Controls.Add(Me.patientNumberTextEdit)
        Me.detailsGroupControl.Controls.Add(Me.cityTextEdit)
        Me.detailsGroupControl.Controls.Add(Me.zipTextEdit)
        Me.detailsGroupControl.Controls.Add(Me.streetTextEdit)
        Me.detailsGroupControl.Controls.Add(Me.firstNameTextEdit)
        Me.detailsGroupControl.Controls.Add(Me.LabelControl16)
        Me.detailsGroupControl.Controls.Add(Me.labelControl3)
        Me.detailsGroupControl.Controls.Add(Me.labelControl11)
        Me.detailsGroupControl.Controls.Add(Me.labelControl12)
        Me.detailsGroupControl.Controls.Add(Me.labelControl15)
        Me.detailsGroupControl.Controls.Add(Me.labelControl14)
        Me.detailsGroupControl.Controls.Add(Me.labelControl13)
        Me.detailsGroupControl.Controls.Add(Me.LabelControl5)
        Me.detailsGroupControl.Controls.Add(Me.labelControl4)
        Me.detailsGroupControl.Controls.Add(Me.lblPatientImagesInfo)
        Me.detailsGroupControl.Controls.Add(Me.labelControl1)
        Me.detailsGroupControl.Controls.Add(Me.lastPatientImagePictureEdit)
        Me.detailsGroupControl.Controls.Add(Me.snapshotPictureEdit)
        Me.detailsGroupControl.Controls.Add(Me.greenBorderPanel)
        Me.detailsGroupControl.Name = "detailsGroupControl"
        Me.detailsGroupControl.ShowCaption = False
        '
        'selectPatientButton
        '
        resources.ApplyResources(Me.selectPatientButton, "selectPatientButton")
        Me.selectPatientButton.Image = CType(resources.GetObject("selectPatientButton.Image"), System.Drawing.Image)
        Me.selectPatientButton.Name = "selectPatientButton"
        '
        'newPatientButton
        '
        resources.ApplyResources(Me.newPatientButton, "newPatientButton")
        Me.newPatientButton.Name = "newPatientButton"
        '
        'editButton
        '
        resources.ApplyResources(Me.editButton, "editButton")
        Me.editButton.Name = "editButton"
        '
        'saveButton
        '
        resources.ApplyResources(Me.saveButton, "saveButton")
        Me.saveButton.Name = "saveButton"
        '
        'birthDateTextEdit
        '
        Me.birthDateTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSource, "BirthDate", True))
        Me.birthDateTextEdit.EditValue = Nothing
        resources.ApplyResources(Me.birthDateTextEdit, "birthDateTextEdit")
        Me.birthDateTextEdit.Name = "birthDateTextEdit"
        Me.birthDateTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("birthDateTextEdit.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.birthDateTextEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        '
        'notesMemoEdit
        '
        resources.ApplyResources(Me.notesMemoEdit, "notesMemoEdit")
        Me.notesMemoEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSource, "Notes", True))
        Me.notesMemoEdit.Name = "notesMemoEdit"
        Me.notesMemoEdit.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        '
        'lastNameTextEdit
        '
        Me.lastNameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSource, "LastName", True))
        resources.ApplyResources(Me.lastNameTextEdit, "lastNameTextEdit")
        Me.lastNameTextEdit.Name = "lastNameTextEdit"
        '
        'labelControl2
        '
        resources.ApplyResources(Me.labelControl2, "labelControl2")
        Me.labelControl2.Name = "labelControl2"
        '
        'patientNumberTextEdit
        '
        Me.patientNumberTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSource, "PatientNumber", True))
        resources.ApplyResources(Me.patientNumberTextEdit, "patientNumberTextEdit")
        Me.patientNumberTextEdit.Name = "patientNumberTextEdit"
        '
        'cityTextEdit
        '
        Me.cityTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSource, "City", True))
        resources.ApplyResources(Me.cityTextEdit, "cityTextEdit")
        Me.cityTextEdit.Name = "cityTextEdit"
        '
        'zipTextEdit
        '
        Me.zipTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSource, "Zip", True))
        resources.ApplyResources(Me.zipTextEdit, "zipTextEdit")
        Me.zipTextEdit.Name = "zipTextEdit"
        '
        'streetTextEdit
        '
        Me.streetTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSource, "Street", True))
        resources.ApplyResources(Me.streetTextEdit, "streetTextEdit")
        Me.streetTextEdit.Name = "streetTextEdit"
        '
        'firstNameTextEdit
        '
        Me.firstNameTextEdit.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSource, "FirstName", True))
        resources.ApplyResources(Me.firstNameTextEdit, "firstNameTextEdit")
        Me.firstNameTextEdit.Name = "firstNameTextEdit"
        '
        'LabelControl16
        '
        resources.ApplyResources(Me.LabelControl16, "LabelControl16")
        Me.LabelControl16.Name = "LabelControl16"
        '
        'labelControl3
        '
        resources.ApplyResources(Me.labelControl3, "labelControl3")
        Me.labelControl3.Name = "labelControl3"
        '
        'labelControl11
        '
        resources.ApplyResources(Me.labelControl11, "labelControl11")
        Me.labelControl11.LineVisible = True
        Me.labelControl11.Name = "labelControl11"
        '
        'labelControl12
        '
        resources.ApplyResources(Me.labelControl12, "labelControl12")
        Me.labelControl12.LineVisible = True
        Me.labelControl12.Name = "labelControl12"
        '
        'labelControl15
        '
        resources.ApplyResources(Me.labelControl15, "labelControl15")
        Me.labelControl15.Name = "labelControl15"
        '
        'labelControl14
        '
        resources.ApplyResources(Me.labelControl14, "labelControl14")
        Me.labelControl14.Name = "labelControl14"
        '
        'labelControl13
        '
        resources.ApplyResources(Me.labelControl13, "labelControl13")
        Me.labelControl13.Name = "labelControl13"
        '
        'LabelControl5
        '
        resources.ApplyResources(Me.LabelControl5, "LabelControl5")
        Me.LabelControl5.LineVisible = True
        Me.LabelControl5.Name = "LabelControl5"
        '
        'labelControl4
        '
        resources.ApplyResources(Me.labelControl4, "labelControl4")
        Me.labelControl4.LineVisible = True
        Me.labelControl4.Name = "labelControl4"
        '
        'lblPatientImagesInfo
        '
        Me.lblPatientImagesInfo.Appearance.Options.UseTextOptions = True
        Me.lblPatientImagesInfo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        resources.ApplyResources(Me.lblPatientImagesInfo, "lblPatientImagesInfo")
        Me.lblPatientImagesInfo.Name = "lblPatientImagesInfo"
        '
        'labelControl1
        '
        resources.ApplyResources(Me.labelControl1, "labelControl1")
        Me.labelControl1.Name = "labelControl1"
        '
        'lastPatientImagePictureEdit
        '
        resources.ApplyResources(Me.lastPatientImagePictureEdit, "lastPatientImagePictureEdit")
        Me.lastPatientImagePictureEdit.Name = "lastPatientImagePictureEdit"
        Me.lastPatientImagePictureEdit.Properties.ContextMenuStrip = Me.pictureBoxContextMenu
        Me.lastPatientImagePictureEdit.Properties.NullText = resources.GetString("lastPatientImagePictureEdit.Properties.NullText")
        Me.lastPatientImagePictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        '
        'pictureBoxContextMenu
        '
        Me.pictureBoxContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.saveAsMenuItem, Me.sendToPrinterMenuItem})
        Me.pictureBoxContextMenu.Name = "ContextMenu"
        resources.ApplyResources(Me.pictureBoxContextMenu, "pictureBoxContextMenu")
        '
        'saveAsMenuItem
        '
        Me.saveAsMenuItem.Name = "saveAsMenuItem"
        resources.ApplyResources(Me.saveAsMenuItem, "saveAsMenuItem")
        '
        'sendToPrinterMenuItem
        '
        Me.sendToPrinterMenuItem.Name = "sendToPrinterMenuItem"
        resources.ApplyResources(Me.sendToPrinterMenuItem, "sendToPrinterMenuItem")
        '
        'snapshotPictureEdit
        '
        resources.ApplyResources(Me.snapshotPictureEdit, "snapshotPictureEdit")
        Me.snapshotPictureEdit.Name = "snapshotPictureEdit"
        Me.snapshotPictureEdit.Properties.ContextMenuStrip = Me.pictureBoxContextMenu
        Me.snapshotPictureEdit.Properties.NullText = resources.GetString("snapshotPictureEdit.Properties.NullText")
        Me.snapshotPictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        '
        'greenBorderPanel
        '
        Me.greenBorderPanel.BackColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.greenBorderPanel, "greenBorderPanel")
        Me.greenBorderPanel.Name = "greenBorderPanel"
        '
        'gridControl
        '
        resources.ApplyResources(Me.gridControl, "gridControl")
        Me.gridControl.ContextMenuStrip = Me.contextMenuStrip
        Me.gridControl.DataSource = Me.bindingSource
        Me.gridControl.MainView = Me.gridView
        Me.gridControl.Name = "gridControl"
        Me.gridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridView})
        '
        'gridView
        '
        Me.gridView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPatientID, Me.colPatientNumber, Me.colFirstName, Me.colLastName, Me.colBirthDate, Me.colStreet, Me.colCity, Me.colZip, Me.colNotes})
        Me.gridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gridView.GridControl = Me.gridControl
        Me.gridView.Name = "gridView"
        Me.gridView.OptionsBehavior.Editable = False
        Me.gridView.OptionsNavigation.AutoFocusNewRow = True
        Me.gridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridView.OptionsView.ShowAutoFilterRow = True
        Me.gridView.OptionsView.ShowGroupPanel = False
        '
        'colPatientNumber
        '
        Me.colPatientNumber.FieldName = "PatientNumber"
        Me.colPatientNumber.Name = "colPatientNumber"
        resources.ApplyResources(Me.colPatientNumber, "colPatientNumber")
        '
        'colFirstName
        '
        Me.colFirstName.FieldName = "FirstName"
        Me.colFirstName.Name = "colFirstName"
        resources.ApplyResources(Me.colFirstName, "colFirstName")
        '
        'colLastName
        '
        Me.colLastName.FieldName = "LastName"
        Me.colLastName.Name = "colLastName"
        resources.ApplyResources(Me.colLastName, "colLastName")
        '
        'colBirthDate
        '
        Me.colBirthDate.FieldName = "BirthDate"
        Me.colBirthDate.Name = "colBirthDate"
        '
        'colStreet
        '
        resources.ApplyResources(Me.colStreet, "colStreet")
        Me.colStreet.FieldName = "Street"
        Me.colStreet.Name = "colStreet"
        '
        'colCity
        '
        resources.ApplyResources(Me.colCity, "colCity")
        Me.colCity.FieldName = "City"
        Me.colCity.Name = "colCity"
        '
        'colZip
        '
        resources.ApplyResources(Me.colZip, "colZip")
        Me.colZip.FieldName = "Zip"
        Me.colZip.Name = "colZip"
        '
        'colNotes
        '
        resources.ApplyResources(Me.colNotes, "colNotes")
        Me.colNotes.FieldName = "Notes"
        Me.colNotes.Name = "colNotes"
        '
        'imagesTabPage
        '
        Me.imagesTabPage.Controls.Add(Me.PatientImagesControl)
        Me.imagesTabPage.Name = "imagesTabPage"
        resources.ApplyResources(Me.imagesTabPage, "imagesTabPage")
        '
        'PatientImagesControl
        '
        resources.ApplyResources(Me.PatientImagesControl, "PatientImagesControl")
        Me.PatientImagesControl.Name = "PatientImagesControl"
        '
        'blinkTimer
        '
        Me.blinkTimer.Interval = 500
        '
        'PatientsList
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tabControl)
        Me.Name = "PatientsList"
        Me.contextMenuStrip.ResumeLayout(False)
        CType(Me.bindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.logoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControl.ResumeLayout(False)
        Me.patientsTabPage.ResumeLayout(False)
        CType(Me.detailsGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.detailsGroupControl.ResumeLayout(False)
        Me.detailsGroupControl.PerformLayout()
        CType(Me.birthDateTextEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.birthDateTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.notesMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lastNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.patientNumberTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cityTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zipTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.streetTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.firstNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lastPatientImagePictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pictureBoxContextMenu.ResumeLayout(False)
        CType(Me.snapshotPictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.imagesTabPage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents contextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewPatientMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewPatientImagesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents bindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents EditPatientMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents logoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents loadImagesTimer As System.Windows.Forms.Timer
    Friend WithEvents tabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents patientsTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents imagesTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents detailsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents newPatientButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents editButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents saveButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents birthDateTextEdit As DevExpress.XtraEditors.DateEdit
    Private WithEvents notesMemoEdit As DevExpress.XtraEditors.MemoEdit
    Private WithEvents lastNameTextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents labelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents patientNumberTextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents cityTextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents zipTextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents streetTextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents firstNameTextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl3 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl11 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl12 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl15 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl14 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl13 As DevExpress.XtraEditors.LabelControl
    Private WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl4 As DevExpress.XtraEditors.LabelControl
    Private WithEvents lblPatientImagesInfo As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents lastPatientImagePictureEdit As DevExpress.XtraEditors.PictureEdit
    Private WithEvents snapshotPictureEdit As DevExpress.XtraEditors.PictureEdit
    Private WithEvents gridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents gridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colPatientID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPatientNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirstName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLastName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBirthDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStreet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colZip As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNotes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PatientImagesControl As PatientImagesControl
    Friend WithEvents pictureBoxContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents saveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents selectPatientButton As DevExpress.XtraEditors.CheckButton
    Friend WithEvents blinkTimer As System.Windows.Forms.Timer
    Friend WithEvents greenBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents sendToPrinterMenuItem As System.Windows.Forms.ToolStripMenuItem


#End Region

End Class
End Namespace
