' Starts the application by loading settings from a file beside the executable into
' App.Configuration, handling command-line switches, applying the skin look and feel, and then
' showing the main form. This context has no main form of its own, so closing that form is what
' exits the application. The configuration must be loaded before ProcessStartupArguments runs,
' because that method reads and writes it.
Imports Selvolia.UI
#Region " Imports "

Imports Selvolia.Filters
Imports Selvolia.UI.Controls.Filters

#End Region

Namespace Global.Selvolia
Public Class ApplicationContext
    Inherits System.Windows.Forms.ApplicationContext

#Region " Variables Declaration "

    ''' <summary>
    ''' Application.StartupPath is the folder of the executable, so settings are read from and saved
    ''' beside it.
    ''' </summary>
    Public Shared ConfigurationFileName As String = Application.StartupPath & "\Selvolia.settings"

    Public DefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel

#End Region

#Region " Constructor "

    Public Sub New()
        App.Configuration = ConfigurationManager.LoadConfiguration(ConfigurationFileName)

        ProcessStartupArguments()

        System.Windows.Forms.Application.EnableVisualStyles()

        DevExpress.Skins.SkinManager.Default.RegisterAssembly(GetType(DevExpress.UserSkins.DorvaFenSkins).Assembly)

        ' Look-And-Feel
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel
        With Me.DefaultLookAndFeel.LookAndFeel
            .UseWindowsXPTheme = False
            .Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
            .SkinName = "Blue"
        End With

        UI.My.Forms.Main.Show()
        AddHandler Application.ApplicationExit, AddressOf OnApplicationExit
        ' Without this handler, closing the main form would leave the message loop running with no
        ' window.
        AddHandler UI.My.Forms.Main.FormClosed, AddressOf OnMainFormWasClosed
    End Sub

#End Region

#Region " Methods "

    Private Sub ProcessStartupArguments()
        For Each Argument As String In System.Environment.GetCommandLineArgs
            Select Case Argument.ToUpper
                ' Sets only the empty folder settings to In, Out and their Backup subfolders under
                ' the parent of the assembly folder, saves them, and ends the process without
                ' showing any form. For example, an assembly in C:\App\bin gives C:\App\In\.
                Case "-RESETFOLDERS"
                    Dim MainFolder As String = System.IO.Directory.GetParent(System.Reflection.Assembly.GetExecutingAssembly.Location).Parent.FullName
                    With App.Configuration.General
                        If String.IsNullOrEmpty(.InputFolder) Then .InputFolder = System.IO.Path.Combine(MainFolder, "In") & "\"
                        If String.IsNullOrEmpty(.OutputFolder) Then .OutputFolder = System.IO.Path.Combine(MainFolder, "Out") & "\"
                        If String.IsNullOrEmpty(.InputBackupFolder) Then .InputBackupFolder = System.IO.Path.Combine(MainFolder, "In\Backup") & "\"
                        If String.IsNullOrEmpty(.OutputBackupFolder) Then .OutputBackupFolder = System.IO.Path.Combine(MainFolder, "Out\Backup") & "\"
                    End With
                    ConfigurationManager.SaveConfiguration(App.Configuration, ConfigurationFileName)
                    End
            End Select
        Next
    End Sub

#End Region

#Region " Event Handlers "

    Private Sub OnMainFormWasClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Application.Exit()
    End Sub

    Private Sub OnApplicationExit(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
End Namespace
