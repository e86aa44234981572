' Stand-in for the maker's Lorbeto library, written from its callers.
Namespace Lorbeto
    ''' <summary>Lets the user pick a backup zip to restore.</summary>
    Public Class clsBackup
        ' The caller hands in its log; nothing here needs it.
        Public Sub New(log As SJVars.clsLog)
        End Sub

        ''' <summary>Returns the chosen zip path, or "" when cancelled.</summary>
        Public Function GetRestoreFilename(folder As String) As String
            Return SJVars.clsShared.cFileSel.AskForFilename("Choose a backup to restore", folder, "*.zip")
        End Function
    End Class
End Namespace
