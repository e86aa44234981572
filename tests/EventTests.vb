Imports System.IO.Compression
Imports System.Reflection

''' <summary>Start, the main window, events and their reminders, driven through the main window and the real dialogs.</summary>
Public Class EventTests
    Inherits DialogTest

    <Fact>
    Public Sub Start_LoadsEventsBacksUpAndShowsTodaysReminder()
        ' Events.xml is written before StartOn so that the component's startup loads it.
        Dim Folder As String = NewFolder()
        WriteDb(Folder, "Events.xml", NewEvent("100001", "Dentist", Today))
        StartOn("", Folder)
        ' ShowReminders opens the reminder windows at once; ShownReminder then picks the visible
        ' one titled TODAY!.
        Component.ShowReminders()
        ' StartOn points the log at log.txt in the data folder, so its presence shows that startup
        ' wrote to the log.
        Assert.True(File.Exists(Path.Combine(Folder, "log.txt")))
        ' The automatic backup is named after the abbreviated day name of the current date, such
        ' as "Mon Autobackup.zip" under an English culture, and must hold Events.xml.
        Using Zip As ZipArchive = ZipFile.OpenRead(Path.Combine(Folder, "Autobackups", Format(Now, "ddd") & " Autobackup.zip"))
            Assert.Contains(Zip.Entries, Function(e) e.Name = "Events.xml")
        End Using
        ' Looks the loaded event up by its IDCode.
        Assert.True(DBEvents.AllEvents.Contains("100001"))
        Assert.Contains("Dentist", ShownReminder("TODAY!").lbl_reminder.Text)
    End Sub

    <Fact>
    Public Sub MainWindow_ListsCurrentAndExpiredEvents()
        Dim Folder As String = NewFolder()
        ' The description holds a line break, which the list shows as a space ("Pay rent").
        WriteDb(Folder, "Events.xml", NewEvent("100001", "Pay" & vbCrLf & "rent", Today.AddDays(5)))
        WriteDb(Folder, "Expired.xml", NewEvent("100002", "Old", Today.AddDays(-2)))
        ' Category2=Garden names category 2, the category NewEvent gives every event, so both rows
        ' show Garden in the last column.
        StartOn("Category2=Garden", Folder)
        Dim Current As ListViewItem = Row(MainWindow(), "100001"), Old As ListViewItem = Row(MainWindow(), "100002")
        ' Columns are the short due date, days from today, description and category; the expired
        ' row shows -2 days.
        Assert.Equal({clsShared.cDateSubs.ShortFormatDate(Today.AddDays(5)), "5", "Pay rent", "Garden"}, Cells(Current))
        Assert.Equal({clsShared.cDateSubs.ShortFormatDate(Today.AddDays(-2)), "-2", "Old", "Garden"}, Cells(Old))
        ' Expired rows are told apart only by colour here: the two rows must not share a fore
        ' colour.
        Assert.NotEqual(Current.ForeColor, Old.ForeColor)
    End Sub

    ' A time just after midnight gives an alarm the evening before; a sound picked while Custom
    ' Sound is off is kept.
    <Theory>
    <InlineData(7, 45, "07:15")>
    <InlineData(0, 10, "23:40")>
    Public Sub Add_SavesEveryXDaysEventWithPickedStartTimeAndSound(ByVal Hour As Integer, ByVal Minute As Integer, ByVal AlarmAt As String)
        ' Worked case: StartDate is Today-4 and the period is 3, so the occurrences are Today-4,
        ' Today-1 and Today+2; the first on or after today, Today+2, becomes the saved DueDate.
        Dim Folder As String = StartOn()
        Dim StartDate As Date = Today.AddDays(-4)
        Dim Sound As String = Path.Combine(Folder, "ding.wav")
        ' An empty file is enough, since only its path is picked and stored.
        File.WriteAllText(Sound, "")
        AddThroughMain(Sub(f)
                           f.txtDesc.Text = "Water plants"
                           ' The tab index is set from the enum, so tab order follows
                           ' eRecurrenceType's values.
                           f.TabControl1.SelectedIndex = eRecurrenceType.RecurringDaily
                           f.txtDailyPeriod.Text = "3"
                           ' Each answer is queued before the click that opens its modal picker,
                           ' because the click does not return until the picker closes.
                           AnswerDate(StartDate)
                           ClickOn(f.lblDailyStartDate)
                           f.chkTimed.Checked = True
                           ' The time picker is given today's date plus the time; only its time
                           ' part is expected in DueTime.
                           AnswerDate(Today.Add(New TimeSpan(Hour, Minute, 0)))
                           ClickOn(f.txtTime)
                           AnswerOpenFile(Sound)
                           ClickOn(f.cmdPickWav)
                           ' Save is pressed inside the answer; AddThroughMain cancels the form
                           ' afterwards only if Save left it open.
                           f.cmdSave.PerformClick()
                       End Sub)
        ' Messages stays empty only if no message box was answered and Answer threw nothing, since
        ' AddThroughMain records exceptions there.
        Assert.Empty(Messages)
        Dim Saved As clsEvent = Stored(Folder, "Events.xml").Single()
        ' AlarmAt lies 30 minutes before the start time in both rows: 07:45 gives 07:15 and 00:10
        ' gives 23:40. All six values are compared as one array so a failure shows them together.
        Assert.Equal({"Water plants", StartDate.ToString("d"), Today.AddDays(2).ToString("d"), New TimeSpan(Hour, Minute, 0).ToString("hh\:mm"), AlarmAt, Sound},
                     {Saved.Desc, Saved.StartDate.ToString("d"), Saved.DueDate.ToString("d"), Saved.DueTime.ToString("HH:mm"), Saved.AlarmTime.ToString("HH:mm"), Saved.WavFile})
    End Sub

    <Fact>
    Public Sub Add_CancelledPickersLeaveTheFields()
        StartOn()
        Dim Before As String() = Nothing, After As String() = Nothing
        AddThroughMain(Sub(f)
                           ' Both fields are filled first so that a cancelled picker has a value
                           ' it could wrongly overwrite.
                           f.chkTimed.Checked = True
                           f.txtTime.Text = "08:15"
                           f.lblDailyStartDate.Text = clsShared.cDateSubs.ShortFormatDate(Today.AddDays(5))
                           Before = {f.txtTime.Text, f.lblDailyStartDate.Text}
                           ' AnswerDate(Nothing) presses Cancel on each picker; Before and After
                           ' must then match exactly.
                           AnswerDate(Nothing)
                           ClickOn(f.lblDailyStartDate)
                           AnswerDate(Nothing)
                           ClickOn(f.txtTime)
                           After = {f.txtTime.Text, f.lblDailyStartDate.Text}
                       End Sub)
        Assert.Empty(Messages)
        Assert.Equal(Before, After)
    End Sub

    <Theory>
    <InlineData(0, "9:30", "30", True, "Please specify a time in the range of 00:00 to 23:59")>
    <InlineData(0, "09:30", "61", True, "Maximum warning is 60 minutes")>
    <InlineData(0, "09:30", "30", False, "Please tick at least one day of the week")>
    <InlineData(1, "09:30", "30", True, "Please enter a valid day of the month")>
    Public Sub Add_RefusesBadInputAndStaysOpen(ByVal Tab As Integer, ByVal Time As String, ByVal Warning As String, ByVal Monday As Boolean, ByVal Message As String)
        Dim Folder As String = StartOn()
        Dim StayedOpen As Boolean
        AddThroughMain(Sub(f)
                           f.txtDesc.Text = "Check"
                           ' Each row trips one check: rows on tab 0 have a bad time, a warning
                           ' over 60 or no day ticked, and txtDayOfMonth is "x" in every row, yet
                           ' tab 0 rows report their other fault.
                           f.TabControl1.SelectedIndex = Tab
                           f.chkTimed.Checked = True
                           f.txtTime.Text = Time
                           f.txtMinutesWarning.Text = Warning
                           f._chkDay_1.Checked = Monday
                           f.txtDayOfMonth.Text = "x"
                           ' The box is answered with OK and its text kept in Messages for the
                           ' assert.
                           AnswerMsgBox("OK")
                           f.cmdSave.PerformClick()
                           ' Read inside the answer, before AddThroughMain's Finally cancels the
                           ' form: a refused save leaves it visible with SaveData False.
                           StayedOpen = f.Visible AndAlso Not f.SaveData
                       End Sub)
        Assert.Equal(Message, Messages.Single())
        Assert.True(StayedOpen)
        ' Nothing reaches disk: Events.xml is never created.
        Assert.False(File.Exists(Path.Combine(Folder, "Events.xml")))
    End Sub

    <Fact>
    Public Sub Edit_CancelledEditKeepsEventAndSavedExpiredEventMovesBack()
        Dim Folder As String = NewFolder()
        WriteDb(Folder, "Expired.xml", NewEvent("100002", "Old", Today.AddDays(-2)))
        StartOn("", Folder)
        Dim Main As frmMain = MainWindow()
        ' A refused save, then Cancel: the event stays as it was.
        Row(Main, "100002").Selected = True
        WhenShown(Of frmEvent)(Sub(f)
                                   f.txtDesc.Text = "Changed"
                                   f.TabControl1.SelectedIndex = eRecurrenceType.NormalMonthly
                                   f.txtDayOfMonth.Text = "x"
                                   ' AnswerMsgBox defaults to OK, which closes the refusal so that
                                   ' Abort can run.
                                   AnswerMsgBox()
                                   f.cmdSave.PerformClick()
                                   f.cmdAbort.PerformClick()
                               End Sub)
        Main.tbEdit.PerformClick()
        Assert.Equal("Please enter a valid day of the month", Messages.Single())
        ' SubItems(2) is the description column.
        Assert.Equal("Old", Row(Main, "100002").SubItems(2).Text)

        Row(Main, "100002").Selected = True
        ' Saving the expired event unchanged recalculates its date and moves it from Expired.xml
        ' to Events.xml. NewEvent's WeekDays 254 sets bits 2^1 to 2^7, every day, and the base day
        ' counts, so the new DueDate is today.
        WhenShown(Of frmEvent)(Sub(f) f.cmdSave.PerformClick())
        Main.tbEdit.PerformClick()
        Assert.Empty(Stored(Folder, "Expired.xml"))
        Dim Saved As clsEvent = Stored(Folder, "Events.xml").Single(Function(e) e.IDCode = "100002")
        Assert.Equal({"Old", Today.ToString("d")}, {Saved.Desc, Saved.DueDate.ToString("d")})
    End Sub

    <Fact>
    Public Sub Edit_OtherUsersSharedEventIsRefused()
        Dim Folder As String = NewFolder()
        ' RMPShared.ini lists Ann and Bob one per line, and Shared_Ann.xml holds Ann's shared
        ' event; the row found below shows that startup loads it.
        File.WriteAllText(Path.Combine(Folder, "RMPShared.ini"), "Ann" & vbCrLf & "Bob" & vbCrLf)
        WriteDb(Folder, "Shared_Ann.xml", NewEvent("100003", "Ann's party", Today.AddDays(3), Owner:="Ann"))
        ' Networked with Owner=Bob: the current user is Bob, so Ann's event cannot be edited.
        StartOn("Networked=True" & vbLf & "Owner=Bob", Folder)
        Dim Main As frmMain = MainWindow()
        Row(Main, "100003").Selected = True
        ' The refusal box must be answered before the click, which blocks until it closes.
        AnswerMsgBox("OK")
        Main.tbEdit.PerformClick()
        Assert.Equal("You can't edit events created by someone else.", Messages.Single())
    End Sub

    <Fact>
    Public Sub Delete_RemovesCurrentAndExpiredEvents()
        Dim Folder As String = NewFolder()
        WriteDb(Folder, "Events.xml", NewEvent("100001", "Now", Today.AddDays(1)))
        WriteDb(Folder, "Expired.xml", NewEvent("100002", "Old", Today.AddDays(-2)))
        StartOn("", Folder)
        Dim Main As frmMain = MainWindow()
        ' The same Delete button serves both lists: the current event leaves Events.xml and the
        ' expired one Expired.xml.
        For Each Id As String In {"100001", "100002"}
            Row(Main, Id).Selected = True
            Main.tbDelete.PerformClick()
        Next
        Assert.Empty(Stored(Folder, "Events.xml"))
        Assert.Empty(Stored(Folder, "Expired.xml"))
        ' The list view is emptied as well as both files.
        Assert.Empty(Main.lvEvents.Items)
    End Sub

    <Fact>
    Public Sub Delete_OtherOwnersEventNetworkedIsRefused()
        Dim Folder As String = NewFolder()
        WriteDb(Folder, "Events.xml", NewEvent("100001", "Ann's", Today.AddDays(1), Owner:="Ann"))
        ' Networked with Owner=Bob, deleting Ann's event is refused with a message naming Ann, and
        ' the file keeps its one event.
        StartOn("Networked=True" & vbLf & "Owner=Bob", Folder)
        Dim Main As frmMain = MainWindow()
        Row(Main, "100001").Selected = True
        AnswerMsgBox("OK")
        Main.tbDelete.PerformClick()
        Assert.Equal("You're not the owner of this event.  Only Ann can delete it.", Messages.Single())
        Assert.Single(Stored(Folder, "Events.xml"))
    End Sub

    ' A weekly event: current and due today, or expired ten days ago; pushing gives its next date from now on.
    <Theory>
    <InlineData("Events.xml", 0, 7)>
    <InlineData("Expired.xml", -10, 4)>
    Public Sub Push_MovesToNextOccurrence(ByVal FileName As String, ByVal DueDay As Integer, ByVal ExpectedDay As Integer)
        Dim Folder As String = NewFolder()
        ' Worked cases: due today with StartDate Today-14 gives weekly dates Today-7, Today,
        ' Today+7, and Push skips today to Today+7; due Today-10 with StartDate Today-24 gives
        ' Today-3 then Today+4, the first after today.
        Dim Weekly As clsEvent = NewEvent("100001", "Bins", Today.AddDays(DueDay), eRecurrenceType.RecurringWeekly)
        Weekly.StartDate = Today.AddDays(DueDay - 14)
        Weekly.Period = 1
        WriteDb(Folder, FileName, Weekly)
        StartOn("", Folder)
        Dim Main As frmMain = MainWindow()
        Row(Main, "100001").Selected = True
        Main.tbPush.PerformClick()
        ' In both rows nothing is left in Expired.xml: the expired event is moved back to
        ' Events.xml.
        Assert.Empty(Stored(Folder, "Expired.xml"))
        Assert.Equal(Today.AddDays(ExpectedDay), Stored(Folder, "Events.xml").Single().DueDate)
        ' The pushed event counts as current at once: Delete removes it from Events.xml.
        Row(Main, "100001").Selected = True
        Main.tbDelete.PerformClick()
        Assert.Empty(Stored(Folder, "Events.xml"))
    End Sub

    <Fact>
    Public Sub RollOver_PastOneOffExpiresAndRepeatingMovesOn()
        Dim Folder As String = NewFolder()
        ' NewEvent sets Period 2 and StartDate to the due date, Today-1, so the next step is
        ' Today+1.
        Dim Repeating As clsEvent = NewEvent("100002", "Pills", Today.AddDays(-1), eRecurrenceType.RecurringDaily)
        Repeating.Recurring = True
        ' Parcel is a one-off due yesterday (Recurring stays False) and Pills a repeating event
        ' due yesterday; both start in Events.xml.
        WriteDb(Folder, "Events.xml", NewEvent("100001", "Parcel", Today.AddDays(-1)), Repeating)
        StartOn("", Folder)
        Component.ShowReminders()
        Dim Parcel As clsEvent = Stored(Folder, "Expired.xml").Single()
        Assert.Equal("Parcel", Parcel.Desc)
        Dim Current As clsEvent = Stored(Folder, "Events.xml").Single()
        Assert.Equal({"Pills", Today.AddDays(1).ToString("d")}, {Current.Desc, Current.DueDate.ToString("d")})
        ' The moved event counts as expired at once: Delete removes it from Expired.xml.
        Dim Main As frmMain = MainWindow()
        Row(Main, Parcel.IDCode).Selected = True
        Main.tbDelete.PerformClick()
        Assert.Empty(Stored(Folder, "Expired.xml"))
    End Sub

    <Fact>
    Public Sub Reminders_ListTodayAndComingUp_MissingWavIsLogged_KeyPressDismisses()
        Dim Folder As String = NewFolder()
        Dim Dentist As clsEvent = NewEvent("100001", "Dentist", Today)
        ' PlayWav points at a file that was never created.
        Dentist.PlayWav = True
        Dentist.WavFile = Path.Combine(Folder, "gone.wav")
        WriteDb(Folder, "Events.xml", Dentist, NewEvent("100002", "Birthday", Today.AddDays(2)))
        ' NoSounds=False so the sound path is tried.
        StartOn("NoSounds=False", Folder)
        Component.ShowReminders()
        ' A sound file that is gone is logged, and the reminder still shows and beeps.
        Assert.Contains("gone.wav", File.ReadAllText(Path.Combine(Folder, "log.txt")))
        ' Dentist (due today) shows only under TODAY!, Birthday (due in 2 days, inside its 3-day
        ' warning) only under COMING UP.
        Dim Todays As frmReminder = ShownReminder("TODAY!"), Coming As frmReminder = ShownReminder("COMING UP")
        Assert.Equal({True, False, False, True}, {Todays.lbl_reminder.Text.Contains("Dentist"), Todays.lbl_reminder.Text.Contains("Birthday"),
                                                  Coming.lbl_reminder.Text.Contains("Dentist"), Coming.lbl_reminder.Text.Contains("Birthday")})
        Assert.True(Todays.Timer1.Enabled)
        ' OnKeyPress is protected, so it is invoked by reflection; a key press, here x, dismisses:
        ' the form hides, the beep timer stops and the text is cleared.
        Invoke(Todays, "OnKeyPress", New KeyPressEventArgs("x"c))
        Assert.False(Todays.Visible)
        Assert.False(Todays.Timer1.Enabled)
        Assert.Equal("", Todays.lbl_reminder.Text)
    End Sub

    ' The reminder beeps on (Timer1) only once activated, with MakeNoise, and NoSounds off.
    <Theory>
    <InlineData(False, True, True, True)>
    <InlineData(True, True, True, False)>
    <InlineData(False, False, True, False)>
    <InlineData(False, True, False, False)>
    Public Sub Reminder_BeepsOnlyWhenActivatedWithNoiseAndSoundsOn(ByVal NoSounds As Boolean, ByVal MakeNoise As Boolean, ByVal Activate As Boolean, ByVal Beeps As Boolean)
        StartOn("NoSounds=" & NoSounds)
        ' Using disposes the reminder so no beeping form outlives the row.
        Using R As New frmReminder With {.MakeNoise = MakeNoise}
            If Activate Then R.ActivateTimer()
            Assert.Equal(Beeps, R.Timer1.Enabled)
        End Using
    End Sub

    ' --- helpers ---

    Private Shared Function NewEvent(ByVal Id As String, ByVal Desc As String, ByVal Due As Date,
                                     Optional ByVal Kind As eRecurrenceType = eRecurrenceType.Daily, Optional ByVal Owner As String = "") As clsEvent
        ' Defaults: WeekDays 254 ticks every day from Monday to Sunday, StartDate equals the due
        ' date, DaysWarning 3 and category 2; an event counts as shared only when an owner is
        ' given.
        Return New clsEvent With {.IDCode = Id, .Desc = Desc, .DueDate = Due, .RecurrenceType = Kind, .WeekDays = 254,
                                  .StartDate = Due, .Period = 2, .DaysWarning = 3, .Category = 2, .Owner = Owner, .SharedEvent = Owner <> ""}
    End Function

    Private Shared Sub WriteDb(ByVal Folder As String, ByVal Name As String, ParamArray Events() As clsEvent)
        ' A data file is the XML header followed by each event's DataToXML block, concatenated in
        ' order.
        File.WriteAllText(Path.Combine(Folder, Name), clsShared.cHtml.XMLHeader & vbCrLf & String.Concat(Events.Select(Function(e) e.DataToXML())))
    End Sub

    ' The events a data file holds, read back from disk.
    Private Shared Function Stored(ByVal Folder As String, ByVal Name As String) As List(Of clsEvent)
        ' A fresh clsDbXml reads the file from disk, so the result shows what was saved rather
        ' than the component's memory. It is also used on a file never written, Expired.xml in
        ' Push's first row, where an empty list is expected.
        Dim Db As New clsDbXml
        Db.LoadDB(Path.Combine(Folder, Name))
        Return Db.AllEvents.Cast(Of clsEvent)().ToList()
    End Function

    Private Shared Function Row(ByVal Main As frmMain, ByVal Id As String) As ListViewItem
        ' Each row's Tag holds its clsEvent; Single fails if no row or several rows carry the ID.
        Return Main.lvEvents.Items.Cast(Of ListViewItem)().Single(Function(i) CType(i.Tag, clsEvent).IDCode = Id)
    End Function

    Private Shared Function Cells(ByVal Item As ListViewItem) As String()
        ' SubItems(0) is the item's own text, so the first column is included.
        Return Item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
    End Function

    Private Shared Function ShownReminder(ByVal Heading As String) As frmReminder
        ' Last picks the newest visible reminder with that heading if older ones are still open.
        Return Application.OpenForms.OfType(Of frmReminder)().Last(Function(r) r.Visible AndAlso r.Text = Heading)
    End Function

    ' Answers the next date or time picker (one form): OK with Value, or Cancel when Value is Nothing.
    Private Shared Sub AnswerDate(ByVal Value As Date?)
        WhenShown(Of frmGetDate)(Sub(d)
                                     If Value.HasValue Then d.dtpDate.Value = Value.Value
                                     Dim B As Button = If(Value.HasValue, d.cmdOK, d.cmdCancel)
                                     B.PerformClick()
                                 End Sub)
    End Sub

    Private Shared Sub ClickOn(ByVal Target As Control)
        ' OnClick runs the control's Click handlers as a mouse click would, and it returns only
        ' after any modal form it opens is closed.
        Invoke(Target, "OnClick", EventArgs.Empty)
    End Sub

    ' Clicks Add on the main window and runs Answer on the event form; an exception in Answer is
    ' kept in Messages, and a form still open afterwards is cancelled.
    Private Shared Sub AddThroughMain(ByVal Answer As Action(Of frmEvent))
        ' Finally presses Abort on a form left open, so that the tbAdd click below can return.
        WhenShown(Of frmEvent)(Sub(f)
                                   Try
                                       Answer(f)
                                   Catch ex As Exception
                                       Messages.Add(ex.ToString())
                                   Finally
                                       If f.Visible Then f.cmdAbort.PerformClick()
                                   End Try
                               End Sub)
        ' The answer is queued first; the click then shows frmEvent, and WhenShown's timer finds
        ' it while the form is open.
        MainWindow().tbAdd.PerformClick()
    End Sub

End Class
