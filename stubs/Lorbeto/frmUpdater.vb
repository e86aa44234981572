' Stand-in for the maker's Lorbeto library, written from its callers.
Imports System.Net

Namespace Lorbeto
    ''' <summary>Checks a version file for a newer release and downloads its installer.</summary>
    Public Class frmUpdater
        Inherits Form

        Private ReadOnly cSettings As SJVars.clsSettings
        Private ReadOnly cLog As SJVars.clsLog

        Public Event NewVersionAvailable(VersionString As String)
        Public Event Status(Message As String)
        Public Event InstallFile(SaveToFolder As String, UpdateFilename As String)
        Public Event Finished()

        Public Sub New(settings As SJVars.clsSettings, log As SJVars.clsLog, flag As Boolean)
            cSettings = settings
            cLog = log
            Text = "Updater"
            ShowInTaskbar = False
        End Sub

        Public ReadOnly Property NoAutoCheck As Boolean
            Get
                Return CBool(cSettings.sGet("NoAutoUpdateCheck", False))
            End Get
        End Property

        Public ReadOnly Property DoCheckNow As Boolean
            Get
                Dim last As Date = CDate(cSettings.sGet("LastUpdateCheck", Date.MinValue))
                Return last.Date <> Today
            End Get
        End Property

        Public Sub CheckForUpdate(SuppressForm As Boolean, VersionLink As String, DetailsLink As String, UpdateFilename As String,
                                  SaveFolder As String, CurrentVersion As String, ProductName As String)
            Try
                cSettings.sSet("LastUpdateCheck", Today)
                If String.IsNullOrEmpty(VersionLink) Then
                    RaiseEvent Status("No update site set (UpdateSite in Rmp.ini)")
                    Return
                End If
                RaiseEvent Status("Checking for updates...")
                cLog.AddAction("Update check: " & VersionLink & " (details: " & DetailsLink & ")")
                Dim versionText As String
                Using wc As New WebClient()
                    versionText = wc.DownloadString(VersionLink)
                End Using
                Dim firstLine As String = ""
                For Each ln As String In versionText.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    If ln.Trim() <> "" Then firstLine = ln.Trim() : Exit For
                Next
                Dim newVersion As New Version(firstLine)
                If newVersion > New Version(CurrentVersion) Then
                    RaiseEvent NewVersionAvailable(ProductName & " " & newVersion.ToString())
                    If Not SuppressForm Then
                        If MsgBox(ProductName & " " & newVersion.ToString() & " is available. Download it now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Dim target As String = Path.Combine(SaveFolder, UpdateFilename)
                            Using wc As New WebClient()
                                wc.DownloadFile(New Uri(New Uri(VersionLink), UpdateFilename), target)
                            End Using
                            RaiseEvent Status("Update downloaded; it will be installed when you exit")
                            RaiseEvent InstallFile(SaveFolder, UpdateFilename)
                        End If
                    End If
                Else
                    RaiseEvent Status("You have the latest version (" & CurrentVersion & ")")
                End If
            Catch ex As Exception
                cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
                RaiseEvent Status("Update check failed: " & ex.Message)
            Finally
                RaiseEvent Finished()
            End Try
        End Sub
    End Class
End Namespace
