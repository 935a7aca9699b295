' Manages the patient list: it loads the patients table into a grid and lets the user add, edit,
' delete and save rows, and it shows the focused patient's snapshot and newest image. Focus
' changes restart a short timer whose tick loads that patient's images. A single file watcher on
' the patient's image folder reloads them whenever files there are created or changed. The Acquire
' Images toggle hands the patient to PatientsHelper and locks the list until it is turned off.
' SavePatients commits inside a transaction, then reloads the table and rebinds the grid, so rows
' held from before a save belong to the old table.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTab

Imports Selvolia.UI

Namespace UI.Forms
Partial Public Class PatientsList

#Region "Fields"
    ''' <summary>
    ''' Replaced by a fresh table on every LoadPatients, which SavePatients also calls, so code must
    ''' not keep rows from it across a save.
    ''' </summary>
    Protected Patients As Database.PatientsDataTable
    ''' <summary>
    ''' One watcher serves the form; it is created for the first patient and only retargeted after
    ''' that.
    ''' </summary>
    Protected ImagesWatcher As System.IO.FileSystemWatcher
    ''' <summary>
    ''' Source file of the shown snapshot, read by save-as and print; cleared together with the
    ''' images whenever loading fails or no patient is focused.
    ''' </summary>
    Private PatientSnapshotFileName As String
    Private PatientLastImageFileName As String
    ''' <summary>
    ''' Only valid while a print job runs, because printDocument_PrintPage reads it and the print
    ''' handler disposes it afterwards.
    ''' </summary>
    Private PrintImage As Image
#End Region

#Region "Ctor"
    Public Sub New()
        InitializeComponent()

    End Sub
#End Region

#Region "Public methods"

    Public Sub FocusPatient(ByVal PatientID As Integer)
        ' The scan runs only if the focused row is not already that patient. It walks visible row
        ' handles 0 to RowCount-1 and does not stop at the first match.
        If gridView.GetFocusedDataRow() Is Nothing OrElse CType(gridView.GetFocusedDataRow(), Database.PatientsRow).PatientID <> PatientID Then
            For i As Integer = 0 To gridView.RowCount - 1
                If CType(gridView.GetDataRow(i), Database.PatientsRow).PatientID = PatientID Then
                    gridView.FocusedRowHandle = i
                End If
            Next
        End If
        ' The patients tab is shown even when no row matches the ID.
        tabControl.SelectedTabPage = patientsTabPage
    End Sub

    Public Sub NewPatient(patientNumber As String, patientName As String, birthDate As DateTime?)
        ' The new row is added and focused before the fields below are filled, so the text edits
        ' write into that row.
        NewPatient()
        patientNumberTextEdit.Text = patientNumber
        If Not String.IsNullOrEmpty(patientName) Then
            ' Splits at the first space only, so "first middle last" gives the first name "first"
            ' and the last name "middle last". A name with no space fills just the first name.
            Dim spaceIndex = patientName.IndexOf(" "c)
            If spaceIndex = -1 Then
                firstNameTextEdit.Text = patientName
            Else
                firstNameTextEdit.Text = patientName.Substring(0, spaceIndex)
                lastNameTextEdit.Text = patientName.Substring(spaceIndex + 1)
            End If
        End If

        If birthDate IsNot Nothing Then
            birthDateTextEdit.EditValue = birthDate.Value
        End If

        ' Name, birth date and number stay locked because the caller supplied them; the address
        ' and notes remain editable.
        SetControlsReadOnly(False, True, False)
        ' Saving right away assigns a patient number when none was given and the field is empty.
        SavePatients()
        tabControl.SelectedTabPage = patientsTabPage
    End Sub

    ''' <summary>
    ''' This writes the caller's name and birth date into the patient's row and saves them, replacing
    ''' the stored values. A patient the list does not hold is left as it is.
    ''' </summary>
    Public Sub ViewPatient(ByVal patientID As Integer, ByVal patientName As String, ByVal birthDate As DateTime?)
        FocusPatient(patientID)
        If GetSelectedPatient() Is Nothing OrElse GetSelectedPatient().PatientID <> patientID Then Exit Sub
        If Not String.IsNullOrEmpty(patientName) Then
            Dim spaceIndex = patientName.IndexOf(" "c)
            If spaceIndex = -1 Then
                firstNameTextEdit.Text = patientName
            Else
                firstNameTextEdit.Text = patientName.Substring(0, spaceIndex)
                lastNameTextEdit.Text = patientName.Substring(spaceIndex + 1)
            End If
        End If

        If birthDate IsNot Nothing Then
            birthDateTextEdit.EditValue = birthDate.Value
        End If

        ' Everything is locked here because the row is only shown, although the values above have
        ' already been written into it.
        SetControlsReadOnly(True, True, False)
        SavePatients()
        tabControl.SelectedTabPage = patientsTabPage
    End Sub

    Public Sub ViewPatientImages(ByVal patient As Database.PatientsRow)
        FocusPatient(patient.PatientID)
        tabControl.SelectedTabPage = imagesTabPage
        PatientImagesControl.Patient = patient
    End Sub

