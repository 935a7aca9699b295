Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Imports Selvolia.Filters

Public Class PatientImagesControl

#Region "Fields"

  ' The currently selected patient
  Private m_Patient As Database.PatientsRow

  ' Execute actions when the PatientImages list changes suddenly
  Private DisablePatientImagesTracking As Boolean

  ' A flag to activate the filtered image update at value change,
  ' although you can deactivate this flag you will need to refresh
  ' the filterd image manually if you desire
  Private TrackBarUpdateFilteredImage As Boolean
#End Region

#Region "Properties"

  ''' <summary>
  ''' Hidden, so the designer never serializes a data row into InitializeComponent.
  ''' </summary>
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
  Public Property Patient() As Database.PatientsRow
    Get
      Return m_Patient
    End Get
    Set(ByVal value As Database.PatientsRow)
      ' Only update patient if the patient is not equal 
      ' to the patient already selected
      If m_Patient IsNot value Then
        ' Set the member field to the value
        m_Patient = value

        ' Set the busy cursor
        Me.Cursor = Cursors.WaitCursor

        ' Disable filte panel
        Me.filtersPanel.Enabled = False

        ' Set the current activeImage to Nothing
        Me.SelectedImageFileName = ""
        ' State from the previous patient is cleared before loading, so nothing of it remains
        ' shown if loading fails.
        Me.SelectedImage = Nothing
        Me.FilteredImage = Nothing

        ' Set the PictureBox to Nothing too.
        Me.pictureBox.Image = Nothing

        ' First, get the patients images,
        LoadPatientImages()

        ' Then what user is expecting, the patients details
        LoadPatientDetails()

        ' Finally, everything is ready, then add the thumbnails
        LoadThumbnails()

        ' Reset the cursor
        Me.Cursor = Cursors.Default

      End If
    End Set
  End Property

#End Region

#Region "Methods and Events related to Control"
  Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub

  ''' <summary>
  ''' The designer skips this so configuration-dependent setup only runs at runtime.
  ''' </summary>
  Private Sub Control_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Exit sub if we are in Designe mode
    If Me.DesignMode Then Exit Sub

    ' Init the system picture box size mode
    SetPictureBoxSizeMode(Me.pictureBox, PictureBoxSizeMode.Zoom)

    ' Enable at lest one quick preset button if it exist
    ' or disable all
    TryEnableQuickPresets()
  End Sub

  Private Sub PicturePanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicturePanel.Resize
    ' Fix system picture box size when bigger?
    FixPictureBoxSize(Me.pictureBox, Me.PicturePanel.Size)
  End Sub
#End Region

#Region "Methods and Events related to system selected image"



  Private Sub ThumbnailsListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThumbnailsListView.SelectedIndexChanged
    Try
      ' Exit sub if ThumbnalView do not have a selected item
      If Me.ThumbnailsListView.FocusedItem Is Nothing Then

        ' With no focused item, the display is cleared and the filters stay as they are.
        Me.pictureBox.Image = Nothing
        Exit Sub
      End If
      ' Set the busy cursor
      Me.Cursor = Cursors.WaitCursor

      ' The Patient setter disables the filters until an image is picked.
      Me.filtersPanel.Enabled = True
      ' Tag holds the original file's FileInfo, never the filtered one.
      Dim selectedFileInfo As FileInfo = Me.ThumbnailsListView.FocusedItem.Tag
      Dim filteredFileInfo As New FileInfo(GetFilteredImageFileName(selectedFileInfo))
      Dim fileNameToLoad As String = IIf(filteredFileInfo.Exists, filteredFileInfo.FullName, selectedFileInfo.FullName)

      ' Set m_ImageFullName with the original image name
      Me.SelectedImageFileName = selectedFileInfo.FullName

      ' Select the image to be displayed in the system picture box and
      'also bring a bunch of functions to work
      SelectImage(fileNameToLoad)

      ' Send the main label on hidden because the user clicked a thumbnail
      Me.MainLabel.SendToBack()
    Catch ex As Exception
      MsgBox("Image could not be loaded.")
    Finally
      ' Reset the cursor
      Me.Cursor = Cursors.Default
    End Try
  End Sub

#End Region

