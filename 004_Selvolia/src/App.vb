Public Module App
	Public Context As ApplicationContext
	Public Configuration As Configuration
	Public Patient As Database.PatientsRow
	Public PatientsMode As Boolean

	<STAThread()>
	Public Sub Main()
		Dim createdNew As Boolean = False
		' createdNew becomes True only if this process created the named mutex, so a second running
		' copy exits without showing anything.
		Dim mut As New System.Threading.Mutex(True, "MFI", createdNew)

		If createdNew Then
			Try
				Context = New ApplicationContext
				Context.Login()
				System.Windows.Forms.Application.Run(Context)

			Catch ex As Exception
				MsgBox(ex.ToString)
			Finally
				mut.Close()
			End Try
		End If
	End Sub

End Module

Public Class PatientInfo
	Public PatientName As String
	Public Practitioner As String
	Public ImageFolder As String
	Public BirthDate As Date?
End Class
