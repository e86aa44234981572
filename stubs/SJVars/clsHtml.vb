' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Imports System.Globalization
Imports System.Net

Namespace SJVars

    Public Class clsHtml
        Private Const DATE_FORMAT As String = "yyyy-MM-ddTHH:mm:ss"

        Public ReadOnly Property XMLHeader As String
            Get
                Return "<?xml version=""1.0"" encoding=""utf-8""?>"
            End Get
        End Property

        Public Function HtmlEncode(s As String) As String
            If s Is Nothing Then Return ""
            Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
        End Function

        Public Function HtmlDecode(s As String) As String
            If s Is Nothing Then Return ""
            Return WebUtility.HtmlDecode(s)
        End Function

        Public Function EncloseString(sValue As String, sOpen As String, sClose As String) As String
            Return sOpen & HtmlEncode(sValue) & sClose
        End Function

        Public Function EncloseBool(bValue As Boolean, sOpen As String, sClose As String) As String
            Return sOpen & If(bValue, "True", "False") & sClose
        End Function

        Public Function EncloseDate(dValue As Date, sOpen As String, sClose As String) As String
            Return sOpen & dValue.ToString(DATE_FORMAT, CultureInfo.InvariantCulture) & sClose
        End Function

        Public Function EncloseInt(iValue As Integer, sTag As String) As String
            Return "<" & sTag & ">" & iValue.ToString(CultureInfo.InvariantCulture) & "</" & sTag & ">"
        End Function

        ' Text after sOpen up to sClose (or to the end when sClose is missing); "" when sOpen is not found.
        Public Function ExtractBetweenTags(sText As String, sOpen As String, sClose As String) As String
            If String.IsNullOrEmpty(sText) OrElse String.IsNullOrEmpty(sOpen) Then Return ""
            Dim iStart As Integer = sText.IndexOf(sOpen, StringComparison.OrdinalIgnoreCase)
            If iStart < 0 Then Return ""
            iStart += sOpen.Length
            Dim iEnd As Integer = -1
            If Not String.IsNullOrEmpty(sClose) Then iEnd = sText.IndexOf(sClose, iStart, StringComparison.OrdinalIgnoreCase)
            If iEnd < 0 Then Return sText.Substring(iStart)
            Return sText.Substring(iStart, iEnd - iStart)
        End Function

        Public Function ExtractString(sText As String, sOpen As String, sClose As String) As String
            Return HtmlDecode(ExtractBetweenTags(sText, sOpen, sClose))
        End Function

        Public Function ExtractBool(sText As String, sOpen As String, sClose As String) As Boolean
            Dim s As String = ExtractBetweenTags(sText, sOpen, sClose).Trim()
            Return s.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse s = "1"
        End Function

        Public Function ExtractDate(sText As String, sOpen As String, sClose As String) As Date
            Return ParseDate(ExtractBetweenTags(sText, sOpen, sClose).Trim())
        End Function

        Public Function ExtractTime(sText As String, sOpen As String, sClose As String) As Date
            Return ParseDate(ExtractBetweenTags(sText, sOpen, sClose).Trim())
        End Function

        Public Function ExtractInt(sText As String, sOpen As String, sClose As String) As Integer
            Return ToInt(ExtractBetweenTags(sText, sOpen, sClose))
        End Function

        Public Function ExtractInt(sText As String, sTag As String) As Integer
            Return ToInt(ExtractBetweenTags(sText, "<" & sTag & ">", "</" & sTag & ">"))
        End Function

        Public Sub ExtractXMLArray(sText As String, sOpen As String, sClose As String, sSeparator As String, ByRef aItems() As String)
            Dim sContent As String = ExtractBetweenTags(sText, sOpen, sClose)
            If sContent = "" OrElse String.IsNullOrEmpty(sSeparator) Then
                aItems = New String() {sContent}
            Else
                aItems = Split(sContent, sSeparator, -1, CompareMethod.Text)
            End If
        End Sub

        Private Function ParseDate(s As String) As Date
            Dim d As Date
            If s = "" Then Return Nothing
            If Date.TryParseExact(s, DATE_FORMAT, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Private Function ToInt(s As String) As Integer
            Try
                Return CInt(Val(s))
            Catch
                Return 0
            End Try
        End Function
    End Class

End Namespace