#Region "Methods and Events related to PictureBox System's"
  Private Sub ClipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipToolStripMenuItem.Click
    SetPictureBoxSizeMode(Me.pictureBox, PictureBoxSizeMode.StretchImage)
  End Sub

  Private Sub StretchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StretchToolStripMenuItem.Click
    SetPictureBoxSizeMode(Me.pictureBox, PictureBoxSizeMode.Zoom)
  End Sub

  Private Sub ZoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomToolStripMenuItem.Click
    SetPictureBoxSizeMode(Me.pictureBox, PictureBoxSizeMode.AutoSize)
  End Sub

#End Region

#Region "Methods and events related to fileters"

#Region "Events"
  Private Sub presetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles aPresetButton.Click, bPresetButton.Click, _
  cPresetButton.Click, dPresetButton.Click
    ' The button text is the preset alias. TryEnableQuickPresets matches the same letters, so
    ' changing a button's text breaks the lookup.
    ApplyPreset(CType(sender, SimpleButton).Text)
  End Sub

  Private Sub trackBar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles brightnessTrackBar.EditValueChanged, contrastTrackBar.EditValueChanged, gammaTrackBar.EditValueChanged
    ' The flag is off while ResetFilters zeroes the sliders.
    If Not TrackBarUpdateFilteredImage Then Exit Sub
    Try
      Me.Cursor = Cursors.WaitCursor

      ApplyFilter(brightnessTrackBar.EditValue, contrastTrackBar.EditValue, gammaTrackBar.EditValue)
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
    SaveFilteredImage()
  End Sub

  Private Sub undoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles undoButton.Click
    Dim selectedFileInfo As New FileInfo(Me.SelectedImageFileName)
    Dim filteredFileInfo As New FileInfo(GetFilteredImageFileName(selectedFileInfo))
    If filteredFileInfo.Exists Then
      filteredFileInfo.Delete()
      ' The filtered copy is gone, so this reloads the original and the sliders return to 0.
      Me.SelectImage(Me.SelectedImageFileName)
      Me.ReloadThumbnail(Me.SelectedImageFileName)
    End If
  End Sub
#End Region
#End Region

#Region "Methods and events related to saving image as"

#Region "Events"
  Private Sub saveAsMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveAsMenuItem.Click
    If Me.ThumbnailsListView.SelectedItems.Count = 0 Then Exit Sub
    ' We are going to save the filtered (if it exist) and in case it doesnt, then save with a normal name
    Dim selectedFileInfo As New FileInfo(Me.SelectedImageFileName)
    Dim filteredFileInfo As New FileInfo(GetFilteredImageFileName(selectedFileInfo))
    ' The filtered copy is exported when one exists, otherwise the original.
    Dim fileNameToSave As String = IIf(filteredFileInfo.Exists, filteredFileInfo.FullName, selectedFileInfo.FullName)
    Dim dlgSave As New SaveFileDialog
    ' The suggested name is "{number}_{first}-{last}_.jpg" whatever the source format.
    dlgSave.FileName = String.Format("{0}_{1}-{2}_.jpg", Me.Patient.PatientNumber, Me.Patient.FirstName, Me.Patient.LastName)
    dlgSave.Filter = "Image Files (*.bmp, *.jpg, *.png)|*.bmp;*.jpg;*.png"
    If dlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
      ' Copy the image to the chosen file
      ImagesHelper.CopyImage(fileNameToSave, dlgSave.FileName)
    End If
    dlgSave = Nothing

  End Sub
#End Region
#End Region

#Region "Methods and event related to print"
  Private PrintImage As Image

