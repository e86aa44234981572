' Starts the component: it records the data path, makes sure an owner is set, loads the
' categories, then the local, expired and, when networked, shared event databases, and finally
' zips the data into an autobackup. StartComp stores the runtime path in DataPath and hands off to
' RunMain. RunMain fills the module-level databases DBEvents, DBExpired and DBShared, which the
' event routines in modRMPSubs read and save, so it has to run before them. A splash form reports
' progress when requested.
Imports LorreNex.clsShared

Module modRMP
    Private Const Modulename As String = "modRMP"

    ''' <summary>
    ''' Loaded once in RunMain, then indexed by category number to get a name when events are copied
    ''' to the shared file.
    ''' </summary>
    Public Categories As New clsCategories
    Public Initialised As Boolean
    Public DBEvents As clsDbXml
    Public DBShared As clsDbXml
    Public DBExpired As clsDbXml

    '----------------------
    '- Program
    '----------------------
    Public DataPath As String = ""
    Public RegName As String = ""
    Public RegSerial As String = ""
    Public Registered As Boolean = False
    Public Sub StartComp(ByVal RuntimePath As String, ByVal WithSplash As Boolean)
        DataPath = RuntimePath
        RunMain(WithSplash)
    End Sub
    Private Sub RunMain(ByVal WithSplash As Boolean)

        ' Any failing statement is logged and skipped by Resume Next, so startup carries on past a
        ' failed load or backup rather than stopping.
        On Error GoTo ErrorHandler

        Dim frmSplash As Lorbeto.frmSplash
        Dim fn As String

        ' The form is always created and always disposed at the end; with SilentStart set it still
        ' gets status text but is never shown.
        frmSplash = New Lorbeto.frmSplash(My.Resources.RMP3_Splash)

        cLog.AddAction("RMP3 component startup", "", "")

        If WithSplash Then
            If Not cSettings.sGet("SilentStart", False) Then
                frmSplash.Show()
                cDelay.DoEvents()
            End If
            frmSplash.lblStatus.Text = "Initialising"
            cDelay.DoEvents()
        End If

        'Load the category names from ini and make them available via an array
        cLog.AddAction("Loading category names", "", "")

        ' With no owner configured the component runs as the single user "Single"; both branches
        ' record DataPath in the settings.
        If cSettings.sGet("Owner", "Not Set") = "Not Set" Then
            cLog.AddAction("Forcing single user mode", "", "")
            cSettings.sSet("Owner", "Single")
            cSettings.sSet("DataPath", DataPath)
            Initialised = True
        Else
            cLog.AddAction("Not forcing single user mode", "", "")
            cSettings.sSet("DataPath", DataPath)
            Initialised = True
        End If

        Categories.LoadCategories()

        ' The shared file name depends on the owner, so owner Single gives Shared_Single.xml;
        ' CopyToShared builds its path from this name.
        If cSettings.sGet("Owner", "Not Set") <> "Not Set" Then
            SharedFileNoPath = "Shared_" & cSettings.sGet("Owner", "Single") & ".xml"
            cLog.AddAction("Shared DB file: " & SharedFileNoPath, "", "")

            'Load the events database
            DBFilename = IO.Path.Combine(cSettings.sGet("Datapath", DataPath), "Events.xml")
            fn = IO.Path.Combine(cSettings.sGet("Datapath", DataPath), "Expired.xml")

            cLog.AddAction("DB file: " & DBFilename, "", "")
            cLog.AddAction("Expired DB file: " & fn, "", "")

            DBEvents = New clsDbXml
            DBShared = New clsDbXml()
            DBExpired = New clsDbXml()

            If WithSplash Then
                frmSplash.lblStatus.Text = "Loading local events"
                cDelay.DoEvents()
            End If
            DBEvents.IsEventsDB = True
            DBEvents.LoadDB(DBFilename, False, False)
            cLog.AddAction("Local events loaded", "", "")

            If WithSplash Then
                frmSplash.lblStatus.Text = "Loading expired events"
                cDelay.DoEvents()
            End If
            DBExpired.IsExpiredDB = True
            DBExpired.LoadDB(fn, False, False)
            cLog.AddAction("Expired events loaded", "", "")

            ' Shared events are read only in networked mode, through the RMPShared.ini file in the
            ' shared data path.
            If cSettings.sGet("Networked", False) Then
                If WithSplash Then
                    frmSplash.lblStatus.Text = "Loading shared events"
                    cDelay.DoEvents()
                End If
                DBShared.IsSharedDB = True
                DBShared.LoadMultiple(IO.Path.Combine(cSettings.sGet("SharedDatapath", DataPath), "RMPShared.ini"))
                cLog.AddAction("Shared events loaded", "", "")
            End If

            'Zip up the data
            Dim res As Boolean
            Dim AutoBackupPath As String = IO.Path.Combine(DataPath, "Autobackups")
            ' A failed backup only skips the log line.
            res = BackupDataToZip(AutoBackupPath, "Autobackup")
            If res Then
                cLog.AddAction("Data automatically zipped to Autobackups folder in " & DataPath, "", "")
            End If
        End If

        If WithSplash Then
            frmSplash.Hide()
            cDelay.DoEvents()
        End If
        frmSplash.Dispose()

        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    Public Sub EndProgram()

    End Sub


End Module
