' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Imports System.Globalization

Namespace SJVars

    Public Class clsSettings
        Private Const DATE_FORMAT As String = "yyyy-MM-ddTHH:mm:ss"
        Private dSettings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Function sGet(sKey As String, oDefault As Object) As Object
            Dim sValue As String = Nothing
            If sKey Is Nothing OrElse Not dSettings.TryGetValue(sKey, sValue) Then Return oDefault
            If oDefault Is Nothing Then Return sValue
            Try
                Dim t As Type = oDefault.GetType()
                If t Is GetType(String) Then Return sValue
                If t Is GetType(Date) Then
                    Dim d As Date
                    If Date.TryParseExact(sValue, DATE_FORMAT, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                    If Date.TryParse(sValue, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
                    Return oDefault
                End If
                If t.IsEnum Then Return [Enum].Parse(t, sValue, True)
                Return Convert.ChangeType(sValue, t, CultureInfo.InvariantCulture)
            Catch
                Return oDefault
            End Try
        End Function

        Public Sub sSet(sKey As String, oValue As Object)
            If sKey Is Nothing Then Exit Sub
            Dim sValue As String
            If oValue Is Nothing Then
                sValue = ""
            ElseIf TypeOf oValue Is Date Then
                sValue = CDate(oValue).ToString(DATE_FORMAT, CultureInfo.InvariantCulture)
            ElseIf TypeOf oValue Is Boolean Then
                sValue = If(CBool(oValue), "True", "False")
            Else
                sValue = Convert.ToString(oValue, CultureInfo.InvariantCulture)
            End If
            dSettings(sKey) = sValue.Replace(vbCr, " ").Replace(vbLf, " ")
        End Sub

        Public Sub LoadSettings(sFile As String)
            dSettings.Clear()
            Try
                If sFile = "" OrElse Not File.Exists(sFile) Then Exit Sub
                For Each sLine As String In File.ReadAllLines(sFile, System.Text.Encoding.UTF8)
                    Dim i As Integer = sLine.IndexOf("="c)
                    If i > 0 Then dSettings(sLine.Substring(0, i).Trim()) = sLine.Substring(i + 1)
                Next
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        End Sub

        Public Sub SaveSettings(sFile As String)
            Try
                Dim sDir As String = Path.GetDirectoryName(Path.GetFullPath(sFile))
                If sDir <> "" Then Directory.CreateDirectory(sDir)
                Dim lLines As New List(Of String)
                For Each kv As KeyValuePair(Of String, String) In dSettings
                    lLines.Add(kv.Key & "=" & kv.Value)
                Next
                File.WriteAllLines(sFile, lLines, System.Text.Encoding.UTF8)
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        End Sub

        Public Sub ReadWindowSettings(sName As String, frm As Form, bFlag As Boolean)
            If frm Is Nothing Then Exit Sub
            If Not dSettings.ContainsKey(sName & "Left") OrElse Not dSettings.ContainsKey(sName & "Top") Then Exit Sub
            frm.StartPosition = FormStartPosition.Manual
            frm.Left = CInt(sGet(sName & "Left", frm.Left))
            frm.Top = CInt(sGet(sName & "Top", frm.Top))
            If frm.FormBorderStyle = FormBorderStyle.Sizable OrElse frm.FormBorderStyle = FormBorderStyle.SizableToolWindow Then
                frm.Width = CInt(sGet(sName & "Width", frm.Width))
                frm.Height = CInt(sGet(sName & "Height", frm.Height))
            End If
        End Sub

        Public Sub StoreWindowSettings(sName As String, frm As Form)
            If frm Is Nothing OrElse frm.WindowState <> FormWindowState.Normal Then Exit Sub
            sSet(sName & "Left", frm.Left)
            sSet(sName & "Top", frm.Top)
            sSet(sName & "Width", frm.Width)
            sSet(sName & "Height", frm.Height)
        End Sub
    End Class

End Namespace
