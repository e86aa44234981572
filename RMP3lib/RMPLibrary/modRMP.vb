' Starts the component and loads its event data into module-wide state. StartComp records the
' runtime path and settings file, then RunMain logs startup, optionally shows a splash, and writes
' the owner and data path into settings. RunMain then loads categories, builds the events and
' expired file paths, and creates the three clsDbXml objects. LoadEverything fills those objects,
' and a zip autobackup follows. LoadEverything relies on RunMain having created the databases and
' set the file paths.
Imports System.IO
Imports SJVars
Imports RMP3lib.RMPLibrary

Namespace RMPLibrary
Module modRMP
    Const Modulename As String = "modRMP"

    ''' <summary>
    ''' Set True in both branches of RunMain, so it only records that startup reached that point.
    ''' </summary>
    Public Initialised As Boolean
    Public DBEvents As clsDbXml
    Public Categories As New clsCategories
    Public DBShared As clsDbXml
    Public DBExpired As clsDbXml
    ''' <summary>
    ''' Assigned by StartComp; serves as the fallback for the Datapath and SharedDatapath settings
    ''' and as the parent of the Autobackups folder.
    ''' </summary>
    Public DataPath As String = ""
    Public RegName As String = ""
    Public RegSerial As String = ""
    Public Registered As Boolean = False

    Public Sub StartComp(ByVal RuntimePath As String, ByVal WithSplash As Boolean, ByVal strSettingsFile As String)

        DataPath = RuntimePath
        ' The settings file is assigned before RunMain, because every sGet and sSet there reads
        ' it.
        RMPVar.SettingsFile = strSettingsFile
        RunMain(WithSplash)

    End Sub

    Public Sub OverrideSettingsFile(ByVal strNewSettingsFile As String)
        ' Only redirects later settings reads; data already loaded by RunMain is not reloaded.
        RMPVar.SettingsFile = strNewSettingsFile
    End Sub

    Private Sub RunMain(ByVal WithSplash As Boolean)
        ' With Resume Next in the handler, a failing step is logged and startup continues at the
        ' following statement instead of stopping.
        On Error GoTo errorhandler
        ' Created even when WithSplash is False, which keeps the Dispose at the end valid on every
        ' path.
        Dim oSplash As New Lorbeto.frmSplash(My.Resources.RMP3_Splash())

        clsShared.cLog.AddAction("RMP3 component startup")
        If WithSplash Then
            ' SilentStart keeps the form hidden, but its status text is still updated below.
            If (Not clsShared.cSettings.sGet("SilentStart", False)) Then
                oSplash.Show()
                Lorbeto.cDelay.DoEvents()
            End If
            oSplash.lblStatus.Text = "Initialising"
            Lorbeto.cDelay.DoEvents()
        End If

        clsShared.cLog.AddAction("Loading category names")

        ' If this is the first time it runs,
        If clsShared.cSettings.sGet("Owner", "Not Set") = "Not Set" Then
            ' force single user mode
            clsShared.cLog.AddAction("Forcing single user mode")
            clsShared.cSettings.sSet("Owner", "Single")

            ' Written on every start, in both branches, so the stored Datapath always follows the
            ' current runtime path.
            clsShared.cSettings.sSet("DataPath", DataPath)

            Initialised = True

        Else
            clsShared.cLog.AddAction("Not forcing single user mode")
            clsShared.cSettings.sSet("DataPath", DataPath)
            Initialised = True
        End If
        Categories.LoadCategories()
        Dim ok As Boolean
        If Not clsShared.cSettings.sGet("Owner", "Not Set") = "Not Set" Then
            ' An Owner of "Smith" gives "Shared_Smith.xml"; a first run gives "Shared_Single.xml".
            SharedFileNoPath = "Shared_" & clsShared.cSettings.sGet("Owner", "Single") & ".xml"
            clsShared.cLog.AddAction("Shared DB file: " & SharedFileNoPath)

            DBFilename = Path.Combine(clsShared.cSettings.sGet("Datapath", DataPath), "Events.xml")
            ' 10/03 Added expired file
            ExpiredFilename = Path.Combine(clsShared.cSettings.sGet("Datapath", DataPath), "Expired.xml")
            clsShared.cLog.AddAction("DB file: " & DBFilename)
            clsShared.cLog.AddAction("Expired DB file: " & ExpiredFilename)

            ' Fresh objects on each run; LoadEverything needs all three to exist before it is
            ' called.
            DBEvents = New clsDbXml
            DBShared = New clsDbXml
            DBExpired = New clsDbXml

            LoadEverything(oSplash, WithSplash)

            ' 01/04 Autobackup code added
            Dim AutobackupsPath As String = Path.Combine(DataPath, "Autobackups")
            ' Zips the data into DataPath\Autobackups; a failed backup is not logged.
            ok = BackupDataToZip(AutobackupsPath, "Autobackup")
            If ok Then
                clsShared.cLog.AddAction("Data automatically zipped to Autobackups folder in " & DataPath)
            End If
        End If
        If WithSplash Then
            oSplash.Hide()
            Lorbeto.cDelay.DoEvents()
        End If
        ' Reached on every path, whether or not the splash was shown.
        oSplash.Dispose()

        Exit Sub
errorhandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' The splash is touched only when WithSplash is True. Each database's type flag is set before
    ''' its load call.
    ''' </summary>
    Public Sub LoadEverything(ByRef Splash As Lorbeto.frmSplash, ByVal WithSplash As Boolean)

        If WithSplash Then
            Splash.lblStatus.Text = "Loading local events"
            Lorbeto.cDelay.DoEvents()
        End If

        DBEvents.IsEventsDB = True
        DBEvents.LoadDB(DBFilename, False, False)

        clsShared.cLog.AddAction("Local events loaded")

        If WithSplash Then
            Splash.lblStatus.Text = "Loading expired events"
            Lorbeto.cDelay.DoEvents()
        End If

        DBExpired.IsExpiredDB = True
        DBExpired.LoadDB(ExpiredFilename, False, False)
        clsShared.cLog.AddAction("Expired events loaded")

        ' When not networked, DBShared stays as the empty object RunMain created.
        If clsShared.cSettings.sGet("Networked", False) Then
            If WithSplash Then
                Splash.lblStatus.Text = "Loading shared events"
                Lorbeto.cDelay.DoEvents()
            End If

            ' LoadMultiple reads RMPShared.ini from SharedDatapath, falling back to DataPath.
            DBShared.IsSharedDB = True
            '10/03 Split Shared data into two files.  One for the ini file containing filenames and each users surname; the other
            ' one containing one shared file with details of expiry and main information
            DBShared.LoadMultiple(Path.Combine(clsShared.cSettings.sGet("SharedDatapath", DataPath), "RMPShared.ini"))
            clsShared.cLog.AddAction("Shared events loaded")
        End If
    End Sub
    Public Sub EndProgram()
    End Sub

End Module
End Namespace
