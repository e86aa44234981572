' Keeps a list of ID codes paired with wav file names, stored as "IDCode,WavFile" lines in
' EventWavs.ini under the DataPath setting. Each public member first loads the file into FileArray
' through Initialise if that has not happened yet. Lookups scan FileArray for the first line whose
' first field matches the ID. Changes and deletes edit FileArray and then rewrite the whole file
' through SaveFile.
Namespace RMPLibrary
Friend Class clsSounds
	
	Private Const Modulename As String = "clsSounds"
	
	'File containing the details of the sounds.
	Private Datafilename As String
	
	Private FileArray() As String
	
	Private Initialised As Boolean
	
	Public Sub AddorChange(ByVal IDCode As String, ByVal WavFile As String)
		
		On Error GoTo ErrorHandler
		
		If Initialised = False Then Initialise()
		
		Dim AppointID As Integer
		
		'See if appointment is already present
		AppointID = IDCodePresent(IDCode)
		
		' If IDCode not present, add it
		If AppointID = NOT_FOUND Then
			' A new ID is appended straight to the file, then FileArray is read again; an
			' existing ID is replaced in FileArray and the whole file is rewritten.
			SJVars.clsShared.cFile.AppendToTextFile(EventWavsFilename, IDCode & "," & WavFile, False)
			Initialise()
			
			' If the IDCode is present, change its settings
		Else
			FileArray(AppointID) = IDCode & "," & WavFile
			SaveFile()
		End If
		
		Exit Sub
		
ErrorHandler: 
		' The error is logged and execution resumes at the following statement, so the call
		' carries on with whatever FileArray already holds.
		SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
		Resume Next
		
	End Sub
	
	Public Sub Delete(ByVal IDCode As String)
		On Error GoTo ErrorHandler
		
		If Initialised = False Then Initialise()
		
		Dim EntryIndex As Integer
		
		EntryIndex = IDCodePresent(IDCode)
		
		If EntryIndex <> NOT_FOUND Then
			' The line is blanked rather than removed. It has no comma, so IDCodePresent skips it,
			' and Join writes it back as an empty line.
			FileArray(EntryIndex) = ""
			SaveFile()
		End If
		
		Exit Sub
		
ErrorHandler: 
		SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
		Resume Next
		
	End Sub
	
	Public Function GetWavName(ByVal IDCode As String) As String
		On Error GoTo ErrorHandler
		
		If Initialised = False Then Initialise()
		
		Dim EntryIndex As Integer
		Dim StringArray() As String
		
		' The default stands when the ID is absent or its line has no second field. For
		' "A1,ding.wav", Split gives {"A1","ding.wav"}, so the result is "ding.wav".
		GetWavName = DefaultWavFile()
		
		EntryIndex = IDCodePresent(IDCode)
		If EntryIndex <> NOT_FOUND Then
			StringArray = Split(FileArray(EntryIndex), ",")
			If UBound(StringArray) >= 1 Then GetWavName = StringArray(1)
		End If
		
		Exit Function
		
ErrorHandler: 
		SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
		Resume Next
		
	End Function
	
	Public Sub Initialise()
		On Error GoTo ErrorHandler
		
		' This is set before loading, so a load that fails and is logged is not retried on later
		' calls.
		Initialised = True
		Dim FileContent As String = ""
		
		'Get name of data file
		Datafilename = EventWavsFilename()
		SJVars.clsShared.cFile.LoadTextFile(Datafilename, FileContent, False)
		
		FileArray = Split(FileContent, vbCrLf)
		
		Exit Sub
		
ErrorHandler: 
		SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
		Resume Next
	End Sub
	
	Private Function EventWavsFilename() As String
		
		On Error GoTo ErrorHandler
		
		EventWavsFilename = IO.Path.Combine(SJVars.clsShared.cSettings.sGet("DataPath", DataPath), "EventWavs.ini")
		
		Exit Function
ErrorHandler: 
		SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
		Resume Next
		
	End Function
	
	Private Function IDCodePresent(ByVal IDCode As String) As Integer
		
		On Error GoTo ErrorHandler
		
		Dim Counter As Integer
		
		If Initialised = False Then Initialise()
		
		IDCodePresent = NOT_FOUND
		
		' The scan returns the first matching line and skips lines that have no comma.
		For Counter = 0 To UBound(FileArray)
			Dim StringArray() As String
			
			StringArray = Split(FileArray(Counter), ",")
			
			If UBound(StringArray) >= 1 Then
				If SJVars.clsShared.cText.StringsEqual(StringArray(0), IDCode) Then
					IDCodePresent = Counter
					Exit Function
				End If
			End If
		Next Counter
		
		Exit Function
ErrorHandler: 
		SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
		Resume Next
	End Function
	
	Private Sub SaveFile()
		
		' There is no handler here, so write errors go to the calling method's handler.
		SJVars.clsShared.cFile.WriteTextFile(EventWavsFilename, Join(FileArray, vbCrLf), False)
		
	End Sub
End Class
End Namespace
