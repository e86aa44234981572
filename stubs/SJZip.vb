' Stand-in for the maker's SJZip library, written from its callers.
Imports System.IO.Compression

Namespace SJZip
    ''' <summary>Collects files and writes them, without folders, into a new zip.</summary>
    Public Class clsZip
        Private ReadOnly files As New List(Of String)

        Public Property ZipFilename As String

        Public Sub Setup()
            files.Clear()
        End Sub

        ''' <summary>Queues a file; "" or a missing file is skipped.</summary>
        Public Sub AddSingleFile(path As String)
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return
            files.Add(path)
        End Sub

        ''' <summary>Returns 0 on success, 1 on failure.</summary>
        Public Function MakeZipFile() As Integer
            Try
                Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                Using fs As New FileStream(ZipFilename, FileMode.Create, FileAccess.Write),
                      zip As New ZipArchive(fs, ZipArchiveMode.Create)
                    For Each f As String In files
                        Dim name As String = Path.GetFileName(f)
                        If Not names.Add(name) Then Continue For
                        Using src As New FileStream(f, FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
                              dst As Stream = zip.CreateEntry(name).Open()
                            src.CopyTo(dst)
                        End Using
                    Next
                End Using
                Return 0
            Catch ex As Exception
                Return 1
            End Try
        End Function
    End Class

    ''' <summary>Extracts single entries from a zip.</summary>
    Public Class clsUnZip
        Private ReadOnly zipFile As String

        Public Sub New(zipFile As String)
            Me.zipFile = zipFile
        End Sub

        ''' <summary>Extracts the named entry into folder, overwriting; False if missing or on error.</summary>
        Public Function UnPack(name As String, folder As String) As Boolean
            Try
                If Not File.Exists(zipFile) Then Return False
                Using zip As ZipArchive = System.IO.Compression.ZipFile.OpenRead(zipFile)
                    For Each entry As ZipArchiveEntry In zip.Entries
                        If String.Equals(entry.Name, name, StringComparison.OrdinalIgnoreCase) AndAlso entry.Name <> "" Then
                            Directory.CreateDirectory(folder)
                            entry.ExtractToFile(Path.Combine(folder, entry.Name), True)
                            Return True
                        End If
                    Next
                End Using
            Catch ex As Exception
            End Try
            Return False
        End Function
    End Class
End Namespace
