' Resolves the alarm sound file from settings, falling back to alarm.wav in the application folder
' when the stored path is missing.
Option Strict Off
Option Explicit On

Imports System.Reflection.MethodInfo
Imports SJVars.clsShared

Namespace RMPLibrary
Module modFunctions
	Private Const Modulename As String = "modFilenames"

    Public Function DefaultWavFile() As String
        Dim sAlarmFile As String
        Dim sTemp As String

        On Error GoTo ErrNextModule
        sAlarmFile = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "alarm.wav")
        sTemp = cSettings.sGet(modRMP2Constants.rmpWavFile, sAlarmFile)

        ' A stored path that no longer exists is replaced by the default and written back, so
        ' later calls find the default directly; the default itself is not checked.
        If cFile.FileExists(sTemp) = False Then
            sTemp = sAlarmFile
            cSettings.sSet(modRMP2Constants.rmpWavFile, sAlarmFile)
        End If

        DefaultWavFile = sTemp

' On error it logs and resumes; if the failure comes before the result is assigned, the function
' returns Nothing.
ErrNextModule:
        If Err.Number <> 0 Then
            cLog.AddAction(Err, GetCurrentMethod)
            Resume Next
        End If
    End Function

End Module
End Namespace
