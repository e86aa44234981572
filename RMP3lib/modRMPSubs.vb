' Provides the event operations the rest of the program calls: expiry checks, adding, editing,
' pushing and deleting events, filling user lists, and saving. Edits and pushes write into
' DBEvents and save through SaveDatabase, then remove the record from DBExpired. In networked mode
' each SaveDatabase call also rebuilds the owner's shared file through CopyToShared. All of it
' uses the databases and SharedFileNoPath set up by StartComp, which must run first.
Imports LorreNex.clsShared

Module modRMPSubs
    Private Const Modulename As String = "modShared"

    Private Reminder As New clsReminder()

    Public MailAvailable As Boolean = False

#Region "TimeFunctions"
    Public Function TodaysDate() As Date

        '---------------------------------------
        '- Returns just today's date, without
        '- the time.
        '---------------------------------------

        Return Now.Date
    End Function

    ''' <summary>
    ''' Compares against midnight today unless a reference is passed, so only dates strictly earlier
    ''' count. Yesterday is expired, but today at 09:00 is not, because it is not earlier than
    ''' today's midnight. If the comparison throws, the error is logged and the default False is
    ''' returned.
    ''' </summary>
    Public Function Expired(ByVal DateToCheck As Date, Optional ByVal ReferenceDate As Object = Nothing) As Boolean
        If IsNothing(ReferenceDate) Then
            ReferenceDate = TodaysDate()
        End If

        '------------------------------
        '- Checks whether a date has
        '- expired
        '------------------------------
        Try
            If DateToCheck < ReferenceDate Then
                Expired = True
            Else
                Expired = False
            End If
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "SharedEvents"
    ''' <summary>
    ''' Rebuilds the current owner's shared file from scratch. It empties DBShared and erases the
    ''' file, then stores each shared event owned by the current owner, saves, and reloads DBShared
    ''' through RMPShared.ini.
    ''' </summary>
    Public Sub CopyToShared()
        On Error GoTo ErrorHandler

        'For every event in the main database that has been flagged as shared
        '   remove it from the shared database and re-add the current version
        '-------------------------------------------------------------------------------

        Dim thisEvent As clsEvent
        Dim NumRecs As Integer
        Dim CurrentUser As String
        ' Combines the shared data folder with the Shared_<Owner>.xml name built in RunMain.
        Dim SharedFile As String = IO.Path.Combine(cFile.AddSlashIfMissing(cSettings.sGet("SharedDatapath", DataPath)), SharedFileNoPath)
        CurrentUser = cSettings.sGet("Owner", "Single")

        DBShared.Clear()
        cFile.EraseFile(SharedFile)

        For NumRecs = DBEvents.AllEvents.Count To 1 Step -1
            thisEvent = DBEvents.AllEvents.Item(NumRecs)
            If thisEvent.SharedEvent = True Then
                If cText.StringsEqual(thisEvent.Owner, CurrentUser) Then
                    ' Category 0 is changed to 1 before the lookup, so the name taken is category
                    ' 1's.
                    If thisEvent.Category = 0 Then
                        thisEvent.Category = 1
                    End If

                    thisEvent.SharedCategoryName = Categories(thisEvent.Category)

                    DBShared.StoreRecord(thisEvent, False)
                End If
            End If
        Next

        DBShared.SaveDB()
        DBShared.LoadMultiple(IO.Path.Combine(cSettings.sGet("SharedDatapath", DataPath), "RMPShared.ini"))

        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Public Sub DeleteExpiredEvent(ByVal IDCode As String, ByVal WithSave As Boolean)
        On Error GoTo ErrorHandler
        '------------------------------
        '- Deletes an event with the
        '- ID IDCode from the expired
        '- database
        '------------------------------
        Dim thisEvent As New clsEvent

        ' The event is looked up first, so an unknown ID returns without calling DeleteRecord.
        thisEvent = DBExpired.ReadEvent(IDCode)
        If thisEvent Is Nothing Then Exit Sub

        DBExpired.DeleteRecord(IDCode, WithSave)
        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Public Sub PushEvent(ByVal IDCode As String, ByVal ExpiredEvent As Boolean)
        On Error GoTo ErrorHandler
        '----------------------------------
        '- Resets an event to the next due
        '- date and deletes it from the
        '- expired events database
        '----------------------------------
        Dim thisEvent As New clsEvent

        If ExpiredEvent Then
            thisEvent = DBExpired.ReadEvent(IDCode)
        Else
            thisEvent = DBEvents.ReadEvent(IDCode)
        End If

        If thisEvent Is Nothing Then
            cLog.AddAction("Unable to push event with ID " & IDCode & ". Not found in database.", "", "")
            Exit Sub
        End If

        ' CalcNextAfterDate is given the day after the current due date: a due date of 10 March
        ' passes 11 March.
        thisEvent.CalcNextAfterDate(Date.FromOADate(thisEvent.DueDate.ToOADate + 1))

        ' The event is written to the main database whichever database it came from. It is removed
        ' from the expired database only after that store and save.
        DBEvents.StoreRecord(thisEvent, False)
        SaveDatabase()
        DBExpired.DeleteRecord(IDCode, True)

        thisEvent = Nothing

        Exit Sub

ErrorHandler:
        ' Errors go back to the caller rather than being logged, so a failed store stops before
        ' the expired copy is deleted.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    Public Function EditEvent(ByVal IDCode As String, ByVal ExpiredEvent As Boolean, ByVal OnlySharedUsers As Boolean) As Boolean
        On Error GoTo ErrorHandler
        '----------------------------------
        '- Edits an existing event in the
        '- database
        '----------------------------------
        Dim frmEvent As New frmEvent

        'Read the event from the database
        If ExpiredEvent Then
            frmEvent.EventData = DBExpired.ReadEvent(IDCode)
        Else
            frmEvent.EventData = DBEvents.ReadEvent(IDCode)
        End If

        ' When the event is missing from the chosen database, the shared database decides the
        ' message: found there means another user's event. Early exits return False.
        If frmEvent.EventData Is Nothing Then
            If DBShared.ReadEvent(IDCode) Is Nothing Then
                MsgBox("ERROR: Event not found in database.")
                Exit Function
            Else
                MsgBox("You can't edit events created by someone else.")
                Exit Function
            End If
        End If

        'Don't allow edit of shared events
        If ExpiredEvent = False And cSettings.sGet("Networked", False) = True And frmEvent.EventData.Owner <> cSettings.sGet("Owner", "Not Set") Then
            ' Reached only in networked mode, for a live event whose owner differs from this
            ' user's Owner setting; expired events skip this check.
            MsgBox("You're not the owner of this event.  Only " & frmEvent.EventData.Owner & " can edit it")
            Exit Function
        End If

        'Set the form to edit mode
        frmEvent.Editing = True

        If OnlySharedUsers Then
            frmEvent.ConvertToPickShareMode()
        End If

        'Show the form
        frmEvent.ShowDialog()

        ' SaveData is True only when the user confirmed. The edited event then returns to the live
        ' database with its expired flag cleared and its next due date recalculated, and an
        ' expired original is deleted afterwards.
        If frmEvent.SaveData Then
            'User clicked OK...save the data
            frmEvent.EventData.ExpiredEvent = False

            frmEvent.EventData.CalcNextDueDate()

            DBEvents.StoreRecord(frmEvent.EventData, False)
            SaveDatabase()

            'if we were editing an expired event
            '  remove it from the expired database
            If ExpiredEvent = True Then
                DBExpired.DeleteRecord(IDCode, True)
            End If

            frmEvent.Dispose()
            Return True
        Else
            'User clicked cancel...do nothing
        End If
        frmEvent.Dispose()

        Exit Function
ErrorHandler:
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Public Function AddEvent() As Boolean
        On Error GoTo ErrorHandler

        Dim NewEvent As Boolean = False

        Dim frmEvent As New frmEvent()

        'Show the form
        frmEvent.ShowDialog()

        If frmEvent.SaveData Then
            'User clicked ok...save the data

            frmEvent.EventData.CalcNextDueDate()
            frmEvent.EventData.IDCode = ""
            DBEvents.StoreRecord(frmEvent.EventData, False)
            SaveDatabase()
            frmEvent.Dispose()
            Return True
        Else
            'User clicked cancel...do nothing
        End If
        frmEvent.Dispose()

        ' Cancel returns NewEvent, which stays False; only a confirmed save returns True.
        Return NewEvent
ErrorHandler:
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Public Sub FillUserList(ByVal UserData As String, ByRef lstUsers As ListBox, ByVal IncludeOwner As Boolean)
        Dim UsersArray() As String
        Dim lc As Integer

        lstUsers.Items.Clear()

        ' Entries are separated by CRLF. Empty entries are skipped, and the current owner (default
        ' Single) is left out unless IncludeOwner is set. For "Ann" & vbCrLf & "Bob" & vbCrLf with
        ' owner Bob and IncludeOwner False, only Ann is added.
        UsersArray = Split(UserData, vbCrLf)

        For lc = 0 To UBound(UsersArray)
            If (UsersArray(lc) <> "") And (IncludeOwner Or UsersArray(lc) <> cSettings.sGet("Owner", "Single")) Then
                lstUsers.Items.Add(UsersArray(lc))
            End If
        Next

    End Sub

#End Region

#Region "DatabaseFunctions"
    ''' <summary>
    ''' Saves the local events and, in networked mode, regenerates the owner's shared file from
    ''' them.
    ''' </summary>
    Public Sub SaveDatabase()
        DBEvents.SaveDB()
        If cSettings.sGet("Networked", False) Then
            CopyToShared()
        End If
    End Sub
#End Region

End Module