#End Region

#Region "Protected properties"

    ''' <summary>
    ''' Typed as Object so it can take whatever the picture edit and PatientsHelper exchange. It
    ''' reads and writes the control directly, with no separate copy.
    ''' </summary>
    Protected Property PatientSnapshot As Object
        Get
            Return snapshotPictureEdit.Image
        End Get
        Set(value As Object)
            snapshotPictureEdit.Image = value
        End Set
    End Property

    Protected Property LastPatientImage As Object
        Get
            Return lastPatientImagePictureEdit.Image
        End Get
        Set(value As Object)
            lastPatientImagePictureEdit.Image = value
        End Set
    End Property

#End Region

#Region "Form methods"

    ''' <summary>
    ''' Order matters: the logo and the controls are set up before the table is loaded and then
    ''' bound to the grid.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LoadLogo()
        LoadControls()
        LoadPatients()
        LoadGridView()
    End Sub

    Private Sub Form_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SavePatients()
        ' Closing by the user only hides the form so it can be shown again. Other close reasons,
        ' such as application shutdown, let it close after the save above.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub bindingSource_CurrentItemChanged(sender As Object, e As System.EventArgs) Handles bindingSource.CurrentItemChanged
        ' Acquiring needs both a current row and a non-empty patient number, because images are
        ' filed under the number.
        selectPatientButton.Enabled = Not (bindingSource.Current Is Nothing OrElse String.IsNullOrEmpty(patientNumberTextEdit.Text))
    End Sub

    Private Sub gridView_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gridView.FocusedRowChanged
        ' Turning the timer off and on again restarts its interval. Moving quickly through the
        ' grid therefore loads images only once, after the focus settles.
        loadImagesTimer.Enabled = False
        loadImagesTimer.Enabled = True

        ' Any focus change drops edit mode and stops acquisition. Unchecking the button runs its
        ' CheckedChanged handler.
        SetControlsReadOnly(True, False, False)
        selectPatientButton.Checked = False
    End Sub


    Private Sub loadImagesTimer_Tick(sender As Object, e As System.EventArgs) Handles loadImagesTimer.Tick
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The timer is one-shot: it is switched off before loading so it fires once per focus
            ' change.
            loadImagesTimer.Enabled = False

            Dim patient = GetSelectedPatient()

            ' A null patient is allowed; LoadPatientImages then clears the picture edits and
            ' label.
            LoadPatientImages(patient)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub gridControl_DoubleClick(sender As Object, e As System.EventArgs) Handles gridControl.DoubleClick
        Dim patient = GetSelectedPatient()
        If patient IsNot Nothing Then
            ViewPatientImages(patient)
        End If
    End Sub

    Private Sub RefreshMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RefreshMenuItem.Click
        LoadPatients()
        LoadGridView()
    End Sub

    Private Sub newPatientButton_Click(sender As System.Object, e As System.EventArgs) Handles newPatientButton.Click
        NewPatient()
    End Sub

    Private Sub editButton_Click(sender As System.Object, e As System.EventArgs) Handles editButton.Click
        Dim patient = GetSelectedPatient()
        If patient IsNot Nothing Then
            SetControlsReadOnly(False, False, True)
        End If
    End Sub

    Private Sub saveButton_Click(sender As System.Object, e As System.EventArgs) Handles saveButton.Click
        SavePatients()
    End Sub

    Private Sub NewPatientMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewPatientMenuItem.Click
        NewPatient()
    End Sub

    Private Sub EditPatientMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditPatientMenuItem.Click
        editButton_Click(sender, e)
    End Sub

    Private Sub DeleteMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteMenuItem.Click
        Dim patient = GetSelectedPatient()
        If patient IsNot Nothing Then
            DeletePatient(patient)
        End If
    End Sub

    Private Sub ViewPatientImagesMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewPatientImagesMenuItem.Click
        Dim patient = GetSelectedPatient()
        If patient IsNot Nothing Then
            ViewPatientImages(patient)
        End If
    End Sub

    Private Sub snapshotPictureEdit_DoubleClick(sender As Object, e As System.EventArgs) Handles snapshotPictureEdit.DoubleClick
        Dim patient = GetSelectedPatient()
        If patient IsNot Nothing Then
            ChangePatientSnapshot(patient)
        End If
    End Sub

    Private Sub lastPatientImagePictureEdit_DoubleClick(sender As Object, e As System.EventArgs) Handles lastPatientImagePictureEdit.DoubleClick
        Dim patient = GetSelectedPatient()
        If patient IsNot Nothing Then
            ViewPatientImages(patient)
        End If
    End Sub

    Private Sub logoPictureBox_Resize(sender As Object, e As System.EventArgs) Handles logoPictureBox.Resize
        If App.Configuration.Patients.ShowLogo Then
            ' Centers the logo under the grid and puts its bottom on the details group's bottom.
            ' For example, grid Left 10, Width 400 and logo Width 100 give Left 10 + 200 - 50 =
            ' 160. The grid is then shortened to end 13 pixels above the logo.
            logoPictureBox.Left = gridControl.Left + gridControl.Width / 2 - logoPictureBox.Width / 2
            logoPictureBox.Top = detailsGroupControl.Bottom - logoPictureBox.Height
            gridControl.Height = logoPictureBox.Top - gridControl.Top - 13
        Else
            gridControl.Height = detailsGroupControl.Height
        End If
    End Sub

    Private Sub tabControl_SelectedPageChanged(sender As System.Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabControl.SelectedPageChanged
        If e.Page Is imagesTabPage Then
            ' The images control is given the current patient each time its tab is opened, so it
            ' follows the grid focus.
            Me.PatientImagesControl.Patient = Me.GetSelectedPatient()
        End If
    End Sub

    Private Sub saveAsMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles saveAsMenuItem.Click
        ' The focused picture edit decides which image is meant; in every other case the newest
        ' image is used.
        Dim pictureEdit = If(snapshotPictureEdit.Focused, snapshotPictureEdit, lastPatientImagePictureEdit)
        Dim patient = GetSelectedPatient()
        If patient IsNot Nothing Then
            If pictureEdit.Image Is Nothing Then
                Return
            Else
                ' The stored source file is copied, not the displayed bitmap. For number 7, first
                ' name A and last name B, the suggested name is "7_A-B_.jpg".
                Dim sourceFileName As String = IIf(pictureEdit Is snapshotPictureEdit, PatientSnapshotFileName, PatientLastImageFileName)

                Dim dlg As New SaveFileDialog
                dlg.FileName = String.Format("{0}_{1}-{2}_.jpg", patient.PatientNumber, patient.FirstName, patient.LastName)
                dlg.Filter = "Image Files (*.bmp, *.jpg, *.png)|*.bmp;*.jpg;*.png"
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ImagesHelper.CopyImage(sourceFileName, dlg.FileName)
                End If
                dlg = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blinks the empty-image text while acquiring by swapping it with a single space. The real
    ''' text is parked in Tag between ticks, and nothing happens once an image is shown.
    ''' </summary>
    Private Sub blinkTimer_Tick(sender As System.Object, e As System.EventArgs) Handles blinkTimer.Tick
        If lastPatientImagePictureEdit.Image Is Nothing Then
            If lastPatientImagePictureEdit.Properties.NullText = " " Then
                lastPatientImagePictureEdit.Properties.NullText = lastPatientImagePictureEdit.Tag
            Else
                lastPatientImagePictureEdit.Tag = lastPatientImagePictureEdit.Properties.NullText
                lastPatientImagePictureEdit.Properties.NullText = " "
            End If
        End If
    End Sub

    Private Sub selectPatientButton_CheckedChanged(sender As Object, e As System.EventArgs) Handles selectPatientButton.CheckedChanged
        If selectPatientButton.Checked Then
            Dim patient = GetSelectedPatient()
            If patient IsNot Nothing Then
                ' Acquiring needs a focused patient, so the button turns itself off when there is
                ' none.
                SelectPatient(patient)
            Else
                ' Setting Checked to False here raises CheckedChanged again, and that nested call
                ' runs SelectPatient(Nothing) before this call goes on to set the caption.
                selectPatientButton.Checked = False
            End If
        Else
            SelectPatient(Nothing)
        End If

        If selectPatientButton.Checked Then
            selectPatientButton.Text = "Stop Acquiring"
        Else
            selectPatientButton.Text = "Acquire Images"
        End If
    End Sub

    Private Sub sendToPrinterMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles sendToPrinterMenuItem.Click
        Dim pictureEdit = If(snapshotPictureEdit.Focused, snapshotPictureEdit, lastPatientImagePictureEdit)
        ' Prints from the file on disk, so nothing is printed when there is no stored file name or
        ' the file is missing.
        Dim sourceFileName As String = IIf(pictureEdit Is snapshotPictureEdit, PatientSnapshotFileName, PatientLastImageFileName)
        If Not String.IsNullOrEmpty(sourceFileName) AndAlso File.Exists(sourceFileName) Then
            Try
                PrintImage = ImagesHelper.GetImageFromFile(sourceFileName)
                Dim doc = New PrintDocument()
                AddHandler doc.PrintPage, AddressOf printDocument_PrintPage
                ' With the default print controller, Print runs the PrintPage callbacks before it
                ' returns, so disposing the document and image right after it is in order.
                doc.Print()
                doc.Dispose()
                PrintImage.Dispose()

            Catch ex As Exception
                ' If printing fails, the document and PrintImage are not disposed.
                MsgBox("Failed to print image: " & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub printDocument_PrintPage(sender As Object, e As PrintPageEventArgs)
        ' The image is scaled into the page's margins and always prints on a single page.
        e.Graphics.DrawImage(PrintImage, ImagesHelper.FitRectangle(PrintImage, e.MarginBounds))
        e.HasMorePages = False
    End Sub

    Private Sub patientNumberTextEdit_EditValueChanged(sender As Object, e As System.EventArgs) Handles patientNumberTextEdit.EditValueChanged
        ' This only disables the button. It is enabled again only in
        ' bindingSource_CurrentItemChanged.
        If String.IsNullOrEmpty(patientNumberTextEdit.Text) Then
            selectPatientButton.Enabled = False
        End If
    End Sub

#End Region

#Region "Load & save logic"

    Private Sub LoadLogo()
        If App.Configuration.Patients.ShowLogo Then
            ' The logo is looked up as Logo.png next to the running assembly, not in the working
            ' directory.
            Dim assemblyFileInfo As New FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
            Dim assemblyFolder = assemblyFileInfo.DirectoryName
            Dim logoFileName = Path.Combine(assemblyFolder, "Logo.png")
            If File.Exists(logoFileName) Then
                Try
                    Dim logo As Image = ImagesHelper.GetImageFromFile(logoFileName)

                    logoPictureBox.Image = logo
                    logoPictureBox.Size = New Size(App.Configuration.Patients.LogoWidth, App.Configuration.Patients.LogoHeight)
                    logoPictureBox.Visible = True
                Catch ex As Exception
                    ClearLogo()
                End Try
            Else
                ClearLogo()
            End If
        Else
            ClearLogo()
        End If
    End Sub

    Private Sub ClearLogo()
        logoPictureBox.Image = Nothing
        logoPictureBox.Visible = False
    End Sub

    Private Sub LoadControls()
        If App.Configuration.Patients.AutoPatientNumber Then
            ' The gray background marks the number as system-assigned; SetControlsReadOnly also
            ' keeps it locked.
            patientNumberTextEdit.BackColor = Color.WhiteSmoke
        End If
    End Sub

    Private Sub LoadPatients()
        Dim tblAdapter As New DatabaseTableAdapters.PatientsTableAdapter
        Me.Patients = tblAdapter.GetData()
    End Sub

    Private Sub LoadGridView()
        bindingSource.DataSource = Me.Patients
    End Sub

    Private Sub SavePatients()
        Dim transaction As Mono.Data.Sqlite.SqliteTransaction = Nothing
        Try
            ' Commits any pending edit in the bound controls into the current row, so the save
            ' includes what was just typed.
            Me.BindingContext(bindingSource).EndCurrentEdit()
            Dim tblAdapter As DatabaseTableAdapters.PatientsTableAdapter = New DatabaseTableAdapters.PatientsTableAdapter
            transaction = tblAdapter.BeginTransaction()
            ' New numbers continue from the highest number already stored in the database.
            Dim patientNumber As Integer? = CInt(tblAdapter.GetMaxPatientNumber())
            If patientNumber Is Nothing Then
                patientNumber = 0
            End If
            For Each patient As Database.PatientsRow In Me.Patients
                ' Only rows added since the last load and still without a number get one. If the
                ' stored maximum is 41, two such rows get 42 and 43, each formatted with
                ' PatientNumberFormat.
                If patient.RowState = DataRowState.Added AndAlso String.IsNullOrEmpty(patient.PatientNumber) Then
                    patientNumber = patientNumber + 1
                    patient.PatientNumber = patientNumber.Value.ToString(App.Configuration.Patients.PatientNumberFormat)
                End If
            Next
            tblAdapter.Update(Me.Patients)
            transaction.Commit()
            ' After the commit the table is reloaded and rebound, which replaces Patients and
            ' refreshes the grid rows.
            LoadPatients()
            LoadGridView()
        Catch ex As Exception
            MsgBox("Saving patients failed!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
            ' On failure the transaction is rolled back, but numbers already assigned to the
            ' in-memory rows stay on them.
            If transaction IsNot Nothing Then
                transaction.Rollback()
            End If
        End Try
    End Sub

    Private Sub NewPatient()
        Dim patientsRow = CType(Patients.NewRow(), Database.PatientsRow)
        ' Adding the row to the bound table brings it into the grid; the controls are then fully
        ' unlocked for entry.
        Patients.AddPatientsRow(patientsRow)
        SetControlsReadOnly(False, False, False)
        firstNameTextEdit.Focus()
    End Sub

    Private Function GetSelectedPatient() As Database.PatientsRow
        ' Negative row handles, for example when no row is focused, give Nothing rather than a
        ' row.
        If gridView.FocusedRowHandle >= 0 Then
            Return CType(gridView.GetDataRow(gridView.FocusedRowHandle), Database.PatientsRow)
        End If
        Return Nothing
    End Function

    Private Sub SelectPatient(patient As Database.PatientsRow)
        ' PatientsHelper is told first, and the acquisition UI follows. Nothing means acquisition
        ' stops.
        PatientsHelper.SelectPatient(patient)

        If patient Is Nothing Then
            StopAcquireImages()
        Else
            StartAcquireImages()
        End If

    End Sub

    Private Sub DeletePatient(ByVal patient As Database.PatientsRow)
        ' Confirmation and image deletion happen only for saved rows that have a number. A row
        ' added in this session, or one with no number, is deleted at once, with no prompt.
        If patient.RowState <> DataRowState.Added AndAlso Not String.IsNullOrEmpty(patient.PatientNumber) Then
            If MsgBox("Are you sure you want to delete this patient?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Return
            End If

            Dim answer As DialogResult = MsgBox("Do you want to delete any images of this patient as well?" & vbNewLine & "This will delete the entire patient folder.", MsgBoxStyle.YesNoCancel)
            If answer = DialogResult.Cancel Then
                Return
            ElseIf answer = DialogResult.Yes Then
                ' Image deletion needs two Yes answers. Cancel at either step aborts the whole
                ' delete, but No keeps the images and still deletes the patient row.
                answer = MsgBox("Are you sure you want to delete all the images of this patient? This can't be undone!", MsgBoxStyle.YesNoCancel)
                If answer = DialogResult.Cancel Then
                    Return
                ElseIf answer = DialogResult.Yes Then
                    DeletePatientImages(patient)
                End If
            End If
        End If
        ' The row is only marked deleted; the save that follows removes it from the database and
        ' reloads the list.
        patient.Delete()
        SavePatients()
    End Sub

    ''' <summary>
    ''' isReadOnly locks every field. isAutoFilled locks name, birth date and number, since a caller
    ''' supplied them. isEdit locks only the number, so it cannot change on an existing patient.
    ''' With AutoPatientNumber on, the number is always locked.
    ''' </summary>
    Private Sub SetControlsReadOnly(isReadOnly As Boolean, isAutoFilled As Boolean, isEdit As Boolean)
        Me.firstNameTextEdit.Properties.ReadOnly = isReadOnly Or isAutoFilled
        Me.lastNameTextEdit.Properties.ReadOnly = isReadOnly Or isAutoFilled
        Me.patientNumberTextEdit.Properties.ReadOnly = isReadOnly Or App.Configuration.Patients.AutoPatientNumber Or isAutoFilled Or isEdit
        Me.birthDateTextEdit.Properties.ReadOnly = isReadOnly Or isAutoFilled
        Me.streetTextEdit.Properties.ReadOnly = isReadOnly
        Me.zipTextEdit.Properties.ReadOnly = isReadOnly
        Me.cityTextEdit.Properties.ReadOnly = isReadOnly
        Me.notesMemoEdit.Properties.ReadOnly = isReadOnly

        Me.snapshotPictureEdit.Properties.ReadOnly = isReadOnly
        Me.lastPatientImagePictureEdit.Properties.ReadOnly = isReadOnly
    End Sub

