Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports Selvolia
Imports Selvolia.Filters
Imports Selvolia.UI.Controls.Filters
Imports Selvolia.UI.Forms

''' <summary>
''' Drives SelvoliaUI's real forms. Modal dialogs are worked by DialogTimer, message boxes are
''' answered (Yes or OK) by MessageTimer, whose texts land in Messages.
''' </summary>
Public Class SettingsWindowTests
    Implements IDisposable

    ' SelvoliaUI's own Selvolia.App and Selvolia.ApplicationContext share their names with
    ' Selvolia.exe's, so they are reached through SelvoliaUI's assembly.
    Private Shared ReadOnly UI As Assembly = GetType(Main).Assembly
    ''' <summary>
    ''' Each test gets its own instance of this class, so every test works in a fresh temp folder
    ''' that Dispose deletes with everything in it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "SelvoliaUITests" & Guid.NewGuid.ToString("N"))
    Private ReadOnly SettingsFile As String = Path.Combine(Folder, "Selvolia.settings")
    ''' <summary>
    ''' Text of each message box MessageTimer answered, in the order the boxes appeared; tests
    ''' assert on it after the click that raised them.
    ''' </summary>
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' A box stays in OpenForms until its click takes effect, so a later tick can see it again; Add
    ''' returns False for a box already handled, so each box's text is recorded and answered once.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)
    ''' <summary>
    ''' These are Windows Forms timers, so they tick on the UI thread whenever any message loop
    ''' runs, including the loops of a modal dialog or a message box that block the test's own call.
    ''' </summary>
    Private WithEvents MessageTimer As New Timer With {.Interval = 50}
    Private WithEvents DialogTimer As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Set by WithDialog and cleared by the tick that runs it; still set after the action means no
    ''' modal PresetEdit ever showed.
    ''' </summary>
    Private DialogSteps As Action(Of PresetEdit)
    ''' <summary>
    ''' An exception thrown inside a tick would surface in the dialog's message loop rather than in
    ''' the test, so it is kept here and rethrown by WithDialog.
    ''' </summary>
    Private DialogFailure As Exception

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' The field is shared, so pointing it at the temp file before any form loads keeps every
        ' save and load of the tests inside Folder.
        UI.GetType("Selvolia.ApplicationContext").GetField("ConfigurationFileName").SetValue(Nothing, SettingsFile)
        MessageTimer.Start()
        DialogTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MessageTimer.Dispose()
        DialogTimer.Dispose()
        ' ToArray takes a copy first, because disposing a form removes it from OpenForms while the
        ' loop would still be walking that collection.
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToArray
            Open.Dispose()
        Next
        Directory.Delete(Folder, True)
    End Sub

