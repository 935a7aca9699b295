Namespace UI.Forms
''' <summary>
''' Takes a patient's snapshot. The camera is a device this program does not reach, so the picture
''' comes from an image file the user opens; OK returns it in Image.
''' </summary>
Public Class CaptureImageForm
    Inherits Form

    ''' <summary>
    ''' Fill takes whatever room the bottom buttons panel leaves, and Zoom scales an opened image of
    ''' any size to that area while keeping its proportions.
    ''' </summary>
    Private ReadOnly pictureBox As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.White}
    Private WithEvents openButton As New Button With {.Text = "Open...", .Dock = DockStyle.Left}
    ''' <summary>
    ''' With DialogResult set, clicking OK or Cancel closes the form and hands that result to
    ''' ShowDialog, so neither button needs a click handler.
    ''' </summary>
    Private ReadOnly okButton As New Button With {.Text = "OK", .Dock = DockStyle.Right, .DialogResult = DialogResult.OK}
    Private ReadOnly dismissButton As New Button With {.Text = "Cancel", .Dock = DockStyle.Right, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim buttonsPanel As New Panel With {.Dock = DockStyle.Bottom, .Height = 30, .Padding = New Padding(3)}
        ' Docking lays out the last-added control first, so Open takes the left edge, Cancel the
        ' right edge, and OK sits just left of Cancel.
        buttonsPanel.Controls.AddRange(New Control() {okButton, dismissButton, openButton})
        Controls.Add(pictureBox)
        Controls.Add(buttonsPanel)
        Text = "Capture Image"
        ClientSize = New Size(400, 330)
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = okButton
        CancelButton = dismissButton
    End Sub

    ''' <summary>
    ''' Image reads and writes the picture box's own image, so a caller can set it as well as read
    ''' it; it is Nothing until a file is opened or an image is set.
    ''' </summary>
    Public Property Image As Image
        Get
            Return pictureBox.Image
        End Get
        Set(value As Image)
            pictureBox.Image = value
        End Set
    End Property

    Private Sub openButton_Click(sender As Object, e As System.EventArgs) Handles openButton.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Image Files (*.bmp, *.jpg, *.png)|*.bmp;*.jpg;*.png"
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Image = ImagesHelper.GetImageFromFile(dlg.FileName)
            End If
        End Using
    End Sub

End Class
End Namespace
