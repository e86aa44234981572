' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Imports System.Diagnostics
Imports System.Reflection
Imports System.Text

Namespace SJVars

    Public Class clsFile

        Public Sub MkMissingDir(sPath As String)
            If sPath = "" Then Exit Sub
            Try
                Directory.CreateDirectory(sPath)
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
            End Try
        End Sub

        Public Sub RunFile(sPath As String)
            If sPath = "" Then Exit Sub
            ShellOpen(sPath)
        End Sub

        ' Opens a file or URL with its associated program; on Mono falls back to xdg-open.
        Friend Shared Function ShellOpen(sTarget As String) As Boolean
            Try
                Process.Start(New ProcessStartInfo(sTarget) With {.UseShellExecute = True})
                Return True
            Catch ex As Exception
                clsShared.cLog.AddAction("Process.Start failed for " & sTarget & ": " & ex.Message, MethodBase.GetCurrentMethod())
            End Try
            Try
                Process.Start(New ProcessStartInfo("xdg-open", """" & sTarget & """") With {.UseShellExecute = False})
                Return True
            Catch ex As Exception
                clsShared.cLog.AddAction("xdg-open failed for " & sTarget & ": " & ex.Message, MethodBase.GetCurrentMethod())
            End Try
            Return False
        End Function

        Public Function FileExists(sPath As String) As Boolean
            If sPath = "" Then Return False
            Return File.Exists(sPath)
        End Function

        Public Function AddSlashIfMissing(sPath As String) As String
            If sPath Is Nothing Then sPath = ""
            If sPath.EndsWith("/") OrElse sPath.EndsWith("\") Then Return sPath
            Return sPath & Path.DirectorySeparatorChar
        End Function

        Public Function RemoveSlashFromEnd(sPath As String) As String
            If sPath Is Nothing Then Return ""
            Do While sPath.Length > 1 AndAlso (sPath.EndsWith("/") OrElse sPath.EndsWith("\"))
                sPath = sPath.Substring(0, sPath.Length - 1)
            Loop
            Return sPath
        End Function

        Public Sub EraseFile(sPath As String)
            Try
                If FileExists(sPath) Then File.Delete(sPath)
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
            End Try
        End Sub

        Public Function FileDate(sPath As String) As Date
            Try
                If FileExists(sPath) Then Return File.GetLastWriteTime(sPath)
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
            End Try
            Return Date.FromOADate(0)
        End Function

        Public Sub LoadTextFile(sFile As String, ByRef sText As String, bFlag As Boolean)
            ReadTextFile(sFile, sText)
        End Sub

        Public Sub ReadTextFile(sFile As String, ByRef sText As String)
            sText = ""
            Try
                If FileExists(sFile) Then sText = File.ReadAllText(sFile, Encoding.UTF8)
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
            End Try
        End Sub

        Public Function WriteTextFile(sFile As String, sText As String, bFlag As Boolean) As Boolean
            Try
                MkMissingDir(PathOnly(sFile))
                File.WriteAllText(sFile, If(sText, ""), New UTF8Encoding(False))
                Return True
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
                Return False
            End Try
        End Function

        Public Sub AppendToTextFile(sFile As String, sLine As String, bFlag As Boolean)
            Try
                MkMissingDir(PathOnly(sFile))
                File.AppendAllText(sFile, sLine & vbCrLf, New UTF8Encoding(False))
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
            End Try
        End Sub

        Public Function FileWithoutExt(sPath As String) As String
            If sPath Is Nothing Then Return ""
            Dim iDot As Integer = sPath.LastIndexOf("."c)
            If iDot > LastSlash(sPath) Then Return sPath.Substring(0, iDot)
            Return sPath
        End Function

        Public Function FileOnly(sPath As String) As String
            If sPath Is Nothing Then Return ""
            Return sPath.Substring(LastSlash(sPath) + 1)
        End Function

        Public Function PathOnly(sPath As String) As String
            If sPath Is Nothing Then Return ""
            Dim i As Integer = LastSlash(sPath)
            If i < 0 Then Return ""
            If i = 0 Then Return sPath.Substring(0, 1)
            Return sPath.Substring(0, i)
        End Function

        Private Function LastSlash(sPath As String) As Integer
            Return sPath.LastIndexOfAny(New Char() {"/"c, "\"c})
        End Function
    End Class

End Namespace
