' A settings form that loads the application configuration into its controls when it opens and
' writes them back when Save is clicked. Saving runs in a fixed order: validate the patient number
' format, copy every control into App.Configuration, copy the chosen logo next to the executable,
' then write the whole configuration to its file. The preset grid is bound to the same Presets
' list that gets saved. New, edit, delete and test work on that list in memory and then refresh
' the grid, so preset changes reach the file only on the next Save. Output format options turn the
' colour depth and quality controls on or off.
Imports Selvolia.Configuration
Imports System.IO
Imports System.Reflection
Imports Selvolia.ImageProcessing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Namespace Forms
Public Class Main

    Public Sub New()

        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Lets other code redraw the grid after it changes the preset list, since the grid is bound to
    ''' the list object itself and is told to re-read it rather than rebinding.
    ''' </summary>
    Public Sub RefreshPresets()

        GridPresets.RefreshDataSource()

    End Sub
    Private Sub Form_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.Load

        ' Controls are filled first. Checking the format and delay options here also runs their
        ' CheckedChanged handlers, which set the dependent controls' enabled state.
        Call LoadConfiguration()

        ' Binds the live list rather than a copy, so SelectedPreset's row handles index straight
        ' into it.
        GridPresets.DataSource = App.Configuration.Presets

    End Sub

