Imports System.IO
Imports System.Reflection
Imports Selvolia
Imports Selvolia.DatabaseTableAdapters
Imports Selvolia.Filters

''' <summary>
''' The patients list and its images tab, driven through their own controls, on a new empty
''' database and an output folder of the test's own. Message boxes are answered with Answer.
''' </summary>
Public Class PatientsTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "SelvoliaPatientsTests" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' The text of each message box, recorded in the order the boxes are answered; tests count
    ''' these to learn how many boxes appeared.
    ''' </summary>
    Private ReadOnly Messages As New List(Of String)
    Private List As UI.Forms.PatientsList
    ' The buttons the message boxes are answered with, in turn, and what a dialog is answered with.
    Private ReadOnly Answers As New Queue(Of String)
    ''' <summary>
    ''' A one-shot answer for the next modal form that is not a message box; it is cleared before it
    ''' runs, so a form it opens is not answered by the same action.
    ''' </summary>
    Private Dialog As Action(Of Form)
    ' Ticks while any message loop runs, modal ones included. A dialog is answered after a second
    ' (Mono's file dialog must finish its thumbnails first).
    Private WithEvents Answerer As New Timer With {.Interval = 250, .Enabled = True}
    ''' <summary>
    ''' This counts ticks while a modal form is open, and at 4 ticks of 250 ms the pending Dialog
    ''' answer runs, one second after the form appeared.
    ''' </summary>
    Private DialogTicks As Integer

    Public Sub New()
        Dim ProgramFolder As String = Path.GetDirectoryName(GetType(PatientsTableAdapter).Assembly.Location)
        ' The program's Database folder next to its assembly is deleted, so the table adapters
        ' begin without the patients that earlier tests stored.
        If Directory.Exists(Path.Combine(ProgramFolder, "Database")) Then Directory.Delete(Path.Combine(ProgramFolder, "Database"), True)
        ' App's fields are shared and outlive each test, so the configuration and the selected
        ' patient are reset here.
        App.Configuration = New Configuration
        App.Configuration.General.OutputFolder = Folder & "/Out\"
        App.Patient = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The answering timer stops first, so it does not click anything while the list closes.
        Answerer.Dispose()
        If List IsNot Nothing Then List.Dispose()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        ' The open forms are copied first because answering closes forms and changes the
        ' collection.
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToArray
            If Open.GetType.Name = "MessageBoxForm" Then
                Messages.Add(String.Join(" ", Open.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                Dim Answer As String = If(Answers.Count > 0, Answers.Dequeue, "OK")
                ' First throws when no button carries the queued text, so a wrong expectation
                ' about a box fails the test instead of hanging it.
                Open.Controls.OfType(Of Button).First(Function(b) b.Text = Answer).PerformClick()
            ElseIf Open.Modal AndAlso Dialog IsNot Nothing AndAlso DialogTicks >= 4 Then
                DialogTicks = 0
                ' The action is taken and cleared before it runs, because it may open another
                ' modal form while this loop is still going.
                Dim Handle As Action(Of Form) = Dialog
                Dialog = Nothing
                Handle(Open)
            ElseIf Open.Modal Then
                DialogTicks += 1
            End If
        Next
    End Sub

    Private Function Find(Of T As Control)(ByVal Owner As Control, ByVal Name As String) As T
        ' The search covers all nested children, and Single throws when the name is missing or
        ' used twice.
        Return DirectCast(Owner.Controls.Find(Name, True).Single, T)
    End Function

    Private Sub Click(ByVal Name As String, Optional ByVal Owner As Control = Nothing)
        ' The list's action buttons sit in the details group, which is the default owner; DoEvents
        ' lets the work the click queues run before the test reads anything.
        Find(Of Button)(If(Owner, Find(Of Control)(List, "detailsGroupControl")), Name).PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub Type(ByVal Name As String, ByVal Text As String)
        Find(Of DevExpress.XtraEditors.TextEdit)(List, Name).Text = Text
    End Sub

    Private Shared Function Stored() As IEnumerable(Of Database.PatientsRow)
        ' Each call reads the database anew, so the checks see what was stored rather than what a
        ' form still holds.
        Return New PatientsTableAdapter().GetData().Cast(Of Database.PatientsRow)()
    End Function

    Private Shared Sub AddPatient(ByVal Number As String, ByVal FirstName As String)
        Dim Patients As Database.PatientsDataTable = New PatientsTableAdapter().GetData()
        Dim Patient As Database.PatientsRow = Patients.NewPatientsRow()
        Patient.PatientNumber = Number
        Patient.FirstName = FirstName
        Patients.AddPatientsRow(Patient)
        ' A fresh adapter writes the added row, so it is stored before any list is shown.
        Call New PatientsTableAdapter().Update(Patients)
    End Sub

    Private Sub ShowList()
        List = New UI.Forms.PatientsList
        List.Show()
        Application.DoEvents()
    End Sub

    Private Function PatientFile(ByVal Name As String) As String
        ' This is the folder GetPatientFolder builds for patient number 0001, created on demand.
        Directory.CreateDirectory(Folder & "/Out/0001")
        Return Path.Combine(Folder & "/Out/0001", Name)
    End Function

    ''' <summary>
    ''' One level fills the whole image, so the pixel that Level reads at the centre stands for all
    ''' of it.
    ''' </summary>
    Private Shared Function Gray(ByVal Level As Integer) As Bitmap
        Dim Image As New Bitmap(40, 30)
        Using Graphics As Graphics = Graphics.FromImage(Image)
            Graphics.Clear(Color.FromArgb(Level, Level, Level))
        End Using
        Return Image
    End Function

    Private Shared Function Level(ByVal Image As Image) As Integer
        Return New Bitmap(Image).GetPixel(20, 15).R
    End Function

    <Fact>
    Public Sub PatientsAreNumberedSavedEditedDeletedAndKeptAcrossRestarts()
        ' With five digits the list numbers its new patients 00001 and 00002, as the assertion
        ' below shows.
        App.Configuration.Patients.PatientNumberFormat = "00000"
        ShowList()
        Click("newPatientButton")
        Type("firstNameTextEdit", "Ana")
        Click("saveButton")
        Click("newPatientButton")
        ' The 51st character is more than the column takes: the row keeps the first 50.
        Type("firstNameTextEdit", New String("B"c, 50))
        Type("firstNameTextEdit", New String("B"c, 51))
        Click("saveButton")
        Assert.Equal({"00001 Ana", "00002 " & New String("B"c, 50)}, Stored().Select(Function(p) p.PatientNumber & " " & p.FirstName))

        ' The grid's rows are reached through the DataGridView inside it.
        Dim Rows As DataGridView = Find(Of Control)(List, "gridControl").Controls.OfType(Of DataGridView).Single
        Rows.CurrentCell = Rows(0, 0)
        Click("editButton")
        Type("cityTextEdit", "Lyon")
        Click("saveButton")
        Rows.CurrentCell = Rows(0, 1)
        Answers.Enqueue("OK")
        ' Deleting raises two boxes: OK confirms removing the patient and No declines removing the
        ' images. Two messages and one remaining row show that only the second patient went.
        Answers.Enqueue("No")
        Find(Of Control)(List, "gridControl").ContextMenuStrip.Items("DeleteMenuItem").PerformClick()
        Assert.Equal(2, Messages.Count)
        Assert.Equal("00001 Ana Lyon", Stored().Select(Function(p) p.PatientNumber & " " & p.FirstName & " " & p.City).Single)

        List.Dispose()
        ' A new list reads the stored rows again, so Lyon shows that the edit was saved and not
        ' only held by the old form.
        ShowList()
        Assert.Equal("Lyon", Find(Of DevExpress.XtraEditors.TextEdit)(List, "cityTextEdit").Text)
    End Sub

    <Fact>
    Public Sub LogoIsCentredUnderTheGridAndBottomAlignedWithTheDetails()
        App.Configuration.Patients.ShowLogo = True
        App.Configuration.Patients.LogoWidth = 200
        App.Configuration.Patients.LogoHeight = 100
        Dim LogoFile As String = Path.Combine(Path.GetDirectoryName(GetType(UI.Forms.PatientsList).Assembly.Location), "Logo.png")
        Gray(0).Save(LogoFile, Imaging.ImageFormat.Png)
        Try
            ShowList()
        Finally
            ' The logo file is deleted right after the list shows, so every check below runs with
            ' the file already gone.
            File.Delete(LogoFile)
        End Try
        Dim Logo As Control = Find(Of Control)(List, "logoPictureBox")
        Dim Grid As Control = Find(Of Control)(List, "gridControl")
        Assert.True(Logo.Visible)
        Assert.Equal(Find(Of Control)(List, "detailsGroupControl").Bottom, Logo.Bottom)
        ' Centres are compared with integer division; a grid at Left 10 with Width 301 has its
        ' centre at 160.
        Assert.Equal(Grid.Left + Grid.Width \ 2, Logo.Left + Logo.Width \ 2)
    End Sub

    <Fact>
    Public Sub PatientInfoOpensTheExistingPatientOrCreatesANewOne()
        AddPatient("0002", "Bob")
        ' The agent picks this file up from the startup folder and deletes it, so waiting for it
        ' to vanish shows that it was handled.
        Dim InfoFile As String = Path.Combine(Application.StartupPath, "PatientInfo.xml")
        Dim Agent As New PatientsAgent
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' A culture that reads "15." as no number.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Try
            ' Each entry is an image folder, a patient name and the number expected. The folder
            ' ending in 2 matches the stored 0002, whose names are then replaced; 15.Ruiz makes a
            ' new patient, 0015. The final assertion shows each name split at its first space.
            For Each Info As String() In {({"D:\Images\2", "Robert Jones", "0002"}), ({"D:\Images\15.Ruiz", "Carla Ruiz Diaz", "0015"})}
                File.WriteAllText(InfoFile, String.Format("<PatientInfo><PatientName>{1}</PatientName><ImageFolder>{0}</ImageFolder><BirthDate>1970-01-02T00:00:00</BirthDate></PatientInfo>", Info))
                Assert.True(ApplicationContextTests.WaitFor(Function() Not File.Exists(InfoFile)))
                ' Single shows that the agent opened exactly one patients list.
                List = Application.OpenForms.OfType(Of UI.Forms.PatientsList).Single
                Assert.Equal(Info(2), Find(Of DevExpress.XtraEditors.TextEdit)(List, "patientNumberTextEdit").Text)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
            File.Delete(InfoFile)
        End Try
        ' Both birth years come from the XML's BirthDate.
        Assert.Equal({"0002 Robert Jones 1970", "0015 Carla Ruiz Diaz 1970"}, Stored().Select(Function(p) String.Join(" ", p.PatientNumber, p.FirstName, p.LastName, p.BirthDate.Year)))
    End Sub

    <Fact>
    Public Sub ViewingAPatientTheListDoesNotHoldChangesNoOne()
        ShowList()
        ' Patients another workstation adds while this list is shown.
        AddPatient("0002", "Bob")
        ' This row was stored after the list was shown, and viewing it with another name must
        ' leave its stored first name, Bob, untouched.
        List.ViewPatient(Stored.Single.PatientID, "Robert Jones", Nothing)
        List.Dispose()
        ShowList()
        AddPatient("0003", "Carl")
        List.ViewPatient(Stored.Last.PatientID, "Carla Ruiz", Nothing)
        Assert.Equal({"0002 Bob", "0003 Carl"}, Stored().Select(Function(p) p.PatientNumber & " " & p.FirstName))
    End Sub

    <Fact>
    Public Sub AcquiringBlinksUntilAnImageArrivesInThePatientFolder()
        AddPatient("0001", "Ana")
        ShowList()
        Dim LastImage = Find(Of DevExpress.XtraEditors.PictureEdit)(List, "lastPatientImagePictureEdit")
        ' Nothing in this test creates the folder, so the list has made it; waiting lets that
        ' finish before selecting.
        Assert.True(ApplicationContextTests.WaitFor(Function() Directory.Exists(Folder & "/Out/0001")))
        ' Checking the button makes 0001 App.Patient, which ProcessFile uses to send output to
        ' OutputFolder\0001.
        Find(Of CheckBox)(List, "selectPatientButton").Checked = True
        Assert.Equal("0001", App.Patient.PatientNumber)
        Assert.True(Find(Of Panel)(List, "greenBorderPanel").Visible)
        Assert.True(ApplicationContextTests.WaitFor(Function() LastImage.Properties.NullText = " "))
        ' While acquiring, the empty picture's text alternates between a blank and Acquiring
        ' Images, and seeing both shows the blinking.
        Assert.True(ApplicationContextTests.WaitFor(Function() LastImage.Properties.NullText = "Acquiring Images"))

        Dim Bytes As New MemoryStream
        Gray(90).Save(Bytes, Imaging.ImageFormat.Bmp)
        ' The whole file is written in one call from memory, so the list never reads a
        ' half-written image.
        File.WriteAllBytes(PatientFile("x.bmp"), Bytes.ToArray)
        Assert.True(ApplicationContextTests.WaitFor(Function() LastImage.Image IsNot Nothing))
        Assert.Equal(90, Level(LastImage.Image))
        ' Once an image arrives, the patient is deselected and the green border is hidden.
        Assert.Null(App.Patient)
        Assert.False(Find(Of Panel)(List, "greenBorderPanel").Visible)
        Assert.StartsWith("There is 1 image", Find(Of Label)(List, "lblPatientImagesInfo").Text)
    End Sub

    <Fact>
    Public Sub SnapshotTakenInTheCaptureDialogIsSavedOutsideTheImages()
        AddPatient("0001", "Ana")
        ShowList()
        Dim Snapshot = Find(Of DevExpress.XtraEditors.PictureEdit)(List, "snapshotPictureEdit")
        ' The capture form is answered by setting its Image directly, as if a file had been
        ' opened, and then clicking OK.
        Dialog = Sub(Capture)
                     DirectCast(Capture, UI.Forms.CaptureImageForm).Image = Gray(200)
                     DirectCast(Capture.AcceptButton, Button).PerformClick()
                 End Sub
        ' OnDoubleClick is protected, so reflection calls it to raise DoubleClick as a user's
        ' double-click would.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Snapshot, {EventArgs.Empty})

        Assert.Equal(200, Level(Snapshot.Image))
        ' The snapshot is saved as JPEG, so its level may drift a little from 200.
        Assert.InRange(Level(ImagesHelper.GetImageFromFile(Folder & "/Out/0001/Snapshot/Snapshot.jpg")), 195, 205)
        ' GetImageFiles reads only the top level of the patient folder, so the snapshot in its
        ' subfolder is not counted as an image.
        Assert.Equal(0, PatientsHelper.GetPatientImagesCount(Stored().First))
    End Sub

    <Fact>
    Public Sub ImagesTabShowsThumbnailsFiltersSavesAndUndoes()
        ' The alias A gives the images tab a button named aPresetButton.
        Dim QuickPreset As New Preset With {.IsQuickPreset = True, .QuickPresetAlias = "A"}
        QuickPreset.Filters.Add(New InvertFilter)
        App.Configuration.Presets.Add(QuickPreset)
        AddPatient("0001", "Ana")
        Gray(100).Save(PatientFile("x.bmp"), Imaging.ImageFormat.Bmp)
        ShowList()
        Dim Tabs = Find(Of DevExpress.XtraTab.XtraTabControl)(List, "tabControl")
        Tabs.SelectedTabPage = Tabs.TabPages(1)
        Dim Images = Find(Of PatientImagesControl)(List, "PatientImagesControl")
        Dim Picture = Find(Of PictureBox)(Images, "pictureBox")
        Dim Thumbnails = Find(Of ListView)(Images, "ThumbnailsListView")
        Assert.Equal(1, Thumbnails.Items.Count)
        Thumbnails.Items(0).Focused = True
        ' Focusing and selecting together stand in for a user's click on the thumbnail.
        Thumbnails.Items(0).Selected = True
        Assert.True(ApplicationContextTests.WaitFor(Function() Picture.Image IsNot Nothing))

        Dim Brightness = Find(Of DevExpress.XtraEditors.TrackBarControl)(Images, "brightnessTrackBar")
        Brightness.EditValue = 10
        Dim Replaced As Image = Picture.Image
        Brightness.EditValue = 20
        ' The image the slider replaced is released.
        Assert.Throws(Of ArgumentException)(Function() Replaced.Width)
        ' The slider's 20 is 20% of 255, which is 51, so level 100 becomes 151; the new value
        ' replaces the 10 before it instead of adding to it.
        Assert.Equal(151, Level(Picture.Image))
        Click("aPresetButton", Images)
        ' 155 is 255 minus the original 100, so the preset works on the image as loaded and not on
        ' the brightened one.
        Assert.Equal(155, Level(Picture.Image))
        Picture.ContextMenuStrip.Items("ZoomToolStripMenuItem").PerformClick()
        ' The zoom item switches the picture to AutoSize, which shows the image at its own size.
        Assert.Equal(PictureBoxSizeMode.AutoSize, Picture.SizeMode)

        ' This reads the level of the first item's thumbnail from the list's image list.
        Dim Thumbnail As Func(Of Integer) = Function() Level(Thumbnails.LargeImageList.Images(Thumbnails.Items(0).ImageIndex))
        Click("saveButton", Images)
        ' Saving writes x_filtered.bmp next to the original, which stays, and refreshes the
        ' original's thumbnail to the filtered level.
        Assert.Equal(155, Level(ImagesHelper.GetImageFromFile(PatientFile("x_filtered.bmp"))))
        Assert.Equal(155, Thumbnail())
        ' A new image gets a thumbnail of its own and is shown, also when its first bytes could not
        ' be read yet; the saved copy and the images already shown get none.
        Dim Bytes As New MemoryStream
        Gray(50).Save(Bytes, Imaging.ImageFormat.Bmp)
        Using Capture As New FileStream(PatientFile("y.bmp"), FileMode.Create)
            Capture.Write(Bytes.ToArray, 0, 10)
            Capture.Flush()
            ' Messages.Any waits for the box raised by the unreadable first read before the rest
            ' of the bytes are written.
            Assert.True(ApplicationContextTests.WaitFor(Function() Messages.Any))
            Capture.Write(Bytes.ToArray, 10, CInt(Bytes.Length) - 10)
        End Using
        Assert.True(ApplicationContextTests.WaitFor(Function() Thumbnails.Items.Cast(Of ListViewItem).Any(Function(i) i.Text = "y.bmp")))
        ' Only x and y are listed, so the filtered copy got no thumbnail of its own.
        Assert.Equal({"x.bmp", "y.bmp"}, Thumbnails.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal(50, Level(Picture.Image))

        Thumbnails.Items(0).Focused = True
        Thumbnails.Items(0).Selected = True
        ' Undo deletes the filtered copy and brings the picture and the thumbnail back to the
        ' original level, 100.
        Click("undoButton", Images)
        Assert.False(File.Exists(PatientFile("x_filtered.bmp")))
        Assert.Equal(100, Level(Picture.Image))
        Assert.Equal(100, Thumbnail())
    End Sub

    <Fact>
    Public Sub ImagesTabShowsTheDetailsOfEachPatientInTurn()
        AddPatient("0001", "Ana")
        AddPatient("0002", "Bob")
        Dim Patients As Database.PatientsDataTable = New PatientsTableAdapter().GetData()
        ' Only the first patient gets a birth date, so the checks below show that its date is not
        ' carried over to the second.
        Patients(0).BirthDate = #1/2/1970#
        Call New PatientsTableAdapter().Update(Patients)
        ShowList()
        Dim Images = Find(Of PatientImagesControl)(List, "PatientImagesControl")
        List.ViewPatientImages(Patients(0))
        Assert.NotEqual("", Find(Of Control)(Images, "BirthDateLabel").Text)
        List.ViewPatientImages(Patients(1))
        Assert.Equal("Bob", Find(Of Control)(Images, "FirstNameLabel").Text)
        Assert.Equal("", Find(Of Control)(Images, "BirthDateLabel").Text)
    End Sub

    <Fact>
    Public Sub SaveAsCopiesTheNewestImageAndPrintTakesNoneOfAGonePatient()
        AddPatient("0001", "Ana")
        Gray(100).Save(PatientFile("x.bmp"), Imaging.ImageFormat.Bmp)
        ShowList()
        Dim LastImage = Find(Of DevExpress.XtraEditors.PictureEdit)(List, "lastPatientImagePictureEdit")
        Assert.True(ApplicationContextTests.WaitFor(Function() LastImage.Image IsNot Nothing))
        Dialog = Sub(Save)
                     ' The proposed name is found by its text; replacing it with a .bmp path gives
                     ' a file whose bytes equal x.bmp, so the image is copied as it is and not
                     ' encoded anew.
                     Save.Controls.OfType(Of ComboBox).Single(Function(c) c.Text = "0001_Ana-_.jpg").Text = Path.Combine(Folder, "copy.bmp")
                     DirectCast(Save.AcceptButton, Button).PerformClick()
                 End Sub
        LastImage.ContextMenuStrip.Items("saveAsMenuItem").PerformClick()
        Assert.Equal(File.ReadAllBytes(PatientFile("x.bmp")), File.ReadAllBytes(Path.Combine(Folder, "copy.bmp")))

        ' The patient is deleted and the images are kept: nothing of them is sent to the printer.
        Answers.Enqueue("OK")
        ' OK removes the patient and No keeps the images, the same two answers as in the first
        ' test.
        Answers.Enqueue("No")
        Find(Of Control)(List, "gridControl").ContextMenuStrip.Items("DeleteMenuItem").PerformClick()
        Assert.True(ApplicationContextTests.WaitFor(Function() LastImage.Image Is Nothing))
        LastImage.ContextMenuStrip.Items("sendToPrinterMenuItem").PerformClick()
        Application.DoEvents()
        ' Two messages, both from the deletion, show that printing raised no box of its own.
        Assert.Equal(2, Messages.Count)
    End Sub

End Class
