' Polls once a second for a PatientInfo.xml file next to the executable and turns it into a
' patient record in the patients list. The constructor starts the timer. Each tick deserializes
' the file and takes a numeric patient number from the last segment of its image folder path. It
' then opens the matching patient, or a new patient when no row matches. The file is deleted and
' polling resumes afterwards, whatever the outcome.
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.Threading

Public Class PatientsAgent

   Private WithEvents PatientInfoWatcher As System.Windows.Forms.Timer

   ''' <summary>
   ''' Restores a minimized window first, so showing and activating it brings it to the front.
   ''' </summary>
   Public Shared Sub ShowPatientsList()
      With PatientsList
         If .WindowState = FormWindowState.Minimized Then
            .WindowState = FormWindowState.Normal
         End If
         .Show()
         .Activate()
      End With
   End Sub

   Sub New()
      StartPatientInfoWatcher()
   End Sub

   Private Sub StartPatientInfoWatcher()
      PatientInfoWatcher = New System.Windows.Forms.Timer()
      PatientInfoWatcher.Interval = 1000
      PatientInfoWatcher.Start()
   End Sub

   Private Sub PatientInfoWatcher_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientInfoWatcher.Tick
      Dim PatientInfoFilename = System.IO.Path.Combine(Application.StartupPath, "PatientInfo.xml")

      If IO.File.Exists(PatientInfoFilename) Then
         Try
            ' Stops further ticks from running this handler again while it sleeps or shows a
            ' message box.
            PatientInfoWatcher.Enabled = False
            Thread.Sleep(1000)

            Dim p As PatientInfo
            Using r As New IO.StreamReader(PatientInfoFilename)
               Dim x As New XmlSerializer(GetType(PatientInfo))
               p = x.Deserialize(r)
            End Using

            Dim backslashPos = p.ImageFolder.LastIndexOf("\"c)
            If (backslashPos = -1) Then
               MsgBox( _
                  String.Format("Patient could not be loaded because patient number was not found in image path '{0}'", _
                     p.ImageFolder), _
                  MsgBoxStyle.Exclamation)
               Return
            End If

            ' Searches for the dot only after the last backslash; for "C:\Img\00123.jpg" that
            ' gives "00123", and without a dot the whole final segment is used.
            Dim dotPos = p.ImageFolder.IndexOf("."c, backslashPos)

            Dim PatientNumber As String
            If dotPos = -1 Then
               PatientNumber = p.ImageFolder.Substring(backslashPos + 1)
            Else
               PatientNumber = p.ImageFolder.Substring(backslashPos + 1, dotPos - backslashPos - 1)
            End If

            If (Not IsNumeric(PatientNumber)) Then
               MsgBox( _
                  String.Format("Image path '{0}' contains a patient number '{1}' that is not numeric.", _
                     p.ImageFolder, PatientNumber), _
                  MsgBoxStyle.Exclamation)

               Return
            End If

            'Format the patient number with the configured format (e.g. leading zeros)
            PatientNumber = CInt(PatientNumber).ToString(App.Configuration.Patients.PatientNumberFormat)

            Dim ptsDBAdapter As New DatabaseTableAdapters.PatientsTableAdapter
            Dim ptsDT As Database.PatientsDataTable
            ptsDT = ptsDBAdapter.GetPatientByNumber(PatientNumber)
            If ptsDT.Count > 0 Then
               'patient exists
               ShowPatientsList()
               PatientsList.ViewPatient(ptsDT(0).PatientID, p.PatientName, p.BirthDate)
            Else
               'Create new patient
               ShowPatientsList()
               PatientsList.NewPatient(PatientNumber, p.PatientName, p.BirthDate)
            End If
         Finally
            ' Runs on the early returns and on exceptions too, so a rejected file is not read
            ' again on the next tick.
            IO.File.Delete(PatientInfoFilename)
            PatientInfoWatcher.Enabled = True
         End Try
      End If
   End Sub

End Class