#Region " Folder selection "

    ''' <summary>
    ''' The dialog opens at whatever path is already typed. Cancel leaves the text unchanged, and
    ''' the four handlers below follow the same pattern.
    ''' </summary>
    Private Sub txtInputFolder_ButtonClick(ByVal sender As System.Object, _
        ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
        Handles txtInputFolder.ButtonClick

        Dim FolderBrowser As New FolderBrowserDialog
        FolderBrowser.SelectedPath = txtInputFolder.Text

        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtInputFolder.Text = FolderBrowser.SelectedPath

        End If

        FolderBrowser = Nothing

    End Sub
    Private Sub txtOutputFolder_ButtonClick(ByVal sender As System.Object, _
        ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
        Handles txtOutputFolder.ButtonClick

        Dim FolderBrowser As New FolderBrowserDialog
        FolderBrowser.SelectedPath = txtOutputFolder.Text

        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtOutputFolder.Text = FolderBrowser.SelectedPath

        End If

        FolderBrowser = Nothing

    End Sub
    Private Sub txtInputBackupFilesFolder_ButtonClick(ByVal sender As System.Object, _
        ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
        Handles txtInputBackupFilesFolder.ButtonClick

        Dim FolderBrowser As New FolderBrowserDialog
        FolderBrowser.SelectedPath = txtInputBackupFilesFolder.Text

        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtInputBackupFilesFolder.Text = FolderBrowser.SelectedPath

        End If

        FolderBrowser = Nothing

    End Sub
    Private Sub txtOutputBackupFilesFolder_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOutputBackupFilesFolder.ButtonClick

        Dim FolderBrowser As New FolderBrowserDialog
        FolderBrowser.SelectedPath = txtOutputBackupFilesFolder.Text

        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtOutputBackupFilesFolder.Text = FolderBrowser.SelectedPath

        End If

        FolderBrowser = Nothing

    End Sub
    Private Sub txtConversionFolder_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtConversionFolder.ButtonClick

        Dim FolderBrowser As New FolderBrowserDialog
        FolderBrowser.SelectedPath = txtConversionFolder.Text

        If FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtConversionFolder.Text = FolderBrowser.SelectedPath

        End If

        FolderBrowser = Nothing

    End Sub
    ''' <summary>
    ''' Appends a trailing backslash so saved folder paths always end in a separator, e.g. C:\In
    ''' becomes C:\In\. An empty box becomes a single backslash. The conversion folder box is not in
    ''' this handler list.
    ''' </summary>
    Private Sub Textbox_Validating(ByVal sender As System.Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txtInputFolder.Validating, txtOutputFolder.Validating, _
        txtInputBackupFilesFolder.Validating, txtOutputBackupFilesFolder.Validating

        Dim txtFolder As ButtonEdit = CType(sender, ButtonEdit)

        If Not txtFolder.Text.EndsWith("\") Then

            txtFolder.Text &= "\"

        End If

    End Sub

#End Region

    Private Sub cmdSave_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdSave.Click

        ' Nothing is copied or written unless validation passes. ValidateConfiguration shows its
        ' own message on failure.
        If ValidateConfiguration() Then

            Call SaveConfiguration()

            MsgBox("Configuration saved.", MsgBoxStyle.Information)

        End If

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub
    Private Sub cmdNew_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles cmdNew.Click

        NewPreset()

    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles cmdEdit.Click

        EditPreset()

    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles cmdDelete.Click

        DeletePreset()

    End Sub
    Private Sub cmdTest_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles cmdTest.Click

        TestPreset()

    End Sub
    Private Sub ViewPresets_FocusedRowChanged(ByVal sender As System.Object, _
        ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) _
        Handles ViewPresets.FocusedRowChanged

        ' A negative handle means no data row is focused, for example in an empty grid, so edit,
        ' delete and test are disabled.
        EnableButtons(ViewPresets.FocusedRowHandle >= 0)

    End Sub
    Private Sub GridPresets_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridPresets.DoubleClick

        EditPreset()

    End Sub
    ''' <summary>
    ''' Both option buttons share this handler, so the output folder is editable only while copying
    ''' to a folder is chosen.
    ''' </summary>
    Private Sub optCopyMethod_CheckedChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles optCopyToClipboard.CheckedChanged, optCopyToFolder.CheckedChanged

        txtOutputFolder.Enabled = optCopyToFolder.Checked

    End Sub
    Private Sub optBmp_CheckedChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles optBmp.CheckedChanged

        ' BMP allows both RGB 24-bit and grayscale 8-bit and has no quality setting.
        EnableColorDepthSettings(True, False, True)
        EnableQualitySettings(False)

    End Sub
    Private Sub optJpeg_CheckedChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles optJpeg.CheckedChanged

        ' JPEG disables grayscale, so RGB is forced here to avoid leaving a disabled option
        ' selected.
        EnableColorDepthSettings(True, False, False)
        EnableQualitySettings(True)
        optRGB24bpp.Checked = True

    End Sub
    Private Sub tbQuality_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbQuality.EditValueChanged

        ' This handler and the next mirror the trackbar and spin edit so they show the same
        ' quality.
        txtQuality.Value = tbQuality.Value

    End Sub
    Private Sub txtQuality_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQuality.EditValueChanged

        ' CInt rounds a fractional spin value before it reaches the integer trackbar, e.g. 85.6
        ' becomes 86.
        tbQuality.Value = CInt(txtQuality.Value)

    End Sub
    Private Sub tabsConfiguration_SelectedPageChanging(ByVal sender As System.Object,
                                                       ByVal e As DevExpress.XtraTab.TabPageChangingEventArgs) _
                                                       Handles tabsConfiguration.SelectedPageChanging

        If e.Page Is tabConversion Then

            ' All three modifiers must be held together to open the conversion tab. The mask test
            ' compares the full set, so Ctrl+Shift alone gives Control Or Shift, which does not
            ' equal the required value, and the page change is cancelled.
            Dim RequiredModifiers As Keys = Keys.Alt Or Keys.Control Or Keys.Shift

            If (Control.ModifierKeys And RequiredModifiers) <> RequiredModifiers Then

                e.Cancel = True

            End If

        End If

    End Sub
    Private Sub chkProcessingDelay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProcessingDelay.CheckedChanged

        ' Unchecking resets the delay to 0, and LoadConfiguration ticks the box only for a
        ' non-zero delay, so 0 stands for no delay.
        If chkProcessingDelay.Checked Then

            txtProcessingDelay.Enabled = True

        Else

            txtProcessingDelay.Enabled = False
            txtProcessingDelay.Value = 0

        End If

    End Sub

    ''' <summary>
    ''' Uses the focused row handle directly as an index into the preset list. Returns Nothing when
    ''' no row is focused.
    ''' </summary>
    Private ReadOnly Property SelectedPreset() As Preset
        Get

            With ViewPresets

                If .FocusedRowHandle >= 0 Then Return App.Configuration.Presets(.FocusedRowHandle)

            End With

            Return Nothing

        End Get
    End Property
    Private Sub LoadConfiguration()

        With App.Configuration.General

            txtInputFolder.Text = .InputFolder
            txtInputBackupFilesFolder.Text = .InputBackupFolder
            txtInputBackupFilesCount.Value = .InputBackupFilesCount
            chkKeepInputBackup.Checked = .KeepInputBackupFiles

            chkConversionMode.Checked = .ConversionMode
            txtConversionFolder.Text = .ConversionFolder

            txtOutputFolder.Text = .OutputFolder
            txtOutputBackupFilesFolder.Text = .OutputBackupFolder
            txtOutputBackupFilesCount.Value = .OutputBackupFilesCount
            chkKeepOutputBackup.Checked = .KeepOutputBackupFiles

            If .CopyToClipboard Then

                optCopyToClipboard.Checked = True

            Else

                optCopyToFolder.Checked = True

            End If

            ' The format is applied before the colour depth because checking JPEG forces the RGB
            ' option. The saved depth below then sets the final choice. A value matching no case
            ' leaves the option as designed.
            Select Case .OutputFormat

                Case ImageFormat.Jpeg

                    optJpeg.Checked = True

                Case ImageFormat.Bmp

                    optBmp.Checked = True

            End Select
            Select Case .OutputColorDepth

                Case ImageColorDepth.Rgb24bpp

                    optRGB24bpp.Checked = True

                Case ImageColorDepth.Grayscale8bpp

                    optGrayscale8bpp.Checked = True

            End Select
            ' Setting the trackbar also updates the spin edit through tbQuality_EditValueChanged.
            tbQuality.Value = .OutputQuality

            txtFilter.Text = .Filter
            chkOpenDixelAtStartup.Checked = .OpenDixelAtStartup
            chkCloseDixelAtShutdown.Checked = .CloseDixelAtShutdown
            chkKeepInputFile.Checked = .KeepInputFile
            ' The checkbox is set before the value. Unchecking it zeroes and disables the delay
            ' box, and the saved value written next is then 0 anyway.
            chkProcessingDelay.Checked = (.ProcessingDelay <> 0)
            txtProcessingDelay.Value = .ProcessingDelay

        End With

        With App.Configuration.Patients

            chkEnablePatientsManagement.Checked = .EnablePatientsManagement
            chkAutoPatientNumber.Checked = .AutoPatientNumber
            txtPatientNumberFormat.Text = .PatientNumberFormat
            chkPatientsAuthorization.Checked = .RequireAuthorization
            txtUsernames.Lines = .Usernames
            txtPassword.Text = .Password

            chkShowLogo.Checked = .ShowLogo
            txtLogoWidth.Value = .LogoWidth
            txtLogoHeight.EditValue = .LogoHeight

        End With

        ' Shows Logo.png from the executable's folder if one exists, so SaveLogo can tell whether
        ' a different file was picked.
        Call LoadLogo()

        Dim RunningAssemblyVersion As Version = Assembly.GetExecutingAssembly.GetName.Version

        ' The window title carries the running assembly's version.
        Me.Text = String.Format("Selvolia Filter Interface v{0}", RunningAssemblyVersion.ToString)

    End Sub
    Private Sub SaveConfiguration()

        With App.Configuration.General

            .InputFolder = txtInputFolder.Text
            .InputBackupFolder = txtInputBackupFilesFolder.Text
            .InputBackupFilesCount = CInt(txtInputBackupFilesCount.Value)
            .KeepInputBackupFiles = chkKeepInputBackup.Checked

            .OutputFolder = txtOutputFolder.Text
            .OutputBackupFolder = txtOutputBackupFilesFolder.Text
            .OutputBackupFilesCount = CInt(txtOutputBackupFilesCount.Value)
            .KeepOutputBackupFiles = chkKeepOutputBackup.Checked

            .ConversionMode = chkConversionMode.Checked
            .ConversionFolder = txtConversionFolder.Text

            ' Conversion mode decides both folder flags: it turns on sub-folder monitoring and
            ' output into the input folder, and clearing it turns both off.
            If .ConversionMode Then

                .MonitorSubFolders = True
                .OutputSameAsInput = True

            Else

                .MonitorSubFolders = False
                .OutputSameAsInput = False

            End If

            .CopyToClipboard = optCopyToClipboard.Checked
            ' Select Case True takes the first checked option. If neither is checked, the previous
            ' OutputFormat is kept.
            Select Case True

                Case optJpeg.Checked

                    .OutputFormat = ImageFormat.Jpeg

                Case optBmp.Checked

                    .OutputFormat = ImageFormat.Bmp

            End Select
            ' Same rule for colour depth: with no option checked the stored depth is left
            ' unchanged.
            Select Case True

                Case optRGB24bpp.Checked

                    .OutputColorDepth = ImageColorDepth.Rgb24bpp

                Case optGrayscale8bpp.Checked

                    .OutputColorDepth = ImageColorDepth.Grayscale8bpp

            End Select
            .OutputQuality = tbQuality.Value

            .Filter = txtFilter.Text
            .OpenDixelAtStartup = chkOpenDixelAtStartup.Checked
            .CloseDixelAtShutdown = chkCloseDixelAtShutdown.Checked
            .KeepInputFile = chkKeepInputFile.Checked
            .ProcessingDelay = CInt(txtProcessingDelay.Value)

        End With

        With App.Configuration.Patients

            .EnablePatientsManagement = chkEnablePatientsManagement.Checked
            .AutoPatientNumber = chkAutoPatientNumber.Checked
            .PatientNumberFormat = txtPatientNumberFormat.Text
            .RequireAuthorization = chkPatientsAuthorization.Checked
            .Usernames = txtUsernames.Lines
            .Password = txtPassword.Text

            .ShowLogo = chkShowLogo.Checked
            .LogoWidth = CInt(txtLogoWidth.Value)
            .LogoHeight = CInt(txtLogoHeight.Value)

        End With

        ' The logo is copied before the configuration file is written. A logo failure shows a
        ' message but does not stop the save below.
        Call SaveLogo()

        ' Writes the entire configuration object, including any presets added, edited or deleted
        ' since the form opened.
        Call ConfigurationManager.SaveConfiguration(App.Configuration,
                                                    ApplicationContext.ConfigurationFileName)

    End Sub
    ''' <summary>
    ''' Runs only when automatic patient numbers are on. It checks the format by trying it on a
    ''' sample number.
    ''' </summary>
    Private Function ValidateConfiguration() As Boolean

        If chkAutoPatientNumber.Checked Then

            Dim TestPatientNumber As String

            Try

                ' Formats 123 with the user's pattern, e.g. 0000 gives 0123 and ##000 gives 123.
                ' Any exception from the format call marks the pattern as invalid.
                TestPatientNumber = 123.ToString(txtPatientNumberFormat.Text)

            Catch ex As Exception

                MsgBox("Invalid patient number format! A valid format is e.g. 0000 or ##000",
                    MsgBoxStyle.Exclamation)

                Return False

            End Try

        End If

        Return True

    End Function
    Private Sub NewPreset()

        ' The dialog receives the whole preset list and returns Nothing when cancelled. Only a
        ' returned preset is appended.
        Dim AddedPreset As Preset = PresetEdit.ShowAdd(App.Configuration.Presets)

        If Not AddedPreset Is Nothing Then

            App.Configuration.Presets.Add(AddedPreset)

            GridPresets.RefreshDataSource()

        End If

    End Sub
    Private Sub EditPreset()

        ' The grid is refreshed only when ShowEdit returns True for the focused preset.
        If Not SelectedPreset Is Nothing AndAlso PresetEdit.ShowEdit(SelectedPreset, App.Configuration.Presets) Then

            GridPresets.RefreshDataSource()

        End If

    End Sub
    Private Sub DeletePreset()

        If Not SelectedPreset Is Nothing Then

            Dim Confirmation As MsgBoxResult = MsgBox( _
                "Are you sure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)

            ' The preset is removed only after an explicit Yes, by removing that object from the
            ' list.
            If Confirmation = MsgBoxResult.Yes Then

                App.Configuration.Presets.Remove(SelectedPreset)

                GridPresets.RefreshDataSource()

            End If

        End If

    End Sub
    Private Sub TestPreset()

        If Not SelectedPreset Is Nothing Then

            ' Opens the test window for the focused preset, then passes it to
            ' PresetEdit.ShowPreview with this form and the test window.
            PresetTest.ShowTest(SelectedPreset)

            PresetEdit.ShowPreview(SelectedPreset, App.Configuration.Presets, Me, PresetTest)

        End If

    End Sub
    Private Sub EnableButtons(ByVal Enabled As Boolean)

        cmdEdit.Enabled = Enabled
        cmdDelete.Enabled = Enabled
        cmdTest.Enabled = Enabled

    End Sub
    Private Sub EnableQualitySettings(ByVal Enable As Boolean)

        tbQuality.Enabled = Enable
        txtQuality.Enabled = Enable

    End Sub
    ''' <summary>
    ''' Only the RGB 24-bit and grayscale 8-bit options exist on the form, so only those two flags
    ''' are applied.
    ''' </summary>
    Private Sub EnableColorDepthSettings(ByVal EnableRgb24 As Boolean, _
        ByVal EnableGrayscale16 As Boolean, ByVal EnableGrayscale8 As Boolean)

        optRGB24bpp.Enabled = EnableRgb24
        optGrayscale8bpp.Enabled = EnableGrayscale8

    End Sub

#Region " Logo "

    Private Sub txtLogoFileName_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLogoFileName.ButtonClick

        Dim FileBrowser As New OpenFileDialog
        FileBrowser.FileName = txtLogoFileName.Text
        FileBrowser.Filter = "Image Files (*.bmp, *.jpg, *.png)|*.bmp;*.jpg;*.png"
        If FileBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Try

                ' The image is loaded only to read its pixel size into the width and height boxes.
                ' It is disposed right away to release the file.
                Dim SelectedImage As Image = Image.FromFile(FileBrowser.FileName)

                txtLogoWidth.Value = SelectedImage.Width
                txtLogoHeight.Value = SelectedImage.Height
                SelectedImage.Dispose()
                ' The file name is stored only after the image loads. A failure leaves the name,
                ' width and height as they were.
                txtLogoFileName.Text = FileBrowser.FileName

            Catch ex As Exception

                MsgBox("Invalid image file!", MsgBoxStyle.Exclamation)

            End Try

        End If

        FileBrowser = Nothing

    End Sub
    Private Sub LoadLogo()

        ' The logo always lives as Logo.png in the folder of the running assembly. SaveLogo builds
        ' the same path.
        Dim AssemblyFileInfo As New FileInfo(Assembly.GetExecutingAssembly.Location)
        Dim AssemblyFolder As String = AssemblyFileInfo.DirectoryName
        Dim LogoFileName As String = Path.Combine(AssemblyFolder, "Logo.png")

        If File.Exists(LogoFileName) Then

            txtLogoFileName.Text = LogoFileName

        End If

    End Sub
    Private Sub SaveLogo()

        ' Nothing happens when the chosen file does not exist, including an empty box.
        If Not File.Exists(txtLogoFileName.Text) Then Exit Sub

        Dim AssemblyFileInfo As New FileInfo(Assembly.GetExecutingAssembly.Location)
        Dim AssemblyFolder As String = AssemblyFileInfo.DirectoryName
        Dim LogoFileName As String = Path.Combine(AssemblyFolder, "Logo.png")

        ' Skips the copy when the box already points at the stored logo, which is the case after
        ' LoadLogo found one.
        If txtLogoFileName.Text = LogoFileName Then Exit Sub

        Try

            ' The picked image is loaded and re-saved as PNG over Logo.png, whatever its original
            ' format. The stored logo is therefore always a PNG.
            Dim NewLogoImage As Image = ImagesHelper.GetImageFromFile(txtLogoFileName.Text)
            NewLogoImage.Save(LogoFileName, System.Drawing.Imaging.ImageFormat.Png)
            NewLogoImage.Dispose()

        Catch ex As Exception

            MsgBox("Failed to save logo image." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

#End Region

End Class
End Namespace
