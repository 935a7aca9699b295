''' <summary>
''' The settings of both programs, saved whole by ConfigurationManager. Folder paths end with a
''' backslash.
''' </summary>
<Serializable()> _
Public Class Configuration

    ''' <summary>
    ''' Each nested settings class is also marked Serializable, because ConfigurationManager writes
    ''' the whole Configuration with BinaryFormatter.
    ''' </summary>
    Public General As New GeneralConfiguration
    Public Patients As New PatientsConfiguration
    ''' <summary>
    ''' Presets starts empty, so LoadConfiguration has no presets to return when the settings file
    ''' is missing.
    ''' </summary>
    Public Presets As New List(Of Preset)

    <Serializable()> _
    Public Class GeneralConfiguration
        Public InputFolder As String = ""
        Public InputBackupFolder As String = ""
        Public InputBackupFilesCount As Integer = 10
        Public KeepInputBackupFiles As Boolean = True
        Public ConversionMode As Boolean = False
        Public ConversionFolder As String = ""
        Public MonitorSubFolders As Boolean = False
        Public OutputSameAsInput As Boolean = False
        Public OutputFolder As String = ""
        Public OutputBackupFolder As String = ""
        Public OutputBackupFilesCount As Integer = 10
        Public KeepOutputBackupFiles As Boolean = True
        Public CopyToClipboard As Boolean = False
        ''' <summary>
        ''' ImageProcessor.SaveFile takes these enum types, and it writes only Bmp or Jpeg, in
        ''' Rgb24bpp or Grayscale8bpp; any other value makes it return False.
        ''' </summary>
        Public OutputFormat As ImageFormat = ImageFormat.Bmp
        Public OutputColorDepth As ImageColorDepth = ImageColorDepth.Rgb24bpp
        ''' <summary>
        ''' JPEG quality, from 1 to 100.
        ''' </summary>
        Public OutputQuality As Integer = 90
        ''' <summary>
        ''' The file name pattern of the input images, e.g. *.bmp.
        ''' </summary>
        Public Filter As String = "*.bmp"
        Public OpenDixelAtStartup As Boolean = False
        Public CloseDixelAtShutdown As Boolean = False
        Public KeepInputFile As Boolean = False
        Public ProcessingDelay As Integer = 0
    End Class

    <Serializable()> _
    Public Class PatientsConfiguration
        Public EnablePatientsManagement As Boolean = False
        Public AutoPatientNumber As Boolean = True
        ''' <summary>
        ''' GetMaxPatientNumber casts stored numbers to integers, so zero-padded numbers still order
        ''' by value.
        ''' </summary>
        Public PatientNumberFormat As String = "0000"
        Public RequireAuthorization As Boolean = False
        ''' <summary>
        ''' Usernames starts as an empty array, not Nothing.
        ''' </summary>
        Public Usernames As String() = New String() {}
        Public Password As String = ""
        Public ShowLogo As Boolean = False
        Public LogoWidth As Integer = 0
        Public LogoHeight As Integer = 0
    End Class

End Class