#End Region

#Region "Load & save images"

    Private Sub DeletePatientImages(patient As Database.PatientsRow)
        PatientsHelper.DeletePatientImages(patient)
    End Sub

    Private Sub ChangePatientSnapshot(patient As Database.PatientsRow)
        Dim dlg = New CaptureImageForm()
        ' The dialog opens with the current snapshot, and the form shows the new one only after
        ' PatientsHelper has stored it.
        dlg.Image = PatientSnapshot
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                PatientsHelper.SavePatientSnapshot(patient, dlg.Image)
                PatientSnapshot = dlg.Image
            Catch ex As Exception
                MsgBox("Saving patient snapshot failed!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
        dlg.Dispose()
    End Sub

    Private Sub LoadPatientImages(patient As Database.PatientsRow)
        Try
            If patient IsNot Nothing Then
                ' The watcher is pointed at this patient's folder first, so later changes there
                ' trigger a reload.
                CreateImagesWatcher(patient)
                ' The file-name fields are handed to the helpers here and are later read by
                ' save-as and print as the source files.
                PatientSnapshot = PatientsHelper.GetPatientSnapshot(patient, PatientSnapshotFileName)
                LastPatientImage = PatientsHelper.GetPatientLastImage(patient)
                Dim patientImagesCount = PatientsHelper.GetPatientImagesCount(patient)
                Dim lastImageDate = PatientsHelper.GetPatientLastImageDate(patient, PatientLastImageFileName)
                ' The label text depends on the count: none, exactly one, or several, in which
                ' case the newest date is given.
                If patientImagesCount = 0 Then
                    lblPatientImagesInfo.Text = "There are no images found for this patient."
                ElseIf patientImagesCount = 1 Then
                    lblPatientImagesInfo.Text = String.Format("There is 1 image of this patient taken on {0}", lastImageDate.ToString())
                Else
                    lblPatientImagesInfo.Text = String.Format("There are {0} images of this patient, the newest one is from {1}", patientImagesCount, lastImageDate.ToString())
                End If
                ' Successful loading returns here. A null patient, or any exception after its
                ' message box, falls through to clear the pictures, label and file names below.
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Loading patient images failed!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        snapshotPictureEdit.Image = Nothing
        lastPatientImagePictureEdit.Image = Nothing
        lblPatientImagesInfo.Text = ""
        PatientSnapshotFileName = Nothing
        PatientLastImageFileName = Nothing
    End Sub

    Private Sub CreateImagesWatcher(patient As Database.PatientsRow)
        Try
            ' Each patient's images live in OutputFolder\PatientNumber, so that folder name
            ' follows the number, not PatientID. The folder is created here if it is missing.
            ' The watcher takes the folder with the system's separators.
            Dim patientImagesFolder = Path.Combine(App.Configuration.General.OutputFolder, patient.PatientNumber).Replace("\"c, Path.DirectorySeparatorChar)

            If Not Directory.Exists(patientImagesFolder) Then
                Directory.CreateDirectory(patientImagesFolder)
            End If

            ' Events are hooked only once, when the watcher is created. Later patients just change
            ' its Path, which keeps the same handlers.
            If ImagesWatcher Is Nothing Then
                ImagesWatcher = New FileSystemWatcher(patientImagesFolder) With {.NotifyFilter = NotifyFilters.LastWrite Or NotifyFilters.FileName, _
                                                                                 .Filter = "*.*", _
                                                                                 .IncludeSubdirectories = False}
                AddHandler ImagesWatcher.Created, AddressOf OnPatientImagesChanged
                AddHandler ImagesWatcher.Changed, AddressOf OnPatientImagesChanged
                ImagesWatcher.EnableRaisingEvents = True
            Else
                ImagesWatcher.Path = patientImagesFolder
            End If
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Declared without parameters and hooked through relaxed delegates. Watcher events arrive off
    ''' the UI thread, so the call is moved onto it with Invoke before any control is touched.
    ''' </summary>
    Private Sub OnPatientImagesChanged()
        Try
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf OnPatientImagesChanged))
            Else
                Try
                    Me.Cursor = Cursors.WaitCursor
                    Dim currentPatient = GetSelectedPatient()
                    If currentPatient IsNot Nothing Then
                        ' A new file ends acquisition. Unchecking runs StopAcquireImages through
                        ' the button's handler, and the images are then loaded again.
                        selectPatientButton.Checked = False
                        LoadPatientImages(currentPatient)
                    End If
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            End If
        Catch ex As ObjectDisposedException
        End Try
    End Sub

