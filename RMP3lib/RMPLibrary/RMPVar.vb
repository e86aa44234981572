' Holds one settings file path, visible anywhere in the assembly and empty until assigned.
Option Strict Off
Option Explicit On
Namespace RMPLibrary
    Friend Module RMPVar
        Public SettingsFile As String = ""

    End Module
End Namespace
