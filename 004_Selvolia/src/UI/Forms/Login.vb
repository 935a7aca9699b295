Namespace UI.Forms
''' <summary>
''' Asks for the user name and password when the settings require authorization.
''' </summary>
Public Class Login
	Inherits Form

	''' <summary>
	''' Kept as fields so that UserName and Password can read them after ShowDialog returns; the
	''' labels and buttons are needed only while the constructor builds the form.
	''' </summary>
	Private UserNameBox As New TextBox With {.Location = New Point(90, 12), .Width = 160}
	Private PasswordBox As New TextBox With {.Location = New Point(90, 40), .Width = 160, .UseSystemPasswordChar = True}

	Public Sub New()
		Dim OkButton As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(94, 72)}
		Dim CancelBtn As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(175, 72)}
		Text = "Selvolia"
		FormBorderStyle = FormBorderStyle.FixedDialog
		MaximizeBox = False
		MinimizeBox = False
		StartPosition = FormStartPosition.CenterScreen
		ClientSize = New Size(262, 106)
		Controls.AddRange(New Control() {New Label With {.Text = "User name", .Location = New Point(12, 15), .AutoSize = True}, _
			New Label With {.Text = "Password", .Location = New Point(12, 43), .AutoSize = True}, UserNameBox, PasswordBox, OkButton, CancelBtn})
		' Enter clicks OK and Escape clicks Cancel, and each button's DialogResult then closes the
		' dialog with that result.
		AcceptButton = OkButton
		CancelButton = CancelBtn
	End Sub

	''' <summary>
	''' The text comes back exactly as typed, with no trimming, and the log-in check compares it
	''' case-sensitively with the listed names.
	''' </summary>
	Public ReadOnly Property UserName() As String
		Get
			Return UserNameBox.Text
		End Get
	End Property

	Public ReadOnly Property Password() As String
		Get
			Return PasswordBox.Text
		End Get
	End Property
End Class
End Namespace
