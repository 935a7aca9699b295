Imports System.IO
Imports Selvolia
Imports Selvolia.Filters

''' <summary>
''' Tests of presets, filters and conditions that work on images and files directly, with no running
''' context.
''' </summary>
Public Class CoreTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath, "SelvoliaCoreTests" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' A 32x24 image of gray noise between 40 and 200, the same on every call.
    ''' </summary>
    Private Shared Function NoiseImage() As Bitmap
        ' Seed 7 gives the same sequence on every run, so a failure repeats; the upper bound 201
        ' is exclusive, which gives levels from 40 to 200.
        Dim Random As New Random(7)
        Dim Image As New Bitmap(32, 24)
        For y As Integer = 0 To Image.Height - 1
            For x As Integer = 0 To Image.Width - 1
                Dim Level As Integer = Random.Next(40, 201)
                Image.SetPixel(x, y, Color.FromArgb(Level, Level, Level))
            Next
        Next
        Return Image
    End Function

    Private Shared Function Levels(ByVal Image As Image) As Integer()
        Dim Bitmap As New Bitmap(Image)
        ' There is one value per pixel in row order, with index i at x = i Mod Width and y = i \
        ' Width; for width 32, i = 33 is pixel (1, 1). Only red is read, since every pixel is
        ' gray.
        Dim Result(Bitmap.Width * Bitmap.Height - 1) As Integer
        For i As Integer = 0 To Result.Length - 1
            Result(i) = Bitmap.GetPixel(i Mod Bitmap.Width, i \ Bitmap.Width).R
        Next
        Return Result
    End Function

    <Fact>
    Public Sub PresetOfTwoFiltersChangesACopyInTurn()
        Dim Source As Bitmap = NoiseImage()
        Dim Before() As Integer = Levels(Source)
        Dim Preset As New Preset
        Preset.Filters.Add(New InvertFilter)
        Preset.Filters.Add(New BrightnessFilter(20))

        Dim Result() As Integer = Levels(Preset.Apply(Source))

        ' Inverted first, then 20% of 255 brighter: 100 becomes 155, then 206.
        For i As Integer = 0 To Before.Length - 1
            ' Min holds the sum at 255: a level of 40 inverts to 215, and 215 + 51 is 266, so 255
            ' is expected.
            Assert.Equal(Math.Min(255 - Before(i) + 51, 255), Result(i))
        Next
        ' The source's levels are unchanged, so Apply works on a copy and leaves its argument as
        ' it was.
        Assert.Equal(Before, Levels(Source))
    End Sub

    <Fact>
    Public Sub ApplyOnAFileWritesTheOutputInFormatAndDepthWithItsBackup()
        Dim SourceFile As String = Path.Combine(Folder, "in.bmp")
        NoiseImage().Save(SourceFile, Imaging.ImageFormat.Bmp)
        Dim Before() As Integer = Levels(ImagesHelper.GetImageFromFile(SourceFile))
        Dim Preset As New Preset
        Preset.Filters.Add(New InvertFilter)

        Dim OutputFile As String = Path.Combine(Folder, "out.bmp")
        Dim BackupFile As String = Path.Combine(Folder, "Backup\out.bmp")
        ' BMP is lossless and inverting gray gives gray, so the 8-bit grayscale output must hold
        ' exactly 255 minus each original level.
        Assert.True(Preset.Apply(SourceFile, OutputFile, BackupFile, False, ImageFormat.Bmp, 90, ImageColorDepth.Grayscale8bpp))
        Dim Output As Image = ImagesHelper.GetImageFromFile(OutputFile)
        Assert.Equal(Imaging.PixelFormat.Format8bppIndexed, Output.PixelFormat)
        Assert.Equal(Array.ConvertAll(Before, Function(Level) 255 - Level), Levels(Output))
        ' The backup is a byte-for-byte copy of the output.
        Assert.Equal(File.ReadAllBytes(OutputFile), File.ReadAllBytes(BackupFile))

        ' JPEG in 24-bit colour, smaller at a lower quality.
        Dim Sizes As New List(Of Long)
        ' The same noisy source at quality 10 and 95 must give a smaller file at the lower
        ' quality.
        For Each Quality As Integer In {10, 95}
            Dim JpegFile As String = Path.Combine(Folder, Quality & ".jpg")
            Assert.True(Preset.Apply(SourceFile, JpegFile, "", False, ImageFormat.Jpeg, Quality, ImageColorDepth.Rgb24bpp))
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, ImagesHelper.GetImageFromFile(JpegFile).RawFormat.Guid)
            Assert.Equal(Imaging.PixelFormat.Format24bppRgb, ImagesHelper.GetImageFromFile(JpegFile).PixelFormat)
            Sizes.Add(New FileInfo(JpegFile).Length)
        Next
        Assert.True(Sizes(0) < Sizes(1))

        Dim TextFile As String = Path.Combine(Folder, "notes.bmp")
        File.WriteAllText(TextFile, "no image")
        ' Text in a file with an image extension makes Apply return False rather than throw;
        ' ProcessFile relies on that result to keep such an input.
        Assert.False(Preset.Apply(TextFile, Path.Combine(Folder, "never.bmp"), "", False, ImageFormat.Bmp, 90, ImageColorDepth.Rgb24bpp))
    End Sub

    <Fact>
    Public Sub TestConditionsTakesBothBounds()
        Dim Preset As New Preset
        Preset.Conditions.MinFileSize = 10
        Preset.Conditions.MaxFileSize = 20
        ' Sizes 9 and 21 fall one byte outside the range, while 10 and 20 sit on the bounds, so
        ' both bounds count as inside.
        For Each Size As Integer In {9, 10, 20, 21}
            Dim FileName As String = Path.Combine(Folder, Size & ".bmp")
            ' New Byte(Size - 1) {} holds Size zero bytes, so the file's length is exactly Size.
            File.WriteAllBytes(FileName, New Byte(Size - 1) {})
            Assert.Equal(Size >= 10 And Size <= 20, Preset.TestConditions(New FileInfo(FileName)))
        Next
    End Sub

    <Fact>
    Public Sub EveryFactoryNameGivesAFilterThatApplies()
        Dim Source As Bitmap = NoiseImage()
        ' Seventeen distinct names means the factory lists seventeen filters with no name
        ' repeated.
        Assert.Equal(17, FiltersFactory.FilterNames.Distinct.Count)
        For Each Name As String In FiltersFactory.FilterNames
            Dim Preset As New Preset
            Preset.Filters.Add(FiltersFactory.CreateFilter(Name))
            ' A preset with a single filter is described by that filter's name.
            Assert.Equal(Name, Preset.Description)

            Dim Result As Image = Preset.Apply(Source)
            Assert.Equal(Source.Size, Result.Size)
            ' The noise is gray already, so only the grayscale filter leaves it as it is.
            Assert.True(Name = "Grayscale" Xor Not Levels(Result).SequenceEqual(Levels(Source)), Name)
        Next
    End Sub

End Class
