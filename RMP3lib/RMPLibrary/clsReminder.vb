Option Strict On   '11.21.1

Imports SJVars
Namespace RMPLibrary

''' <summary>
''' Owns the three reminder windows: the "TODAY!" and "COMING UP" windows built by DisplayReminders,
''' and the "ALARM!" window that DisplayAlarms fills when an event's alarm minute arrives.
''' </summary>
Class clsReminder

    Private Const Modulename As String = "clsReminder"
    ''' <summary>
    ''' Replaced with a new frmReminder on each DisplayReminders call, so earlier instances are no
    ''' longer referenced here.
    ''' </summary>
    Private fReminderToday As frmReminder
    Private fReminderComingUp As frmReminder
    ''' <summary>
    ''' Created only when Nothing, so one instance is reused across DisplayAlarms calls until
    ''' Terminate clears it; DisplayAlarms never calls ClearList on it.
    ''' </summary>
    Private fReminderTimedAlarm As frmReminder


    Private Const SWP_NOMOVE As Integer = 2
    Private Const SWP_NOSIZE As Integer = 1
    Private Const flags As Integer = SWP_NOMOVE Or SWP_NOSIZE
    Private Const HWND_TOPMOST As Integer = -1
    Private Const HWND_NOTOPMOST As Integer = -2
    Private Res As Integer

    'v1.50 expire 'non-recurring' events'
    Public Sub UpdateAllEvents()

        Dim mEvent As clsEvent
        Dim MovedToExpired As Boolean
        Dim recalculated As Boolean
        Dim i As Integer

        On Error GoTo ErrHandler

        ' Returns early when no events database has been loaded.
        If modRMP.DBEvents Is Nothing Then Exit Sub

        'first recalculate events
        For i = modRMP.DBEvents.AllEvents.Count To 1 Step -1

            ' The loop runs from Count down to 1 because removing item i does not shift the lower,
            ' not yet visited indexes. For example, with 3 events, removing item 3 leaves items 1
            ' and 2 where they were.
            mEvent = CType(modRMP.DBEvents.AllEvents.Item(i), clsEvent)

            'put in expired db
            If Expired(mEvent.DueDate, Nothing) Then
                ' A recurring expired event stays in the list with its due date moved forward. Any
                ' other expired event is taken out of the list and stored in the expired database.
                If mEvent.Recurring Then
                    clsShared.cLog.AddAction("Expired event updated to next occurence: " & mEvent.DueDate & " " & mEvent.Desc, "", "")
                    mEvent.CalcNextDueDate()
                    recalculated = True
                Else
                    clsShared.cLog.AddAction("Event moved to Expired database: " & mEvent.DueDate & " " & mEvent.Desc, "", "")
                    modRMP.DBEvents.AllEvents.Remove(i)
                    'ok...so what do we do if not recurring? Move to Expired
                    mEvent.ExpiredEvent = True
                    modRMP.DBExpired.StoreRecord(mEvent, True)
                    MovedToExpired = True
                End If
            End If
        Next 'mEvent
        ' Both databases are written whenever anything changed, even if only one of them was
        ' touched.
        If recalculated Or MovedToExpired Then
            SaveDatabase()
            modRMP.DBExpired.SaveDB()
        End If
        Exit Sub
ErrHandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        ' Resume Next continues at the statement after the one that failed, so the loop carries on
        ' past a bad event after logging it.
        Resume Next


    End Sub

    Public Sub DisplayReminders()

        'Called in Timer to display Today! and Coming Up messages

        Dim mEvent As clsEvent
        Dim iDaysLeft As Integer
        Dim FormToday As Boolean

        On Error GoTo ErrHandler

        'v1.53
        UpdateAllEvents()

        fReminderToday = New frmReminder
        fReminderComingUp = New frmReminder

        fReminderToday.ClearList()
        fReminderComingUp.ClearList()

        FormToday = False

        'coming up
        'now get today's coming up reminders
        For Each mEvent In modRMP.DBEvents.AllEvents

            ' Whole-day difference that ignores time of day. With a due date tomorrow and
            ' DaysWarning 3 the value is 1, so the event is listed as coming up. Today's events
            ' give 0 and past events give a negative number, so neither is listed here.
            iDaysLeft = (mEvent.DueDate.Date - TodaysDate.Date).Days

            If iDaysLeft > 0 And iDaysLeft <= mEvent.DaysWarning Then
                fReminderComingUp.AddToList(mEvent)
                FormToday = True
            End If
        Next

        If FormToday Then
            clsShared.cLog.AddAction("Showing upcoming reminders", "", "")
            fReminderComingUp.Heading = "COMING UP"
            fReminderComingUp.ActivateTimer()
        End If

        FormToday = False
        ' Reset before the loop. When several events play a sound, the last one in list order with
        ' a non-empty WavFile sets the file.
        fReminderToday.WavFileName = ""
        fReminderToday.MakeNoise = False

        'Today
        'now get today's reminders
        For Each mEvent In modRMP.DBEvents.AllEvents

            If mEvent.DueDate.Date = TodaysDate.Date Then
                ' Events that run a file are left to DisplayAlarms, which acts on them at their
                ' alarm minute.
                If mEvent.ExecFile = False Then 'v1.55 EXECs dealt with in timer according to time
                    fReminderToday.AddToList(mEvent)
                    If mEvent.PlayWav Then
                        fReminderToday.MakeNoise = True
                        If mEvent.WavFile <> "" Then
                            fReminderToday.WavFileName = mEvent.WavFile
                        End If
                    End If
                    FormToday = True
                End If
            End If
        Next

        If FormToday Then
            clsShared.cLog.AddAction("Showing today's reminders", "", "")
            fReminderToday.Heading = "TODAY!"
            fReminderToday.ActivateTimer()
        End If


        ' Lets the new windows process pending messages before returning.
        Application.DoEvents()


        Exit Sub
ErrHandler:
        clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next


    End Sub

    Public Sub DisplayAlarms(ByRef Events As clsDbXml)

        Dim mEvent As clsEvent
        Dim sNow As String
        Dim FormAlarms As Boolean
        Dim RunExecs As New Collection

        On Error GoTo ErrHandler

        If fReminderTimedAlarm Is Nothing Then fReminderTimedAlarm = New frmReminder

        ' Alarms are compared at minute precision. AlarmSounded stops a second trigger when this
        ' runs more than once in the same minute.
        sNow = Format(Now, "HH:mm")
        FormAlarms = False

        'now get today's reminders AND timed alarms
        For Each mEvent In Events.AllEvents
            If mEvent.DueDate.Date = TodaysDate.Date Then 'only check alarms when events come up
                If mEvent.AlarmSet Then
                    If Not mEvent.AlarmSounded Then
                        If Format(mEvent.AlarmTime, "HH:mm") = sNow Then
                            If Not mEvent.ExecFile Then
                                fReminderTimedAlarm.AddToList(mEvent)
                                FormAlarms = True
                            Else
                                ' Executables are collected here and run after the loop has
                                ' finished.
                                RunExecs.Add(mEvent)
                            End If
                            ' Set for both shown and executed alarms. It is not saved to a
                            ' database here.
                            mEvent.AlarmSounded = True
                        End If
                    End If
                End If
            End If
        Next mEvent

        'Now Exec any EXEC files scheduled
        For Each mEvent In RunExecs

            If clsShared.cFile.FileExists(Trim(mEvent.Filename)) Then
                clsShared.cFile.RunFile(Trim(mEvent.Filename))
            Else
                clsShared.cLog.AddAction("Can't run " & Trim(mEvent.Filename) & " - file not found", "", "")
            End If
        Next

        If FormAlarms Then

            fReminderTimedAlarm.Heading = "ALARM!"
            ' Timed alarms always make a sound, unlike the today window, which depends on PlayWav.
            fReminderTimedAlarm.MakeNoise = True
            fReminderTimedAlarm.Show()
            fReminderTimedAlarm.BringToFront()

            fReminderTimedAlarm.ActivateTimer()

        End If

        Exit Sub
ErrHandler:
        clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Each window is closed in its own Try, so a failure on one does not stop the others.
    ''' Exceptions are discarded.
    ''' </summary>
    Public Sub Terminate()

        Try
            If fReminderComingUp IsNot Nothing Then
                fReminderComingUp.Hide()
                fReminderComingUp.StopTimer()
                fReminderComingUp = Nothing
            End If
        Catch ex As Exception

        End Try
        Try
            If fReminderToday IsNot Nothing Then
                fReminderToday.Hide()
                fReminderToday.StopTimer()
                fReminderToday = Nothing
            End If
        Catch ex As Exception

        End Try
        Try
            If fReminderTimedAlarm IsNot Nothing Then
                fReminderTimedAlarm.Hide()
                fReminderTimedAlarm.StopTimer()
                ' Clearing the field makes DisplayAlarms create a new alarm window on its next
                ' call.
                fReminderTimedAlarm = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
