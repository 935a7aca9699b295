Imports System.IO

Public NotInheritable Class ImagesHelper

    ''' <summary>
    ''' The file is read into memory first, so it stays free to be overwritten or deleted.
    ''' </summary>
    Public Shared Function GetImageFromFile(ByVal FileName As String) As Image
        Return Image.FromStream(New MemoryStream(File.ReadAllBytes(FileName)))
    End Function

    ''' <summary>
    ''' Copies the file as it is when both names share their extension; otherwise the image is
    ''' written again in the format the destination's extension names.
    ''' </summary>
    Public Shared Sub CopyImage(ByVal SourceFileName As String, ByVal DestinationFileName As String)
        If String.Equals(Path.GetExtension(SourceFileName), Path.GetExtension(DestinationFileName), StringComparison.OrdinalIgnoreCase) Then
            File.Copy(SourceFileName, DestinationFileName, True)
        Else
            SaveImage(GetImageFromFile(SourceFileName), DestinationFileName)
        End If
    End Sub

    ''' <summary>
    ''' The extension chooses the format: .bmp, .png, and JPEG for any other.
    ''' </summary>
    Public Shared Sub SaveImage(ByVal Image As Image, ByVal FileName As String)
        Dim Format As Imaging.ImageFormat
        Select Case Path.GetExtension(FileName).ToLower
            Case ".bmp"
                Format = Imaging.ImageFormat.Bmp
            Case ".png"
                Format = Imaging.ImageFormat.Png
            Case Else
                Format = Imaging.ImageFormat.Jpeg
        End Select
        ' Saved through a file stream, which takes the path as the other file calls do (GDI+ under
        ' Mono would keep a backslash as part of the name).
        Using Stream As New FileStream(FileName, FileMode.Create)
            Image.Save(Stream, Format)
        End Using
    End Sub

    ''' <summary>
    ''' The largest rectangle of the image's proportions that fits in Bounds, centred in it.
    ''' </summary>
    Public Shared Function FitRectangle(ByVal Image As Image, ByVal Bounds As RectangleF) As Rectangle
        Dim Scale As Single = Math.Min(Bounds.Width / Image.Width, Bounds.Height / Image.Height)
        Dim Width As Single = Image.Width * Scale
        Dim Height As Single = Image.Height * Scale
        Return Rectangle.Round(New RectangleF(Bounds.X + (Bounds.Width - Width) / 2, Bounds.Y + (Bounds.Height - Height) / 2, Width, Height))
    End Function

End Class
