Imports System.IO
Imports Selvolia
Imports Selvolia.Filters
Imports DixelDriver

''' <summary>
''' Selvolia started as Sub Main starts it: the context, its log-in, then its work, with the
''' settings in a folder of the test's own.
''' </summary>
Public Class ApplicationContextTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, and the GUID gives each instance a folder of its
    ''' own, so tests never share settings, inputs or outputs.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "SelvoliaContextTests" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Configuration As New Configuration
    Private Context As Selvolia.ApplicationContext

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' ConfigurationFileName is shared, so it is set before any context exists; every context
        ' made afterwards loads and watches the settings in this folder.
        Selvolia.ApplicationContext.ConfigurationFileName = Path.Combine(Folder, "Selvolia.settings")
        With Configuration.General
            ' The folders end in a backslash as the settings do, and WatchInput swaps backslashes
            ' for the system's separator; the checks below use forward slashes only.
            .InputFolder = Folder & "/In\"
            .OutputFolder = Folder & "/Out\"
            .InputBackupFolder = Folder & "/In/Backup\"
            .OutputBackupFolder = Folder & "/Out/Backup\"
        End With
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ExitThread runs ExitThreadCore, which disposes the timer, both watchers and the tray
        ' icon before the folder they watch is deleted.
        If Context IsNot Nothing Then Context.ExitThread()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Saves the settings, starts Selvolia and answers its log-in dialog, if one opens, with the
    ''' name and password.
    ''' </summary>
    Private Sub Start(Optional ByVal Name As String = "", Optional ByVal Password As String = "")
        ConfigurationManager.SaveConfiguration(Configuration, Selvolia.ApplicationContext.ConfigurationFileName)
        ' The log-in dialog is modal, so this test cannot type into it from its own call.
        ' Application.Idle fires while the modal loop waits, and the handler fills the boxes in
        ' the order the form adds them, user name first, then password, and clicks OK.
        Dim Answer As EventHandler = Sub()
                                         ' The open forms are copied first because clicking OK
                                         ' closes the dialog and changes Application.OpenForms.
                                         For Each Dialog As Form In Application.OpenForms.OfType(Of UI.Forms.Login).ToArray
                                             Dim Boxes() As TextBox = Dialog.Controls.OfType(Of TextBox).ToArray
                                             Boxes(0).Text = Name
                                             Boxes(1).Text = Password
                                             DirectCast(Dialog.AcceptButton, Button).PerformClick()
                                         Next
                                     End Sub
        AddHandler Application.Idle, Answer
        Try
            Dim Started As New Selvolia.ApplicationContext
            Started.Login()
            ' Context is set only once Login returns, so a refused log-in leaves it Nothing and
            ' Dispose does not exit a context that never started.
            Context = Started
        Finally
            ' The handler is removed even when Login throws, so a later Start does not answer with
            ' this call's name and password.
            RemoveHandler Application.Idle, Answer
        End Try
    End Sub

    ''' <summary>
    ''' This polls for up to 15 seconds while pumping messages, so timer ticks and the watchers'
    ''' events, which run on the message thread, keep happening. The last check lets a success that
    ''' comes right at the limit still count.
    ''' </summary>
    Friend Shared Function WaitFor(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim Limit As Date = Now.AddSeconds(15)
        Do Until Condition() OrElse Now > Limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return Condition()
    End Function

    Private Shared Sub Drop(ByVal FileName As String)
        ' A white 21x21 image: Level reads 255 from it untouched and 0 once it has been inverted.
        Dim Image As New Bitmap(21, 21)
        Using Graphics As Graphics = Graphics.FromImage(Image)
            Graphics.Clear(Color.White)
        End Using
        Image.Save(FileName, Imaging.ImageFormat.Bmp)
    End Sub

    Private Shared Function Level(ByVal FileName As String) As Integer
        Return New Bitmap(ImagesHelper.GetImageFromFile(FileName)).GetPixel(5, 5).R
    End Function

    Private Shared Function NewPreset(ByVal IsQuickPreset As Boolean, ByVal ParamArray Filters() As FilterBase) As Preset
        Dim Preset As New Preset With {.IsQuickPreset = IsQuickPreset}
        ' The size limit sits well above the size of the small bitmaps these tests drop, so every
        ' regular preset's conditions pass.
        Preset.Conditions.MaxFileSize = 100000
        Preset.Filters.AddRange(Filters)
        Return Preset
    End Function

    <Fact>
    Public Sub LoginTakesAListedNameWithThePasswordOnly()
        Configuration.Patients.RequireAuthorization = True
        Configuration.Patients.Usernames = {"ana", "ben"}
        Configuration.Patients.Password = "secret"

        ' A listed name with the wrong password and an unlisted name with the right password both
        ' throw; only a listed name with the right password lets Login go on to Start.
        Assert.Throws(Of UnauthorizedAccessException)(Sub() Start("ben", "wrong"))
        Assert.Throws(Of UnauthorizedAccessException)(Sub() Start("eve", "secret"))
        Start("ben", "secret")
        Assert.NotNull(Context)
    End Sub

    <Fact>
    Public Sub NewImageGoesThroughTheFirstRegularPresetWithBackups()
        Configuration.General.OutputFormat = ImageFormat.Jpeg
        ' With a count of 1, TrimBackups keeps only the newest backup, so after a and b only b's
        ' backups are left.
        Configuration.General.InputBackupFilesCount = 1
        Configuration.General.OutputBackupFilesCount = 1
        ' ProcessFile skips the quick preset even though it comes first, so the inverting preset
        ' handles every file and the third preset is never reached.
        Configuration.Presets.Add(NewPreset(True))
        Configuration.Presets.Add(NewPreset(False, New InvertFilter))
        Configuration.Presets.Add(NewPreset(False))
        Start()

        Drop(Folder & "/In/a.bmp")
        Assert.True(WaitFor(Function() File.Exists(Folder & "/Out/a.jpg") AndAlso Not File.Exists(Folder & "/In/a.bmp")))
        Drop(Folder & "/In/b.bmp")
        Assert.True(WaitFor(Function() File.Exists(Folder & "/Out/b.jpg") AndAlso Not File.Exists(Folder & "/In/b.bmp")))

        Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, ImagesHelper.GetImageFromFile(Folder & "/Out/b.jpg").RawFormat.Guid)
        ' Black inverts to 0, and the range allows for the small shifts JPEG compression brings.
        Assert.InRange(Level(Folder & "/Out/b.jpg"), 0, 5)
        ' Single shows that a's backup was trimmed away, and the time prefix leaves the name
        ' ending in _b.bmp.
        Assert.EndsWith("_b.bmp", Directory.GetFiles(Folder & "/In/Backup").Single)
        Assert.EndsWith("_b.jpg", Directory.GetFiles(Folder & "/Out/Backup").Single)
    End Sub

    <Fact>
    Public Sub SavedSettingsAreTakenUpWhileRunning()
        Configuration.Presets.Add(NewPreset(False))
        Start()

        ' This folder does not exist yet. The tick that reloads the settings calls WatchInput,
        ' which creates it, so its appearing shows the reload has happened, and only then will a
        ' dropped file be seen.
        Configuration.General.InputFolder = Folder & "/Other\"
        Configuration.Presets(0).Filters.Add(New InvertFilter)
        ConfigurationManager.SaveConfiguration(Configuration, Selvolia.ApplicationContext.ConfigurationFileName)
        WaitFor(Function() Directory.Exists(Folder & "/Other"))
        Drop(Folder & "/Other/c.bmp")

        Assert.True(WaitFor(Function() File.Exists(Folder & "/Out/c.bmp")))
        ' The output keeps .bmp because the format is neither JPEG nor DICOM, and level 0 shows
        ' that the filter added in the saved settings was used.
        Assert.Equal(0, Level(Folder & "/Out/c.bmp"))
    End Sub

    <Fact>
    Public Sub SensorDriverIsOpenedAtStartAndClosedAtExit()
        Configuration.General.OpenDixelAtStartup = True
        Configuration.General.CloseDixelAtShutdown = True
        Start()
        Assert.True(SensorDriver.IsOpen)
        ' Start passes the input folder to the driver exactly as written in the settings, without
        ' the separator swap that WatchInput applies.
        Assert.Equal(Configuration.General.InputFolder, SensorDriver.WorkDir)

        Context.ExitThread()
        ' Context is cleared so that Dispose does not exit the context a second time.
        Context = Nothing
        Assert.False(SensorDriver.IsOpen)
    End Sub

End Class
