' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Imports System.Reflection

Namespace SJVars

    Public Class clsWWW

        ' Base of the update site from the "UpdateSite" setting (folder, file: or http:// URL); "" when not set.
        Private Function UpdateBase() As String
            Dim sSite As String = CStr(clsShared.cSettings.sGet("UpdateSite", "")).Trim()
            If sSite = "" Then Return ""
            Try
                If sSite.IndexOf("://") < 0 Then sSite = New Uri(Path.GetFullPath(sSite)).AbsoluteUri
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
                Return ""
            End Try
            If Not sSite.EndsWith("/") Then sSite &= "/"
            Return sSite
        End Function

        Public Function GenVersionLink(sProg As String, bBeta As Boolean) As String
            Dim sBase As String = UpdateBase()
            If sBase = "" Then Return ""
            Return sBase & sProg & If(bBeta, "Beta", "") & ".ver"
        End Function

        Public Function GenDetailsLink(sProg As String, bBeta As Boolean) As String
            Dim sBase As String = UpdateBase()
            If sBase = "" Then Return ""
            Return sBase & sProg & If(bBeta, "Beta", "") & ".html"
        End Function

        Public Sub WebSiteVisit(sUrl As String)
            If sUrl = "" Then Exit Sub
            clsFile.ShellOpen(sUrl)
        End Sub
    End Class

End Namespace