#Region " Helpers "

    ''' <summary>
    ''' Searches all descendants, not only direct children; with no match the (0) index throws, and
    ''' with several matches the first is taken.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub Click(ByVal Parent As Control, ByVal Name As String)
        ' PerformClick runs the handler synchronously, so when the handler shows a dialog or
        ' message box this returns only after the timers have closed it.
        Find(Of Button)(Parent, Name).PerformClick()
    End Sub

    ''' <summary>
    ''' Raises a protected event method such as OnDoubleClick, as the user's action would.
    ''' </summary>
    Private Shared Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal e As EventArgs)
        ' GetMethod on Control finds the protected OnXxx method; Invoke still calls the target's
        ' override, so subclasses handle it as for a real event.
        GetType(Control).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {e})
    End Sub

    Private Shared Function OpenForm(Of T As Form)() As T
        ' Picks the most recently opened visible form of type T, skipping hidden ones that linger
        ' in OpenForms; Nothing when there is none.
        Return Application.OpenForms.OfType(Of T).LastOrDefault(Function(Open) Open.Visible)
    End Function

    Private Shared Sub SetConfiguration(ByVal Configuration As Configuration)
        ' The window reads this shared field when it is built, so it has to be set before New
        ' Main, as ShowWindow does.
        UI.GetType("Selvolia.App").GetField("Configuration").SetValue(Nothing, Configuration)
    End Sub

    Private Shared Function NewPreset(ByVal Name As String, ByVal MinKB As Integer, ByVal MaxKB As Integer, ByVal ParamArray Filters() As FilterBase) As Preset
        Dim Result As New Preset With {.Name = Name}
        ' Sizes are given in KB and stored in bytes, e.g. MinKB 100 gives 102400.
        Result.Conditions.MinFileSize = MinKB * 1024
        Result.Conditions.MaxFileSize = MaxKB * 1024
        Result.Filters.AddRange(Filters)
        Return Result
    End Function

    Private Function ShowWindow(ByVal Configuration As Configuration, ByVal Tab As String) As Main
        SetConfiguration(Configuration)
        Dim Window As New Main
        Window.Show()
        Dim Tabs As DevExpress.XtraTab.XtraTabControl = Find(Of DevExpress.XtraTab.XtraTabControl)(Window, "tabsConfiguration")
        ' Tab pages are found by control name, the same way as any other control.
        Tabs.SelectedTabPage = Find(Of DevExpress.XtraTab.XtraTabPage)(Window, Tab)
        Return Window
    End Function

    ''' <summary>
    ''' Runs Action, during which the modal PresetEdit gets Steps.
    ''' </summary>
    Private Sub WithDialog(ByVal Steps As Action(Of PresetEdit), ByVal Action As Action)
        ' Stored before Action runs, because Action blocks inside ShowDialog and the dialog timer
        ' fetches the steps from here.
        DialogSteps = Steps
        Action()
        ' Still set means no modal PresetEdit ever showed, so the steps never ran.
        Assert.Null(DialogSteps)
        If DialogFailure IsNot Nothing Then Throw New Exception("In the preset dialog", DialogFailure)
    End Sub

    Private Sub DialogTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles DialogTimer.Tick
        Dim Dialog As PresetEdit = OpenForm(Of PresetEdit)()
        ' Steps go only to a visible modal PresetEdit; a non-modal editor, such as the one opened
        ' for testing a preset, is left to the test.
        If DialogSteps Is Nothing OrElse Dialog Is Nothing OrElse Not Dialog.Modal Then Exit Sub
        Dim Steps As Action(Of PresetEdit) = DialogSteps
        ' Cleared before running, because a message box shown by the steps runs a nested loop in
        ' which this timer ticks again and would otherwise start the same steps over.
        DialogSteps = Nothing
        Try
            Steps(Dialog)
        Catch ex As Exception
            DialogFailure = ex
        End Try
        ' A dialog its steps left open, or failed in, is closed, so no test waits on it.
        If DialogFailure IsNot Nothing OrElse Dialog.DialogResult = DialogResult.None Then Dialog.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub MessageTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles MessageTimer.Tick
        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToArray
            ' Message boxes are spotted by the runtime's form type name, and their text is read
            ' from its private field.
            If Box.GetType.Name = "MessageBoxForm" AndAlso Answered.Add(Box) Then
                Messages.Add(CStr(Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
                ' The & mnemonic is stripped so "&Yes" matches; a box with neither Yes nor OK
                ' makes First throw.
                Box.Controls.OfType(Of Button).First(Function(Answer) Answer.Text.Replace("&", "") = "Yes" OrElse Answer.Text = "OK").PerformClick()
            End If
        Next
    End Sub

    Private Shared Function Pixel(ByVal Image As Image) As Integer
        ' Only red is read, since SaveGray writes equal red, green and blue.
        Return New Bitmap(Image).GetPixel(1, 1).R
    End Function

    Private Shared Sub SaveGray(ByVal Level As Integer, ByVal FileName As String)
        ' A uniform gray image, so any pixel carries Level, e.g. 60 gives R = 60.
        Using Image As New Bitmap(8, 6)
            Using Graphics As Graphics = Graphics.FromImage(Image)
                Graphics.Clear(Color.FromArgb(Level, Level, Level))
            End Using
            Image.Save(FileName, Imaging.ImageFormat.Bmp)
        End Using
    End Sub

#End Region

    <Fact>
    Public Sub StartShowsTheWindowWithTheSavedSettingsAndRegistersTheSkins()
        Dim Saved As New Configuration
        Saved.General.InputFolder = "/scans/in\"
        ' Saved before the program starts, so its context loads this file through the redirected
        ' settings path.
        ConfigurationManager.SaveConfiguration(Saved, SettingsFile)
        Dim Shown As String = Nothing
        Dim Ticks As Integer = 0
        ' Application.Run blocks the test, so this timer checks for the window from inside the
        ' loop; after 100 ticks of about 100 ms with no window it ends the loop, leaving Shown as
        ' Nothing so the assertion fails instead of hanging.
        Using Watcher As New Timer With {.Interval = 100}
            AddHandler Watcher.Tick, Sub()
                                         Dim Window As Main = OpenForm(Of Main)()
                                         Ticks += 1
                                         If Window IsNot Nothing Then
                                             Shown = Find(Of ButtonEdit)(Window, "txtInputFolder").Text
                                             ' Closing the window ends the program's message loop.
                                             Window.Close()
                                         ElseIf Ticks > 100 Then
                                             Application.ExitThread()
                                         End If
                                     End Sub
            Watcher.Start()
            ' The context type is created from SelvoliaUI's assembly because of the name clash
            ' noted above; the loop runs until the window is closed.
            Application.Run(CType(Activator.CreateInstance(UI.GetType("Selvolia.ApplicationContext")), System.Windows.Forms.ApplicationContext))
        End Using

        Assert.Equal("/scans/in\", Shown)
        Assert.Equal("default.", DevExpress.Skins.SkinManager.Default.Skins("Default"))
    End Sub

    <Fact>
    Public Sub ResetFoldersFillsOnlyTheEmptyFoldersSavesAndExits()
        Dim Bin As String = Path.Combine(Folder, "Bin")
        Directory.CreateDirectory(Bin)
        ' Copied into a Bin folder under Folder, so the folders the program derives from its
        ' location fall inside the test's temp folder.
        File.Copy(UI.Location, Path.Combine(Bin, "SelvoliaUI.exe"))
        Dim Saved As New Configuration
        Saved.General.OutputFolder = "/kept/out\"
        ConfigurationManager.SaveConfiguration(Saved, Path.Combine(Bin, "Selvolia.settings"))

        Dim Start As New ProcessStartInfo("mono", "SelvoliaUI.exe -ResetFolders") With {.WorkingDirectory = Bin, .UseShellExecute = False}
        ' Lets the copied program resolve its libraries from the folder the tests run from.
        Start.EnvironmentVariables("MONO_PATH") = Path.GetDirectoryName(UI.Location)
        Using Program As Process = Process.Start(Start)
            ' No window waits for the user: the program ends by itself.
            Assert.True(Program.WaitForExit(60000))
        End Using

        Dim General As Configuration.GeneralConfiguration = ConfigurationManager.LoadConfiguration(Path.Combine(Bin, "Selvolia.settings")).General
        ' Only the empty folders are filled, each under the parent of the program's folder;
        ' OutputFolder was set, so it is kept.
        Assert.Equal(Path.Combine(Folder, "In") & "\", General.InputFolder)
        Assert.Equal("/kept/out\", General.OutputFolder)
        Assert.Equal(Path.Combine(Folder, "In\Backup") & "\", General.InputBackupFolder)
        Assert.Equal(Path.Combine(Folder, "Out\Backup") & "\", General.OutputBackupFolder)
    End Sub

    ''' <summary>
    ''' Settings unlike the defaults in every field (conversion mode sets its two flags).
    ''' </summary>
    Private Shared Function Unusual() As Configuration
        Dim Result As New Configuration
        With Result.General
            .InputFolder = "/a\" : .InputBackupFolder = "/b\" : .InputBackupFilesCount = 3 : .KeepInputBackupFiles = False
            .ConversionMode = True : .ConversionFolder = "/c\" : .MonitorSubFolders = True : .OutputSameAsInput = True
            .OutputFolder = "/d\" : .OutputBackupFolder = "/e\" : .OutputBackupFilesCount = 4 : .KeepOutputBackupFiles = False
            .CopyToClipboard = True : .OutputFormat = ImageFormat.Jpeg : .OutputColorDepth = ImageColorDepth.Rgb24bpp
            .OutputQuality = 55 : .Filter = "*.png" : .OpenDixelAtStartup = True : .CloseDixelAtShutdown = True
            .KeepInputFile = True : .ProcessingDelay = 7
        End With
        With Result.Patients
            .EnablePatientsManagement = True : .AutoPatientNumber = False : .PatientNumberFormat = "P000"
            .RequireAuthorization = True : .Usernames = New String() {"ann", "bob"} : .Password = "pw"
            .ShowLogo = True : .LogoWidth = 120 : .LogoHeight = 40
        End With
        Return Result
    End Function

    <Fact>
    Public Sub EverySettingLoadsIntoItsControlAndIsSavedFromIt()
        ' Every setting control exists whatever tab is shown, so the starting tab does not matter
        ' here.
        Dim Window As Main = ShowWindow(Unusual, "tabInputOutput")
        Assert.Equal("*.png", Find(Of ButtonEdit)(Window, "txtFilter").Text)
        Assert.Equal(New String() {"ann", "bob"}, Find(Of MemoEdit)(Window, "txtUsernames").Lines)
        Find(Of SpinEdit)(Window, "txtLogoWidth").Value = 130

        Click(Window, "cmdSave")

        Dim Expected As Configuration = Unusual()
        Expected.Patients.LogoWidth = 130
        Dim Loaded As Configuration = ConfigurationManager.LoadConfiguration(SettingsFile)
        ' Field.Name is passed as the message, so a failure names the field that did not
        ' round-trip.
        For Each Field As FieldInfo In GetType(Configuration.GeneralConfiguration).GetFields
            Assert.True(Equals(Field.GetValue(Expected.General), Field.GetValue(Loaded.General)), Field.Name)
        Next
        ' Patients holds the Usernames array, so its fields go through Assert.Equal, which
        ' compares collections item by item, where Equals would compare array references.
        For Each Field As FieldInfo In GetType(Configuration.PatientsConfiguration).GetFields
            Assert.Equal(Field.GetValue(Expected.Patients), Field.GetValue(Loaded.Patients))
        Next
        ' One save raises exactly one message box.
        Assert.Equal({"Configuration saved."}, Messages)
    End Sub

    <Fact>
    Public Sub TheWindowsChecksHold()
        Dim Window As Main = ShowWindow(New Configuration, "tabInputOutput")
        Dim Tabs As DevExpress.XtraTab.XtraTabControl = Find(Of DevExpress.XtraTab.XtraTabControl)(Window, "tabsConfiguration")

        ' Without Ctrl+Alt+Shift held, the conversion tab stays closed.
        Tabs.SelectedTabPage = Find(Of DevExpress.XtraTab.XtraTabPage)(Window, "tabConversion")
        ' Choosing the conversion tab without the key combination sends the selection back to the
        ' tab shown before.
        Assert.Equal("tabInputOutput", Tabs.SelectedTabPage.Name)

        Dim InputFolder As ButtonEdit = Find(Of ButtonEdit)(Window, "txtInputFolder")
        InputFolder.Text = "/scans/in"
        ' Validating adds the missing trailing backslash to the folder.
        Raise(InputFolder, "OnValidating", New CancelEventArgs)
        Assert.Equal("/scans/in\", InputFolder.Text)

        Find(Of CheckEdit)(Window, "optGrayscale8bpp").Checked = True
        Assert.False(Find(Of TrackBarControl)(Window, "tbQuality").Enabled)
        Find(Of CheckEdit)(Window, "optJpeg").Checked = True
        ' Choosing JPEG moves a grayscale choice to RGB 24 bpp, disables grayscale and enables
        ' quality.
        Assert.True(Find(Of CheckEdit)(Window, "optRGB24bpp").Checked)
        Assert.False(Find(Of CheckEdit)(Window, "optGrayscale8bpp").Enabled)
        Assert.True(Find(Of TrackBarControl)(Window, "tbQuality").Enabled)

        Find(Of ButtonEdit)(Window, "txtPatientNumberFormat").Text = "Q"
        Click(Window, "cmdSave")
        ' An invalid format stops the save before the settings file is written, and the box
        ' explains why.
        Assert.False(File.Exists(SettingsFile))
        Assert.StartsWith("Invalid patient number format", Messages.Single)
    End Sub

    <Fact>
    Public Sub NewPresetGetsItsFilterChainAndAnOverlappingRangeIsRefused()
        Dim Configuration As New Configuration
        Configuration.Presets.Add(NewPreset("First", 0, 100, New InvertFilter))
        Dim Window As Main = ShowWindow(Configuration, "tabPresets")

        WithDialog(Sub(Dialog)
                       Find(Of TextEdit)(Dialog, "txtName").Text = "Second"
                       Find(Of SpinEdit)(Dialog, "txtMinSize").Value = 100
                       Find(Of SpinEdit)(Dialog, "txtMaxSize").Value = 200
                       Click(Dialog, "cmdSave")
                       ' 100 to 200 KB touches First's 0 to 100 KB at 100 KB, so the ranges count
                       ' as overlapping at their bounds.
                       Assert.Contains("overlaps", Messages.Single)

                       ' Starting at 101 KB clears the overlap with First.
                       Find(Of SpinEdit)(Dialog, "txtMinSize").Value = 101
                       ' ListBoxControl hosts an inner ListBox, and the double-click is raised on
                       ' that inner list.
                       Dim List As ListBox = Find(Of ListBoxControl)(Dialog, "lstFilters").Controls.OfType(Of ListBox).Single
                       ' A double-click with no filter picked adds none.
                       List.SelectedIndex = -1
                       Raise(List, "OnDoubleClick", EventArgs.Empty)
                       ' Each filter is added in list order, so the chain is expected to match
                       ' FilterNames in the same order.
                       For Index As Integer = 0 To List.Items.Count - 1
                           List.SelectedIndex = Index
                           Raise(List, "OnDoubleClick", EventArgs.Empty)
                       Next
                       Dim Chain As FiltersEdit = Find(Of FiltersEdit)(Dialog, "FiltersEditor")
                       Assert.Equal(FiltersFactory.FilterNames, Chain.Filters.Select(Function(Filter) Filter.FilterName).ToArray)
                       ' The first editor's button takes its filter out of the chain.
                       Find(Of ButtonEdit)(Chain, "txtFilterButtons").Controls.OfType(Of Button).Single.PerformClick()
                       Click(Dialog, "cmdSave")
                   End Sub, Sub() Click(Window, "cmdNew"))

        ' The window adds the new preset to the very Configuration object it was given, so it is
        ' read from there.
        Dim Added As Preset = Configuration.Presets(1)
        Assert.Equal("Second", Added.Name)
        Assert.Equal(101 * 1024, Added.Conditions.MinFileSize)
        Assert.Equal(200 * 1024, Added.Conditions.MaxFileSize)
        ' Skip(1) reflects the first filter's removal by its editor's button.
        Assert.Equal(FiltersFactory.FilterNames.Skip(1), Added.Filters.Select(Function(Filter) Filter.FilterName))
        Assert.Equal(2, CType(Find(Of DevExpress.XtraGrid.GridControl)(Window, "GridPresets").MainView, DevExpress.XtraGrid.Views.Grid.GridView).RowCount)
    End Sub

    <Fact>
    Public Sub DoubleClickEditsAPresetAQuickOneNeedsItsAliasAndDeleteRemovesOne()
        Dim Configuration As New Configuration
        Configuration.Presets.Add(NewPreset("First", 0, 100, New InvertFilter))
        Configuration.Presets.Add(NewPreset("Second", 200, 300, New BlurFilter(2)))
        Dim Window As Main = ShowWindow(Configuration, "tabPresets")
        Dim Grid As DevExpress.XtraGrid.GridControl = Find(Of DevExpress.XtraGrid.GridControl)(Window, "GridPresets")
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(Grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        ' The double-click edits the focused row, here the second preset.
        View.FocusedRowHandle = 1

        WithDialog(Sub(Dialog)
                       Assert.Equal("Second", Find(Of TextEdit)(Dialog, "txtName").Text)
                       Find(Of CheckEdit)(Dialog, "optQuickPreset").Checked = True
                       Click(Dialog, "cmdSave")
                       ' Marking the preset quick without an alias refuses the save with this box.
                       Assert.Equal("Please select a preset alias!", Messages.Single)
                       Find(Of CheckEdit)(Dialog, "optC").Checked = True
                       Click(Dialog, "cmdSave")
                   End Sub, Sub() Raise(Grid, "OnDoubleClick", EventArgs.Empty))

        Dim Edited As Preset = Configuration.Presets(1)
        Assert.True(Edited.IsQuickPreset)
        Assert.Equal("C", Edited.QuickPresetAlias)
        ' A quick preset takes its alias as its name.
        Assert.Equal("C", Edited.Name)
        ' Editing the preset's kind leaves its filter chain as it was.
        Assert.IsType(Of BlurFilter)(Edited.Filters.Single)

        View.FocusedRowHandle = 0
        ' Any confirmation box is answered Yes by MessageTimer.
        Click(Window, "cmdDelete")
        ' The edited instance is the one left, so editing changed the preset in place rather than
        ' swapping it out.
        Assert.Same(Edited, Configuration.Presets.Single)
        Assert.Equal(1, View.RowCount)
    End Sub

    <Fact>
    Public Sub TestShowsTheNewestBackupBeforeAndAfterAndThePreviewFollowsTheEditor()
        Dim Configuration As New Configuration
        ' The trailing separator matches the form folders are kept in.
        Configuration.General.InputBackupFolder = Path.Combine(Folder, "Backup") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Configuration.General.InputBackupFolder)
        SaveGray(100, Path.Combine(Folder, "Backup", "a.bmp"))
        ' b.bmp is written last, and its gray level is what the test window is expected to show.
        SaveGray(60, Path.Combine(Folder, "Backup", "b.bmp"))
        Configuration.Presets.Add(NewPreset("First", 0, 100, New InvertFilter))
        Dim Window As Main = ShowWindow(Configuration, "tabPresets")

        Click(Window, "cmdTest")

        Dim Test As PresetTest = OpenForm(Of PresetTest)()
        Dim Editor As PresetEdit = OpenForm(Of PresetEdit)()
        ' The editor opened for testing is not modal, so DialogTimer leaves it alone and the test
        ' drives it directly.
        Assert.False(Editor.Modal)
        Assert.Equal(60, Pixel(Find(Of PictureBox)(Test, "imgBefore").Image))
        ' InvertFilter turns 60 into 255 - 60 = 195.
        Assert.Equal(195, Pixel(Find(Of PictureBox)(Test, "imgAfter").Image))

        Dim Chain As FiltersEdit = Find(Of FiltersEdit)(Editor, "FiltersEditor")
        Find(Of ButtonEdit)(Chain, "txtFilterButtons").Controls.OfType(Of Button).Single.PerformClick()
        ' With the chain emptied, the preview leaves the image as it was, 60.
        Click(Editor, "cmdPreview")
        Assert.Equal(60, Pixel(Find(Of PictureBox)(Test, "imgAfter").Image))

        Click(Editor, "cmdCancel")
        Assert.False(Test.Visible)
        ' Cancel closes the test window and leaves the preset's stored filters unchanged.
        Assert.IsType(Of InvertFilter)(Configuration.Presets(0).Filters.Single)
    End Sub

    <Fact>
    Public Sub SaveWritesTheChosenLogoAsLogoPngBesideTheProgram()
        Dim Chosen As String = Path.Combine(Folder, "chosen.bmp")
        Using Image As New Bitmap(30, 20)
            Image.Save(Chosen, Imaging.ImageFormat.Bmp)
        End Using
        ' Logo.png is written beside SelvoliaUI's assembly, outside Folder, so Finally deletes it
        ' on its own.
        Dim Logo As String = Path.Combine(Path.GetDirectoryName(UI.Location), "Logo.png")
        Try
            Dim Window As Main = ShowWindow(New Configuration, "tabSettings")
            Find(Of ButtonEdit)(Window, "txtLogoFileName").Text = Chosen

            Click(Window, "cmdSave")

            Using Saved As Image = Image.FromFile(Logo)
                Assert.Equal(Imaging.ImageFormat.Png, Saved.RawFormat)
                Assert.Equal(New Size(30, 20), Saved.Size)
            End Using
            ' A window opened afterwards shows the path of the written Logo.png, not the file that
            ' was chosen.
            Assert.Equal(Logo, Find(Of ButtonEdit)(ShowWindow(New Configuration, "tabSettings"), "txtLogoFileName").Text)
        Finally
            File.Delete(Logo)
        End Try
    End Sub

End Class
