Option Explicit On 

Imports Microsoft.VisualBasic
Imports System
Imports LorbeTo
Imports SJVars
Friend Class clsReminder

  Private Const Modulename As String = "clsReminder"
  Private fReminderToday As frmReminder
  Private fReminderComingUp As frmReminder
  Private fReminderTimedAlarm As frmReminder

  Private Const SWP_NOMOVE As Integer = &H2
  Private Const SWP_NOSIZE As Integer = &H1
  Private Const flags As Boolean = SWP_NOMOVE Or SWP_NOSIZE
  Private Const HWND_TOPMOST As Integer = -1
  Private Const HWND_NOTOPMOST As Integer = -2
  Private Res As Integer

  Public Sub UpdateAllEvents()
    On Error GoTo ErrFound

    'loop thru the events and if the due date is before the date today,
    'update the due date with the next authorised event date which is after today
    If DBEvents Is Nothing Then Exit Sub

    ' Items are read and removed through DBEvents.AllEvents directly, so the With block only
    ' supplies .AllEvents.Count for the loop bound.
    With DBEvents
      Dim NeedsUpdate As Boolean
      Dim NeedsExpire As Boolean
      Dim X As Integer
      Dim thisReminder As clsEvent

      ' Walks the 1-based Collection from the end, so removing item X only shifts items already
      ' visited and no event is skipped.
      For X = .AllEvents.Count To 1 Step -1
        thisReminder = DBEvents.AllEvents.Item(X)

        If Expired(thisReminder.DueDate, Nothing) Then

          ' Recurring events stay in the list with their due date moved forward, while one-off
          ' events leave it for the expired store.
          If thisReminder.Recurring Then
            clsShared.cLog.AddAction("Expired event updated to next occurence: " & thisReminder.DueDate & " " & thisReminder.Desc, "", "")
            thisReminder.CalcNextDueDate()
            NeedsUpdate = True
          Else   'move non-recurring reminders to the expired database
            clsShared.cLog.AddAction("Event moved to Expired database: " & thisReminder.DueDate & " " & thisReminder.Desc, "", "")
            DBEvents.AllEvents.Remove(X)
            DBExpired.StoreRecord(thisReminder, True)
            NeedsExpire = True
          End If

        End If
      Next X

      ' Both databases are written only when some event changed, so a pass that finds nothing
      ' expired does no disk writes.
      If NeedsUpdate Or NeedsExpire Then
        SaveDatabase()
        DBExpired.SaveDB()
      End If

    End With
    Exit Sub
ErrFound:
    ' Resume Next logs the error and continues with the statement after the failing one, so one
    ' bad event does not stop the pass.
    clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next
  End Sub
  Public Sub DisplayReminders()
    On Error GoTo ErrFound

    ' Rolls past-due dates forward first, so the comparisons below see current due dates.
    UpdateAllEvents()

    Dim thisReminder As New clsEvent
    Dim DaysToGo As Integer
    Dim NoteKey As String

    ' Fresh forms are made on every call, so lists from an earlier call are not carried over.
    fReminderToday = New frmReminder
    fReminderComingUp = New frmReminder

    fReminderToday.ClearList()
    fReminderComingUp.ClearList()

    'Loop thru the events, checking for any events within the warning days
    'number value, but NOT today (days > 0)
    Dim NoUpcomingEvent As Boolean = False
    For Each thisReminder In DBEvents.AllEvents
      DaysToGo = (thisReminder.DueDate.Date - TodaysDate.Date).Days
      ' Today is excluded by DaysToGo > 0; for example, due in 3 days with DaysWarning 5 is
      ' listed, while a DaysWarning of 0 never lists anything.
      If DaysToGo > 0 And DaysToGo <= thisReminder.DaysWarning Then
        fReminderComingUp.AddToList(thisReminder)
        NoUpcomingEvent = True
      End If
    Next thisReminder
    ' show the upcoming form if we have some upcoming events
    If NoUpcomingEvent Then
      clsShared.cLog.AddAction("Showing upcoming reminders", "", "")
      fReminderComingUp.Heading = "COMING UP"
      fReminderComingUp.ActivateTimer()
    End If

    'Loop thru the events, checking for any events due today
    NoUpcomingEvent = False
    ' Sound settings are reset before the loop so they reflect only events that qualify today.
    fReminderToday.WavFileName = ""
    fReminderToday.MakeNoise = False
    For Each thisReminder In DBEvents.AllEvents
      If thisReminder.DueDate.Date = TodaysDate.Date Then
        ' Events that run a file are left out of the today list.
        If Not thisReminder.ExecFile Then
          NoteKey = thisReminder.IDCode
          fReminderToday.AddToList(thisReminder)
          If thisReminder.PlayWav Then
            fReminderToday.MakeNoise = True
            ' When several events want sound, the WAV file of the last qualifying event with a
            ' non-empty WavFile is the one kept.
            If thisReminder.WavFile <> "" Then
              fReminderToday.WavFileName = thisReminder.WavFile
            End If
          End If
          NoUpcomingEvent = True
        End If
      End If
    Next thisReminder
    'show today's form if we have some events for today
    If NoUpcomingEvent Then
      clsShared.cLog.AddAction("Showing today's reminders", "", "")
      fReminderToday.Heading = "TODAY!"
      fReminderToday.ActivateTimer()
    End If

    ' Lets the message loop process the newly activated forms before returning.
    Application.DoEvents()
    Exit Sub
