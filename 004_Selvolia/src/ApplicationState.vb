''' <summary>
''' Enumerates three application states, with explicit integer values zero through two.
''' </summary>
Public Enum ApplicationState
    Monitoring = 0
    Processing = 1
    ConfigurationChanged = 2
End Enum
