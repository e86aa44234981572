' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Imports System.Reflection

Namespace SJVars

    Public Class clsLog
        Private sLogFile As String = Path.Combine(Path.GetTempPath(), "RMP3log.txt")

        Public ReadOnly Property CurrentLogFilename As String
            Get
                Return sLogFile
            End Get
        End Property

        Public Sub OverrideLogFilename(sPath As String)
            If sPath <> "" Then sLogFile = sPath
        End Sub

        Public Sub AddAction(sText As String)
            WriteLine(sText)
        End Sub

        Public Sub AddAction(sText As String, s2 As String, s3 As String)
            WriteLine(Trim(sText & " " & s2 & " " & s3))
        End Sub

        Public Sub AddAction(sText As String, oMethod As MethodBase)
            WriteLine(MethodName(oMethod) & sText)
        End Sub

        Public Sub AddAction(ex As Exception, oMethod As MethodBase)
            If ex Is Nothing Then
                WriteLine(MethodName(oMethod) & "Error: (no exception)")
            Else
                WriteLine(MethodName(oMethod) & "Error: " & ex.GetType().Name & ": " & ex.Message)
            End If
        End Sub

        Public Sub AddAction(oErr As ErrObject, oMethod As MethodBase)
            If oErr Is Nothing Then
                WriteLine(MethodName(oMethod) & "Error: (none)")
            Else
                WriteLine(MethodName(oMethod) & "Error " & oErr.Number & ": " & oErr.Description)
            End If
        End Sub

        Public Sub LogEvent(sText As String, bFlag As Boolean)
            WriteLine(sText)
        End Sub

        Private Function MethodName(oMethod As MethodBase) As String
            If oMethod Is Nothing Then Return ""
            Dim sClass As String = ""
            If oMethod.DeclaringType IsNot Nothing Then sClass = oMethod.DeclaringType.Name & "."
            Return sClass & oMethod.Name & ": "
        End Function

        Private Sub WriteLine(sText As String)
            Try
                Dim sDir As String = Path.GetDirectoryName(sLogFile)
                If sDir <> "" Then Directory.CreateDirectory(sDir)
                File.AppendAllText(sLogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & sText & vbCrLf, System.Text.Encoding.UTF8)
            Catch
            End Try
        End Sub
    End Class

End Namespace
