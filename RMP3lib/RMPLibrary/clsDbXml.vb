' Keeps a collection of event objects keyed by ID code, loaded from and saved to an XML text file
' in which each event sits between EVENT tags. LoadDB parses the file and sets each event's owner,
' shared, expired and category values, while SaveDB rewrites the whole file from the collection.
' Both record the file's date so that DatabaseChanged can detect later edits by others.
' LoadMultiple switches to a multi-file mode that merges other users' shared files named in a list
' file and remembers each file's date, then points the save target at the current owner's shared
' file. Edits act on the in-memory collection, and several of them then call SaveDB.
Option Strict Off
Option Explicit On

Imports SJVars.clsShared

Namespace RMPLibrary
Friend Class clsDbXml
	
	Private Const Modulename As String = "clsDbXml"
	
	Private mvarDBFilename As String
	''' <summary>
	''' DBFilenames and DBFileDates are parallel collections filled only by LoadMultiple, so item i
	''' of one belongs to item i of the other; DatabaseChanged relies on that order.
	''' </summary>
	Private DBFilenames As New Collection
	Private DBFileDates As New Collection
	Private DBFile As Integer
	''' <summary>
	''' Keyed by IDCode; adding a key that already exists raises an error.
	''' </summary>
	Public AllEvents As New Collection
	''' <summary>
	''' File date at the last LoadDB or SaveDB, compared only in single-file mode.
	''' </summary>
	Private StoredFileDate As Date
	''' <summary>
	''' Set only by LoadMultiple and never cleared here, so once on, change checks always use the
	''' file list.
	''' </summary>
	Private MultiMode As Boolean
    Public IsEventsDB As Boolean
    Public IsSharedDB As Boolean
	Public IsExpiredDB As Boolean
	
	Public Sub SetDBFilename(ByVal Filename As String)
        mvarDBFilename = Filename
	End Sub

    Public ReadOnly Property DBFilename() As String
        Get
            DBFilename = mvarDBFilename
        End Get
    End Property

    ''' <summary>
    ''' In multi mode a listed file that does not exist is skipped and never counts as changed. A
    ''' file recorded with the zero date counts as changed once it appears, because its real date
    ''' will differ.
    ''' </summary>
    Public Function DatabaseChanged() As Boolean
		Dim i As Integer
		
		'Check if any of the loaded DBs have changed since last load
		If MultiMode Then
			For i = 1 To DBFilenames.Count
				If cFile.FileExists(DBFilenames.Item(i)) Then
					If cFile.FileDate(DBFilenames.Item(i)) <> DBFileDates.Item(i) Then
						DatabaseChanged = True
						Exit For
					End If
				End If
			Next i
		Else
            If cFile.FileDate(mvarDBFilename) <> StoredFileDate Then DatabaseChanged = True
		End If
	End Function
	
	''' <summary>
	''' Whatever mode DatabaseChanged checks in, the reload reads only vDBName, and LoadDB clears
	''' the collection first.
	''' </summary>
	Public Sub LoadDBIfChanged(ByVal vDBName As String)
		'Accepts the filename of the database to load
		
        If DatabaseChanged() Then LoadDB(vDBName)
	End Sub
	
    Public Sub LoadDB(ByVal vDBName As String, Optional ByVal NoClear As Boolean = False, Optional ByVal ReadOnlyDB As Boolean = False)
        Dim Strings() As String
        Dim sDBContent As String
        Dim cEvent As clsEvent
        Dim i As Integer
        Dim NewCategoryNum As Integer
        Dim sOwner As String

        ' Any failing statement is logged and skipped by Resume Next, so one bad event or a
        ' duplicate key does not stop the rest of the file from loading.
        On Error GoTo ErrHandler

        ' The date is taken before reading, so an edit made during the load still shows up as a
        ' change later.
        StoredFileDate = cFile.FileDate(vDBName)
        mvarDBFilename = vDBName

        ' LoadMultiple passes NoClear so that several files accumulate into one collection.
        If Not NoClear Then AllEvents.Clear()

        sDBContent = ""
        cFile.LoadTextFile(mvarDBFilename, sDBContent, True)

        ' Splitting on the closing tag leaves one piece per event. For a header followed by two
        ' events, the split gives three pieces; the last is empty and fails the opening-tag test,
        ' as does any piece without an event.
        Strings = Split(sDBContent, "</EVENT>")

        Dim UserOK As Boolean

        sOwner = cSettings.sGet("Owner", "Single")
        For i = 0 To UBound(Strings)
            If InStr(1, Strings(i), "<EVENT>", CompareMethod.Text) > 0 Then

                cEvent = New clsEvent
                If cEvent.XMLToData(Strings(i)) Then

                    ' Events marked "Single" or with no owner are given the current Owner setting,
                    ' whose default is also "Single".
                    If cEvent.Owner = "Single" Then cEvent.Owner = sOwner
                    If cEvent.Owner = "" Then cEvent.Owner = sOwner

                    'Ensure that we don't import events that only this user can see
                    UserOK = True
                    If IsSharedDB Then
                        cEvent.FromSharedDB = True

                        ' A shared event limited to specific names is dropped unless the current
                        ' owner is among them.
                        If cEvent.ShareWithSpecific AndAlso Not cEvent.NameInShared(sOwner) Then UserOK = False

                    Else
                        cEvent.FromSharedDB = False
                    End If
                    If IsExpiredDB Then
                        cEvent.ExpiredEvent = True
                    Else
                        cEvent.ExpiredEvent = False
                    End If
                    If UserOK Then
                        If IsSharedDB Then
                            ' Shared events carry a category name; it is mapped to the local
                            ' category index, and the stored number is kept when the name is not
                            ' found.
                            NewCategoryNum = modRMP.Categories.SeekLayerIndex(cEvent.SharedCategoryName)
                            If NewCategoryNum <> NOT_FOUND Then
                                If cEvent.Category <> NewCategoryNum Then cEvent.Category = NewCategoryNum
                            End If
                        End If

                        ' A duplicate IDCode raises an error here; the handler logs it and resumes
                        ' after this line, so the earlier event with that key stays.
                        AllEvents.Add(cEvent, cEvent.IDCode)
                    End If
                End If
            End If
        Next i

        Exit Sub

ErrHandler:

        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub

    Public Function SaveDB() As Boolean

        Dim CurEvent As clsEvent
        Dim DBContent As New System.Text.StringBuilder

        On Error GoTo ErrHandler

        SaveDB = False

        ' The old file is erased before writing, so if the write fails no file is left.
        cFile.EraseFile(mvarDBFilename)
        DBContent.AppendLine(cHtml.XMLHeader)

        For Each CurEvent In AllEvents
            DBContent.AppendLine(CurEvent.DataToXML)
        Next CurEvent

        If cFile.WriteTextFile(mvarDBFilename, DBContent.ToString, True) Then

            SaveDB = True

            ' Refreshing the date stops this process's own save from being reported as an outside
            ' change.
            StoredFileDate = cFile.FileDate(mvarDBFilename)

            Exit Function
        Else
            ' SaveDB stays False when the file cannot be written.
            cLog.AddAction("Output file readonly. Unable to write events.", "", "")
        End If

        Exit Function

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Function
	
	Public Function RecordCount() As Integer
		RecordCount = AllEvents.Count
	End Function
	
	''' <summary>
	''' Draws random codes until one is not already a key in the collection.
	''' </summary>
	Public Function NewIDCode() As String
		
		Dim Code As String
		
		Do 
			Code = RandomIDCode
		Loop Until Not AllEvents.Contains(Code)
		
		NewIDCode = Code
		
	End Function

    Public Function DeleteRecord(ByVal IDCode As String, ByVal WithSave As Boolean) As Boolean

        'Delete the specified record from the DB
        'If WithSave is set, then also saves to disk

        Try
            ' Returns True only when the key existed and was removed; a missing key is not an
            ' error.
            DeleteRecord = False

            If AllEvents.Contains(IDCode) Then
                AllEvents.Remove(IDCode)
                If WithSave Then SaveDB()
                DeleteRecord = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
	
	Public Function ReadEvent(ByVal IDCode As String) As clsEvent
		
		On Error GoTo ErrHandler

        ' When the code is absent, the log message names which kind of database was searched, and
        ' Nothing is returned.
        If AllEvents.Contains(IDCode) Then
            ReadEvent = AllEvents.Item(IDCode)
        Else
            If IsExpiredDB Then
                cLog.AddAction(IDCode & " not found in loaded expired events", "", "")
            ElseIf IsSharedDB Then
                cLog.AddAction(IDCode & " not found in loaded shared events", "", "")
            Else
                cLog.AddAction(IDCode & " not found in loaded events", "", "")
            End If
            ReadEvent = Nothing
        End If
        Exit Function
		
