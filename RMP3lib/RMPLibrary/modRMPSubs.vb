Imports System.IO
Imports System.Windows.Forms
Imports SJVars
Imports RMP3lib.RMPLibrary

Namespace RMPLibrary
Module modRMPSubs
    Const Modulename As String = "modShared"
    Public Reminder As New clsReminder
    Public MailAvailable As Boolean = False                     'Used in frmEvents email section to know in advance 

    ' ----------------------------------------------------------------------------------------------
    '   Routine Name : TodaysDate
    '    Called From :
    ' ----------------------------------------------------------------------------------------------
    '  Calls         :
    ' ----------------------------------------------------------------------------------------------
    '  Purpose       : returns the current date
    '
    ' ----------------------------------------------------------------------------------------------
    '  Parameters    :
    ' ----------------------------------------------------------------------------------------------
    '  Returns       :
    ' ----------------------------------------------------------------------------------------------
    '  27/03/2002
    ' ----------------------------------------------------------------------------------------------
    Public Function TodaysDate() As Date
        ' The time part is dropped, so comparisons are made against midnight today.
        Return Now.Date
    End Function

    ' ----------------------------------------------------------------------------------------------
    '   Routine Name : Expired
    '    Called From :
    ' ----------------------------------------------------------------------------------------------
    '  Calls         :
    ' ----------------------------------------------------------------------------------------------
    '  Purpose       : Checks whether a date is 'expired'
    '
    '                  An optional parameter referencedate allows expiration to be checked
    '                  against a certain date.  If the reference date is not provided the
    '                  current date is used
    ' ----------------------------------------------------------------------------------------------
    '  Parameters    : date to check, [reference date]
    ' ----------------------------------------------------------------------------------------------
    '  Returns       : False if date is in the future; true if the date has expired.
    ' ----------------------------------------------------------------------------------------------
    '  << Modification history >>
    '
    '  05/10/2002  1.7.1.31  Changed to take optional reference date for future expiration
    '                        checks
    ' ----------------------------------------------------------------------------------------------
    Public Function Expired(ByVal DateToCheck As Date, Optional ByVal ReferenceDate As Object = Nothing) As Boolean

        ' ReferenceDate is an Object so that Nothing can mean "not supplied". It then defaults to
        ' midnight today.
        If IsNothing(ReferenceDate) Then
            ReferenceDate = TodaysDate()
        End If

        Try
            ' The comparison is strict. A date equal to the reference is not expired, and a due
            ' time of 09:00 today is not expired against midnight today.
            If DateToCheck < ReferenceDate Then
                Expired = True
            Else
                Expired = False
            End If
        Catch ex As Exception
            ' On an exception the result stays False.
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    ' Moved from classes/clsDBXml to here 10/03

    ' ----------------------------------------------------------------------------------------------
    '   Routine Name : CopyToShared
    '    Called From :
    ' ----------------------------------------------------------------------------------------------
    '  Calls         :
    ' ----------------------------------------------------------------------------------------------
    '  Purpose       : Copies events belonging to the current user into the shared events file
    '
    ' ----------------------------------------------------------------------------------------------
    '  Parameters    :
    ' ----------------------------------------------------------------------------------------------
    '  Returns       :
    ' ----------------------------------------------------------------------------------------------
    '  << Modification history >>
    '  15/11/2003   Important addition of create category name
    ' ----------------------------------------------------------------------------------------------
    Public Sub CopyToShared()
        ' This rebuilds the shared file from scratch. Errors are logged and execution resumes, so
        ' a failed erase or store does not stop the save and reload.
        On Error GoTo Errorhandler
        Dim thisEvent As clsEvent
        Dim i As Integer
        Dim SharedPathFile As String
        Dim CurrentOwner As String

        SharedPathFile = Path.Combine(clsShared.cFile.AddSlashIfMissing(clsShared.cSettings.sGet("SharedDatapath", DataPath)), SharedFileNoPath)
        CurrentOwner = clsShared.cSettings.sGet("Owner", "Single")

        DBShared.Clear()
        ' The file is erased first so that events unshared or deleted since the last save are not
        ' carried over.
        clsShared.cFile.EraseFile(SharedPathFile)

        ' Now load the events belonging to this user in the shared EventsCollection
        For i = DBEvents.AllEvents.Count To 1 Step -1
            thisEvent = DBEvents.AllEvents.Item(i)
            If thisEvent.SharedEvent Then
                If clsShared.cText.StringsEqual(thisEvent.Owner, CurrentOwner) Then
                    ' The category name is stored with the shared record. Category 0 is changed to
                    ' 1 first, so no shared record is written with category 0.
                    If thisEvent.Category = 0 Then
                        thisEvent.Category = 1
                    End If
                    thisEvent.SharedCategoryName = Categories.Item(thisEvent.Category)
                    DBShared.StoreRecord(thisEvent, False)
                End If
            End If
        Next

        ' At this point DBShared holds only the current owner's events, so only they are written.
        ' The reload then brings back all users' shared events.
        DBShared.SaveDB()
        ' 10/03 Added reading back 
        DBShared.LoadMultiple(Path.Combine(clsShared.cSettings.sGet("SharedDatapath", DataPath), "RMPShared.ini"))

        Exit Sub
Errorhandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ' Added 10/03
    Public Sub DeleteExpiredEvent(ByVal IDCode As String, ByVal WithSave As Boolean)
        On Error GoTo Errorhandler
        Dim ThisEvent As clsEvent

        ThisEvent = DBExpired.ReadEvent(IDCode)
        If ThisEvent Is Nothing Then Exit Sub

        DBExpired.DeleteRecord(IDCode, WithSave)

        Exit Sub
Errorhandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    '10/03 Extracted here from clsDBXml
    ' If pushed then set next due date onwards from today
    Public Sub PushEvent(ByVal IDCode As String, ByVal ExpiredEvent As Boolean)
        On Error GoTo Errorhandler
        Dim ThisEvent As clsEvent

        If ExpiredEvent Then
            ThisEvent = DBExpired.ReadEvent(IDCode)
        Else
            ThisEvent = DBEvents.ReadEvent(IDCode)
        End If

        If ThisEvent Is Nothing Then
            clsShared.cLog.AddAction("Unable to push event with ID " & IDCode & ". Not found in database.")
            Exit Sub
        End If

        ' The next due date is calculated from the day after the current due date, so a pushed
        ' event never keeps its old due date, and from today at the earliest.
        ThisEvent.CalcNextAfterDate(If(ThisEvent.DueDate < TodaysDate(), TodaysDate(), ThisEvent.DueDate.AddDays(1)))

        ' The event is stored and saved in the main list before it is removed from the expired
        ' list. A failure in between leaves it in both lists rather than in neither.
        ThisEvent.ExpiredEvent = False
        DBEvents.StoreRecord(ThisEvent, False)
        ' 21/05 Added savedb code as with push from main screen wasnt working.
        SaveDatabase()

        ' 10/03 Now removes from expired XML file
        DBExpired.DeleteRecord(IDCode, True)
        ThisEvent = Nothing

        Exit Sub
Errorhandler:
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub

    ' Edit event code extracted here so can be called from clsOutlook as well
    Public Function EditEvent(ByVal IDCode As String, ByVal ExpiredEvent As Boolean, ByVal OnlySharedUsers As Boolean) As Boolean
        On Error GoTo Errorhandler

        Dim FormEvent As New frmEvent

        If ExpiredEvent Then
            FormEvent.EventData = DBExpired.ReadEvent(IDCode)
        Else
            FormEvent.EventData = DBEvents.ReadEvent(IDCode)
        End If

        If FormEvent.EventData Is Nothing Then
            ' An ID found only in the shared list belongs to another user.
            If DBShared.ReadEvent(IDCode) Is Nothing Then
                MsgBox("ERROR: Event not found in database.")
                Exit Function
            Else
                MsgBox("You can't edit events created by someone else.")
                Exit Function
            End If
        End If
        ' 18/05 Added in for networking
        If (Not ExpiredEvent) And (clsShared.cSettings.sGet("Networked", False)) And (Not FormEvent.EventData.Owner = clsShared.cSettings.sGet("Owner", "Not Set")) Then
            MsgBox("You're not the owner of this event.  Only " & FormEvent.EventData.Owner & " can edit it")
            Exit Function
        End If

        FormEvent.Editing = True
        If OnlySharedUsers Then FormEvent.ConvertToPickShareMode()

        FormEvent.ShowDialog()

        If FormEvent.SaveData Then
            ' A saved event is always moved back to the main list with its next due date
            ' recalculated. Any expired copy is deleted afterwards.
            FormEvent.EventData.ExpiredEvent = False
            FormEvent.EventData.CalcNextDueDate()
            DBEvents.StoreRecord(FormEvent.EventData, False)
            ' 21/05 Added savedb code as with push from main screen wasnt working.
            SaveDatabase()
            If ExpiredEvent = True Then
                ' 10/03 added expired removal code
                DBExpired.DeleteRecord(IDCode, True)
            End If

            EditEvent = True
        End If
        FormEvent.Dispose()


        Exit Function
Errorhandler:
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function

    Public Function AddEvent() As Boolean
        On Error GoTo Errorhandler
        AddEvent = False
        Dim FormEvent As New frmEvent

        FormEvent.ShowDialog()
        If FormEvent.SaveData Then
            FormEvent.EventData.CalcNextDueDate()

            ' The ID is blanked before storing, so any ID left by the form is not kept.
            FormEvent.EventData.IDCode = ""
            DBEvents.StoreRecord(FormEvent.EventData, False)
            ' 21/05 Added savedb code as with push from main screen wasnt working.
            SaveDatabase()
            AddEvent = True
        End If
        FormEvent.Dispose()

        Exit Function
Errorhandler:
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function

    ' Same code in frmevent and frmInitialisation so removed to here.
    Public Sub FillUserList(ByVal UserData As String, ByRef lstUsers As ListBox, ByVal IncludeOwner As Boolean)
        Dim i As Integer
        Dim users() As String

        lstUsers.Items.Clear()
        users = Split(UserData, vbCrLf)
        For i = 0 To UBound(users)
            If (users(i) <> "") And (IncludeOwner Or (users(i) <> clsShared.cSettings.sGet("Owner", "Single"))) Then
                lstUsers.Items.Add(users(i))
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Local events are saved first. When Networked is on, the shared file is then rebuilt, and
    ''' errors there are logged rather than raised.
    ''' </summary>
    Public Sub SaveDatabase()

        DBEvents.SaveDB()
        If clsShared.cSettings.sGet("Networked", False) Then
            ' 15/11 renamed code and packaged to individual subs
            CopyToShared()
        End If
    End Sub
End Module
End Namespace
