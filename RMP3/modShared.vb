''' <summary>
''' Shared paths set at startup and read by the startup form's handlers.
''' </summary>
Public Module modShared
    Public DataPath As String = ""
    Public SettingsFile As String = ""
End Module
