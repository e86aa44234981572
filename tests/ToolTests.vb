Imports System.IO.Compression
Imports System.Drawing.Printing

''' <summary>Alarms, to-do list, printing, options, sharing, backups.</summary>
Public Class ToolTests
    Inherits DialogTest

    ''' <summary>
    ''' Clicks the main window's Tasks toolbar button and returns the last visible frmTasks among
    ''' the open forms; Last throws if no tasks window became visible, so a failure shows up here
    ''' rather than later.
    ''' </summary>
    Private Shared Function TasksWindow() As frmTasks
        MainWindow().tbTasks.PerformClick()
        Return Application.OpenForms.OfType(Of frmTasks)().Last(Function(f) f.Visible)
    End Function

    ''' <summary>
    ''' The owner is read from the current settings and falls back to "Single" when none is set, so
    ''' StartOn must run first for events to belong to the intended user.
    ''' </summary>
    Private Shared Function NewEvent(ByVal Desc As String, ByVal Due As Date) As clsEvent
        Return New clsEvent With {.Desc = Desc, .DueDate = Due, .Owner = clsShared.cSettings.sGet("Owner", "Single")}
    End Function

    ''' <summary>
    ''' Sorts the descriptions so that assertions compare contents regardless of the order in which
    ''' the database returns its events.
    ''' </summary>
    Private Shared Function Descs(ByVal Db As clsDbXml) As String()
        Return Db.AllEvents.Cast(Of clsEvent).Select(Function(e) e.Desc).OrderBy(Function(s) s).ToArray
    End Function

    ''' <summary>
    ''' Returns the list box entries as text in their displayed order, which lets tests check both
    ''' contents and sorting.
    ''' </summary>
    Private Shared Function Items(ByVal Tasks As frmTasks) As String()
        Return Tasks.lst_tasks.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray
    End Function

    ' Under Mono, InputBox is a plain Form (type name "Form") with one TextBox and OK/Cancel.
    Private Shared Sub AnswerInputBox(ByVal Text As String, Optional ByVal ButtonText As String = "OK")
        ' The handler is registered before the click that opens the modal box, because
        ' PerformClick blocks until the box closes; it fills the first TextBox and presses the
        ' button whose caption matches ButtonText, so passing "Cancel" dismisses the box.
        WhenShown(Of Form)(Sub(f)
                               f.Controls.OfType(Of TextBox).First.Text = Text
                               f.Controls.OfType(Of Button).First(Function(b) b.Text = ButtonText).PerformClick()
                           End Sub, "Form")
    End Sub

    <Fact>
    Public Sub Alarm_ShowsAlarmOnceAndRunsFile_DailyAlarmAloneNextDay()
        StartOn("Owner=Ann" & vbLf & "NoSounds=True")
        ' When fewer than ten seconds of the minute remain, the test waits for the next minute
        ' first; for example, at second 55 the 11-second sleep ends at second 6, so the steps
        ' below start early in a minute.
        If Now.Second >= 50 Then Threading.Thread.Sleep(11000)
        Dim Marker As String = Path.Combine(NewFolder(), "ran")
        Dim Script As String = Path.Combine(NewFolder(), "job.sh")
        File.WriteAllText(Script, "#!/bin/sh" & vbLf & "touch '" & Marker & "'" & vbLf)
        ' Waiting for chmod to exit ensures the script is executable before any alarm can try to
        ' run it.
        Process.Start("chmod", "+x """ & Script & """").WaitForExit()
        Dim Alarm As clsEvent = NewEvent("Dentist", Today)
        Dim Exec As clsEvent = NewEvent("Nightly job", Today)
        For Each Ev As clsEvent In {Alarm, Exec}
            ' Both events are due now with no warning minutes, so a single DisplayAlarms pass
            ' should reach them.
            Ev.AlarmSet = True : Ev.AlarmTime = Now : Ev.MinutesWarning = 0
            DBEvents.StoreRecord(Ev)
        Next
        Exec.ExecFile = True : Exec.Filename = Script

        Reminder.DisplayAlarms(DBEvents)
        ' The second call checks that an alarm already shown is not added to the window again.
        Reminder.DisplayAlarms(DBEvents)

        Dim Window As frmReminder = Application.OpenForms.OfType(Of frmReminder).Last(Function(f) f.Visible AndAlso f.Text = "ALARM!")
        ' Splitting on "Dentist" gives one more piece than there are occurrences, and Skip(1)
        ' leaves one piece per occurrence; for example, "Dentist, Dentist" splits into 3 pieces,
        ' leaving 2, and Single fails.
        Assert.Single(Split(Window.lbl_reminder.Text, "Dentist").Skip(1))
        Assert.DoesNotContain("Nightly job", Window.lbl_reminder.Text)
        Assert.True(Alarm.AlarmSounded And Exec.AlarmSounded)

        ' Dismissed; made daily and due yesterday, it sounds again once the main window's refresh
        ' sees a new day, and the window shows it alone.
        Invoke(Window, "OnKeyPress", New KeyPressEventArgs("x"c))
        ' Makes the dismissed alarm recur daily, every 1 day, dated yesterday, so that a new day
        ' should move it forward to today.
        Alarm.Recurring = True : Alarm.RecurrenceType = eRecurrenceType.RecurringDaily : Alarm.Period = 1
        Alarm.StartDate = Today.AddDays(-1) : Alarm.DueDate = Today.AddDays(-1)
        Dim Main As frmMain = MainWindow()
        ' Sets the private LastReminderDay field to yesterday so the refresh tick treats today as
        ' a new day; if the field name did not match, GetField would return Nothing and SetValue
        ' would throw.
        Main.GetType.GetField("LastReminderDay", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Main, Today.AddDays(-1))
        Invoke(Main, "tmrRefresh_Tick", Nothing, EventArgs.Empty)
        Invoke(Main, "tmrRefresh_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(Today, Alarm.DueDate)
        Assert.True(Window.Visible)
        Assert.Single(Split(Window.lbl_reminder.Text, "Dentist").Skip(1))
        ' The script runs as a separate process, so the test polls every 100 ms for up to five
        ' seconds instead of checking once.
        Dim Until As Date = Now.AddSeconds(5)
        Do Until File.Exists(Marker) OrElse Now > Until
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(File.Exists(Marker), "the Run File script was not started")
    End Sub

    <Fact>
    Public Sub Tasks_AddChangeDeleteKeptInTasklistXml()
        ' StartOn returns the data folder, where the task list is kept as tasklist.xml.
        Dim Xml As String = Path.Combine(StartOn("Owner=Ann"), "tasklist.xml")
        Dim Tasks As frmTasks = TasksWindow()
        ' This second, never-shown form reloads from disk through the private LoadTasks, so each
        ' check reads the file rather than the first window's in-memory list.
        Dim Reloaded As New frmTasks

        AnswerInputBox("Buy milk")
        Tasks.cmd_add.PerformClick()
        Assert.Contains("<DETAILS>Buy milk</DETAILS>", File.ReadAllText(Xml))
        Invoke(Reloaded, "LoadTasks")
        Assert.Equal({"Buy milk"}, Items(Reloaded))

        ' Change and delete act on the selected entry, so the single task is selected before each
        ' of them.
        Tasks.lst_tasks.SelectedIndex = 0
        AnswerInputBox("Buy bread")
        Tasks.cmd_change.PerformClick()
        Invoke(Reloaded, "LoadTasks")
        Assert.Equal({"Buy bread"}, Items(Reloaded))

        Tasks.lst_tasks.SelectedIndex = 0
        Tasks.cmd_delete.PerformClick()
        Assert.Empty(Items(Tasks))
        ' Deleting the last task removes tasklist.xml entirely rather than leaving an empty file.
        Assert.False(File.Exists(Xml))
        Tasks.Cmd_exit.PerformClick()
    End Sub

    <Fact>
    Public Sub Tasks_CancelAddsNothingAndChangeOrDeleteNeedASelection()
        StartOn("Owner=Ann")
        Dim Tasks As frmTasks = TasksWindow()
        AnswerInputBox("Walk dog")
        Tasks.cmd_add.PerformClick()
        AnswerInputBox("Ignored", "Cancel")
        Tasks.cmd_add.PerformClick()
        ' With no selection, both Change and Delete must show the same prompt; each expected
        ' message box is answered before its click.
        Tasks.lst_tasks.SelectedIndex = -1
        AnswerMsgBox()
        Tasks.cmd_change.PerformClick()
        AnswerMsgBox()
        Tasks.cmd_delete.PerformClick()
        Assert.Equal({"Please select a task first", "Please select a task first"}, Messages)
        Assert.Equal({"Walk dog"}, Items(Tasks))
        Tasks.Cmd_exit.PerformClick()
    End Sub

    <Fact>
    Public Sub Tasks_OldDatFileConvertedOnce()
        Dim Folder As String = NewFolder()
        Dim Dat As String = Path.Combine(Folder, "tasklist.dat")
        ' The old format holds one task per line, CRLF-terminated, with "Walk dog" first.
        File.WriteAllText(Dat, "Walk dog" & vbCrLf & "Buy milk" & vbCrLf)
        StartOn("Owner=Ann", Folder)
        Dim Tasks As frmTasks = TasksWindow()
        ' The converted list is shown alphabetically, not in the file's order, and the .dat file
        ' is removed once it has been converted.
        Assert.Equal({"Buy milk", "Walk dog"}, Items(Tasks))
        Assert.False(File.Exists(Dat))
        Assert.Contains("<DETAILS>Walk dog</DETAILS>", File.ReadAllText(Path.Combine(Folder, "tasklist.xml")))
        Tasks.Cmd_exit.PerformClick()

        ' Once tasklist.xml exists, a tasklist.dat is no longer read.
        File.WriteAllText(Dat, "Stale" & vbCrLf)
        Dim Reloaded As New frmTasks
        Invoke(Reloaded, "LoadTasks")
        Assert.Equal({"Buy milk", "Walk dog"}, Items(Reloaded))
        Assert.True(File.Exists(Dat))
    End Sub

    <Fact>
    Public Sub Print_TaskListPrintedThroughPrintDialog()
        ' Printing needs an installed queue; this assertion fails early with setup advice instead
        ' of failing inside the print dialog.
        Assert.True(PrinterSettings.InstalledPrinters.Count > 0, "No printer installed: start cupsd and add the cups-pdf queue (README)")
        StartOn("Owner=Ann")
        Dim Tasks As frmTasks = TasksWindow()
        AnswerInputBox("Buy milk")
        Tasks.cmd_add.PerformClick()
        ' PreviewPrintController renders the pages into memory instead of sending them to the
        ' printer, and GetPreviewPageInfo then proves that at least one page was produced.
        Dim Preview As New PreviewPrintController
        Tasks.PrintDocument1.PrintController = Preview
        ' Under Mono the PrintDialog is a CommonDialog+DialogForm with OK and Cancel buttons.
        WhenShown(Of Form)(Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick(), "DialogForm")

        Tasks.cmd_print.PerformClick()

        Assert.NotEmpty(Preview.GetPreviewPageInfo())
        ' The printer chosen in the dialog is stored as TaskPrinter; the "(not stored)" default
        ' makes a missing setting fail the comparison.
        Assert.Equal(Tasks.PrintDialog1.PrinterSettings.PrinterName, clsShared.cSettings.sGet("TaskPrinter", "(not stored)"))
        Tasks.Cmd_exit.PerformClick()
    End Sub

    <Fact>
    Public Sub Options_RequireAnIdThenSaveToRmpIni()
        Dim Ini As String = Path.Combine(StartOn("Owner=Ann"), "Rmp.ini")
        Dim SharedFolder As String = NewFolder()
        Dim Saves As Integer = 0, Refused As String = ""
        ' Each SaveSettings event is counted and writes the settings to Rmp.ini, so the file holds
        ' only what the options form caused to be saved.
        AddHandler Component.SaveSettings, Sub()
                                               Saves += 1
                                               clsShared.cSettings.SaveSettings(Ini)
                                           End Sub
        WhenShown(Of frmOptions)(
            Sub(f)
                f.txtOwner.Text = ""
                AnswerMsgBox()
                f.cmdSave.PerformClick()
                ' Records "saves owner visible" after the refused save; "0 Ann True" means nothing
                ' was saved, the owner is unchanged and the form stayed open.
                Refused = Saves & " " & clsShared.cSettings.sGet("Owner", "") & " " & f.Visible
                f.txtOwner.Text = "Bob"
                f.optNetworked.Checked = True
                f.txtSharedDBPath.Text = SharedFolder
                ' A WAV path that does not exist, with sounds enabled, must produce the warning
                ' and store NoSounds=True, even though chkNoSound is unchecked.
                f.txtAlarmWav.Text = Path.Combine(SharedFolder, "missing.wav")
                f.chkNoSound.Checked = False
                AnswerMsgBox()
                f.cmdSave.PerformClick()
            End Sub)

        MainWindow().tbOptions.PerformClick()

        Assert.Equal({"You must specify a user ID", "Cannot find specified WAV file. Sounds disabled."}, Messages)
        Assert.Equal("0 Ann True", Refused)
        Assert.Equal(1, Saves)
        Dim Lines As String() = File.ReadAllLines(Ini)
        Assert.Contains("Owner=Bob", Lines)
        Assert.Contains("Networked=True", Lines)
        ' The shared path is saved with a directory separator appended.
        Assert.Contains("SharedDataPath=" & SharedFolder & Path.DirectorySeparatorChar, Lines)
        Assert.Contains("NoSounds=True", Lines)
    End Sub

    <Fact>
    Public Sub Options_SharedUserListAddRemoveReload()
        Dim SharedFolder As String = NewFolder()
        Dim UserIni As String = Path.Combine(SharedFolder, "RMPShared.ini")
        File.WriteAllText(UserIni, "Ann" & vbCrLf)
        StartOn("Owner=Bob" & vbLf & "Networked=True" & vbLf & "SharedDataPath=" & SharedFolder)
        Dim Listed As New List(Of String())
        WhenShown(Of frmOptions)(
            Sub(f)
                Dim Users = Function() f.lstUsers.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray
                ' Add User appends the current owner, Bob, to the shared list file, so the file
                ' becomes Ann, Bob.
                f.cmdAddUser.PerformClick()
                Listed.Add(File.ReadAllLines(UserIni))
                f.lstUsers.SelectedItem = "Ann"
                ' The deletion asks for confirmation, which is answered Yes before the click.
                AnswerMsgBox("Yes")
                f.cmdDel.PerformClick()
                Listed.Add(File.ReadAllLines(UserIni))
                ' The file is changed behind the form's back so that Reload must reread it; Abort
                ' then closes the form.
                File.WriteAllText(UserIni, "Bob" & vbCrLf & "Carl" & vbCrLf)
                f.cmdReload.PerformClick()
                Listed.Add(Users())
                f.cmdAbort.PerformClick()
            End Sub)

        MainWindow().tbOptions.PerformClick()

        Assert.Equal({"Ann", "Bob"}, Listed(0))
        Assert.Equal({"Bob"}, Listed(1))
        Assert.Equal({"Bob", "Carl"}, Listed(2))
    End Sub

    ' Starts as Ann in networked mode on SharedFolder, stores her events and saves.
    Private Shared Sub AnnShares(ByVal SharedFolder As String, ByVal ParamArray Events() As clsEvent)
        ' Both users are listed in RMPShared.ini before Ann starts.
        File.WriteAllText(Path.Combine(SharedFolder, "RMPShared.ini"), "Ann" & vbCrLf & "Bob" & vbCrLf)
        ' Ann names her category 2 "Work"; the shared file carries this name, not just the number.
        StartOn("Owner=Ann" & vbLf & "Networked=True" & vbLf & "SharedDataPath=" & SharedFolder & vbLf & "Category2=Work")
        For Each Ev As clsEvent In Events
            Ev.Owner = "Ann" : Ev.SharedEvent = True
            DBEvents.StoreRecord(Ev)
        Next
        ' Saving writes Ann's shared events to Shared_Ann.xml in the shared folder.
        SaveDatabase()
    End Sub

    Private Shared Sub StartAsBob(ByVal SharedFolder As String)
        ' Bob's "Work" is category 5, so a shared event is mapped to his category by name: Ann's 2
        ' becomes Bob's 5.
        StartOn("Owner=Bob" & vbLf & "Networked=True" & vbLf & "SharedDataPath=" & SharedFolder & vbLf & "Category5=Work")
    End Sub

    <Fact>
    Public Sub Sharing_AnnsSharedEventReachesBob()
        Dim SharedFolder As String = NewFolder()
        Dim Lunch As clsEvent = NewEvent("Team lunch", Today.AddDays(3))
        Lunch.Category = 2
        AnnShares(SharedFolder, Lunch)
        Dim AnnFile As String = File.ReadAllText(Path.Combine(SharedFolder, "Shared_Ann.xml"))
        Assert.Contains("Team lunch", AnnFile)
        Assert.Contains("<SharedCategoryName>Work</SharedCategoryName>", AnnFile)

        StartAsBob(SharedFolder)

        ' Single requires that exactly one event reached Bob's shared database.
        Dim Got As clsEvent = DBShared.AllEvents.Cast(Of clsEvent).Single()
        Assert.Equal("Team lunch", Got.Desc)
        Assert.True(Got.FromSharedDB)
        Assert.Equal(5, Got.Category)
        ' In the event list view, sub-item 2 holds the description and sub-item 3 holds the
        ' category name.
        Assert.Contains(MainWindow().lvEvents.Items.Cast(Of ListViewItem),
                        Function(i) i.SubItems(2).Text = "Team lunch" AndAlso i.SubItems(3).Text = "Work")

        ' When Ann's file changes, Bob's main window reloads it on its next refresh.
        Dim AnnPath As String = Path.Combine(SharedFolder, "Shared_Ann.xml")
        Dim Party As New clsEvent With {.IDCode = "777777", .Desc = "Party", .DueDate = Today.AddDays(4), .Owner = "Ann", .SharedEvent = True}
        File.AppendAllText(AnnPath, Party.DataToXML())
        ' The file's timestamp is moved a minute ahead so that it differs from the one seen when
        ' Bob loaded it, which makes the refresh reload the file.
        File.SetLastWriteTime(AnnPath, Now.AddMinutes(1))
        Invoke(MainWindow(), "tmrRefresh_Tick", Nothing, EventArgs.Empty)
        Assert.Contains(MainWindow().lvEvents.Items.Cast(Of ListViewItem), Function(i) i.SubItems(2).Text = "Party")
    End Sub

    <Fact>
    Public Sub Sharing_SpecificUsersOnlyAndChangeSeen()
        Dim SharedFolder As String = NewFolder()
        Dim ForCarl As clsEvent = NewEvent("For Carl", Today.AddDays(3))
        Dim ForBob As clsEvent = NewEvent("For Bob", Today.AddDays(3))
        Dim ForJimBob As clsEvent = NewEvent("For JimBob", Today.AddDays(3))
        ' Share lists are CRLF-terminated names; only the list containing "Bob" should reach Bob.
        ForCarl.ShareNames = "Carl" & vbCrLf
        ForBob.ShareNames = "Ann" & vbCrLf & "Bob" & vbCrLf
        ForJimBob.ShareNames = "JimBob" & vbCrLf
        For Each Ev As clsEvent In {ForCarl, ForBob, ForJimBob}
            Ev.ShareWithSpecific = True
        Next
        AnnShares(SharedFolder, ForCarl, ForBob, ForJimBob)

        StartAsBob(SharedFolder)

        ' Right after loading, the shared data counts as unchanged; moving the file time forward
        ' makes DatabaseChanged report true.
        Assert.False(DBShared.DatabaseChanged())
        File.SetLastWriteTime(Path.Combine(SharedFolder, "Shared_Ann.xml"), Now.AddMinutes(1))
        Assert.True(DBShared.DatabaseChanged())
        ' Named users are matched whole: an event shared with JimBob only is not Bob's.
        Assert.Equal({"For Bob"}, Descs(DBShared))
    End Sub

    ' Saves a "Dentist" event (and an expired one if asked), starts again so that the autobackup
    ' holds them, then replaces the events. Returns the Autobackups folder.
    Private Shared Function BackedUpThenChanged(ByVal WithExpired As Boolean) As String
        Dim Folder As String = StartOn("Owner=Ann")
        DBEvents.StoreRecord(NewEvent("Dentist", Today.AddDays(5)))
        SaveDatabase()
        If WithExpired Then
            DBExpired.StoreRecord(NewEvent("Old", Today.AddDays(-5)))
            DBExpired.SaveDB()
        End If
        ' Restarting in the same folder with empty settings makes the start-up autobackup, which
        ' holds the saved "Dentist".
        StartOn("", Folder)
        ' Replaces the events with "Changed", so a successful restore must bring "Dentist" back.
        DBEvents.Clear()
        DBEvents.StoreRecord(NewEvent("Changed", Today.AddDays(2)))
        SaveDatabase()
        Return Path.Combine(Folder, "Autobackups")
    End Function

    <Fact>
    Public Sub Backup_AutobackupAtStartRestoredAfterSafetyZip()
        Dim Backups As String = BackedUpThenChanged(True)
        ' The backup name begins with the current abbreviated weekday, for example "Mon
        ' Autobackup.zip"; that abbreviation follows the current culture.
        Dim Zip As String = Path.Combine(Backups, Format(Now, "ddd") & " Autobackup.zip")
        Using Archive As ZipArchive = ZipFile.OpenRead(Zip)
            Assert.Contains(Archive.Entries, Function(e) e.Name = "Events.xml")
        End Using
        AnswerOpenFile(Zip)

        MainWindow().tbRestore.PerformClick()

        ' Before restoring, a PreRestore zip of the current data is written to the backups folder.
        Assert.NotEmpty(Directory.GetFiles(Backups, "*PreRestore_*.zip"))
        Assert.Equal({"Dentist"}, Descs(DBEvents))
        Assert.Contains(MainWindow().lvEvents.Items.Cast(Of ListViewItem), Function(i) i.SubItems(2).Text = "Dentist")
    End Sub

    <Fact>
    Public Sub Backup_RestoreWithoutExpiredEventsReloadsEvents()
        ' A user who never had an expired event has no Expired.xml, so the zip holds Events.xml only.
        Dim Backups As String = BackedUpThenChanged(False)
        ' The zip holds only Events.xml here, so the restore must succeed without an
        ' expired-events file.
        AnswerOpenFile(Path.Combine(Backups, Format(Now, "ddd") & " Autobackup.zip"))

        MainWindow().tbRestore.PerformClick()

        Assert.Equal({"Dentist"}, Descs(DBEvents))
    End Sub

End Class
