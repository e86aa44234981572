Imports SJVars.clsShared

Namespace RMPLibrary
''' <summary>
''' The library's face to the program: starts it, shows its windows and relays what the program
''' must handle (saving the settings, shutting down, checking for updates).
''' </summary>
Public Class clsComponent

    Public Event SaveSettings()
    Public Event ShutDownRMP()
    Public Event CheckForUpdate(ByVal SuppressForm As Boolean, ByVal Beta As Boolean)

    Private WithEvents fMain As frmMain

    Public Sub Startup(ByVal DataPath As String, ByVal WithSplash As Boolean, ByVal SettingsFile As String)
        StartComp(DataPath, WithSplash, SettingsFile)
        fMain = New frmMain
    End Sub

    Public Sub DisableMail()
        MailAvailable = False
    End Sub

    Public Sub ShowReminders()
        Reminder.DisplayReminders()
    End Sub

    Public Sub ShowMain()
        fMain.ShowWindow()
    End Sub

    Public Sub DisableAutoRefresh()
        fMain.tmrRefresh.Enabled = False
    End Sub

    Public Sub EnableAutoRefresh()
        fMain.tmrRefresh.Enabled = True
    End Sub

    Public Sub ShowOnStatus(ByVal Text As String)
        fMain.lblStatus.Text = Text
    End Sub

    ''' <summary>
    ''' Closes the reminder windows and the main window, keeping its place, and saves the settings
    ''' to the file that Startup was given.
    ''' </summary>
    Public Sub ShutDown()
        Reminder.Terminate()
        fMain.tmrRefresh.Enabled = False
        fMain.niTray.Visible = False
        If fMain.Visible Then cSettings.StoreWindowSettings("Main", fMain)
        fMain.Hide()
        cSettings.SaveSettings(RMPVar.SettingsFile)
    End Sub

    Private Sub fMain_SaveSettings() Handles fMain.SaveSettings
        RaiseEvent SaveSettings()
    End Sub

    Private Sub fMain_ShutDownRMP() Handles fMain.ShutDownRMP
        RaiseEvent ShutDownRMP()
    End Sub

    Private Sub fMain_CheckForUpdate(ByVal SuppressForm As Boolean, ByVal Beta As Boolean) Handles fMain.CheckForUpdate
        RaiseEvent CheckForUpdate(SuppressForm, Beta)
    End Sub

End Class
End Namespace
