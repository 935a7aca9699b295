Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.tabsConfiguration = New DevExpress.XtraTab.XtraTabControl
        Me.tabInputOutput = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.txtQuality = New DevExpress.XtraEditors.SpinEdit
        Me.tbQuality = New DevExpress.XtraEditors.TrackBarControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.optGrayscale8bpp = New DevExpress.XtraEditors.CheckEdit
        Me.optRGB24bpp = New DevExpress.XtraEditors.CheckEdit
        Me.optBmp = New DevExpress.XtraEditors.CheckEdit
        Me.optJpeg = New DevExpress.XtraEditors.CheckEdit
        Me.lblSection = New DevExpress.XtraEditors.LabelControl
        Me.PanelCopyToClipboard = New DevExpress.XtraEditors.PanelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.txtOutputBackupFilesCount = New DevExpress.XtraEditors.SpinEdit
        Me.chkKeepOutputBackup = New DevExpress.XtraEditors.CheckEdit
        Me.txtOutputBackupFilesFolder = New DevExpress.XtraEditors.ButtonEdit
        Me.optCopyToClipboard = New DevExpress.XtraEditors.CheckEdit
        Me.optCopyToFolder = New DevExpress.XtraEditors.CheckEdit
        Me.txtOutputFolder = New DevExpress.XtraEditors.ButtonEdit
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.txtInputFolder = New DevExpress.XtraEditors.ButtonEdit
        Me.txtFilter = New DevExpress.XtraEditors.ButtonEdit
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.txtInputBackupFilesCount = New DevExpress.XtraEditors.SpinEdit
        Me.chkKeepInputBackup = New DevExpress.XtraEditors.CheckEdit
        Me.txtInputBackupFilesFolder = New DevExpress.XtraEditors.ButtonEdit
        Me.tabSettings = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl
        Me.txtLogoHeight = New DevExpress.XtraEditors.SpinEdit
        Me.txtLogoWidth = New DevExpress.XtraEditors.SpinEdit
        Me.txtLogoFileName = New DevExpress.XtraEditors.ButtonEdit
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.txtUsernames = New DevExpress.XtraEditors.MemoEdit
        Me.txtPatientNumberFormat = New DevExpress.XtraEditors.ButtonEdit
        Me.txtPassword = New DevExpress.XtraEditors.ButtonEdit
        Me.chkShowLogo = New DevExpress.XtraEditors.CheckEdit
        Me.chkAutoPatientNumber = New DevExpress.XtraEditors.CheckEdit
        Me.chkPatientsAuthorization = New DevExpress.XtraEditors.CheckEdit
        Me.chkEnablePatientsManagement = New DevExpress.XtraEditors.CheckEdit
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.chkOpenDixelAtStartup = New DevExpress.XtraEditors.CheckEdit
        Me.chkCloseDixelAtShutdown = New DevExpress.XtraEditors.CheckEdit
        Me.tabPresets = New DevExpress.XtraTab.XtraTabPage
        Me.cmdTest = New DevExpress.XtraEditors.SimpleButton
        Me.cmdNew = New DevExpress.XtraEditors.SimpleButton
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton
        Me.cmdEdit = New DevExpress.XtraEditors.SimpleButton
        Me.GridPresets = New DevExpress.XtraGrid.GridControl
        Me.ViewPresets = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colConditions = New DevExpress.XtraGrid.Columns.GridColumn
        Me.tabConversion = New DevExpress.XtraTab.XtraTabPage
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.txtConversionFolder = New DevExpress.XtraEditors.ButtonEdit
        Me.chkConversionMode = New DevExpress.XtraEditors.CheckEdit
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.chkKeepInputFile = New DevExpress.XtraEditors.CheckEdit
        Me.chkProcessingDelay = New DevExpress.XtraEditors.CheckEdit
        Me.txtProcessingDelay = New DevExpress.XtraEditors.SpinEdit
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl
        CType(Me.tabsConfiguration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabsConfiguration.SuspendLayout()
        Me.tabInputOutput.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtQuality.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbQuality.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optGrayscale8bpp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optRGB24bpp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optBmp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optJpeg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelCopyToClipboard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCopyToClipboard.SuspendLayout()
        CType(Me.txtOutputBackupFilesCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKeepOutputBackup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOutputBackupFilesFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCopyToClipboard.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCopyToFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOutputFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtInputFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtInputBackupFilesCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKeepInputBackup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInputBackupFilesFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSettings.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtLogoHeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLogoWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLogoFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsernames.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPatientNumberFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoPatientNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPatientsAuthorization.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEnablePatientsManagement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.chkOpenDixelAtStartup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCloseDixelAtShutdown.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPresets.SuspendLayout()
        CType(Me.GridPresets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewPresets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConversion.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.txtConversionFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkConversionMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKeepInputFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkProcessingDelay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProcessingDelay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabsConfiguration
        '
        resources.ApplyResources(Me.tabsConfiguration, "tabsConfiguration")
        Me.tabsConfiguration.Name = "tabsConfiguration"
        Me.tabsConfiguration.SelectedTabPage = Me.tabInputOutput
        Me.tabsConfiguration.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabInputOutput, Me.tabSettings, Me.tabPresets, Me.tabConversion})
        '
        'tabInputOutput
        '
        resources.ApplyResources(Me.tabInputOutput, "tabInputOutput")
        Me.tabInputOutput.Controls.Add(Me.GroupControl2)
        Me.tabInputOutput.Controls.Add(Me.GroupControl1)
        Me.tabInputOutput.Name = "tabInputOutput"
        '
        'GroupControl2
        '
        resources.ApplyResources(Me.GroupControl2, "GroupControl2")
        Me.GroupControl2.Controls.Add(Me.txtQuality)
        Me.GroupControl2.Controls.Add(Me.tbQuality)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Controls.Add(Me.optGrayscale8bpp)
        Me.GroupControl2.Controls.Add(Me.optRGB24bpp)
        Me.GroupControl2.Controls.Add(Me.optBmp)
        Me.GroupControl2.Controls.Add(Me.optJpeg)
        Me.GroupControl2.Controls.Add(Me.lblSection)
        Me.GroupControl2.Controls.Add(Me.PanelCopyToClipboard)
        Me.GroupControl2.Controls.Add(Me.optCopyToClipboard)
        Me.GroupControl2.Controls.Add(Me.optCopyToFolder)
        Me.GroupControl2.Controls.Add(Me.txtOutputFolder)
        Me.GroupControl2.Name = "GroupControl2"
        '
        'txtQuality
        '
        resources.ApplyResources(Me.txtQuality, "txtQuality")
        Me.txtQuality.Name = "txtQuality"
        Me.txtQuality.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtQuality.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtQuality.Properties.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'tbQuality
        '
        resources.ApplyResources(Me.tbQuality, "tbQuality")
        Me.tbQuality.Name = "tbQuality"
        Me.tbQuality.Properties.LargeChange = 10
        Me.tbQuality.Properties.Maximum = 100
        Me.tbQuality.Properties.Minimum = 1
        Me.tbQuality.Properties.TickFrequency = 10
        Me.tbQuality.Value = 1
        '
        'LabelControl5
        '
        resources.ApplyResources(Me.LabelControl5, "LabelControl5")
        Me.LabelControl5.Name = "LabelControl5"
        '
        'LabelControl6
        '
        resources.ApplyResources(Me.LabelControl6, "LabelControl6")
        Me.LabelControl6.Name = "LabelControl6"
        '
        'LabelControl4
        '
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Name = "LabelControl4"
        '
        'optGrayscale8bpp
        '
        resources.ApplyResources(Me.optGrayscale8bpp, "optGrayscale8bpp")
        Me.optGrayscale8bpp.Name = "optGrayscale8bpp"
        Me.optGrayscale8bpp.Properties.Caption = resources.GetString("optGrayscale8bpp.Properties.Caption")
        Me.optGrayscale8bpp.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optGrayscale8bpp.Properties.RadioGroupIndex = 2
        Me.optGrayscale8bpp.TabStop = False
        '
        'optRGB24bpp
        '
        resources.ApplyResources(Me.optRGB24bpp, "optRGB24bpp")
        Me.optRGB24bpp.Name = "optRGB24bpp"
        Me.optRGB24bpp.Properties.Caption = resources.GetString("optRGB24bpp.Properties.Caption")
        Me.optRGB24bpp.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optRGB24bpp.Properties.RadioGroupIndex = 2
        Me.optRGB24bpp.TabStop = False
        '
        'optBmp
        '
        resources.ApplyResources(Me.optBmp, "optBmp")
        Me.optBmp.Name = "optBmp"
        Me.optBmp.Properties.Caption = resources.GetString("optBmp.Properties.Caption")
        Me.optBmp.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optBmp.Properties.RadioGroupIndex = 1
        Me.optBmp.TabStop = False
        '
        'optJpeg
        '
        resources.ApplyResources(Me.optJpeg, "optJpeg")
        Me.optJpeg.Name = "optJpeg"
        Me.optJpeg.Properties.Caption = resources.GetString("optJpeg.Properties.Caption")
        Me.optJpeg.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optJpeg.Properties.RadioGroupIndex = 1
        Me.optJpeg.TabStop = False
        '
        'lblSection
        '
        resources.ApplyResources(Me.lblSection, "lblSection")
        Me.lblSection.LineVisible = True
        Me.lblSection.Name = "lblSection"
        '
        'PanelCopyToClipboard
        '
        resources.ApplyResources(Me.PanelCopyToClipboard, "PanelCopyToClipboard")
        Me.PanelCopyToClipboard.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelCopyToClipboard.Controls.Add(Me.LabelControl3)
        Me.PanelCopyToClipboard.Controls.Add(Me.txtOutputBackupFilesCount)
        Me.PanelCopyToClipboard.Controls.Add(Me.chkKeepOutputBackup)
        Me.PanelCopyToClipboard.Controls.Add(Me.txtOutputBackupFilesFolder)
        Me.PanelCopyToClipboard.Name = "PanelCopyToClipboard"
        '
        'LabelControl3
        '
        resources.ApplyResources(Me.LabelControl3, "LabelControl3")
        Me.LabelControl3.Name = "LabelControl3"
        '
        'txtOutputBackupFilesCount
        '
        resources.ApplyResources(Me.txtOutputBackupFilesCount, "txtOutputBackupFilesCount")
        Me.txtOutputBackupFilesCount.Name = "txtOutputBackupFilesCount"
        Me.txtOutputBackupFilesCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtOutputBackupFilesCount.Properties.IsFloatValue = False
        Me.txtOutputBackupFilesCount.Properties.Mask.EditMask = resources.GetString("txtOutputBackupFilesCount.Properties.Mask.EditMask")
        Me.txtOutputBackupFilesCount.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtOutputBackupFilesCount.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, -2147483648})
        '
        'chkKeepOutputBackup
        '
        resources.ApplyResources(Me.chkKeepOutputBackup, "chkKeepOutputBackup")
        Me.chkKeepOutputBackup.Name = "chkKeepOutputBackup"
        Me.chkKeepOutputBackup.Properties.Caption = resources.GetString("chkKeepOutputBackup.Properties.Caption")
        '
        'txtOutputBackupFilesFolder
        '
        resources.ApplyResources(Me.txtOutputBackupFilesFolder, "txtOutputBackupFilesFolder")
        Me.txtOutputBackupFilesFolder.Name = "txtOutputBackupFilesFolder"
        Me.txtOutputBackupFilesFolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'optCopyToClipboard
        '
        resources.ApplyResources(Me.optCopyToClipboard, "optCopyToClipboard")
        Me.optCopyToClipboard.Name = "optCopyToClipboard"
        Me.optCopyToClipboard.Properties.Caption = resources.GetString("optCopyToClipboard.Properties.Caption")
        Me.optCopyToClipboard.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optCopyToClipboard.Properties.RadioGroupIndex = 3
        Me.optCopyToClipboard.TabStop = False
        '
        'optCopyToFolder
        '
        resources.ApplyResources(Me.optCopyToFolder, "optCopyToFolder")
        Me.optCopyToFolder.Name = "optCopyToFolder"
        Me.optCopyToFolder.Properties.Caption = resources.GetString("optCopyToFolder.Properties.Caption")
        Me.optCopyToFolder.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optCopyToFolder.Properties.RadioGroupIndex = 3
        Me.optCopyToFolder.TabStop = False
        '
        'txtOutputFolder
        '
        resources.ApplyResources(Me.txtOutputFolder, "txtOutputFolder")
        Me.txtOutputFolder.Name = "txtOutputFolder"
        Me.txtOutputFolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'GroupControl1
        '
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Controls.Add(Me.LabelControl16)
        Me.GroupControl1.Controls.Add(Me.chkProcessingDelay)
        Me.GroupControl1.Controls.Add(Me.txtProcessingDelay)
        Me.GroupControl1.Controls.Add(Me.chkKeepInputFile)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.txtInputFolder)
        Me.GroupControl1.Controls.Add(Me.txtFilter)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Name = "GroupControl1"
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        '
        'txtInputFolder
        '
        resources.ApplyResources(Me.txtInputFolder, "txtInputFolder")
        Me.txtInputFolder.Name = "txtInputFolder"
        Me.txtInputFolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'txtFilter
        '
        resources.ApplyResources(Me.txtFilter, "txtFilter")
        Me.txtFilter.Name = "txtFilter"
        '
        'LabelControl2
        '
        resources.ApplyResources(Me.LabelControl2, "LabelControl2")
        Me.LabelControl2.Name = "LabelControl2"
        '
        'PanelControl1
        '
        resources.ApplyResources(Me.PanelControl1, "PanelControl1")
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.txtInputBackupFilesCount)
        Me.PanelControl1.Controls.Add(Me.chkKeepInputBackup)
        Me.PanelControl1.Controls.Add(Me.txtInputBackupFilesFolder)
        Me.PanelControl1.Name = "PanelControl1"
        '
        'LabelControl7
        '
        resources.ApplyResources(Me.LabelControl7, "LabelControl7")
        Me.LabelControl7.Name = "LabelControl7"
        '
        'txtInputBackupFilesCount
        '
        resources.ApplyResources(Me.txtInputBackupFilesCount, "txtInputBackupFilesCount")
        Me.txtInputBackupFilesCount.Name = "txtInputBackupFilesCount"
        Me.txtInputBackupFilesCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtInputBackupFilesCount.Properties.IsFloatValue = False
        Me.txtInputBackupFilesCount.Properties.Mask.EditMask = resources.GetString("txtInputBackupFilesCount.Properties.Mask.EditMask")
        Me.txtInputBackupFilesCount.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtInputBackupFilesCount.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, -2147483648})
        '
        'chkKeepInputBackup
        '
        resources.ApplyResources(Me.chkKeepInputBackup, "chkKeepInputBackup")
        Me.chkKeepInputBackup.Name = "chkKeepInputBackup"
        Me.chkKeepInputBackup.Properties.Caption = resources.GetString("chkKeepInputBackup.Properties.Caption")
        '
        'txtInputBackupFilesFolder
        '
        resources.ApplyResources(Me.txtInputBackupFilesFolder, "txtInputBackupFilesFolder")
        Me.txtInputBackupFilesFolder.Name = "txtInputBackupFilesFolder"
        Me.txtInputBackupFilesFolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'tabSettings
        '
        resources.ApplyResources(Me.tabSettings, "tabSettings")
        Me.tabSettings.Controls.Add(Me.GroupControl4)
        Me.tabSettings.Controls.Add(Me.GroupControl3)
        Me.tabSettings.Name = "tabSettings"
        '
        'GroupControl4
        '
        resources.ApplyResources(Me.GroupControl4, "GroupControl4")
        Me.GroupControl4.Controls.Add(Me.LabelControl14)
        Me.GroupControl4.Controls.Add(Me.txtLogoHeight)
        Me.GroupControl4.Controls.Add(Me.txtLogoWidth)
        Me.GroupControl4.Controls.Add(Me.txtLogoFileName)
        Me.GroupControl4.Controls.Add(Me.LabelControl13)
        Me.GroupControl4.Controls.Add(Me.LabelControl12)
        Me.GroupControl4.Controls.Add(Me.LabelControl11)
        Me.GroupControl4.Controls.Add(Me.LabelControl10)
        Me.GroupControl4.Controls.Add(Me.LabelControl15)
        Me.GroupControl4.Controls.Add(Me.LabelControl9)
        Me.GroupControl4.Controls.Add(Me.txtUsernames)
        Me.GroupControl4.Controls.Add(Me.txtPatientNumberFormat)
        Me.GroupControl4.Controls.Add(Me.txtPassword)
        Me.GroupControl4.Controls.Add(Me.chkShowLogo)
        Me.GroupControl4.Controls.Add(Me.chkAutoPatientNumber)
        Me.GroupControl4.Controls.Add(Me.chkPatientsAuthorization)
        Me.GroupControl4.Controls.Add(Me.chkEnablePatientsManagement)
        Me.GroupControl4.Name = "GroupControl4"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.ForeColor = CType(resources.GetObject("LabelControl14.Appearance.ForeColor"), System.Drawing.Color)
        resources.ApplyResources(Me.LabelControl14, "LabelControl14")
        Me.LabelControl14.Name = "LabelControl14"
        '
        'txtLogoHeight
        '
        resources.ApplyResources(Me.txtLogoHeight, "txtLogoHeight")
        Me.txtLogoHeight.Name = "txtLogoHeight"
        Me.txtLogoHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLogoHeight.Properties.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'txtLogoWidth
        '
        resources.ApplyResources(Me.txtLogoWidth, "txtLogoWidth")
        Me.txtLogoWidth.Name = "txtLogoWidth"
        Me.txtLogoWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLogoWidth.Properties.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'txtLogoFileName
        '
        resources.ApplyResources(Me.txtLogoFileName, "txtLogoFileName")
        Me.txtLogoFileName.Name = "txtLogoFileName"
        Me.txtLogoFileName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'LabelControl13
        '
        resources.ApplyResources(Me.LabelControl13, "LabelControl13")
        Me.LabelControl13.Name = "LabelControl13"
        '
        'LabelControl12
        '
        resources.ApplyResources(Me.LabelControl12, "LabelControl12")
        Me.LabelControl12.Name = "LabelControl12"
        '
        'LabelControl11
        '
        resources.ApplyResources(Me.LabelControl11, "LabelControl11")
        Me.LabelControl11.Name = "LabelControl11"
        '
        'LabelControl10
        '
        resources.ApplyResources(Me.LabelControl10, "LabelControl10")
        Me.LabelControl10.Name = "LabelControl10"
        '
        'LabelControl15
        '
        resources.ApplyResources(Me.LabelControl15, "LabelControl15")
        Me.LabelControl15.Name = "LabelControl15"
        '
        'LabelControl9
        '
        resources.ApplyResources(Me.LabelControl9, "LabelControl9")
        Me.LabelControl9.Name = "LabelControl9"
        '
        'txtUsernames
        '
        resources.ApplyResources(Me.txtUsernames, "txtUsernames")
        Me.txtUsernames.Name = "txtUsernames"
        Me.txtUsernames.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        '
        'txtPatientNumberFormat
        '
        resources.ApplyResources(Me.txtPatientNumberFormat, "txtPatientNumberFormat")
        Me.txtPatientNumberFormat.Name = "txtPatientNumberFormat"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        '
        'chkShowLogo
        '
        resources.ApplyResources(Me.chkShowLogo, "chkShowLogo")
        Me.chkShowLogo.Name = "chkShowLogo"
        Me.chkShowLogo.Properties.Caption = resources.GetString("chkShowLogo.Properties.Caption")
        Me.chkShowLogo.TabStop = False
        '
        'chkAutoPatientNumber
        '
        resources.ApplyResources(Me.chkAutoPatientNumber, "chkAutoPatientNumber")
        Me.chkAutoPatientNumber.Name = "chkAutoPatientNumber"
        Me.chkAutoPatientNumber.Properties.Caption = resources.GetString("chkAutoPatientNumber.Properties.Caption")
        Me.chkAutoPatientNumber.TabStop = False
        '
        'chkPatientsAuthorization
        '
        resources.ApplyResources(Me.chkPatientsAuthorization, "chkPatientsAuthorization")
        Me.chkPatientsAuthorization.Name = "chkPatientsAuthorization"
        Me.chkPatientsAuthorization.Properties.Caption = resources.GetString("chkPatientsAuthorization.Properties.Caption")
        Me.chkPatientsAuthorization.TabStop = False
        '
        'chkEnablePatientsManagement
        '
        resources.ApplyResources(Me.chkEnablePatientsManagement, "chkEnablePatientsManagement")
        Me.chkEnablePatientsManagement.Name = "chkEnablePatientsManagement"
        Me.chkEnablePatientsManagement.Properties.Caption = resources.GetString("chkEnablePatientsManagement.Properties.Caption")
        Me.chkEnablePatientsManagement.TabStop = False
        '
        'GroupControl3
        '
        resources.ApplyResources(Me.GroupControl3, "GroupControl3")
        Me.GroupControl3.Controls.Add(Me.chkOpenDixelAtStartup)
        Me.GroupControl3.Controls.Add(Me.chkCloseDixelAtShutdown)
        Me.GroupControl3.Name = "GroupControl3"
        '
        'chkOpenDixelAtStartup
        '
        resources.ApplyResources(Me.chkOpenDixelAtStartup, "chkOpenDixelAtStartup")
        Me.chkOpenDixelAtStartup.Name = "chkOpenDixelAtStartup"
        Me.chkOpenDixelAtStartup.Properties.Caption = resources.GetString("chkOpenDixelAtStartup.Properties.Caption")
        Me.chkOpenDixelAtStartup.TabStop = False
        '
        'chkCloseDixelAtShutdown
        '
        resources.ApplyResources(Me.chkCloseDixelAtShutdown, "chkCloseDixelAtShutdown")
        Me.chkCloseDixelAtShutdown.Name = "chkCloseDixelAtShutdown"
        Me.chkCloseDixelAtShutdown.Properties.Caption = resources.GetString("chkCloseDixelAtShutdown.Properties.Caption")
        Me.chkCloseDixelAtShutdown.TabStop = False
        '
        'tabPresets
        '
        Me.tabPresets.Controls.Add(Me.cmdTest)
        Me.tabPresets.Controls.Add(Me.cmdNew)
        Me.tabPresets.Controls.Add(Me.cmdDelete)
        Me.tabPresets.Controls.Add(Me.cmdEdit)
        Me.tabPresets.Controls.Add(Me.GridPresets)
        Me.tabPresets.Name = "tabPresets"
        resources.ApplyResources(Me.tabPresets, "tabPresets")
        '
        'cmdTest
        '
        resources.ApplyResources(Me.cmdTest, "cmdTest")
        Me.cmdTest.Name = "cmdTest"
        '
        'cmdNew
        '
        resources.ApplyResources(Me.cmdNew, "cmdNew")
        Me.cmdNew.Name = "cmdNew"
        '
        'cmdDelete
        '
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdEdit
        '
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'GridPresets
        '
        resources.ApplyResources(Me.GridPresets, "GridPresets")
        Me.GridPresets.MainView = Me.ViewPresets
        Me.GridPresets.Name = "GridPresets"
        Me.GridPresets.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ViewPresets})
        '
        'ViewPresets
        '
        Me.ViewPresets.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colDescription, Me.colConditions})
        Me.ViewPresets.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.ViewPresets.GridControl = Me.GridPresets
        Me.ViewPresets.Name = "ViewPresets"
        Me.ViewPresets.OptionsBehavior.Editable = False
        Me.ViewPresets.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ViewPresets.OptionsView.ShowGroupPanel = False
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        '
        'colDescription
        '
        resources.ApplyResources(Me.colDescription, "colDescription")
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        '
        'colConditions
        '
        resources.ApplyResources(Me.colConditions, "colConditions")
        Me.colConditions.FieldName = "Conditions"
        Me.colConditions.Name = "colConditions"
        '
        'tabConversion
        '
        Me.tabConversion.Controls.Add(Me.GroupControl5)
        Me.tabConversion.Name = "tabConversion"
        resources.ApplyResources(Me.tabConversion, "tabConversion")
        '
        'GroupControl5
        '
        resources.ApplyResources(Me.GroupControl5, "GroupControl5")
        Me.GroupControl5.Controls.Add(Me.LabelControl8)
        Me.GroupControl5.Controls.Add(Me.txtConversionFolder)
        Me.GroupControl5.Controls.Add(Me.chkConversionMode)
        Me.GroupControl5.Name = "GroupControl5"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.ForeColor = CType(resources.GetObject("LabelControl8.Appearance.ForeColor"), System.Drawing.Color)
        resources.ApplyResources(Me.LabelControl8, "LabelControl8")
        Me.LabelControl8.Name = "LabelControl8"
        '
        'txtConversionFolder
        '
        resources.ApplyResources(Me.txtConversionFolder, "txtConversionFolder")
        Me.txtConversionFolder.Name = "txtConversionFolder"
        Me.txtConversionFolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'chkConversionMode
        '
        resources.ApplyResources(Me.chkConversionMode, "chkConversionMode")
        Me.chkConversionMode.Name = "chkConversionMode"
        Me.chkConversionMode.Properties.Caption = resources.GetString("chkConversionMode.Properties.Caption")
        Me.chkConversionMode.TabStop = False
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Image = Global.Selvolia.UI.My.Resources.Resources.Cancel16
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Image = Global.Selvolia.UI.My.Resources.Resources.Save16
        Me.cmdSave.Name = "cmdSave"
        '
        'chkKeepInputFile
        '
        resources.ApplyResources(Me.chkKeepInputFile, "chkKeepInputFile")
        Me.chkKeepInputFile.Name = "chkKeepInputFile"
        Me.chkKeepInputFile.Properties.Caption = resources.GetString("CheckEdit1.Properties.Caption")
        '
        'chkProcessingDelay
        '
        resources.ApplyResources(Me.chkProcessingDelay, "chkProcessingDelay")
        Me.chkProcessingDelay.Name = "chkProcessingDelay"
        Me.chkProcessingDelay.Properties.Caption = resources.GetString("CheckEdit2.Properties.Caption")
        '
        'txtProcessingDelay
        '
        resources.ApplyResources(Me.txtProcessingDelay, "txtProcessingDelay")
        Me.txtProcessingDelay.Name = "txtProcessingDelay"
        Me.txtProcessingDelay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtProcessingDelay.Properties.IsFloatValue = False
        Me.txtProcessingDelay.Properties.Mask.EditMask = resources.GetString("SpinEdit1.Properties.Mask.EditMask")
        Me.txtProcessingDelay.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtProcessingDelay.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, -2147483648})
        '
        'LabelControl16
        '
        resources.ApplyResources(Me.LabelControl16, "LabelControl16")
        Me.LabelControl16.Name = "LabelControl16"
        '
        'Main
        '
        Me.Appearance.BackColor = CType(resources.GetObject("Main.Appearance.BackColor"), System.Drawing.Color)
        Me.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tabsConfiguration)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Name = "Main"
        CType(Me.tabsConfiguration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabsConfiguration.ResumeLayout(False)
        Me.tabInputOutput.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtQuality.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbQuality.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optGrayscale8bpp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optRGB24bpp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optBmp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optJpeg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelCopyToClipboard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCopyToClipboard.ResumeLayout(False)
        Me.PanelCopyToClipboard.PerformLayout()
        CType(Me.txtOutputBackupFilesCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKeepOutputBackup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOutputBackupFilesFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCopyToClipboard.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCopyToFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOutputFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtInputFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtInputBackupFilesCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKeepInputBackup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInputBackupFilesFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSettings.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.txtLogoHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLogoWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLogoFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsernames.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPatientNumberFormat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoPatientNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPatientsAuthorization.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEnablePatientsManagement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.chkOpenDixelAtStartup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCloseDixelAtShutdown.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPresets.ResumeLayout(False)
        CType(Me.GridPresets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewPresets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConversion.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.txtConversionFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkConversionMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKeepInputFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkProcessingDelay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProcessingDelay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabsConfiguration As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabPresets As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridPresets As DevExpress.XtraGrid.GridControl
    Friend WithEvents ViewPresets As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTest As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colConditions As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabInputOutput As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtOutputFolder As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtFilter As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtInputFolder As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents optCopyToClipboard As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents optCopyToFolder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelCopyToClipboard As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtOutputBackupFilesCount As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkKeepOutputBackup As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtOutputBackupFilesFolder As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lblSection As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents optGrayscale8bpp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents optRGB24bpp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents optBmp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents optJpeg As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbQuality As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQuality As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents tabSettings As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents chkCloseDixelAtShutdown As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkOpenDixelAtStartup As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtInputBackupFilesCount As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkKeepInputBackup As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtInputBackupFilesFolder As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkEnablePatientsManagement As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tabConversion As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtConversionFolder As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chkConversionMode As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUsernames As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtPassword As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chkPatientsAuthorization As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtLogoWidth As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtLogoFileName As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkShowLogo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAutoPatientNumber As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLogoHeight As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPatientNumberFormat As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkProcessingDelay As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtProcessingDelay As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkKeepInputFile As DevExpress.XtraEditors.CheckEdit

End Class
End Namespace
