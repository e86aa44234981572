' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Imports System.Globalization

Namespace SJVars

    Public Class clsDateSubs

        Public Function DateFormatString() As String
            Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        End Function

        Public Function ShortFormatDate(d As Date) As String
            Return d.ToString(DateFormatString(), CultureInfo.CurrentCulture)
        End Function
    End Class

End Namespace
