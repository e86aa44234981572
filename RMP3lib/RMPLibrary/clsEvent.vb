Imports SJVars
Namespace RMPLibrary

''' <summary>
''' Holds one event: its dates, warnings, sharing and alarm options. CalcDueDate finds the next date
''' from RecurrenceType and the recurrence fields. XMLToData and DataToXML read and write one record
''' with matching tag names.
''' </summary>
Public Class clsEvent

    Private Const Modulename As String = "clsEvent"
    ''' <summary>
    ''' Key the main window passes to EditEvent, DeleteEvent and PushEvent; it goes through the XML
    ''' unchanged.
    ''' </summary>
    Public IDCode As String
    Private mvarDueDate As Date
    Private mvarDueTime As Date
    Private mvarDesc As String
    Private mvarRecurring As Boolean
    Private mvarDaysWarning As Integer
    Private mvarMinutesWarning As Integer
    Private mvarRecurrenceType As eRecurrenceType
    Private mvarAlarmSet As Boolean
    ''' <summary>
    ''' Bit mask for the Daily case: a day is ticked when bit 2^n is set, where n is the day's
    ''' Weekday with Monday as 1, so Monday is 2, Wednesday 8 and Sunday 128.
    ''' </summary>
    Private mvarWeekDays As Integer
    Private mvarDayOfMonth As Integer
    ''' <summary>
    ''' For NormalMonthly, 13 means every month. For SpecialMonthly, 0 means any month; other values
    ''' name the month the date must fall in.
    ''' </summary>
    Private mvarMonthNumber As Integer
    ''' <summary>
    ''' Which occurrence of DayOfWeek in the month DayCountDate finds; 5 or more means the last one.
    ''' </summary>
    Private mvarDayNumber As Integer
    ''' <summary>
    ''' Compared with Weekday counted from Sunday, so 1 is Sunday and 7 is Saturday.
    ''' </summary>
    Private mvarDayOfWeek As Integer
    Private mvarStartDate As Date
    Private mvarPeriod As Integer
    Private mvarDaysLeft As Integer
    Private mvarCategory As Integer
    Private mvarOwner As String
    Private mvarAlarmTime As Date
    Public ExecFile As Boolean
    Public AlarmSounded As Boolean
    Public Filename As String = ""
    Public WavFile As String = ""
    Public PlayWav As Boolean
    Public SharedCategoryName As String
    Public ShareWithSpecific As Boolean
    Public ShareNames As String
    Public MailSent As Boolean
    Public FromSharedDB As Boolean
    ''' <summary>
    ''' Starts at 1 for an event built in code; XMLToData overwrites it from the LastsDays value.
    ''' </summary>
    Public LastsDays As Integer = 1
    Public ExpiredEvent As Boolean
    Public Email As String
    Public SharedEvent As Boolean

    ''' <summary>
    ''' Case-insensitive whole-name search in ShareNames, a list with one name per line. The added
    ''' leading vbCrLf lets the first name match. The trailing one means the name must be followed
    ''' by a line break, so "Ann" matches "Ann" + vbCrLf + "Bob" + vbCrLf but "An" does not.
    ''' </summary>
    Public Function NameInShared(ByVal NameToLookFor As String) As Boolean

        If InStr(1, vbCrLf & ShareNames, vbCrLf & NameToLookFor & vbCrLf, CompareMethod.Text) > 0 Then
            NameInShared = True
        Else
            NameInShared = False
        End If

    End Function

    Public Property AlarmTime() As Date
        Get
            AlarmTime = mvarAlarmTime
        End Get
        Set(ByVal Value As Date)
            mvarAlarmTime = Value
        End Set
    End Property

    Public Property Owner() As String
        Get
            Owner = mvarOwner
        End Get
        Set(ByVal Value As String)
            mvarOwner = Value
        End Set
    End Property

    Public Property Category() As Integer
        Get
            Category = mvarCategory
        End Get
        Set(ByVal Value As Integer)
            mvarCategory = Value
        End Set
    End Property

    Public ReadOnly Property DaysLeft() As Integer
        Get
            ' Only the date parts are compared, so the time of day has no effect. Due on the 5th
            ' and read on the 3rd gives 2; a past date gives a negative count.
            DaysLeft = (mvarDueDate.Date - Now.Date).Days
        End Get
    End Property

    Public Property Period() As Integer
        Get
            Period = mvarPeriod
        End Get
        Set(ByVal Value As Integer)
            mvarPeriod = Value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            StartDate = mvarStartDate
        End Get
        Set(ByVal Value As Date)
            ' The time is dropped, so the recurrence loops below step whole days from midnight.
            mvarStartDate = Value.Date
        End Set
    End Property

    Public Property DayOfWeek() As Integer
        Get
            DayOfWeek = mvarDayOfWeek
        End Get
        Set(ByVal Value As Integer)
            mvarDayOfWeek = Value
        End Set
    End Property

    Public Property Daynumber() As Integer
        Get
            Daynumber = mvarDayNumber
        End Get
        Set(ByVal Value As Integer)
            mvarDayNumber = Value
        End Set
    End Property

    Public Property MonthNumber() As Integer
        Get
            MonthNumber = mvarMonthNumber
        End Get
        Set(ByVal Value As Integer)
            mvarMonthNumber = Value
        End Set
    End Property

    Public Property DayOfMonth() As Integer
        Get
            DayOfMonth = mvarDayOfMonth
        End Get
        Set(ByVal Value As Integer)
            mvarDayOfMonth = Value
        End Set
    End Property

    Public Property WeekDays() As Integer
        Get
            WeekDays = mvarWeekDays
        End Get
        Set(ByVal Value As Integer)
            mvarWeekDays = Value
        End Set
    End Property

    Public Property AlarmSet() As Boolean
        Get
            AlarmSet = mvarAlarmSet
        End Get
        Set(ByVal Value As Boolean)
            mvarAlarmSet = Value
        End Set
    End Property

    Public Property RecurrenceType() As eRecurrenceType
        Get
            RecurrenceType = mvarRecurrenceType
        End Get
        Set(ByVal Value As eRecurrenceType)
            mvarRecurrenceType = Value
        End Set
    End Property

    Public Property MinutesWarning() As Integer
        Get
            MinutesWarning = mvarMinutesWarning
        End Get
        Set(ByVal Value As Integer)
            mvarMinutesWarning = Value
        End Set
    End Property

    Public Property DaysWarning() As Integer
        Get
            DaysWarning = mvarDaysWarning
        End Get
        Set(ByVal Value As Integer)
            mvarDaysWarning = Value
        End Set
    End Property

    Public Property Recurring() As Boolean
        Get
            Recurring = mvarRecurring
        End Get
        Set(ByVal Value As Boolean)
            mvarRecurring = Value
        End Set
    End Property

    Public Property Desc() As String
        Get
            Desc = mvarDesc
        End Get
        Set(ByVal Value As String)
            mvarDesc = Value
        End Set
    End Property

    Public Function DescSingleLine() As String
        ' Line breaks become spaces, so the description fits on one list row or popup line.
        Return clsShared.cText.CRLFToSpaces(mvarDesc)
    End Function

    Public Property DueTime() As Date
        Get
            DueTime = mvarDueTime
        End Get
        Set(ByVal Value As Date)
            mvarDueTime = Value
        End Set
    End Property

    Public Property DueDate() As Date
        Get
            DueDate = mvarDueDate.Date
        End Get
        Set(ByVal Value As Date)
            ' Only the date is kept; the time of day lives separately in DueTime.
            mvarDueDate = Value.Date
        End Set
    End Property

    'calculate next date after today
    Public Sub CalcNextDueDate()

        Try
            ' Searches from today, and the comparisons below use >=, so today itself can be the
            ' new due date. If CalcDueDate throws, the error is logged and DueDate keeps its old
            ' value.
            DueDate = CalcDueDate(Now.Date)
        Catch exc As Exception
            clsShared.cLog.AddAction(exc, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    'calculate next date after given date, and set to this date
    Public Sub CalcNextAfterDate(ByVal BaseDate As Date)

        Try
            DueDate = CalcDueDate(BaseDate)
        Catch exc As Exception
            clsShared.cLog.AddAction(exc, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    'find next valid date after given date, independent of setting to this date
    Public Function GetNextduedateAfter(ByVal BaseDate As Date) As Date

        Try
            ' Leaves DueDate alone, but CalcDueDate still clears MailSent and AlarmSounded. After
            ' a logged error the function falls through and returns the default Date.
            Return CalcDueDate(BaseDate)
        Catch exc As Exception
            clsShared.cLog.AddAction(exc, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    'calculate next date after given date
    Private Function CalcDueDate(ByVal OnOrAfterThisDate As Date) As Date

        Dim DoneIt As Boolean
        Dim NewDueDate As Date
        Dim ir As Integer
        Dim iMonth As Integer
        Dim iYear As Integer
        Dim NewMonthDate As Date


        Try

            ' Cleared on every call, including GetNextduedateAfter, so the new date can mail and
            ' sound again.
            MailSent = False
            AlarmSounded = False

            ' A RecurrenceType not listed here leaves NewDueDate at the default Date.
            Select Case RecurrenceType

                ' Yearly on MonthNumber/DayOfMonth, clamped to the month's length. With day 31,
                ' month 2 and a base of 2023-03-10, Feb 28 2023 is too early, so the next year
                ' gives Feb 29 2024.
                Case eRecurrenceType.NormalMonthly
                    '1.10
                    iMonth = MonthNumber
                    iYear = OnOrAfterThisDate.Year
                    ' Every month from the base's month onward. With day 15 and a base of
                    ' 2024-03-20, Mar 15 is too early and the result is Apr 15.
                    If MonthNumber = 13 Then
                        iYear = OnOrAfterThisDate.Year
                        iMonth = OnOrAfterThisDate.Month
                        Do
                            NewDueDate = New Date(iYear, iMonth, Math.Min(DayOfMonth, Date.DaysInMonth(iYear, iMonth)))
                            iMonth = iMonth + 1
                            ' Month 13 rolls over to January of the next year.
                            If iMonth = 13 Then
                                iMonth = 1
                                iYear = iYear + 1
                            End If
                        Loop Until NewDueDate >= OnOrAfterThisDate
                    Else
                        Do
                            NewDueDate = New Date(iYear, iMonth, Math.Min(DayOfMonth, Date.DaysInMonth(iYear, iMonth)))
                            iYear = iYear + 1
                        Loop Until NewDueDate >= OnOrAfterThisDate
                    End If

                ' Walks forward from the base to the first ticked weekday. With WeekDays 10
                ' (Monday and Wednesday) and a Tuesday base, Tuesday's bit 4 is unset and
                ' Wednesday's bit 8 is set, so the result is Wednesday.
                Case eRecurrenceType.Daily
                    'v1.50 in DD 
                    NewDueDate = OnOrAfterThisDate

                    DoneIt = False
                    Do
                        ir = Weekday(NewDueDate, FirstDayOfWeek.Monday)
                        ' Any non-zero result of the And counts as True.
                        If (WeekDays And (2 ^ ir)) Then
                            DoneIt = True
                        Else
                            NewDueDate = NewDueDate.AddDays(1)
                        End If
                        ' With no day ticked the search ends a week on.
                    Loop Until DoneIt Or NewDueDate > OnOrAfterThisDate.AddDays(6)



                ' Each candidate is built from StartDate plus a running month count, not from the
                ' last candidate. A start on the 31st therefore gets clamped only in short months:
                ' Jan 31, then Feb 29 2024, then Mar 31. iMonth starts at 0, so a StartDate
                ' already on or after the base is returned as it is.
                Case eRecurrenceType.RecurringMonthly
                    NewDueDate = StartDate

                    Do Until NewDueDate >= OnOrAfterThisDate
                        iMonth = iMonth + Period
                        NewDueDate = StartDate.AddMonths(iMonth)
                    Loop

                ' Steps Period weeks from StartDate. With a start of Jan 1, Period 2 and a base of
                ' Jan 20, Jan 15 is too early and the result is Jan 29.
                Case eRecurrenceType.RecurringWeekly
                    'v1.53

                    NewDueDate = StartDate

                    Do Until NewDueDate >= OnOrAfterThisDate
                        NewDueDate = NewDueDate.AddDays(Period * 7)
                    Loop

                ' Same stepping as the weekly case, Period days at a time.
                Case eRecurrenceType.RecurringDaily
                    'v1.53
                    NewDueDate = StartDate

                    Do Until NewDueDate >= OnOrAfterThisDate
                        NewDueDate = NewDueDate.AddDays(Period)
                    Loop

                ' The Daynumber-th DayOfWeek of a month. With the 2nd Tuesday, MonthNumber 0 and a
                ' base of 2024-03-20, Mar 12 is too early, so the search restarts on Apr 1 and
                ' returns Apr 9.
                Case eRecurrenceType.SpecialMonthly
                    'find when daynumber n of this or next month falls after now...
                    NewMonthDate = OnOrAfterThisDate
                    Do
                        NewMonthDate = DayCountDate(NewMonthDate)
                        ' With any month allowed, a date before the base moves the search to the
                        ' 1st of the next month.
                        If MonthNumber = 0 Then
                            If NewMonthDate < OnOrAfterThisDate Then
                                NewMonthDate = NewMonthDate.AddMonths(1)
                                NewMonthDate = New Date(NewMonthDate.Year, NewMonthDate.Month, 1)
                                DoneIt = False
                            Else
                                DoneIt = True
                            End If
                        Else
                            ' With a fixed month, both conditions must hold; otherwise the search
                            ' moves to the 1st of the next month, stepping through the months
                            ' until it reaches MonthNumber.
                            If NewMonthDate >= OnOrAfterThisDate And NewMonthDate.Month = MonthNumber Then
                                DoneIt = True
                            Else
                                NewMonthDate = New Date(NewMonthDate.Year, NewMonthDate.Month, 1).AddMonths(1)
                            End If
                        End If
                    Loop Until DoneIt

                    NewDueDate = NewMonthDate
            End Select

            Return NewDueDate


        Catch exc As Exception
            ' Logged here and thrown again, so the public callers log it too and never assign a
            ' partial result.
            clsShared.cLog.AddAction(exc, System.Reflection.MethodBase.GetCurrentMethod)
            Throw exc
        End Try

    End Function


    ''' <summary>
    ''' Returns the Daynumber-th DayOfWeek in the month of the given date, or the month's last such
    ''' weekday when Daynumber is 5 or more. A Daynumber of 0 or less skips the loop and returns the
    ''' 1st.
    ''' </summary>
    Private Function DayCountDate(ByVal vStartingDate As Date) As Date

        Dim ir As Integer
        Dim TempDate As Date
        Dim j As Integer

        Try

            'now set day of month to first of month
            If Microsoft.VisualBasic.Day(vStartingDate) <> 1 Then
                vStartingDate = DateSerial(Year(vStartingDate), Month(vStartingDate), 1)
            End If

            If Daynumber < 5 Then
                ' Sunday-first numbering, to match DayOfWeek.
                j = Weekday(vStartingDate, FirstDayOfWeek.Sunday)
                For ir = 1 To Daynumber
                    Do Until j = DayOfWeek
                        vStartingDate = vStartingDate.AddDays(1)
                        j = Weekday(vStartingDate, FirstDayOfWeek.Sunday)
                    Loop
                    ' Setting j to 0 forces at least one step on the next round, so each round
                    ' moves to the following week's match instead of stopping on the same day.
                    j = 0
                Next ir
                Return vStartingDate
            Else
                ' DateSerial carries day 31 into the next month for shorter months; for April it
                ' gives May 1, and the loop below steps back to Apr 30.
                TempDate = DateSerial(Year(vStartingDate), Month(vStartingDate), 31)
                Do Until Month(TempDate) = Month(vStartingDate)
                    TempDate = TempDate.AddDays(-1)
                Loop

                ' Steps back from the month's last day to its last matching weekday.
                Do Until Weekday(TempDate, FirstDayOfWeek.Sunday) = DayOfWeek
                    TempDate = TempDate.AddDays(-1)
                Loop

                Return TempDate
            End If

        Catch exc As Exception
            ' After a logged error this falls through and returns the default Date.
            clsShared.cLog.AddAction(exc, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    Public Function XMLToData(ByVal XMLRecord As String) As Boolean
        ' With Resume Next, a field that fails to parse is logged and the rest are still read, so
        ' the function reaches True even then.
        On Error GoTo ErrHandler

        XMLToData = False
        IDCode = clsShared.cHtml.ExtractString(XMLRecord, "<IDCode>", "</IDCode>")
        AlarmSet = clsShared.cHtml.ExtractBool(XMLRecord, "<AlarmSet>", "</AlarmSet>")
        AlarmTime = clsShared.cHtml.ExtractDate(XMLRecord, "<AlarmTime>", "</AlarmTime>")
        Daynumber = clsShared.cHtml.ExtractInt(XMLRecord, "<DayNumber>", "</DayNumber>")
        DayOfMonth = clsShared.cHtml.ExtractInt(XMLRecord, "<DayOfMonth>", "</DayOfMonth>")
        DayOfWeek = clsShared.cHtml.ExtractInt(XMLRecord, "<DayOfWeek>", "</DayOfWeek>")
        DaysWarning = clsShared.cHtml.ExtractInt(XMLRecord, "<DaysWarning>", "</DaysWarning>")
        MailSent = clsShared.cHtml.ExtractBool(XMLRecord, "<MailSent>", "</MailSent>")
        Desc = clsShared.cHtml.ExtractString(XMLRecord, "<Desc>", "</Desc>")
        DueDate = clsShared.cHtml.ExtractDate(XMLRecord, "<DueDate>", "</DueDate>")
        DueTime = clsShared.cHtml.ExtractTime(XMLRecord, "<DueTime>", "</DueTime>")
        Category = clsShared.cHtml.ExtractInt(XMLRecord, "<Category>", "</Category>")

        ' Read by tag name alone, paired with the EncloseInt call in DataToXML.
        LastsDays = clsShared.cHtml.ExtractInt(XMLRecord, "LastsDays")
        ' A record without a Category value, or with 0, falls back to its Layer tag.
        If Category = 0 Then
            Category = clsShared.cHtml.ExtractInt(XMLRecord, "<Layer>", "</Layer>")
        End If
        Email = clsShared.cHtml.ExtractString(XMLRecord, "<Email>", "</Email>")
        MinutesWarning = clsShared.cHtml.ExtractInt(XMLRecord, "<MinutesWarning>", "</MinutesWarning>")
        MonthNumber = clsShared.cHtml.ExtractInt(XMLRecord, "<MonthNumber>", "</MonthNumber>")
        Owner = clsShared.cHtml.ExtractString(XMLRecord, "<Owner>", "</Owner>")
        Period = clsShared.cHtml.ExtractInt(XMLRecord, "<Period>", "</Period>")
        RecurrenceType = clsShared.cHtml.ExtractInt(XMLRecord, "<RecurrenceType>", "</RecurrenceType>")
        Recurring = clsShared.cHtml.ExtractBool(XMLRecord, "<Recurring>", "</Recurring>")
        ' Goes through the StartDate setter, which strips any time from the stored value.
        StartDate = clsShared.cHtml.ExtractDate(XMLRecord, "<StartDate>", "</StartDate>")
        WeekDays = clsShared.cHtml.ExtractInt(XMLRecord, "<WeekDays>", "</WeekDays>")
        SharedEvent = clsShared.cHtml.ExtractBool(XMLRecord, "<SharedEvent>", "</SharedEvent>")
        SharedCategoryName = clsShared.cHtml.ExtractString(XMLRecord, "<SharedCategoryName>", "</SharedCategoryName>")
        ExecFile = clsShared.cHtml.ExtractBool(XMLRecord, "<ExecFile>", "</ExecFile>")
        Filename = clsShared.cHtml.ExtractString(XMLRecord, "<Filename>", "</Filename>")
        ShareWithSpecific = clsShared.cHtml.ExtractBool(XMLRecord, "<ShareWithSpecific>", "</ShareWithSpecific>")
        ShareNames = clsShared.cHtml.ExtractString(XMLRecord, "<ShareNames>", "</ShareNames>")
        WavFile = clsShared.cHtml.ExtractString(XMLRecord, "<WavFile>", "</WavFile>")
        PlayWav = clsShared.cHtml.ExtractBool(XMLRecord, "<PlayWav>", "</PlayWav>")

        XMLToData = True
        Exit Function
ErrHandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Function

    ''' <summary>
    ''' Builds one record wrapped in RMP2 and EVENT elements, with fields indented by two tabs. Its
    ''' tag names match those XMLToData looks for; the order differs, but that has no effect because
    ''' each field is found by its tags.
    ''' </summary>
    Public Function DataToXML() As String
        On Error GoTo ErrHandler

        Dim sb As New System.Text.StringBuilder
        Dim s As String = ""

        s = vbTab & vbTab

        sb.AppendLine("<RMP2>")
        sb.AppendLine(vbTab + "<EVENT>")
        sb.AppendLine(s & clsShared.cHtml.EncloseString(IDCode, "<IDCode>", "</IDCode>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseBool(AlarmSet, "<AlarmSet>", "</AlarmSet>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseDate(AlarmTime, "<AlarmTime>", "</AlarmTime>"))
        sb.AppendLine(s & "<DayNumber>" & Daynumber & "</DayNumber>")
        sb.AppendLine(s & "<DayOfMonth>" & DayOfMonth & "</DayOfMonth>")
        sb.AppendLine(s & "<DayOfWeek>" & DayOfWeek & "</DayOfWeek>")
        sb.AppendLine(s & "<DaysWarning>" & DaysWarning & "</DaysWarning>")
        sb.AppendLine(s & clsShared.cHtml.EncloseBool(MailSent, "<MailSent>", "</MailSent>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseString(Desc, "<Desc>", "</Desc>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseDate(DueDate, "<DueDate>", "</DueDate>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseDate(DueTime, "<DueTime>", "</DueTime>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseInt(LastsDays, "LastsDays"))
        sb.AppendLine(s & "<Category>" & Category & "</Category>")
        sb.AppendLine(s & "<SharedCategoryName>" & SharedCategoryName & "</SharedCategoryName>")
        sb.AppendLine(s & "<Email>" & Email & "</Email>")
        sb.AppendLine(s & "<MinutesWarning>" & MinutesWarning & "</MinutesWarning>")
        sb.AppendLine(s & "<MonthNumber>" & MonthNumber & "</MonthNumber>")
        sb.AppendLine(s & "<Owner>" & Owner & "</Owner>")
        sb.AppendLine(s & "<Period>" & Period & "</Period>")
        sb.AppendLine(s & "<RecurrenceType>" & RecurrenceType & "</RecurrenceType>")
        sb.AppendLine(s & clsShared.cHtml.EncloseBool(Recurring, "<Recurring>", "</Recurring>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseDate(StartDate, "<StartDate>", "</StartDate>"))
        sb.AppendLine(s & "<WeekDays>" & WeekDays & "</WeekDays>")
        sb.AppendLine(s & clsShared.cHtml.EncloseBool(SharedEvent, "<SharedEvent>", "</SharedEvent>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseBool(ExecFile, "<ExecFile>", "</ExecFile>"))
        sb.AppendLine(s & "<Filename>" & Filename & "</Filename>")
        sb.AppendLine(s & "<WavFile>" & WavFile & "</WavFile>")
        sb.AppendLine(s & clsShared.cHtml.EncloseBool(PlayWav, "<PlayWav>", "</PlayWav>"))
        sb.AppendLine(s & clsShared.cHtml.EncloseBool(ShareWithSpecific, "<ShareWithSpecific>", "</ShareWithSpecific>"))
        ' ShareNames alone goes through HtmlEncode here.
        sb.AppendLine(s & "<ShareNames>" & clsShared.cHtml.HtmlEncode(ShareNames) & "</ShareNames>")
        sb.AppendLine(vbTab & "</EVENT>")
        sb.AppendLine("</RMP2>")

        DataToXML = sb.ToString

        Exit Function
ErrHandler:
        ' A failing line is logged and skipped, so the returned text may lack that field.
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Function

End Class

''' <summary>
''' Wraps a Collection behind a read-write property, with no checks on what it holds.
''' </summary>
Class clsEvents

    Private mvarAllEvents As Collection

    Public Property AllEvents() As Collection
        Get
            AllEvents = mvarAllEvents
        End Get
        Set(ByVal Value As Collection)
            mvarAllEvents = Value
        End Set
    End Property

End Class

End Namespace