ErrHandler: 
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next
		
	End Function
	
	Private Function RandomIDCode() As String
		
		On Error GoTo ErrHandler
		Randomize(Microsoft.VisualBasic.Timer)
		' Rnd is below 1, so the value lies below 100000 and is padded to six digits; for example
		' 0.12345 gives 12345.0, formatted as "012345".
		RandomIDCode = Format(Rnd() * 100000, "000000")
		
		Exit Function
		
ErrHandler: 
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next
		
	End Function
	
	Public Sub StoreRecord(ByVal cEvent As clsEvent, Optional ByVal ForceNewId As Boolean = False)
		
		On Error GoTo ErrHandler
		' A blank or forced ID gets a fresh unique code. Otherwise the existing entry with that ID
		' is removed first so the Add below does not collide. DeleteEvent may refuse to remove it
		' in networked mode, and then the Add raises a duplicate-key error that is resumed without
		' logging. StoreRecord does not save.
		If ForceNewId Or cEvent.IDCode = "" Then
			cEvent.IDCode = NewIDCode
		Else
            DeleteEvent(cEvent.IDCode, False)
		End If
		
		AllEvents.Add(cEvent, cEvent.IDCode)
		
		Exit Sub
		
ErrHandler: 
		
		Resume Next
		
	End Sub
	
	Public Sub Clear()
		
		AllEvents.Clear()
		
	End Sub
	
	Public Sub WipeDiskFile()
		
        cFile.EraseFile(mvarDBFilename)
		
	End Sub
	
	Public Sub WipeRecordsByOwner(ByVal Owner As String)
		'Delete all events with this owner
		
		Dim i As Integer
        Dim cEvent As clsEvent
		
		On Error GoTo ErrHandler
		
		' Reloads from disk first so the removal works on the file's current contents.
		LoadDB(mvarDBFilename)
		' Walking backward keeps the remaining indexes valid as items are removed.
		For i = AllEvents.Count To 1 Step -1
            cEvent = AllEvents.Item(i)
            If cText.StringsEqual(cEvent.Owner, Owner) Then
                AllEvents.Remove(i)
            End If
        Next i
		
		SaveDB()
		
		Exit Sub
		
