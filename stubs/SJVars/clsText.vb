' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Namespace SJVars

    Public Class clsText

        Public Function StringsEqual(sA As String, sB As String) As Boolean
            Return String.Equals(If(sA, ""), If(sB, ""), StringComparison.OrdinalIgnoreCase)
        End Function

        Public Function CRLFToSpaces(s As String) As String
            If s Is Nothing Then Return ""
            Return s.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function
    End Class

End Namespace
