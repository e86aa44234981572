Imports System.IO
Imports SJVars.clsShared

Namespace RMPLibrary
''' <summary>
''' The main window: lists the current, expired and other users' shared events, and offers the
''' commands on its toolbar. Closing it only hides it; the tray icon brings it back.
''' </summary>
Friend Class frmMain

    ''' <summary>
    ''' Raised from the toolbar and options dialog; clsComponent re-raises them for the program.
    ''' </summary>
    Public Event SaveSettings()
    Public Event ShutDownRMP()
    Public Event CheckForUpdate(ByVal SuppressForm As Boolean, ByVal Beta As Boolean)

    ''' <summary>
    ''' Created once with the window; frmTasks cancels every close and only hides, so this instance
    ''' is shown again each time.
    ''' </summary>
    Private fTasks As New frmTasks
    ' The day the reminders were last shown; a new day shows them again.
    Private LastReminderDay As Date = TodaysDate()

    ''' <summary>
    ''' Restoring WindowState brings back a minimized window; Activate gives it focus. Used by the
    ''' tray icon and clsComponent.ShowMain.
    ''' </summary>
    Public Sub ShowWindow()
        Show()
        WindowState = FormWindowState.Normal
        Activate()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = MainWindowTitle
        Icon = My.Resources.RMP_Main_ICO
        ' Restores the "Main" placement stored by FormClosing and clsComponent.ShutDown before the
        ' list is filled.
        cSettings.ReadWindowSettings("Main", Me, True)
        RefreshList()
    End Sub

    ''' <summary>
    ''' Rebuilt from scratch each time: current events, then expired, then shared events only when
    ''' the networked setting is on.
    ''' </summary>
    Public Sub RefreshList()
        lvEvents.Items.Clear()
        AddToList(DBEvents)
        AddToList(DBExpired)
        If cSettings.sGet(rmpNetworked, False) Then AddToList(DBShared)
    End Sub

    Private Sub AddToList(ByVal Events As clsDbXml)
        ' A store that is Nothing adds no rows.
        If Events Is Nothing Then Exit Sub
        For Each ThisEvent As clsEvent In Events.AllEvents
            Dim Item As ListViewItem = lvEvents.Items.Add(cDateSubs.ShortFormatDate(ThisEvent.DueDate))
            Item.SubItems.Add(ThisEvent.DaysLeft.ToString)
            Item.SubItems.Add(ThisEvent.DescSingleLine)
            Item.SubItems.Add(Categories(ThisEvent.Category))
            ' The Tag keeps the event itself, so SelectedEvent can return it without a lookup.
            Item.Tag = ThisEvent
            If ThisEvent.ExpiredEvent Then Item.ForeColor = Color.Gray
            ' Set after the gray, so an expired shared event shows blue.
            If ThisEvent.FromSharedDB Then Item.ForeColor = Color.Blue
        Next
    End Sub

    ''' <summary>
    ''' Returns the first selected row's event, or Nothing after a message; every caller exits on
    ''' Nothing.
    ''' </summary>
    Private Function SelectedEvent() As clsEvent
        If lvEvents.SelectedItems.Count = 0 Then
            MsgBox("Please select an event first")
            Return Nothing
        End If
        Return lvEvents.SelectedItems(0).Tag
    End Function

    Private Sub tbAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAdd.Click
        ' The list is rebuilt only when AddEvent returns True.
        If AddEvent() Then RefreshList()
    End Sub

    Private Sub tbEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEdit.Click, lvEvents.DoubleClick
        Dim ThisEvent As clsEvent = SelectedEvent()
        If ThisEvent Is Nothing Then Exit Sub
        EditEvent(ThisEvent.IDCode, ThisEvent.ExpiredEvent, False)
        ' A cancelled edit may have changed the stored event: read the events back from their files.
        ReloadEvents()
    End Sub

    Private Sub tbDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDelete.Click
        Dim ThisEvent As clsEvent = SelectedEvent()
        If ThisEvent Is Nothing Then Exit Sub
        If ThisEvent.ExpiredEvent Then
            DeleteExpiredEvent(ThisEvent.IDCode, True)
        ElseIf ThisEvent.FromSharedDB Then
            ' Another user's event: DeleteEvent refuses it, as only its owner may delete it.
            DBShared.DeleteEvent(ThisEvent.IDCode, False)
        Else
            ' Only the user's own events are saved straight after deletion.
            DBEvents.DeleteEvent(ThisEvent.IDCode, False)
            SaveDatabase()
        End If
        RefreshList()
    End Sub

    Private Sub tbPush_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPush.Click
        Dim ThisEvent As clsEvent = SelectedEvent()
        If ThisEvent Is Nothing Then Exit Sub
        PushEvent(ThisEvent.IDCode, ThisEvent.ExpiredEvent)
        RefreshList()
    End Sub

    Private Sub tbTasks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTasks.Click
        fTasks.Show()
        fTasks.BringToFront()
    End Sub

    Private Sub tbOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOptions.Click
        Dim fOptions As New frmOptions
        AddHandler fOptions.SaveSettings, AddressOf Options_SaveSettings
        ' Settings saved from the dialog reach clsComponent through Options_SaveSettings. The
        ' events are reloaded unless the dialog set Abort.
        fOptions.ShowDialog()
        If Not fOptions.Abort Then ReloadEvents()
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        fOptions.Dispose()
    End Sub

    Private Sub Options_SaveSettings()
        RaiseEvent SaveSettings()
    End Sub

    Private Sub ReloadEvents()
        ' Reloads the stores, then rebuilds the rows; used after edits, options and the Refresh
        ' button.
        LoadEverything(Nothing, False)
        RefreshList()
    End Sub

    Private Sub tbRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRefresh.Click
        ReloadEvents()
    End Sub

    Private Sub tbRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRestore.Click
        ' Restores from the Autobackups folder under DataPath into the folder holding DBFilename;
        ' the rows are rebuilt only on success.
        If RestoreData(Path.Combine(DataPath, "Autobackups"), cFile.PathOnly(DBFilename)) Then RefreshList()
    End Sub

    ''' <summary>
    ''' Clicking the status label also checks for a stable update, with the form shown.
    ''' </summary>
    Private Sub tbUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbUpdate.Click, lblStatus.Click
        RaiseEvent CheckForUpdate(False, False)
    End Sub

    Private Sub tbBeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbBeta.Click
        RaiseEvent CheckForUpdate(False, True)
    End Sub

    Private Sub tbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbExit.Click
        ' Only asks the program to shut down; the shutdown itself runs in clsComponent.ShutDown.
        RaiseEvent ShutDownRMP()
    End Sub

    Private Sub niTray_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles niTray.Click
        ShowWindow()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        cSettings.StoreWindowSettings("Main", Me)
        ' Only a user's close is turned into a hide; other close reasons, such as Windows shutting
        ' down, let the form close.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

    ''' <summary>
    ''' Sounds the alarms that are due, reloads a store whose file another program changed, and
    ''' on a new day rolls the events over and shows the day's reminders again.
    ''' </summary>
    Private Sub tmrRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        Dim Networked As Boolean = cSettings.sGet(rmpNetworked, False)
        ' Or, not OrElse, so both stores are checked on every tick.
        Dim Changed As Boolean = DBEvents.DatabaseChanged() Or DBExpired.DatabaseChanged()

        Reminder.DisplayAlarms(DBEvents)
        ' Shared alarms sound only in networked mode.
        If Networked Then Reminder.DisplayAlarms(DBShared)

        DBEvents.LoadDBIfChanged(DBFilename)
        DBExpired.LoadDBIfChanged(ExpiredFilename)
        ' AndAlso skips the shared check when not networked. The shared store is rebuilt from
        ' RMPShared.ini in the SharedDatapath folder, or in DataPath when that setting is absent.
        If Networked AndAlso DBShared.DatabaseChanged() Then
            DBShared.LoadMultiple(Path.Combine(cSettings.sGet("SharedDatapath", DataPath), "RMPShared.ini"))
            Changed = True
        End If

        If LastReminderDay <> TodaysDate() Then
            LastReminderDay = TodaysDate()
            Reminder.DisplayReminders()
            ' Forces a rebuild so the days-left column is recomputed for the new date.
            Changed = True
        End If
        If Changed Then RefreshList()
    End Sub

End Class
End Namespace