#Region "Events"
  Private Sub sendToPrinterMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sendToPrinterMenuItem.Click
    ' EXit sub if the thumbnail image do not have a selected item
    If Me.ThumbnailsListView.SelectedItems.Count = 0 Then Exit Sub
    Try
      ' Try to print the selected image
      PrintImage = Me.SelectedImage
      Dim pd As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument
      AddHandler pd.PrintPage, AddressOf printDocument_PrintPage
      pd.Print()
    Catch ex As Exception
      MsgBox("Failed to print image: " + ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub printDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
    ' The image is scaled to fit the page's margins, and exactly one page is printed.
    e.Graphics.DrawImage(PrintImage, ImagesHelper.FitRectangle(PrintImage, e.MarginBounds))
    e.HasMorePages = False
  End Sub
#End Region
#End Region

#Region "Methods and events related to functionality of the system"

#Region "Functions and methods"


  Private Sub OnPatientImagesChanged()
    ' Watcher events arrive on a worker thread. Invoke runs this on the UI thread and blocks the
    ' watcher thread until it finishes.
    If Me.InvokeRequired Then
      Me.Invoke(New MethodInvoker(AddressOf OnPatientImagesChanged))
    Else
      Try
        ' Set the busy cursor
        Me.Cursor = Cursors.WaitCursor

        ' Exit Sub inside Try still runs the Finally block, so the cursor is reset.
        If DisablePatientImagesTracking Then Exit Sub

        ' Must match the folder built in LoadPatientImages, which is the output folder plus the
        ' patient number.
        Dim ProcessFolder As String = Path.Combine(App.Configuration.General.OutputFolder, Me.Patient.PatientNumber)

        If Directory.Exists(ProcessFolder) Then
          For Each fileName As String In Directory.GetFiles(ProcessFolder)
            ' Process only images
            If Not PatientsHelper.IsImageFile(fileName) Then
              Continue For
            End If

            Dim fileInfo As New FileInfo(fileName)

            ' Skip any image whose name contains _filtered
            If fileName.Contains("_filtered") Then Continue For

            ' See if the current file is already in the betients list
            Dim exists As Boolean = False
            ' The watcher raises Created and then Changed for the same file, often more than once.
            ' This case-sensitive full-path check keeps a single thumbnail per file.
            For Each f As FileInfo In PatientImages
              If f.FullName = fileInfo.FullName Then
                exists = True
                Exit For
              End If
            Next

            ' If image is new so add it to the patients list and 
            ' to the thumbnails.
            If Not exists Then
              ' Add a new image into patients list
              PatientImages.Add(fileInfo)

              ' Create a new thumbnail and select this image because was
              ' must be the last image acquired from capture device so,
              ' show this image in full screen as soon this image be loadet
              ' as thumbnail.
              Dim itemsCount As Integer = Me.ThumbnailsListView.Items.Count
              LoadThumbnail(fileInfo, True)
              ' A file still being written fails to load; it leaves the list, so a later event loads it.
              If Me.ThumbnailsListView.Items.Count = itemsCount Then PatientImages.Remove(fileInfo)
            End If
          Next
        End If
      Finally
        ' Reset the cursor
        Me.Cursor = Cursors.Default
      End Try
    End If
  End Sub

#Region " Page Loading and clearing" 'This region is made for take app charging and desing details

  ' Loads the details of the currently selected patient
  Private Sub LoadPatientDetails()
    With Patient
      Me.PatientNumberLabel.Text = .PatientNumber
      Me.FirstNameLabel.Text = .FirstName
      Me.LastNameLabel.Text = .LastName
      If Not .IsBirthDateNull Then
        Me.BirthDateLabel.Text = .BirthDate
      Else
        Me.BirthDateLabel.Text = ""
      End If

    End With
    ' Check if the selected patient is the current captured patient
    If App.Patient IsNot Nothing AndAlso App.Patient.PatientID = Patient.PatientID Then
      ' If so, update main text
      Me.MainLabel.Text = "Ready to receive images..."
    Else
      ' Check if any images are loaded and update main text,
      ' a count of 0 means no images available.
      If PatientImages.Count > 0 Then
        ' The message depends on whether any non-filtered images were found.
        Me.MainLabel.Text = "Please select an image to see it in full screen!"
      Else
        Me.MainLabel.Text = "No images of this patient yet!"
      End If
    End If

    ' Bring Main label to the front to avoid any cover
    Me.MainLabel.BringToFront()

  End Sub

#End Region

#End Region
#End Region

#Region "Methods used to fix the system picture box"
  Private Sub SetPictureBoxSizeMode(ByVal PictureBox As PictureBox, ByVal SizeMode As PictureBoxSizeMode)
    Static AnchorAuto As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
    Static AnchorDefault As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

    ' With a Top|Left anchor, an AutoSize picture keeps its natural size and the scrollable panel
    ' provides scrollbars. In the other modes, anchoring on all sides keeps the box filling the
    ' panel.
    If SizeMode = PictureBoxSizeMode.AutoSize Then
      PictureBox.Anchor = AnchorAuto
    Else
      PictureBox.Anchor = AnchorDefault
    End If
    PictureBox.SizeMode = SizeMode
  End Sub


  ''' <summary>
  ''' In AutoSize mode the box only grows to at least the panel size and never shrinks. A 400x300
  ''' box in a 613x537 panel becomes 613x537, and a 1200x300 box becomes 1200x537, so the panel
  ''' scrolls horizontally. In other modes the box always equals the panel size.
  ''' </summary>
  Private Sub FixPictureBoxSize(ByVal PictureBox As PictureBox, ByVal Size As Size)
    If PictureBox.SizeMode = PictureBoxSizeMode.AutoSize Then
      Dim width As Integer = PictureBox.Size.Width
      Dim height As Integer = PictureBox.Size.Height

      If PictureBox.Size.Width < Size.Width Then
        width = Size.Width
      End If
      If PictureBox.Size.Height < Size.Height Then
        height = Size.Height
      End If

      PictureBox.Size = New Size(width, height)
    Else
      PictureBox.Size = Size
    End If
  End Sub
#End Region

#Region "Creating Images watcher"
  ' The watcher of the shown patient's folder; the previous patient's is released.
  Private ImagesWatcher As FileSystemWatcher

  Private Sub CreateImagesWatcher(ByVal Folder As String)
    If ImagesWatcher IsNot Nothing Then ImagesWatcher.Dispose()
    Try
      ' The constructor throws when the folder does not exist. The Catch lets a patient with no
      ' image folder still load, but without watching.
      ' The watcher takes the folder with the system's separators.
      Dim watcher As New FileSystemWatcher(Folder.Replace("\"c, Path.DirectorySeparatorChar))
      ' FileName raises Created for new captures. LastWrite raises Changed while a file is still
      ' being written.
      watcher.NotifyFilter = (IO.NotifyFilters.FileName Or IO.NotifyFilters.LastWrite)
      watcher.Filter = "*.*"
      watcher.IncludeSubdirectories = False
      AddHandler watcher.Created, AddressOf OnPatientImagesChanged
      AddHandler watcher.Changed, AddressOf OnPatientImagesChanged
      watcher.EnableRaisingEvents = True
      ImagesWatcher = watcher
    Catch ex As Exception
      Exit Sub
    End Try
  End Sub
#End Region

#Region "Methods used to Enable or Desable some functions"
  Private Sub TryEnableQuickPresets()
    ' First disable al buttons, this code makes unit enought to implement
    ' more than 4 presets in the future
    aPresetButton.Enabled = False
    bPresetButton.Enabled = False
    cPresetButton.Enabled = False
    dPresetButton.Enabled = False

    ' Only the aliases A to D have buttons, and any other alias is ignored.
    For Each preset As Preset In App.Configuration.Presets
      If preset.IsQuickPreset Then
        Select Case preset.QuickPresetAlias
          Case "A"
            aPresetButton.Enabled = True
          Case "B"
            bPresetButton.Enabled = True
          Case "C"
            cPresetButton.Enabled = True
          Case "D"
            dPresetButton.Enabled = True
        End Select
      End If
    Next
  End Sub

  Private Sub TryEnableUndoButton()
    Dim selectedFileInfo As New FileInfo(Me.SelectedImageFileName)
    Dim filteredFileInfo As New FileInfo(GetFilteredImageFileName(selectedFileInfo))

    ' Undo is available only while a filtered copy exists on disk.
    Me.undoButton.Enabled = filteredFileInfo.Exists
  End Sub
#End Region

#Region " Thumbnails screening " ' This region is for thumbnails and images screening not PictureBox

  Private PatientImages As New List(Of FileInfo)

  ' Takes all the patients image from the output folder and adds the
  ' to the PatientImages list.
  Private Sub LoadPatientImages()
    Dim ProcessFolder As String = Path.Combine(App.Configuration.General.OutputFolder, Me.Patient.PatientNumber)

    ' A new list replaces the previous patient's list, and the watcher handler checks for
    ' duplicates against it.
    PatientImages = New List(Of FileInfo)
    If Directory.Exists(ProcessFolder) Then
      For Each fileName As String In Directory.GetFiles(ProcessFolder)
        ' This function only load images
        If Not PatientsHelper.IsImageFile(fileName) Then Continue For

        Dim fileInfo As New FileInfo(fileName)

        ' Skip any image whose name contains _filtered
        If fileName.Contains("_filtered") Then Continue For

        ' Add a new image into patients list
        PatientImages.Add(fileInfo)
      Next
    End If

    ' Now create a watcher to notice when the our patient has a new image!
    CreateImagesWatcher(ProcessFolder)
  End Sub

  ' Cleans the listview and the image list, then inserts the thumbnails for
  ' each image of the PatientImages list
  Private Sub LoadThumbnails()
    ' The image list and the items are cleared together because each item's ImageIndex is the
    ' image list count minus one at the time it was added.
    Me.thumbnailImages.Images.Clear()
    ' LoadThumbnail disposes each thumbnail once added; the image list keeps its own copy only
    ' when its handle exists.
    Dim thumbnailImagesHandle As IntPtr = Me.thumbnailImages.Handle
    Me.ThumbnailsListView.Items.Clear()
    For Each fileInfo As FileInfo In PatientImages
      LoadThumbnail(fileInfo, False)
    Next
  End Sub


  Private Sub LoadThumbnail(ByVal fileInfo As FileInfo, ByVal SelectItem As Boolean)
    Dim fileName As String, filteredFileInfo As FileInfo
    Dim image As Image = Nothing, thumbnail As Image = Nothing

    ' First of all see if we have a filtered version of this image
    filteredFileInfo = New FileInfo(GetFilteredImageFileName(fileInfo))

    ' Use the filtered image if exists, otherwise just use the original
    fileName = IIf(filteredFileInfo.Exists, filteredFileInfo.FullName, fileInfo.FullName)

    Try
      ' Load the image to be added
      image = ImagesHelper.GetImageFromFile(fileName)

      ' Exit sub if the image is nulls
      If image Is Nothing Then Exit Sub

      ' create the thumbnail of the current image
      thumbnail = CreateThumbnailImage(image)

      ' Exit sub if the thumbnail image is null
      If thumbnail Is Nothing Then Exit Sub

      ' Add the thumbnail image to the thumbnailsimagelist
      thumbnailImages.Images.Add(thumbnail)

      ' Create the thumbnail and add it to the thumbnail list
      ' also associate each thumbnail with thumbnailimagelist
      ' and assign each item the original fileinformation
      ' so we can get the full image from the lisview by
      ' getting the original fileinfo
      Dim Item As ListViewItem = Me.ThumbnailsListView.Items.Add(fileInfo.Name, thumbnailImages.Images.Count - 1)

      ' Add the file info data to the item tag properties this way
      ' the item can remember the fileInfo of the image used
      Item.Tag = fileInfo

      ' Select the current item
      ' This feature is wich is used for load a thumbnail and
      ' to display its image content as full image in pictureBox.

      If SelectItem Then
        ' Setting the selected property of the current item to true
        ' then the SelectedIndexChanged wich is an event Handles 
        ' the loding o the image in system pictureBox, which reads the focused item.
        Item.Focused = True
        Item.Selected = True
      End If

    Catch ex As Exception
      ' A file that fails to load is reported and skipped, and the remaining thumbnails still
      ' load.
      MsgBox(String.Format("{0} could not be loaded: {1}", fileName, ex.Message))
    Finally
      If image IsNot Nothing Then
        image.Dispose()
      End If
      If thumbnail IsNot Nothing Then
        thumbnail.Dispose()
      End If
    End Try
  End Sub


  Private Sub ReloadThumbnail(ByVal originalFileName As String)
    For Each item As ListViewItem In ThumbnailsListView.Items
      Dim fileInfo As FileInfo = CType(item.Tag, FileInfo)

      ' Matches on the original path stored in Tag, which is the same path kept in
      ' SelectedImageFileName.
      If fileInfo.FullName = originalFileName Then
        Dim fileName As String, filteredFileInfo As FileInfo
        Dim image As Image = Nothing, thumbnail As Image = Nothing

        ' First of all see if we have a filtered version of this image
        filteredFileInfo = New FileInfo(GetFilteredImageFileName(fileInfo))

        ' Use the filtered image if exists, otherwise just use the original
        fileName = IIf(filteredFileInfo.Exists, filteredFileInfo.FullName, fileInfo.FullName)

        Try
          ' Load the image
          image = ImagesHelper.GetImageFromFile(fileName)

          ' Exit sub if image is null
          If image Is Nothing Then Exit Sub

          ' Create the thumbnail image
          thumbnail = CreateThumbnailImage(image)

          ' Exit sub if the thumbnail image is null
          If thumbnail Is Nothing Then Exit Sub

          ' Replace thumbnailImage with new native image
          thumbnailImages.Images(item.ImageIndex) = thumbnail
          ' Redraws the list so the replaced image in the image list shows.
          ThumbnailsListView.Refresh()
        Catch ex As Exception
          MsgBox(String.Format("{0} could not be loaded: {1}", fileName, ex.Message))
        Finally
          If image IsNot Nothing Then
            image.Dispose()
          End If
          If thumbnail IsNot Nothing Then
            thumbnail.Dispose()
          End If
        End Try

        ' Each path is in the list once, so the search stops at the first match.
        Exit For
      End If
    Next
  End Sub

  Private Function CreateThumbnailImage(ByVal image As Image) As Image
    ' Exit function if the image to be added is null
    If image Is Nothing Then Return Nothing

    ' The thumbnail size of 120x80 matches thumbnailImages.ImageSize, so the list does no further
    ' scaling. Change both together.
    Dim thumbnail As Image
    Dim destinationRectangle As Rectangle

    ' Define the rectangle to fit the thumbnail in with minimum distortion
    destinationRectangle = ImagesHelper.FitRectangle(image, New RectangleF(0, 0, 120, 80))

    ' Create a new thumbnail and draw the original image on it with minimum distorsion
    thumbnail = New Bitmap(120, 80)

    ' Create the graphic
    Dim g As Graphics
    g = Graphics.FromImage(thumbnail)

    ' draw the image over the thumbnail
    g.DrawImage(image, destinationRectangle)
    g.Dispose()

    Return thumbnail
  End Function

#End Region
#Region " Filters and presets "

  ' The seleces image is the one which the user selected thumbnailsListView
  Private SelectedImageFileName As String

  ' The image which will be shown in full mode on the right side panel
  Private SelectedImage As Image

  ' The filtered image oh which any filter or a group of filter will be applied
  Private FilteredImage As Image

#Region "Filters functions"
  Private Sub ResetFilters()
    ' Avoid multiple image refresh that makes to consume a lot of memory
    Me.TrackBarUpdateFilteredImage = False

    Me.brightnessTrackBar.EditValue = 0
    Me.contrastTrackBar.EditValue = 0
    Me.gammaTrackBar.EditValue = 0

    ' (re?)Activate the refresh function
    Me.TrackBarUpdateFilteredImage = True
  End Sub


  ' Select and creates copy of the image associated to the thumbnail
  ' of the current index using the File path.
  Private Sub SelectImage(ByVal fileName As String)
    ' When a saved filtered copy exists, the caller passes that file, so it becomes the base image
    ' and new slider changes stack on the saved result rather than on the original.
    Me.SelectedImage = ImagesHelper.GetImageFromFile(fileName)
    ' Reset the filters form
    ResetFilters()
    ' Initially the selected item is the filtered one
    Me.FilteredImage = SelectedImage

    ' Initially the PictureBox displays the FilteredImage
    Me.pictureBox.Image = Me.FilteredImage

    ' ENabled or disabled the undo button
    TryEnableUndoButton()
  End Sub


  ' Apply a group filters associated whit the values of the
  ' brigthness ,contrast, gamma track bar. Each filter can be added to
  ' a group of filters only if the current value of each filter would
  ' be different from 0 because that se 0 show us that the filter have
  ' anothe value than that which would make the filter to work newless.

  Private Sub ApplyFilter(ByVal brightness As Double, ByVal contrast As Double, ByVal gamma As Double)
    Dim preset As New Preset

    If brightness <> 0 Then
      preset.Filters.Add(New BrightnessFilter(CInt(brightness)))
    End If
    If contrast <> 0 Then
      preset.Filters.Add(New ContrastFilter(CInt(contrast)))
    End If
    If gamma <> 0 Then
      If gamma > 0 Then
        ' A positive slider value maps linearly from 1 to 5. For example, 25 gives 1 + 25*4/50 = 3
        ' and 50 gives 5. The Min only matters if the trackbar maximum is raised above 50.
        gamma = Math.Min(5, 1 + (gamma * 4 / 50))
      Else
        ' A negative slider value maps from 1 down to 0.1. For example, -25 gives 1 - 25*0.9/50 =
        ' 0.55 and -50 gives 0.1. Zero never reaches here, so the gamma factor stays within 0.1 to
        ' 5.
        gamma = Math.Max(0.1, 1 - ((-gamma) * 0.9 / 50))
      End If
      preset.Filters.Add(New GammaFilter(gamma))
    End If

    ' If not filter the FilteredImage will be the SelectedImage
    ' Wich is the original image
    Dim previousFilteredImage As Image = Me.FilteredImage
    If preset.Filters.Count = 0 Then
      ' With no active filter, FilteredImage is the same object as SelectedImage, not a copy.
      Me.FilteredImage = Me.SelectedImage
    Else
      ' Otherwise, apply the new preset to the selectede image
      Me.FilteredImage = preset.Apply(Me.SelectedImage)

    End If
    ' Update the pictureBox with new filtered image
    Me.pictureBox.Image = Me.FilteredImage
    ' The replaced filtered image is released, unless it is the selected image itself.
    If previousFilteredImage IsNot Me.SelectedImage Then previousFilteredImage.Dispose()
  End Sub

#End Region

#Region "Presets methods"
  ' Apply a preset using its alias
  Private Sub ApplyPreset(ByVal quickPresetAlias As String)
    ' Get the preset usingits alias
    Dim preset As Preset = GetPresetByAlias(quickPresetAlias)
    Dim previousFilteredImage As Image = Me.FilteredImage
    ' Apply the give preset to the givven image and make de reult
    Me.FilteredImage = preset.Apply(Me.SelectedImage)
    ' Update the pictureBox with new filtered image
    Me.pictureBox.Image = Me.FilteredImage
    ' The replaced filtered image is released, unless it is the selected image itself.
    If previousFilteredImage IsNot Me.SelectedImage Then previousFilteredImage.Dispose()
  End Sub

  ' Gets the preset looking for its alias
  Private Function GetPresetByAlias(ByVal quickPresetAlias As String) As Preset
    For Each preset As Preset In App.Configuration.Presets
      ' Returns Nothing when no quick preset has this alias. Buttons are enabled only for aliases
      ' found in the same list, so a click normally finds a match.
      If preset.IsQuickPreset AndAlso preset.QuickPresetAlias = quickPresetAlias Then
        Return preset
      End If
    Next
    Return Nothing
  End Function
#End Region

#Region "Save, undo images functions"
  ' Gets the associated file path of the filtered image
  Private Function GetFilteredImageFileName(ByVal fileInfo As FileInfo) As String
    ' The filtered copy sits beside the original with "_filtered" before the extension, so
    ' "scan.jpg" becomes "scan_filtered.jpg". Both loaders skip names containing "_filtered", so
    ' this naming keeps filtered copies out of the thumbnail list.
    Return Path.ChangeExtension(fileInfo.FullName, Nothing) + "_filtered" + fileInfo.Extension
  End Function

  ' Save the filtered image
  Private Sub SaveFilteredImage()
    Dim selectedFileInfo As New FileInfo(Me.SelectedImageFileName)
    Dim filteredFileInfo As New FileInfo(GetFilteredImageFileName(selectedFileInfo))

    Try
      ' The flag is restored in Finally even when saving throws.
      Me.DisablePatientImagesTracking = True

      ImagesHelper.SaveImage(Me.FilteredImage, filteredFileInfo.FullName)
      Me.ReloadThumbnail(Me.SelectedImageFileName)

      ' The filtered file now exists, so there is something to undo.
      Me.undoButton.Enabled = True
    Finally
      Me.DisablePatientImagesTracking = False
    End Try
  End Sub
#End Region


#End Region

End Class