ErrFound:
    clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next

  End Sub


  Public Sub DisplayAlarms(ByRef Events As clsDbXml)
    On Error GoTo ErrFound

    Dim thisReminder As New clsEvent
    Dim TimeNow As String
    Dim AlarmBell As Boolean


    Dim AlarmsToExecute As New Microsoft.VisualBasic.Collection

    ' The alarm form is made once and reused by later calls until Terminate clears it.
    If fReminderTimedAlarm Is Nothing Then
      fReminderTimedAlarm = New frmReminder
    End If

    ' Alarms match to the minute; an alarm set for 07:30 fires on a call made at any point from
    ' 07:30:00 to 07:30:59.
    TimeNow = Format(Now, "HH:mm")

    AlarmBell = False

    For Each thisReminder In Events.AllEvents
      If thisReminder.DueDate.Date = TodaysDate.Date Then
        If thisReminder.AlarmSet Then
          If Not thisReminder.AlarmSounded Then
            If Format(thisReminder.AlarmTime, "HH:mm") = TimeNow Then
              If Not thisReminder.ExecFile Then
                fReminderTimedAlarm.AddToList(thisReminder)
                AlarmBell = True
              Else
                AlarmsToExecute.Add(thisReminder)
              End If
              ' Marking the event here stops a second call within the same minute from firing it
              ' again, for both shown and executed alarms.
              thisReminder.AlarmSounded = True
            End If
          End If
        End If
      End If
    Next thisReminder

    ' Files are run only after the scan loop has finished, each path trimmed of spaces, and a
    ' missing file is logged rather than raising.
    For Each thisReminder In AlarmsToExecute
      If clsShared.cFile.FileExists(Trim(thisReminder.Filename)) Then
        clsShared.cFile.RunFile(Trim(thisReminder.Filename))
      Else
        clsShared.cLog.AddAction("Can't run " & Trim(thisReminder.Filename) & " - file not found", "", "")
      End If

    Next

    'show the alarm form if any alarms are due now
    If AlarmBell Then
      fReminderTimedAlarm.Heading = "ALARM!"
      fReminderTimedAlarm.MakeNoise = True 'alwaysmakenoise
      fReminderTimedAlarm.Show()
      fReminderTimedAlarm.BringToFront()
      fReminderTimedAlarm.ActivateTimer()
    End If

    Exit Sub
ErrFound:
    clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next

  End Sub

  Public Sub Terminate()
    ' Each form is closed in its own Try so a failure on one still lets the others be hidden and
    ' stopped.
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
        ' Clearing the reference makes the next DisplayAlarms call build a new alarm form.
        fReminderTimedAlarm = Nothing
      End If
    Catch ex As Exception
    End Try
  End Sub
End Class
