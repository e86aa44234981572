Imports System.Reflection

''' <summary>The update check and exit of the program itself, RMP3.frmStartup.</summary>
Public Class ProgramTests
    Inherits DialogTest

    ''' <summary>
    ''' Non-public instance members, for the private properties, field and methods of frmStartup
    ''' used below.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Private Shared Function MainStatus() As String
        Return MainWindow().lblStatus.Text
    End Function

    ' An update site folder whose RMP3.ver names Version, with an installer beside it.
    Private Shared Function UpdateSite(ByVal Version As String) As String
        ' A plain folder works as the site: the update code turns a path without :// into a file:
        ' URL and reads RMP3.ver from it.
        Dim Site As String = NewFolder()
        File.WriteAllText(Path.Combine(Site, "RMP3.ver"), Version & vbCrLf)
        ' The installer's bytes are arbitrary; the download is checked by comparing them.
        File.WriteAllBytes(Path.Combine(Site, "RMP3Upd.exe"), {77, 90, 1, 2})
        Return Site
    End Function

    ' frmStartup as frmStartup_Load leaves it, on a started component: its WithEvents properties
    ' are set so that their handlers are joined.
    Private Shared Function Startup(ByVal Site As String) As Global.RMP3.frmStartup
        ' DataPath is set to the new data folder, where the download is expected to land.
        Global.RMP3.modShared.DataPath = StartOn("Owner=Ann" & vbLf & "UpdateSite=" & Site)
        Dim Program As New Global.RMP3.frmStartup
        Program.GetType.GetProperty("RMP", Hidden).SetValue(Program, Component)
        Program.GetType.GetProperty("Updater", Hidden).SetValue(Program, New Lorbeto.frmUpdater(clsShared.cSettings, clsShared.cLog, False))
        Return Program
    End Function

    <Fact>
    Public Sub Update_NewerVersionDownloadedToRunAtExit()
        Dim Program As Global.RMP3.frmStartup = Startup(UpdateSite("99.0.0.0"))
        ' Answering Yes to the offer starts the download.
        AnswerMsgBox("Yes")

        ' CheckForUpdate is private and is called directly with both flags False.
        Invoke(Program, "CheckForUpdate", False, False)

        Dim Installer As String = Path.Combine(Global.RMP3.modShared.DataPath, "RMP3Upd.exe")
        Assert.EndsWith("99.0.0.0 is available. Download it now?", Messages.Single)
        Assert.Equal({77, 90, 1, 2}, File.ReadAllBytes(Installer).Select(Function(b) CInt(b)))
        ' The private field RunOnExit ends up holding the path of the downloaded installer.
        Assert.Equal(Installer, Program.GetType.GetField("RunOnExit", Hidden).GetValue(Program))
        Assert.StartsWith("Update downloaded", MainStatus())
    End Sub

    <Fact>
    Public Sub Update_AutoCheckNewsOnStatusLineOncePerDay()
        Dim Program As Global.RMP3.frmStartup = Startup(UpdateSite("99.0.0.0"))
        ' LastUpdateCheck is yesterday, so the timer's check is due; it reports on the status line
        ' without a message box and stops the timer.
        clsShared.cSettings.sSet("LastUpdateCheck", Today.AddDays(-1))

        Invoke(Program, "TimerUpdate_Tick", Nothing, EventArgs.Empty)
        Assert.EndsWith("99.0.0.0 is available. Click here for details.", MainStatus())
        Assert.False(Program.TimerUpdate.Enabled)

        ' Checked today: the next automatic check does nothing.
        Component.ShowOnStatus("idle")
        ' The first tick recorded today's check, so the second leaves the status text and opens no
        ' box.
        Invoke(Program, "TimerUpdate_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("idle", MainStatus())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Update_LatestVersionAndNoSiteSaidOnStatusLine()
        Dim Program As Global.RMP3.frmStartup = Startup(UpdateSite("1.0.0.0"))
        Invoke(Program, "CheckForUpdate", False, False)
        Assert.StartsWith("You have the latest version", MainStatus())

        ' An empty UpdateSite makes UpdateBase return an empty string, so no version link is
        ' built.
        clsShared.cSettings.sSet("UpdateSite", "")
        Invoke(Program, "CheckForUpdate", False, False)
        Assert.StartsWith("No update site set", MainStatus())
    End Sub

    <Fact>
    Public Sub Exit_ShutDownClosesRemindersAndSavesSettingsAndPlace()
        Dim Ini As String = Path.Combine(StartOn("Owner=Ann" & vbLf & "NoSounds=True"), "Rmp.ini")
        ' A record stored straight into DBEvents, due today, gives a TODAY! window for ShutDown to
        ' close.
        DBEvents.StoreRecord(New clsEvent With {.Desc = "Dentist", .DueDate = Today, .Owner = "Ann"})
        Component.ShowReminders()
        MainWindow().Left = 123
        Assert.Contains(Application.OpenForms.OfType(Of frmReminder), Function(f) f.Visible AndAlso f.Text = "TODAY!")
        ' ExitMarker is set only in memory, so finding it in Rmp.ini shows that ShutDown wrote the
        ' settings; MainLeft=123 likewise shows the window place saved.
        clsShared.cSettings.sSet("ExitMarker", "42")

        Component.ShutDown()

        Assert.DoesNotContain(Application.OpenForms.OfType(Of Form), Function(f) f.Visible AndAlso (TypeOf f Is frmReminder OrElse TypeOf f Is frmMain))
        ' SettingsFile still names the Rmp.ini that StartOn gave.
        Assert.Equal(Ini, RMPVar.SettingsFile)
        Assert.Contains("ExitMarker=42", File.ReadAllLines(Ini))
        Assert.Contains("MainLeft=123", File.ReadAllLines(Ini))
    End Sub

End Class
