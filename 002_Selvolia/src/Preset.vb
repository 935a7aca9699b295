' Preset keeps an ordered list of filters with a name, a file-size condition and quick-preset
' settings, and runs those filters over an image. Both Apply overloads put the image into a new
' ImageProcessor, set its mode to Unknown, call each filter's Apply on that processor, then set
' the mode to Completed. The file overload also copies to the clipboard, saves and backs up.
' PresetCondition holds the inclusive size bounds tested by TestConditions and formats them for
' display.
Imports Selvolia.Filters
Imports System.IO
Imports System.Drawing

<Serializable()> _
Public Class Preset
    ''' <summary>
    ''' Both Apply overloads and Description walk this list in order, so list order is the order in
    ''' which filters run.
    ''' </summary>
    Public Filters As List(Of FilterBase)

    Public Sub New()
        ' LoadDefaults runs here so that Conditions and Filters are never Nothing on a new
        ' instance.
        LoadDefaults()
    End Sub

    ''' <summary>
    ''' Resets the name and replaces Conditions and Filters with fresh empty objects; IsQuickPreset
    ''' and QuickPresetAlias keep their values.
    ''' </summary>
    Public Sub LoadDefaults()
        Name = ""
        Conditions = New PresetCondition
        Filters = New List(Of FilterBase)
    End Sub

    ''' <summary>
    ''' Both bounds are inclusive, so with Min 1024 and Max 2048 a 2048-byte file passes and a
    ''' 2049-byte file fails. With both at the default 0, only empty files pass.
    ''' </summary>
    Public Function TestConditions(ByVal File As FileInfo) As Boolean
        With Conditions
            Return File.Length >= .MinFileSize And _
                File.Length <= .MaxFileSize

        End With
    End Function

    ''' <summary>
    ''' Returns False if loading fails or a save fails. An empty OutputFileName skips saving, and an
    ''' empty BackupFileName skips the backup.
    ''' </summary>
    Public Function Apply(ByVal SourceFile As String, ByVal OutputFileName As String, ByVal BackupFileName As String, ByVal CopyToClipboard As Boolean, ByVal ImageFormat As ImageFormat, ByVal Quality As Integer, ByVal ColorDepth As ImageColorDepth) As Boolean
        Dim ImageProcessor As New Selvolia.ImageProcessor

        If Not ImageProcessor.LoadImage(SourceFile) Then
            Return False
        End If

        ' This is set before the filters run, so they see it; Rgb24bpp leaves it False.
        ImageProcessor.OutputToGrayscale = (ColorDepth = ImageColorDepth.Grayscale8bpp Or ColorDepth = ImageColorDepth.Grayscale16bpp)
        ImageProcessor.ProcessingMode = ImageProcessor.ProcessingModeEnum.Unknown

        For Each Filter As FilterBase In Filters
            Filter.Apply(ImageProcessor)
        Next Filter

        ImageProcessor.ProcessingMode = ImageProcessor.ProcessingModeEnum.Completed

        ' The clipboard copy happens before any save and whatever the save result.
        If CopyToClipboard Then ImageProcessor.CopyToClipboard()

        ' Starts True, so a run that saves nothing still reports success.
        Dim Success As Boolean = True
        If OutputFileName <> "" Then
            Success = ImageProcessor.SaveFile(OutputFileName, ImageFormat, Quality, ColorDepth)

        End If

        ' After a successful save, the backup is a byte copy of the saved output. If the save
        ' failed, no backup is made. With no output name, the image is saved straight to the
        ' backup path with the same format, quality and depth.
        If BackupFileName <> "" Then
            If OutputFileName <> "" Then
                If Success Then
                    Dim FileInfo As New FileInfo(BackupFileName)
                    Dim BackupFolder As String = FileInfo.DirectoryName
                    ' File.Copy needs the target folder to exist. Because it is called without
                    ' overwrite, an existing backup file raises an exception.
                    If Not Directory.Exists(BackupFolder) Then Directory.CreateDirectory(BackupFolder)
                    File.Copy(OutputFileName, BackupFileName)
                End If
            Else
                Success = ImageProcessor.SaveFile(BackupFileName, ImageFormat, Quality, ColorDepth)
            End If
        End If

        Return Success
    End Function

    ''' <summary>
    ''' Runs the filters on a copy, so the caller's image is left unchanged; nothing is loaded,
    ''' saved or copied to the clipboard.
    ''' </summary>
    Public Function Apply(ByVal Image As Image) As Image
        Dim ImageProcessor As New Selvolia.ImageProcessor

        Dim Clone As Image = DirectCast(Image.Clone, Image)
        ImageProcessor.Bitmap = New Bitmap(Clone)
        ' The Bitmap constructor draws its own pixel copy, so the clone can be disposed at once.
        Clone.Dispose()
        ImageProcessor.ProcessingMode = ImageProcessor.ProcessingModeEnum.Unknown
        For Each Filter As FilterBase In Filters
            Filter.Apply(ImageProcessor)
        Next Filter

        ImageProcessor.ProcessingMode = ImageProcessor.ProcessingModeEnum.Completed

        Return ImageProcessor.Bitmap

    End Function


    Private mName As String

    ''' <summary>
    ''' Gets or sets the name of the <see cref="Preset"/>.
    ''' </summary>
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property


    Private mConditions As PresetCondition

    ''' <summary>
    ''' Gets or sets the <see cref="PresetCondition"/> necessary for the automated <see cref="Preset"/>.
    ''' </summary>
    Public Property Conditions() As PresetCondition
        Get
            Return mConditions
        End Get
        Set(ByVal value As PresetCondition)
            mConditions = value
        End Set
    End Property

    ''' <summary>
    ''' Joins each filter's ToString with ", " in list order; two filters give "A, B", and an empty
    ''' list gives an empty string.
    ''' </summary>
    Public ReadOnly Property Description() As String
        Get
            Dim Parts As New List(Of String)
            For Each Filter As FilterBase In Filters
                Parts.Add(Filter.ToString)
            Next Filter

            Return Join(Parts.ToArray, ", ")
        End Get
    End Property

    Private mIsQuickPreset As Boolean

    ''' <summary>
    ''' Gets or sets a setting indicating whether the <see cref="Preset"/> should appear in QuickPresets.
    ''' </summary>
    Public Property IsQuickPreset() As Boolean
        Get
            Return mIsQuickPreset
        End Get
        Set(ByVal value As Boolean)
            mIsQuickPreset = value
        End Set
    End Property


    Private mQuickPresetAlias As String

    ''' <summary>
    ''' Gets or sets an alias used to display a preset in the QuickPresets menu.
    ''' </summary>
    ''' <remarks>
    ''' Example: a <see cref="Preset"/> named "Jpg to Bmp" might use the alias "JPG". 
    ''' </remarks>
    Public Property QuickPresetAlias() As String
        Get
            Return mQuickPresetAlias
        End Get
        Set(ByVal value As String)
            mQuickPresetAlias = value
        End Set
    End Property
End Class

<Serializable()> _
Public Class PresetCondition
    Public MinFileSize As Integer = 0
    Public MaxFileSize As Integer = 0

    Public Overrides Function ToString() As String
        ' With the default bounds this reads "File Size Between 0 Bytes and 0 Bytes".
        Return String.Format("File Size Between {0} and {1}", FormatFileSize(MinFileSize), FormatFileSize(MaxFileSize))
    End Function

    ''' <summary>
    ''' Picks the largest unit below the size using powers of 1024 and rounds to two decimals. For
    ''' example, 1536 falls under 1048576, so it becomes 1536 / 1024 = 1.5 and gives "1.5 KB".
    ''' </summary>
    Private Function FormatFileSize(ByVal FileSize As Long) As String
        Dim Size As Double
        Dim SizeType As String

        ' Get the file size in the relevant units
        If FileSize < 1024 Then
            Size = FileSize
            SizeType = " Bytes"
        ElseIf FileSize < 1048576 Then
            Size = FileSize / 1024.0
            SizeType = " KB"
        ElseIf FileSize < 1073741824 Then
            Size = FileSize / 1048576.0
            SizeType = " MB"
        Else
            Size = FileSize / 1073741824.0
            SizeType = " GB"
        End If

        Return Math.Round(Size, 2) & SizeType
    End Function

End Class
