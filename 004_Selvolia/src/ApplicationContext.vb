Imports System.IO

''' <summary>
''' Selvolia has no main window: it lives in a tray icon and runs each image that arrives in the
''' input folder through the first regular preset whose conditions it meets.
''' </summary>
Public Class ApplicationContext
	Inherits System.Windows.Forms.ApplicationContext

#Region "Fields"
	Public Const DixelProgId As String = "DorleBex.Dixeld"
	Public Shared ConfigurationFileName As String = Path.Combine(Application.StartupPath, "Selvolia.settings")

	Private State As ApplicationState
	' The watchers raise their events on this control's thread, the thread of the timer.
	Private Invoker As New Control
	Private WithEvents InputWatcher As FileSystemWatcher
	Private WithEvents ConfigurationWatcher As FileSystemWatcher
	Private WithEvents ProcessingTimer As New System.Windows.Forms.Timer With {.Interval = 250}
	' New files and the time each is due for processing.
	Private Pending As New Dictionary(Of String, Date)
	Private TrayIcon As NotifyIcon
	Private Dixel As DorleBex._DDixeld
	Private Agent As PatientsAgent
#End Region

	Public Sub New()
		App.Configuration = ConfigurationManager.LoadConfiguration(ConfigurationFileName)
		App.PatientsMode = App.Configuration.Patients.EnablePatientsManagement
	End Sub

	''' <summary>
	''' A refused or cancelled log-in throws, so Sub Main shows the message and ends.
	''' </summary>
	Public Sub Login()
		With App.Configuration.Patients
			If .RequireAuthorization Then
				Using Dialog As New UI.Forms.Login
					If Dialog.ShowDialog <> DialogResult.OK OrElse Array.IndexOf(.Usernames, Dialog.UserName) < 0 OrElse Dialog.Password <> .Password Then
						Throw New UnauthorizedAccessException("Wrong user name or password.")
					End If
				End Using
			End If
		End With
		Start()
	End Sub

	Private Sub Start()
		Invoker.CreateControl()
		TrayIcon = New NotifyIcon With {.Icon = SystemIcons.Application, .Text = "Selvolia", .ContextMenuStrip = New ContextMenuStrip}
		If App.PatientsMode Then
			' Patients mode: the PatientsAgent and the tray item that shows its patients list.
			Agent = New PatientsAgent
			TrayIcon.ContextMenuStrip.Items.Add("Patients", Nothing, Sub() PatientsAgent.ShowPatientsList())
			PatientsAgent.ShowPatientsList()
		End If
		TrayIcon.ContextMenuStrip.Items.Add("Exit", Nothing, Sub() ExitThread())
		TrayIcon.Visible = True

		ConfigurationWatcher = New FileSystemWatcher(Path.GetDirectoryName(ConfigurationFileName), Path.GetFileName(ConfigurationFileName)) With {.SynchronizingObject = Invoker, .EnableRaisingEvents = True}
		WatchInput()
		If App.Configuration.General.OpenDixelAtStartup Then
			Dixel = CreateObject(DixelProgId)
			Dixel.OpenDriver(0, App.Configuration.General.InputFolder)
		End If
		ProcessingTimer.Start()
	End Sub

	Protected Overrides Sub ExitThreadCore()
		If App.Configuration.General.CloseDixelAtShutdown Then
			If Dixel Is Nothing Then Dixel = CreateObject(DixelProgId)
			Dixel.CloseDriver()
		End If
		ProcessingTimer.Dispose()
		InputWatcher.Dispose()
		ConfigurationWatcher.Dispose()
		TrayIcon.Dispose()
		MyBase.ExitThreadCore()
	End Sub

	''' <summary>
	''' The input folder, or the conversion folder in conversion mode. The watcher takes the folder
	''' with the system's separators (the settings end folders with a backslash).
	''' </summary>
	Private Sub WatchInput()
		Dim General As Configuration.GeneralConfiguration = App.Configuration.General
		Dim Folder As String = If(General.ConversionMode, General.ConversionFolder, General.InputFolder).Replace("\"c, Path.DirectorySeparatorChar)
		If InputWatcher IsNot Nothing Then InputWatcher.Dispose()
		Directory.CreateDirectory(Folder)
		InputWatcher = New FileSystemWatcher(Folder, General.Filter) With {.IncludeSubdirectories = General.MonitorSubFolders, .SynchronizingObject = Invoker, .EnableRaisingEvents = True}
	End Sub

	Private Sub InputWatcher_Created(ByVal sender As Object, ByVal e As FileSystemEventArgs) Handles InputWatcher.Created
		Pending(e.FullPath) = Now.AddSeconds(App.Configuration.General.ProcessingDelay)
	End Sub

	Private Sub ConfigurationWatcher_Changed(ByVal sender As Object, ByVal e As FileSystemEventArgs) Handles ConfigurationWatcher.Changed, ConfigurationWatcher.Created
		State = ApplicationState.ConfigurationChanged
	End Sub

	Private Sub ProcessingTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ProcessingTimer.Tick
		If State = ApplicationState.ConfigurationChanged Then
			' A file still being written does not load; the next tick tries again.
			Try
				App.Configuration = ConfigurationManager.LoadConfiguration(ConfigurationFileName)
			Catch
				Return
			End Try
			WatchInput()
			State = ApplicationState.Monitoring
		End If

		For Each FileName As String In Pending.Keys.ToArray
			If Pending(FileName) <= Now Then
				Pending.Remove(FileName)
				State = ApplicationState.Processing
				ProcessFile(FileName)
				State = ApplicationState.Monitoring
			End If
		Next
	End Sub

	Private Sub ProcessFile(ByVal FileName As String)
		Dim General As Configuration.GeneralConfiguration = App.Configuration.General
		Dim Input As New FileInfo(FileName)
		If Not Input.Exists Then Return

		For Each Preset As Preset In App.Configuration.Presets
			If Not Preset.IsQuickPreset AndAlso Preset.TestConditions(Input) Then
				If General.KeepInputBackupFiles Then
					File.Copy(FileName, BackupFileName(General.InputBackupFolder, Input.Name))
					TrimBackups(General.InputBackupFolder, General.InputBackupFilesCount)
				End If

				Dim OutputFolder As String = General.OutputFolder
				If General.OutputSameAsInput Then
					OutputFolder = Input.DirectoryName
				ElseIf App.Patient IsNot Nothing Then
					OutputFolder = Path.Combine(General.OutputFolder, App.Patient.PatientNumber)
				End If
				Dim OutputName As String = Path.GetFileNameWithoutExtension(FileName) & If(General.OutputFormat = ImageFormat.Jpeg, ".jpg", If(General.OutputFormat = ImageFormat.Dicom, ".dcm", ".bmp"))
				Dim OutputFileName As String = ""
				If Not General.CopyToClipboard Then
					Directory.CreateDirectory(OutputFolder)
					OutputFileName = Path.Combine(OutputFolder, OutputName)
				End If
				Dim OutputBackupFileName As String = ""
				If General.KeepOutputBackupFiles Then OutputBackupFileName = BackupFileName(General.OutputBackupFolder, OutputName)

				' The input stays when it could not be processed, or when the output took its place.
				If Preset.Apply(FileName, OutputFileName, OutputBackupFileName, General.CopyToClipboard, General.OutputFormat, General.OutputQuality, General.OutputColorDepth) _
					AndAlso Not General.KeepInputFile AndAlso OutputFileName <> FileName Then File.Delete(FileName)
				If General.KeepOutputBackupFiles Then TrimBackups(General.OutputBackupFolder, General.OutputBackupFilesCount)
				Exit For
			End If
		Next
	End Sub

	''' <summary>
	''' Backup names begin with their time, so they sort from the oldest to the newest.
	''' </summary>
	Private Shared Function BackupFileName(ByVal Folder As String, ByVal Name As String) As String
		Directory.CreateDirectory(Folder)
		Return Path.Combine(Folder, Now.ToString("yyyyMMddHHmmssfff") & "_" & Name)
	End Function

	''' <summary>
	''' Keeps the newest Count files of the folder.
	''' </summary>
	Private Shared Sub TrimBackups(ByVal Folder As String, ByVal Count As Integer)
		Dim Files() As String = Directory.GetFiles(Folder)
		Array.Sort(Files)
		For i As Integer = 0 To Files.Length - Count - 1
			File.Delete(Files(i))
		Next
	End Sub

End Class
