' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Namespace SJVars

    Public Class clsShared
        Public Shared cLog As New clsLog
        Public Shared cSettings As New clsSettings
        Public Shared cFile As New clsFile
        Public Shared cText As New clsText
        Public Shared cHtml As New clsHtml
        Public Shared cWWW As New clsWWW
        Public Shared cFileSel As New clsFileSel
        Public Shared cFormFont As New clsFormFont
        Public Shared cDateSubs As New clsDateSubs
        Public Shared cGetDate As New clsGetDate
        Public Shared cSubs As New clsSubs
    End Class

End Namespace