#End Region

#Region "Acquisition mode"

    ''' <summary>
    ''' While acquiring, the grid, images tab and edit buttons are disabled, so the selected patient
    ''' cannot change or be edited until acquisition stops.
    ''' </summary>
    Private Sub StartAcquireImages()
        greenBorderPanel.Visible = True
        ' This text is what blinkTimer_Tick blinks, and clearing the image makes it show.
        lastPatientImagePictureEdit.Properties.NullText = "Acquiring Images"
        lastPatientImagePictureEdit.Image = Nothing
        gridControl.Enabled = False
        imagesTabPage.PageEnabled = False
        newPatientButton.Enabled = False
        editButton.Enabled = False
        saveButton.Enabled = False

        blinkTimer.Enabled = True
    End Sub

    Private Sub StopAcquireImages()
        greenBorderPanel.Visible = False
        ' Restoring the normal text also undoes a blink tick that may have left only a space.
        lastPatientImagePictureEdit.Properties.NullText = "No x-ray images of the patient."
        gridControl.Enabled = True
        imagesTabPage.PageEnabled = True
        newPatientButton.Enabled = True
        editButton.Enabled = True
        saveButton.Enabled = True

        blinkTimer.Enabled = False

        ' Reloads the selected patient's images, so anything captured during acquisition shows at
        ' once.
        LoadPatientImages(GetSelectedPatient())
    End Sub

#End Region

End Class
End Namespace
