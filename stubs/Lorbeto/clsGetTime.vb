' Stand-in for the maker's Lorbeto library, written from its callers.
Namespace Lorbeto
    ''' <summary>Asks the user for a time of day.</summary>
    Public Class clsGetTime
        ' The caller hands in its log; nothing here needs it.
        Public Sub New(log As SJVars.clsLog)
        End Sub

        ''' <summary>Returns today's date plus the picked time, or Nothing when cancelled.</summary>
        Public Function GetTime(start As Date, flag As Boolean, prompt As String) As Date
            Using frm As New SJVars.frmGetDate(prompt, Today.Add(start.TimeOfDay), "HH:mm")
                If frm.ShowDialog() = DialogResult.OK Then Return Today.Add(frm.dtpDate.Value.TimeOfDay)
            End Using
            Return Nothing
        End Function
    End Class

End Namespace