ErrHandler: 
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next
		
	End Sub
	
	Public Sub SetAllToSingleUser()
		
		Dim cEvent As clsEvent
		
		On Error GoTo ErrHandler
		For Each cEvent In AllEvents
			' On a later load, LoadDB maps "Single" back to whoever is the current owner.
			cEvent.Owner = "Single"
		Next cEvent
		
		SaveDB()
		
		Exit Sub
		
ErrHandler: 
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

		Resume Next
		
	End Sub
	
	Public Sub WipeAllButThisOwner(ByVal Owner As String)
		
		'We use this for safety when any user saves - it ensures that the DB only contains that user's
		' events, even if something seems to have removed the Shared flag from one of their events.
		
		Dim i As Integer
        Dim cEvent As clsEvent
		
		On Error GoTo ErrHandler
		
		' An empty owner returns at once; otherwise every event would fail the comparison and be
		' removed.
		If Owner = "" Then Exit Sub
		
		For i = AllEvents.Count To 1 Step -1
            cEvent = AllEvents.Item(i)
            If Not cText.StringsEqual(cEvent.Owner, Owner) Then
                AllEvents.Remove(i)
            End If
        Next i
		
		SaveDB()
		
		Exit Sub
		
ErrHandler: 
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next
		
	End Sub
	
    Public Sub RenameOwner(ByVal OldOwner As String, ByVal NewOwner As String)

        Dim cEvent As clsEvent

        On Error GoTo ErrHandler
        For Each cEvent In AllEvents
            If cText.StringsEqual(cEvent.Owner, OldOwner) Then cEvent.Owner = NewOwner
        Next cEvent

        SaveDB()

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub

    Public Sub LoadMultiple(ByVal ListFile As String)

        On Error GoTo ErrHandler

        DBFilenames.Clear()
        DBFileDates.Clear()
        MultiMode = True

        AllEvents.Clear()

        Dim i As Integer
        Dim Strings() As String
        Dim UserDBFilename As String
        Dim sList As String = ""
        cFile.ReadTextFile(ListFile, sList)
        Strings = Split(sList, vbCrLf)
        For i = 0 To UBound(Strings)
            If Trim(Strings(i)) <> "" Then
                cLog.AddAction("Found shared database " & Strings(i), "", "")
                ' Each non-blank line is an owner name, mapped to Shared_<name>.xml under
                ' SharedDataPath, which defaults to DataPath.
                UserDBFilename = cFile.AddSlashIfMissing(cSettings.sGet("SharedDataPath", DataPath)) & "Shared_" & Strings(i) & ".xml"

                ' The current user's own shared file is not merged in.
                If cText.StringsEqual(Trim(Strings(i)), cSettings.sGet("Owner", "Single")) Then
                    cLog.AddAction("Not loading - belongs to current user (" & cSettings.sGet("Owner", "Single") & ")", "", "")
                ElseIf cFile.FileExists(UserDBFilename) Then
                    cLog.AddAction("Loading from " & UserDBFilename, "", "")
                    DBFilenames.Add(UserDBFilename)
                    'Store the file date to use in IsChanged tests
                    DBFileDates.Add(cFile.FileDate(UserDBFilename), UserDBFilename)
                    LoadDB(UserDBFilename, True, True)
                Else
                    DBFilenames.Add(UserDBFilename)
                    ' A listed file that does not exist is still tracked with the zero date, so
                    ' DatabaseChanged notices once it appears.
                    DBFileDates.Add(DateTime.FromOADate(0))
                    cLog.AddAction(UserDBFilename & " not found. Setting null refresh date.", "", "")
                End If
            End If
        Next i

        cLog.AddAction("Setting Database filename to " & "Shared_" & cSettings.sGet("Owner", "Single") & ".xml", "", "")

        ' Later saves go only to the current owner's shared file, never to the merged files.
        mvarDBFilename = cFile.AddSlashIfMissing(cSettings.sGet("SharedDataPath", DataPath)) & "Shared_" & cSettings.sGet("Owner", "Single") & ".xml"

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub
	
    Public Sub DeleteEvent(ByVal IDCode As String, ByVal WithSave As Boolean)
        'Delete this event, if owner

        Dim cEvent As clsEvent

        On Error GoTo ErrHandler

        cEvent = ReadEvent(IDCode)

        If cEvent Is Nothing Then
            cLog.AddAction("Unable to delete event with IDcode = '" & IDCode & "' - not in database.", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Sub
        ElseIf cSettings.sGet("Networked", False) And cEvent.Owner <> cSettings.sGet("Owner", "Not Set") Then
            MsgBox("You're not the owner of this event.  Only " & cEvent.Owner & " can delete it.")
            Exit Sub
        End If

        DeleteRecord(IDCode, WithSave)

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub
	
End Class
End Namespace
