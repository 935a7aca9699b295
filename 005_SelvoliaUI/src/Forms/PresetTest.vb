' A tool window previews a preset: a "before" image, taken from the input backup folder list or
' picked with a file dialog, is passed to the preset's Apply, and the result is shown as the
' "after" image. ShowTest stores the preset, fills the file list, applies the chosen size mode,
' shows the window and runs a test. Each time an image is replaced, the previous one is disposed
' only after the new one has been assigned. The two scroll panels follow each other, and both
' picture boxes are fitted to the panels according to the size mode. A user close only hides the
' window, so it can be reused.
Imports Selvolia.ImageProcessing
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Imports System.Windows.Forms
Imports System.Windows
Imports DevExpress.XtraEditors
Imports Selvolia.Base

Namespace Forms
Public Class PresetTest
    Private mPreset As Selvolia.Preset

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Assigning Preset already runs a test on whatever before image is present. Selecting the
    ''' first backup file can load a new image and test again. The final call runs after DoEvents,
    ''' once the window has painted.
    ''' </summary>
    Public Sub ShowTest(ByVal Preset As Selvolia.Preset)
        Me.Preset = Preset
        LoadLastBackupImages()
        txtSizeMode_SelectedIndexChanged(Me, Nothing)
        Me.Show()
        Me.BringToFront()
        ' DoEvents lets the window paint before Apply, which may be slow, blocks the UI thread.
        Application.DoEvents()
        TestPreset()
    End Sub

    Public Property Preset() As Selvolia.Preset
        Get
            Return mPreset
        End Get
        Set(ByVal value As Selvolia.Preset)
            mPreset = value
            ' Any assignment to the preset refreshes the after image straight away.
            TestPreset()
        End Set
    End Property

    Private Sub PresetTest_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only closes started by the user are cancelled. Other close reasons go ahead, so the form
        ' can still close when the application shuts down.
        If e.CloseReason = CloseReason.UserClosing Then
            'just hide the form
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub PresetTest_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Hide()
        End If
    End Sub

    Private Sub txtSizeMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSizeMode.SelectedIndexChanged
        Dim newMode As PictureBoxSizeMode
        ' Index 1 stretches and index 2 zooms. Any other index, including -1 for no selection,
        ' gives AutoSize.
        Select Case txtSizeMode.SelectedIndex
            Case 1
                newMode = PictureBoxSizeMode.StretchImage
            Case 2
                newMode = PictureBoxSizeMode.Zoom
            Case Else
                newMode = PictureBoxSizeMode.AutoSize
        End Select

        SetPictureBoxSizeMode(imgBefore, newMode)
        SetPictureBoxSizeMode(imgAfter, newMode)
    End Sub

    Private Sub txtFileName_CustomDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles txtFileName.CustomDisplayText
        If e.Value Is Nothing Then Exit Sub

        ' The list can also hold the "(no images found)" string, which is displayed as it is.
        If e.Value.GetType Is GetType(FileInfo) Then
            Dim info As FileInfo = CType(e.Value, FileInfo)
            e.DisplayText = info.Name
        End If
    End Sub

    Private Sub txtFileName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName.SelectedIndexChanged
        If txtFileName.SelectedIndex = -1 Then Exit Sub

        If txtFileName.SelectedItem.GetType IsNot GetType(FileInfo) Then Exit Sub

        Try
            Dim info As FileInfo = CType(txtFileName.SelectedItem, FileInfo)
            ' The old image is disposed only after FromFile succeeds. If loading throws, the box
            ' keeps showing the old image.
            Dim previousImage As Image = imgBefore.Image
            imgBefore.Image = Image.FromFile(info.FullName)
            If previousImage IsNot Nothing Then previousImage.Dispose()

            TestPreset()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub PresetTest_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' This sets the left width to the mean of both panel widths, which splits the space
            ' equally. For example, widths of 300 and 500 give 400. Any failure during a resize is
            ' ignored.
            leftPanel.Width = CInt(0.5 * (leftPanel.Width + rightPanel.Width))
        Catch
        End Try
    End Sub

    Private Sub cmdLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadImage.Click
        Dim dlg As OpenFileDialog
        dlg = New OpenFileDialog
        dlg.Filter = "Image Files (*.BMP;*.JPG;*.PNG)|*.bmp;*.jpg;*.png|All files (*.*)|*.* "
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Dim previousImage As Image = imgBefore.Image
                imgBefore.Image = Image.FromFile(dlg.FileName)
                If previousImage IsNot Nothing Then previousImage.Dispose()
                Application.DoEvents()
                TestPreset()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
        dlg = Nothing
    End Sub

    Private Sub leftPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles leftPanel.Resize
        FixPictureBoxSize(imgBefore, leftPanel.Size)
        FixPictureBoxSize(imgAfter, rightPanel.Size)
    End Sub

    Private Sub leftPanel_Scroll(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.XtraScrollEventArgs) Handles leftPanel.Scroll
        ' AutoScrollPosition reads back as negative offsets but is set with positive ones. For
        ' example, a read of (-40,-120) becomes (40,120).
        rightPanel.AutoScrollPosition = PointAbs(leftPanel.AutoScrollPosition)
    End Sub

    Private Sub rightPanel_Scroll(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.XtraScrollEventArgs) Handles rightPanel.Scroll
        leftPanel.AutoScrollPosition = PointAbs(rightPanel.AutoScrollPosition)
    End Sub

    Private Function PointAbs(ByVal p As Drawing.Point) As Drawing.Point
        Return New Drawing.Point(Math.Abs(p.X), Math.Abs(p.Y))
    End Function

    Private Sub TestPreset()
        ' A test runs only when both a preset and a before image exist. Otherwise the after image
        ' is left unchanged.
        If Not Preset Is Nothing And Not imgBefore.Image Is Nothing Then
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim previousImage As Image = imgAfter.Image
                ' If Apply throws, the old after image stays in place, and Finally restores the
                ' cursor.
                imgAfter.Image = Preset.Apply(imgBefore.Image)
                If previousImage IsNot Nothing Then previousImage.Dispose()
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub LoadLastBackupImages()
        txtFileName.Properties.Items.Clear()
        Dim inputBackupFolder As String
        inputBackupFolder = App.Configuration.General.InputBackupFolder

        ' An empty setting gives only a placeholder entry, which the selection handler ignores.
        If inputBackupFolder = "" Then
            txtFileName.Properties.Items.Add("(no images found)")
            Exit Sub
        End If

        If Directory.Exists(inputBackupFolder) Then
            Dim files() As String = Directory.GetFiles(inputBackupFolder)
            Array.Sort(files)
            ' Sorting and then reversing lists the files in descending name order, so the last
            ' name in sort order is selected first.
            Array.Reverse(files)
            For Each file As String In files
                txtFileName.Properties.Items.Add(New FileInfo(file))
            Next
            If txtFileName.Properties.Items.Count > 0 Then
                ' This selection goes through txtFileName_SelectedIndexChanged, which loads the
                ' file and runs a test.
                txtFileName.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub SetPictureBoxSizeMode(ByVal PictureBox As PictureBox, ByVal SizeMode As PictureBoxSizeMode)
        Static anchorToTopLeft As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
        Static anchorToAllSides As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

        ' In AutoSize the box is anchored top-left, so it keeps the image size and the panel
        ' scrolls. The other modes anchor all sides, so the box follows the panel.
        If SizeMode = PictureBoxSizeMode.AutoSize Then
            PictureBox.Anchor = anchorToTopLeft
        Else
            PictureBox.Anchor = anchorToAllSides
        End If

        PictureBox.SizeMode = SizeMode
    End Sub
    Private Sub FixPictureBoxSize(ByVal PictureBox As PictureBox, ByVal Size As System.Drawing.Size)
        ' In AutoSize, each dimension grows to at least the panel's size but never shrinks below
        ' its current size. For example, an 800x300 box in a 500x400 panel becomes 800x400.
        If PictureBox.SizeMode = PictureBoxSizeMode.AutoSize Then
            Dim w As Integer = PictureBox.Size.Width
            Dim h As Integer = PictureBox.Size.Height
            If PictureBox.Size.Width < Size.Width Then w = Size.Width
            If PictureBox.Size.Height < Size.Height Then h = Size.Height
            PictureBox.Size = New Size(w, h)
        Else
            PictureBox.Size = Size
        End If
    End Sub

End Class
End Namespace
