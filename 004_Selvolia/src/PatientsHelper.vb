Imports System.IO

''' <summary>
''' The patient whose images are being acquired, and the files of a patient: the images in
''' OutputFolder\PatientNumber, and the snapshot in its Snapshot subfolder, out of the images' way.
''' Filtered copies ("_filtered") are not counted as images.
''' </summary>
Public NotInheritable Class PatientsHelper

    Public Shared Sub SelectPatient(ByVal Patient As Database.PatientsRow)
        App.Patient = Patient
    End Sub

    Public Shared Function IsImageFile(ByVal FileName As String) As Boolean
        Select Case Path.GetExtension(FileName).ToLower
            Case ".bmp", ".jpg", ".jpeg", ".png", ".gif", ".tif", ".tiff"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The snapshot, or Nothing when the patient has none; FileName is set to the snapshot's file.
    ''' </summary>
    Public Shared Function GetPatientSnapshot(ByVal Patient As Database.PatientsRow, ByRef FileName As String) As Image
        FileName = Path.Combine(Path.Combine(GetPatientFolder(Patient), "Snapshot"), "Snapshot.jpg")
        If File.Exists(FileName) Then Return ImagesHelper.GetImageFromFile(FileName)
        Return Nothing
    End Function

    Public Shared Sub SavePatientSnapshot(ByVal Patient As Database.PatientsRow, ByVal Snapshot As Image)
        Dim FileName As String = Nothing
        GetPatientSnapshot(Patient, FileName)
        Directory.CreateDirectory(Path.GetDirectoryName(FileName))
        ImagesHelper.SaveImage(Snapshot, FileName)
    End Sub

    ''' <summary>
    ''' The newest image, or Nothing when the patient has none.
    ''' </summary>
    Public Shared Function GetPatientLastImage(ByVal Patient As Database.PatientsRow) As Image
        Dim LastImage As FileInfo = GetLastImageFile(Patient)
        If LastImage Is Nothing Then Return Nothing
        Return ImagesHelper.GetImageFromFile(LastImage.FullName)
    End Function

    Public Shared Function GetPatientImagesCount(ByVal Patient As Database.PatientsRow) As Integer
        Return GetImageFiles(Patient).Count
    End Function

    ''' <summary>
    ''' The time the newest image was written; FileName is set to that image's file (Nothing when
    ''' there is none).
    ''' </summary>
    Public Shared Function GetPatientLastImageDate(ByVal Patient As Database.PatientsRow, ByRef FileName As String) As Date
        Dim LastImage As FileInfo = GetLastImageFile(Patient)
        If LastImage Is Nothing Then
            FileName = Nothing
            Return Nothing
        End If
        FileName = LastImage.FullName
        Return LastImage.LastWriteTime
    End Function

    ''' <summary>
    ''' Deletes the whole patient folder.
    ''' </summary>
    Public Shared Sub DeletePatientImages(ByVal Patient As Database.PatientsRow)
        Dim Folder As String = GetPatientFolder(Patient)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

    Private Shared Function GetPatientFolder(ByVal Patient As Database.PatientsRow) As String
        Return Path.Combine(App.Configuration.General.OutputFolder, Patient.PatientNumber)
    End Function

    Private Shared Function GetImageFiles(ByVal Patient As Database.PatientsRow) As List(Of FileInfo)
        Dim Images As New List(Of FileInfo)
        Dim Folder As New DirectoryInfo(GetPatientFolder(Patient))
        If Folder.Exists Then
            For Each Image As FileInfo In Folder.GetFiles()
                If IsImageFile(Image.Name) AndAlso Not Image.Name.Contains("_filtered") Then Images.Add(Image)
            Next
        End If
        Return Images
    End Function

    Private Shared Function GetLastImageFile(ByVal Patient As Database.PatientsRow) As FileInfo
        Dim LastImage As FileInfo = Nothing
        For Each Image As FileInfo In GetImageFiles(Patient)
            If LastImage Is Nothing OrElse Image.LastWriteTime > LastImage.LastWriteTime Then LastImage = Image
        Next
        Return LastImage
    End Function

End Class
