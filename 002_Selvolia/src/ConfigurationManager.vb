Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Reads and writes the settings file both programs share.
''' </summary>
Public NotInheritable Class ConfigurationManager

    ''' <summary>
    ''' Gives the default settings when the file does not exist.
    ''' </summary>
    Public Shared Function LoadConfiguration(ByVal FileName As String) As Configuration
        If Not File.Exists(FileName) Then Return New Configuration

        Using Stream As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            Return DirectCast(New BinaryFormatter().Deserialize(Stream), Configuration)
        End Using
    End Function

    Public Shared Sub SaveConfiguration(ByVal Configuration As Configuration, ByVal FileName As String)
        Using Stream As New FileStream(FileName, FileMode.Create)
            Dim Formatter As New BinaryFormatter
            Formatter.Serialize(Stream, Configuration)
        End Using
    End Sub

End Class
