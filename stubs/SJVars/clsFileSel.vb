' Stand-in for the maker's SJVars library (which can't be had), written from its callers.
Namespace SJVars

    Public Class clsFileSel

        Public Function GetPath(sStart As String, sTitle As String, bFlag As Boolean) As String
            Using dlg As New FolderBrowserDialog()
                dlg.Description = sTitle
                If sStart <> "" AndAlso Directory.Exists(sStart) Then dlg.SelectedPath = sStart
                If dlg.ShowDialog() = DialogResult.OK Then Return dlg.SelectedPath
            End Using
            Return ""
        End Function

        Public Function AskForFilename(sTitle As String, sFolder As String, sPattern As String) As String
            Using dlg As New OpenFileDialog()
                dlg.Title = sTitle
                If sPattern <> "" Then
                    dlg.Filter = sPattern & "|" & sPattern & "|All files (*.*)|*.*"
                Else
                    dlg.Filter = "All files (*.*)|*.*"
                End If
                If sFolder <> "" AndAlso Directory.Exists(sFolder) Then dlg.InitialDirectory = sFolder
                If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
            End Using
            Return ""
        End Function

        Public Function GetFile(sFolder As String) As String
            Using dlg As New OpenFileDialog()
                dlg.Filter = "All files (*.*)|*.*"
                If sFolder <> "" AndAlso Directory.Exists(sFolder) Then dlg.InitialDirectory = sFolder
                If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
            End Using
            Return ""
        End Function
    End Class

End Namespace
