Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Selvolia.ImageProcessing

''' <summary>
''' Holds the image a preset's filters change one after the other. The bitmap is kept as 24-bit
''' RGB; the filters work on an 8-bit grayscale copy that the conversions of ImageFilter make from
''' it and write back to it.
''' </summary>
Public Class ImageProcessor

    Public Enum ProcessingModeEnum
        Unknown
        Completed
    End Enum

    ''' <summary>
    ''' Proportional takes the plain mean of red, green and blue; Weighted weighs them as the eye
    ''' does. The order follows the grayscale filter editor's list.
    ''' </summary>
    Public Enum GrayscaleMode
        Proportional
        Weighted
    End Enum

    Public Bitmap As Bitmap
    Public OutputToGrayscale As Boolean
    Public ProcessingMode As ProcessingModeEnum

    ''' <summary>
    ''' Returns False when the file cannot be read as an image.
    ''' </summary>
    Public Function LoadImage(ByVal FileName As String) As Boolean
        Try
            Using Source As Image = ImagesHelper.GetImageFromFile(FileName)
                Bitmap = ToRgb24(Source)
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Sub CopyToClipboard()
        Clipboard.SetImage(Bitmap)
    End Sub

    ''' <summary>
    ''' Writes BMP or JPEG (with Quality from 1 to 100) in 24-bit colour or 8-bit grayscale.
    ''' Returns False for any other format or depth, or when the file cannot be written.
    ''' </summary>
    Public Function SaveFile(ByVal FileName As String, ByVal Format As ImageFormat, ByVal Quality As Integer, ByVal ColorDepth As ImageColorDepth) As Boolean
        Dim Output As Bitmap
        Select Case ColorDepth
            Case ImageColorDepth.Rgb24bpp
                Output = ToRgb24(Bitmap)
            Case ImageColorDepth.Grayscale8bpp
                Output = ToGrayscale8(Bitmap)
            Case Else
                Return False
        End Select

        ' Saved through a file stream, which takes the path as the other file calls do (GDI+ under
        ' Mono would keep a backslash as part of the name).
        Try
            Select Case Format
                Case ImageFormat.Bmp
                    Using Stream As New IO.FileStream(FileName, IO.FileMode.Create)
                        Output.Save(Stream, Imaging.ImageFormat.Bmp)
                    End Using
                Case ImageFormat.Jpeg
                    Dim Codec As ImageCodecInfo = Array.Find(ImageCodecInfo.GetImageEncoders, Function(c) c.FormatID = Imaging.ImageFormat.Jpeg.Guid)
                    Dim Parameters As New EncoderParameters(1)
                    Parameters.Param(0) = New EncoderParameter(Encoder.Quality, CLng(Quality))
                    Using Stream As New IO.FileStream(FileName, IO.FileMode.Create)
                        Output.Save(Stream, Codec, Parameters)
                    End Using
                Case Else
                    Return False
            End Select
            Return True
        Catch
            Return False
        Finally
            Output.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Runs one of the native filters on the grayscale copy of the image.
    ''' </summary>
    Public Sub ApplyFilter(ByVal Filter As ImageFilter)
        ApplyFilter(Sub(Pixels As Byte(), Image As GrayscaleImage) Filter.Apply(Image))
    End Sub

    ''' <summary>
    ''' Routine changes the grayscale pixels in place; the image gives their width, height and row
    ''' stride, and shares their memory.
    ''' </summary>
    Public Sub ApplyFilter(ByVal Routine As Action(Of Byte(), GrayscaleImage))
        ProcessRgb(Sub(Data As BitmapData)
                       Dim Stride As Integer = (Data.Width + 3) And Not 3
                       Dim Pixels(Stride * Data.Height - 1) As Byte
                       Dim Handle As GCHandle = GCHandle.Alloc(Pixels, GCHandleType.Pinned)
                       Try
                           Dim Gray As New BitmapData With {.Width = Data.Width, .Height = Data.Height, .Stride = Stride, .Scan0 = Handle.AddrOfPinnedObject, .PixelFormat = PixelFormat.Format8bppIndexed}
                           Dim Image As GrayscaleImage = ImageFilter.ToGrayscaleImage(Data, Gray)
                           Routine(Pixels, Image)
                           ImageFilter.ToBitmapData(Image, Data)
                       Finally
                           Handle.Free()
                       End Try
                   End Sub)
    End Sub

    ''' <summary>
    ''' A 3x3 convolution: Kernel holds the weights row by row, and the weighted sum is divided by
    ''' Divisor. Pixels past the border take the value of the nearest border pixel.
    ''' </summary>
    Public Sub Convolve(ByVal Kernel() As Integer, ByVal Divisor As Integer)
        ApplyFilter(Sub(Pixels As Byte(), Image As GrayscaleImage)
                        Dim Source() As Byte = DirectCast(Pixels.Clone, Byte())
                        For y As Integer = 0 To Image.Height - 1
                            For x As Integer = 0 To Image.Width - 1
                                Dim Sum As Integer = 0
                                For k As Integer = 0 To 8
                                    Dim kx As Integer = Math.Min(Math.Max(x + k Mod 3 - 1, 0), Image.Width - 1)
                                    Dim ky As Integer = Math.Min(Math.Max(y + k \ 3 - 1, 0), Image.Height - 1)
                                    Sum += Kernel(k) * Source(ky * Image.Stride + kx)
                                Next k
                                Pixels(y * Image.Stride + x) = CByte(Math.Min(Math.Max(Sum \ Divisor, 0), 255))
                            Next x
                        Next y
                    End Sub)
    End Sub

    ''' <summary>
    ''' Map gives each gray level its new level from the level itself and the darkest and brightest
    ''' levels in the image; results are rounded and kept within 0 to 255.
    ''' </summary>
    Public Sub MapLevels(ByVal Map As Func(Of Integer, Integer, Integer, Double))
        ApplyFilter(Sub(Pixels As Byte(), Image As GrayscaleImage)
                        Dim Darkest As Integer = 255, Brightest As Integer = 0
                        For y As Integer = 0 To Image.Height - 1
                            For x As Integer = 0 To Image.Width - 1
                                Darkest = Math.Min(Darkest, Pixels(y * Image.Stride + x))
                                Brightest = Math.Max(Brightest, Pixels(y * Image.Stride + x))
                            Next x
                        Next y

                        Dim Table(255) As Byte
                        For Level As Integer = 0 To 255
                            Table(Level) = CByte(Math.Min(Math.Max(Math.Round(Map(Level, Darkest, Brightest)), 0), 255))
                        Next Level
                        For i As Integer = 0 To Pixels.Length - 1
                            Pixels(i) = Table(Pixels(i))
                        Next i
                    End Sub)
    End Sub

    ''' <summary>
    ''' Works on the colours themselves, so it does not go through the grayscale copy.
    ''' </summary>
    Public Sub Grayscale(ByVal Mode As GrayscaleMode)
        ProcessRgb(Sub(Data As BitmapData)
                       Dim Pixels(Data.Stride * Data.Height - 1) As Byte
                       Marshal.Copy(Data.Scan0, Pixels, 0, Pixels.Length)
                       For y As Integer = 0 To Data.Height - 1
                           For i As Integer = y * Data.Stride To y * Data.Stride + 3 * Data.Width - 1 Step 3
                               ' The bytes of a pixel go blue, green, red.
                               Dim Level As Byte
                               If Mode = GrayscaleMode.Weighted Then
                                   Level = CByte(0.114 * Pixels(i) + 0.587 * Pixels(i + 1) + 0.299 * Pixels(i + 2))
                               Else
                                   Level = CByte((CInt(Pixels(i)) + Pixels(i + 1) + Pixels(i + 2)) / 3)
                               End If
                               Pixels(i) = Level
                               Pixels(i + 1) = Level
                               Pixels(i + 2) = Level
                           Next i
                       Next y
                       Marshal.Copy(Pixels, 0, Data.Scan0, Pixels.Length)
                   End Sub)
    End Sub

    ''' <summary>
    ''' Routine changes the locked pixels of a 24-bit copy of the bitmap, which then takes the
    ''' bitmap's place.
    ''' </summary>
    Private Sub ProcessRgb(ByVal Routine As Action(Of BitmapData))
        Dim Rgb As Bitmap = ToRgb24(Bitmap)
        Dim Data As BitmapData = Rgb.LockBits(New Rectangle(0, 0, Rgb.Width, Rgb.Height), ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)
        Try
            Routine(Data)
        Finally
            Rgb.UnlockBits(Data)
        End Try
        Bitmap.Dispose()
        Bitmap = Rgb
    End Sub

    Private Shared Function ToRgb24(ByVal Image As Image) As Bitmap
        Dim Result As New Bitmap(Image.Width, Image.Height, PixelFormat.Format24bppRgb)
        Using Graphics As Graphics = Graphics.FromImage(Result)
            Graphics.DrawImage(Image, New Rectangle(0, 0, Image.Width, Image.Height))
        End Using
        Return Result
    End Function

    Private Shared Function ToGrayscale8(ByVal Image As Bitmap) As Bitmap
        Dim Rgb As Bitmap = ToRgb24(Image)
        Dim Result As New Bitmap(Rgb.Width, Rgb.Height, PixelFormat.Format8bppIndexed)
        Dim Palette As ColorPalette = Result.Palette
        For Level As Integer = 0 To 255
            Palette.Entries(Level) = Color.FromArgb(Level, Level, Level)
        Next Level
        Result.Palette = Palette

        Dim Area As New Rectangle(0, 0, Rgb.Width, Rgb.Height)
        Dim RgbData As BitmapData = Rgb.LockBits(Area, ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
        Dim GrayData As BitmapData = Result.LockBits(Area, ImageLockMode.WriteOnly, PixelFormat.Format8bppIndexed)
        ImageFilter.ToGrayscaleImage(RgbData, GrayData)
        Result.UnlockBits(GrayData)
        Rgb.UnlockBits(RgbData)
        Rgb.Dispose()
        Return Result
    End Function

End Class
