' Backs up and restores the program's data as zip files. BackupDataToZip packs both event
' databases, their .dat companions, the current log and the task list into a zip named after the
' weekday and a suffix. RestoreData gets a zip from clsBackup, saves the current database and
' makes a PreRestore backup under Autobackups. Only if that backup succeeds does it unpack the
' database files, clear both databases and reload everything.
Option Strict Off
Option Explicit On

Imports System.Reflection.MethodInfo
Imports SJVars.clsShared

Namespace RMPLibrary
Module modBackupRMP
	Private Const Modulename As String = "modBackupRMP"

	Public Function BackupDataToZip(ByVal ToFolder As String, ByVal ZipSuffix As String) As Boolean
        Dim sZipFilename As String
        Dim zipBackup As SJZip.clsZip

		On Error GoTo ErrNextModule

		cFile.MkMissingDir(ToFolder) 'just in case

        ' Format "ddd" gives the short weekday name, so a suffix of "Daily" made on a Monday gives
        ' "Mon Daily.zip"; the same weekday a week later erases and replaces it.
        sZipFilename = System.IO.Path.Combine(ToFolder, Format(Now, "ddd") & " " & ZipSuffix & ".zip")
        cFile.EraseFile(sZipFilename)

        zipBackup = New SJZip.clsZip
        zipBackup.Setup()
        zipBackup.ZipFilename = sZipFilename

		zipBackup.AddSingleFile(DBEvents.DBFilename)
        zipBackup.AddSingleFile(DBExpired.DBFilename)
        zipBackup.AddSingleFile(cLog.CurrentLogFilename)
        zipBackup.AddSingleFile(System.IO.Path.Combine(cSettings.sGet("Datapath", DataPath), "tasklist.xml"))

		zipBackup.AddSingleFile(cFile.FileWithoutExt(DBEvents.DBFilename) & ".dat")
        zipBackup.AddSingleFile(cFile.FileWithoutExt(DBExpired.DBFilename) & ".dat")

        ' A MakeZipFile result of 0 counts as success; any other value is logged as a failure and
        ' returns False, as does any error that prevents the result being set.
        If zipBackup.MakeZipFile() = 0 Then
            cLog.AddAction("Backup to " & sZipFilename & " complete", "", "")
            BackupDataToZip = True
        Else
            cLog.AddAction("Backup to " & sZipFilename & " failed", "", "")
            BackupDataToZip = False
        End If

ErrNextModule:
		If Err.Number <> 0 Then
			cLog.AddAction(Err, GetCurrentMethod)
			Resume Next
		End If
	End Function

    ''' <summary>
    ''' Returns True only when every step succeeds; each other path reaches End Function and returns
    ''' False. No error handler is set, so exceptions go to the caller.
    ''' </summary>
    Public Function RestoreData(ByVal FromFolder As String, ByVal ToFolder As String) As Boolean
        Dim cBackup As New Lorbeto.clsBackup(cLog)
        Dim sZipFile As String
        Dim bSuccess As Boolean
        Dim sAutoBackPath As String
        Dim zipRestore As SJZip.clsUnZip

        sZipFile = cBackup.GetRestoreFilename(FromFolder)

        ' An empty name means no backup was chosen, so nothing is changed.
        If sZipFile <> "" Then

            ' Saving first means the PreRestore zip holds the current data, including unsaved
            ' changes.
            SaveDatabase()

            sAutoBackPath = System.IO.Path.Combine(DataPath, "Autobackups")

            ' The timestamp gives each restore its own safety zip, but two restores in the same
            ' minute share a name and the later one replaces the earlier.
            bSuccess = BackupDataToZip(sAutoBackPath, "PreRestore_" & Format(Now, "yyyy-MM-dd hh.mm"))

            If bSuccess = True Then

                zipRestore = New SJZip.clsUnZip(sZipFile)

                ' Only the two database files are unpacked; the task list and log in the zip are
                ' not restored. Success rests on the events file: a backup made before any event
                ' expired holds no expired file.
                bSuccess = zipRestore.UnPack(cFile.FileOnly(DBEvents.DBFilename), ToFolder)
                zipRestore.UnPack(cFile.FileOnly(DBExpired.DBFilename), ToFolder)

                If bSuccess = True Then
                    ' Both databases are emptied in memory before LoadEverything reloads them from
                    ' the unpacked files.
                    DBEvents.Clear()
                    DBExpired.Clear()

                    LoadEverything(Nothing, False)

                    Return True
                End If
            End If
        End If

    End Function

End Module
End Namespace
