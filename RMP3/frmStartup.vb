' Hosts the RMP3 component from a hidden startup form. On load it finds the settings folder,
' points the shared settings file, log and data path there, then starts the component and shows
' its windows. Component events come back here to save settings, check for updates and shut down.
' Update checks go through the updater form, whose messages appear on the component's status line.
' An installer the updater reports is only run when the component shuts down.
Imports SJVars
Imports SJVars.clsShared

Public Class frmStartup
    Private WithEvents RMP As RMP3lib.RMPLibrary.clsComponent
    Private WithEvents Updater As Lorbeto.frmUpdater
    Private Const ProgName As String = "RMP3"
    Private RunOnExit As String

    Private Sub frmStartup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim SettingsParent As String
        Dim cFolders As New Lorbeto.clsFindSettingsFolder(cLog)

        'this returns the settings folder to the parent folder of rmp3
        SettingsParent = cFolders.FindSettingsFolder("Rmp.ini", False)

        ' Stored in the shared module so later handlers such as RMP_SaveSettings write back to
        ' this same file.
        modShared.SettingsFile = IO.Path.Combine(SettingsParent, "Rmp.ini")

        RMP3lib.RMPLibrary.modRMP2Constants.RunningAsExe = True

        ' Failures in redirecting the log or loading settings are ignored, so startup carries on
        ' with whatever settings are available.
        Try
            clsShared.cLog.OverrideLogFilename(IO.Path.Combine(SettingsParent, "log.txt"))
        Catch ex As Exception

        End Try

        Try
            clsShared.cSettings.LoadSettings(modShared.SettingsFile)
        Catch ex As Exception

        End Try

        cLog.LogEvent("RMP3 startup", True)

        Try
            ' When no Datapath setting exists, data is kept beside the settings file in
            ' SettingsParent.
            DataPath = cSettings.sGet("Datapath", SettingsParent)
            Try
                clsShared.cFile.MkMissingDir(DataPath)
            Catch ex As Exception

            End Try
            RMP = New RMP3lib.RMPLibrary.clsComponent
            RMP.Startup(DataPath, True, SettingsFile)
            Updater = New Lorbeto.frmUpdater(cSettings, cLog, False)
            RMP.DisableMail()
            RMP.ShowReminders()
            ' A true SilentStart setting keeps the main window hidden while reminders are still
            ' shown.
            If Not cSettings.sGet("SilentStart", False) Then
                RMP.ShowMain()
            End If
            ' The timer is enabled only after the component and updater exist, because its tick
            ' uses both.
            TimerUpdate.Enabled = True

        Catch ex As Exception

            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
        ' The form stays hidden even when startup throws, remaining only as the host for the event
        ' handlers.
        Me.Visible = False
    End Sub
    Private Sub RMP_SaveSettings() Handles RMP.SaveSettings
        cSettings.SaveSettings(SettingsFile)
    End Sub
    Private Sub RMP_ShutDownRMP() Handles RMP.ShutDownRMP
        Try
            RMP.ShutDown()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
        Try

            ' RunOnExit stays empty unless Updater_InstallFile set it, so a downloaded installer
            ' is launched just before End terminates the process.
            If RunOnExit <> "" Then
                cFile.RunFile(RunOnExit)
                Lorbeto.cDelay.Delay(1)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
        End
    End Sub
    Private Sub RMP_CheckForUpdate(ByVal SuppressForm As Boolean, ByVal Beta As Boolean) Handles RMP.CheckForUpdate
        cLog.AddAction("Component is checking for update", "", "")
        Call CheckForUpdate(SuppressForm, Beta)
    End Sub
#Region "Updater"

    Private Sub TimerUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUpdate.Tick
        ' Disabled first so the automatic check runs at most once per session, whichever branch
        ' follows.
        TimerUpdate.Enabled = False
        If Updater.NoAutoCheck Then Exit Sub
        If Updater.DoCheckNow Then
            Call CheckForUpdate(True, False)
        End If

    End Sub
    Private Sub CheckForUpdate(ByVal SuppressForm As Boolean, ByVal Beta As Boolean)

        ' Auto refresh stays off until Updater_Finished turns it back on.
        RMP.DisableAutoRefresh()

        Dim VersionLink As String = cWWW.GenVersionLink(ProgName, Beta)
        Dim DetailsLink As String = cWWW.GenDetailsLink(ProgName, Beta)
        Dim UpdateFilename As String
        ' Beta and release builds use different installer names, so Beta=True downloads
        ' RMP3BetaUpd.exe.
        If Beta Then
            UpdateFilename = "RMP3BetaUpd.exe"
        Else
            UpdateFilename = "RMP3Upd.exe"
        End If

        Updater.CheckForUpdate(SuppressForm, VersionLink, DetailsLink, UpdateFilename, DataPath, My.Application.Info.Version.ToString, My.Application.Info.ProductName)
    End Sub
    Private Sub Updater_NewVersionAvailable(ByVal VersionString As String) Handles Updater.NewVersionAvailable
        RMP.ShowOnStatus(VersionString & " is available. Click here for details.")
    End Sub
    Public Sub Updater_Finished() Handles Updater.Finished
        RMP.EnableAutoRefresh()
        cLog.LogEvent("Updater has finished.", False)
    End Sub
    Public Sub Updater_Status(ByVal Message As String) Handles Updater.Status
        RMP.ShowOnStatus(Message)
    End Sub
    Public Sub Updater_InstallFile(ByVal SaveToFolder As String, ByVal UpdateFilename As String) Handles Updater.InstallFile
        ' Only records the installer path, and RMP_ShutDownRMP runs it at shutdown.
        RunOnExit = IO.Path.Combine(SaveToFolder, UpdateFilename)
    End Sub
#End Region
End Class
