' Stand-in for the maker's Lorbeto library, written from its callers.
Namespace Lorbeto
    ''' <summary>Locates (and creates) the per-user settings folder.</summary>
    Public Class clsFindSettingsFolder
        ' The caller hands in its log; nothing here needs it.
        Public Sub New(log As SJVars.clsLog)
        End Sub

        ''' <summary>Returns ApplicationData\RMP3, where fileName is expected (it need not exist).</summary>
        Public Function FindSettingsFolder(fileName As String, flag As Boolean) As String
            Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "RMP3")
            If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
            Return folder
        End Function
    End Class
End Namespace
