Imports Microsoft.VisualBasic
Imports System
Imports SJVars

''' <summary>
''' One reminder event: its schedule settings, the calculation of its next due date from them, and
''' its conversion to and from the XML record kept in the events files.
''' </summary>
Public Class clsEvent
  Private Const Modulename As String = "clsEvent"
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
  ''' WeekDays is a bitmask for Daily events, with Monday as bit value 2 through Sunday as 128, as
  ''' tested in CalcDueDate.
  ''' </summary>
  Private mvarWeekDays As Integer
  Private mvarDayOfMonth As Integer
  ''' <summary>
  ''' For NormalMonthly events 13 means every month and any other value fixes the month, giving a
  ''' yearly date; for SpecialMonthly events 0 means every month.
  ''' </summary>
  Private mvarMonthNumber As Integer
  ''' <summary>
  ''' In SpecialMonthly events, 1 to 4 picks the first to fourth DayOfWeek of the month, and 5 or
  ''' more picks the last one.
  ''' </summary>
  Private mvarDayNumber As Integer
  ''' <summary>
  ''' Compared with Weekday counted from Sunday, so 1 is Sunday and 7 is Saturday.
  ''' </summary>
  Private mvarDayOfWeek As Integer
  Private mvarStartDate As Date
  ''' <summary>
  ''' The step for RecurringMonthly, RecurringWeekly and RecurringDaily events, counted in months,
  ''' weeks or days.
  ''' </summary>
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
  ''' <summary>
  ''' Filled by CopyToShared with the category's name before a shared record is stored.
  ''' </summary>
  Public SharedCategoryName As String
  Public ShareWithSpecific As Boolean
  ''' <summary>
  ''' User names separated by vbCrLf, the same form FillUserList splits.
  ''' </summary>
  Public ShareNames As String
  ''' <summary>
  ''' Cleared by every call to CalcDueDate, including those from GetNextduedateAfter.
  ''' </summary>
  Public MailSent As Boolean
  Public FromSharedDB As Boolean
  Public LastsDays As Integer = 1
  ''' <summary>
  ''' Neither written by DataToXML nor read by XMLToData; PushEvent and EditEvent set it to False
  ''' before storing the event in the main list.
  ''' </summary>
  Public ExpiredEvent As Boolean
  Public Email As String
  Public SharedEvent As Boolean

  ''' <summary>
  ''' Both sides are wrapped in vbCrLf so only a whole line matches, ignoring case: with ShareNames
  ''' "Bob" &amp; vbCrLf &amp; "Ann" &amp; vbCrLf, "ann" is found but "An" is not.
  ''' </summary>
  Public Function NameInShared(ByVal NameToLookFor As String) As Boolean
    If InStr(1, vbCrLf & ShareNames, vbCrLf & NameToLookFor & vbCrLf, CompareMethod.Text) > 0 Then
      Return True
    Else
      Return False
    End If
  End Function

  Public Property AlarmTime() As Date
    Get
      Return mvarAlarmTime
    End Get
    Set(ByVal Value As Date)
      mvarAlarmTime = Value
    End Set
  End Property

  Public Property Owner() As String
    Get
      Return mvarOwner
    End Get
    Set(ByVal Value As String)
      mvarOwner = Value
    End Set
  End Property

  Public Property Category() As Integer
    Get
      Return mvarCategory
    End Get
    Set(ByVal Value As Integer)
      mvarCategory = Value
    End Set
  End Property

  ''' <summary>
  ''' Counts whole calendar days from today, so it is 0 on the due date and negative once overdue; a
  ''' due date of 10 March seen on 7 March gives 3.
  ''' </summary>
  Public ReadOnly Property DaysLeft() As Integer
    Get
      Return (mvarDueDate.Date - Now.Date).Days
    End Get
  End Property

  Public Property Period() As Integer
    Get
      Return mvarPeriod
    End Get
    Set(ByVal Value As Integer)
      mvarPeriod = Value
    End Set
  End Property

  Public Property StartDate() As Date
    Get
      Return mvarStartDate
    End Get
    Set(ByVal Value As Date)
      ' The time is dropped so the period loops in CalcDueDate compare whole days.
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
      Return mvarDesc
    End Get
    Set(ByVal Value As String)
      mvarDesc = Value
    End Set
  End Property
  Public Function DescSingleLine() As String
    Return clsShared.cText.CRLFToSpaces(mvarDesc)
  End Function

  Public Property DueTime() As Date
    Get
      Return mvarDueTime
    End Get
    Set(ByVal Value As Date)
      mvarDueTime = Value
    End Set
  End Property
  ''' <summary>
  ''' The time part is dropped on both set and get; the time of day is kept separately in DueTime.
  ''' </summary>
  Public Property DueDate() As Date
    Get
      Return mvarDueDate.Date
    End Get
    Set(ByVal Value As Date)
      mvarDueDate = Value.Date
    End Set
  End Property
  ''' <summary>
  ''' Recalculates DueDate with today as the base, so the new date is today or later.
  ''' </summary>
  Public Sub CalcNextDueDate()
    Dim dBaseDate As Date
    Try
      dBaseDate = Now.Date
      Me.DueDate = CalcDueDate(dBaseDate)
    Catch ex As Exception
      clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
  End Sub
  ''' <summary>
  ''' PushEvent calls this with its own base date, then stores the event.
  ''' </summary>
  Public Sub CalcNextAfterDate(ByVal BaseDate As Date)
    Try
      Me.DueDate = CalcDueDate(BaseDate)
    Catch ex As Exception
      clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
  End Sub
  ''' <summary>
  ''' Returns the date without changing DueDate, though CalcDueDate still clears MailSent; if an
  ''' exception escapes, the default Date is returned.
  ''' </summary>
  Public Function GetNextduedateAfter(ByVal BaseDate As Date) As Date
    Try
      Return CalcDueDate(BaseDate)
    Catch ex As Exception
      clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
  End Function

  ''' <summary>
  ''' Each case searches forward for the first matching date not before BaseDate, and NextMonth
  ''' serves only as a step counter; a RecurrenceType not listed leaves NextDate at its default.
  ''' Errors are logged and execution resumes at the next statement.
  ''' </summary>
  Private Function CalcDueDate(ByVal BaseDate As Date) As Date

    Dim Complete As Boolean
    Dim NextDate As Date
    Dim WeekDay As Integer
    Dim NextMonth As Integer

    On Error GoTo ErrHnd
    MailSent = False
    Select Case Me.RecurrenceType

      Case eRecurrenceType.NormalMonthly   '**NORMAL MONTHLY - SAME DATE**

        Dim monthnumber1 As Integer
        Dim CurrentYear As Integer

        'assume that only normal monthly events use the monthnumber field
        If Me.MonthNumber = 13 Then
          monthnumber1 = Month(Now)
        Else
          monthnumber1 = Me.MonthNumber
        End If
        ' The search starts in the current year of Now, not the year of BaseDate.
        CurrentYear = Year(Now)
        Do
          NextMonth = NextMonth + 1
          'set new date to the correct year/month/day
          NextDate = DateSerial(CurrentYear, monthnumber1, Me.DayOfMonth)
          Dim tempdate As Date
          ' DateSerial rolls an overlong day into the next month, so the loop below steps back to
          ' the month's last day: DayOfMonth 31 in February 2023 gives 3 March, then back to 28
          ' February.
          tempdate = DateSerial(CurrentYear, monthnumber1, 1)
          'check to see if the month has rolled over - if it has the month doesnt have this date
          Do While Month(NextDate) <> Month(tempdate)
            NextDate = NextDate.FromOADate(NextDate.ToOADate - 1)
          Loop
          ' Still before BaseDate moves one month on for MonthNumber 13, or one year on otherwise:
          ' with DayOfMonth 10 and BaseDate 15 April, a monthly 10 April becomes 10 May.
          If DateTime.Compare(NextDate, BaseDate) < 0 Then
            'update due date 
            If Me.MonthNumber = 13 Then 'IF special
              monthnumber1 = monthnumber1 + 1
              If monthnumber1 = 13 Then
                monthnumber1 = 1
                CurrentYear = CurrentYear + 1
              End If
            Else
              CurrentYear = CurrentYear + 1
            End If
          End If
        Loop Until DateTime.Compare(NextDate, BaseDate) >= 0

      Case eRecurrenceType.Daily      '**DAILY EVENT***

        NextDate = BaseDate
        Complete = False
        Do
          NextMonth = NextMonth + 1
          'check to see if the weekday bit is set in the weekdays value for the current weekday
          WeekDay = Microsoft.VisualBasic.Weekday(NextDate, FirstDayOfWeek.Monday)
          ' For example, WeekDays 34 ticks Monday (2) and Friday (32); from a Wednesday (3, bit 8)
          ' the loop passes Thursday (bit 16) and stops on Friday (5).
          If (Me.WeekDays And (2 ^ WeekDay)) Then
            Complete = True
          Else
            NextDate = NextDate.FromOADate(NextDate.ToOADate + 1)
          End If
          'with no day ticked the search ends a week on
        Loop Until Complete Or NextMonth >= 7


      Case eRecurrenceType.RecurringMonthly   '****MONTHLY EVENT****

        NextDate = Me.StartDate
        Do While DateTime.Compare(NextDate, BaseDate.Date) < 0
          ' Each step is counted from StartDate, not from the previous date, so a 31 January start
          ' with Period 1 gives 28 February then 31 March rather than staying on the 28th.
          NextMonth = NextMonth + 1
          'increase the month by the period until its greater than the current month, counted from the start date
          NextDate = DateAdd(DateInterval.Month, NextMonth * Me.Period, Me.StartDate)
        Loop

      Case eRecurrenceType.RecurringWeekly  '****WEEKLY EVENT****

        NextDate = Me.StartDate
        Do While DateTime.Compare(NextDate, BaseDate.Date) < 0
          ' DateSerial carries surplus days into later months: 28 March plus a Period of 2 weeks
          ' gives day 42, which is 11 April.
          NextMonth = NextMonth + 1
          'increase the week by the period until its greater than the current week
          NextDate = DateSerial(Year(NextDate), Month(NextDate), NextDate.Day + (Me.Period * 7))
        Loop

      Case eRecurrenceType.RecurringDaily   '*****DAILY EVENT***

        NextDate = Me.StartDate
        Do While DateTime.Compare(NextDate, BaseDate.Date) < 0
          ' Days are added the same way, so a Period of 10 from 25 January gives 4 February.
          NextMonth = NextMonth + 1
          'increase the day by the period until its greater than the current day
          NextDate = DateSerial(Year(NextDate), Month(NextDate), NextDate.Day + Me.Period)
        Loop
      Case eRecurrenceType.SpecialMonthly   '****SAME DAY EVERY MONTH****

        Do
          'First get the dates for each month
          NextDate = DayCountDate(DateSerial(Year(BaseDate.Date), Month(BaseDate.Date), 1))
          NextMonth = NextMonth + 1

          Do While DateTime.Compare(NextDate, BaseDate.Date) < 0
            NextMonth = NextMonth + 1
            NextDate = DayCountDate(DateSerial(Year(NextDate), Month(NextDate) + 1, 1))
          Loop

          'continue if the month selected is 'Every month' or 'This month'
          BaseDate = NextDate.FromOADate(NextDate.ToOADate + 1)

          If Me.MonthNumber = 0 Then
            Complete = True
          ElseIf Me.MonthNumber = Month(NextDate) Then
            Complete = True
          Else
            'Try next month
            NextDate = NextDate.FromOADate(NextDate.ToOADate + 1)
          End If
        Loop Until Complete
    End Select

    ' After a logged error this returns whatever NextDate held at that point.
    CalcDueDate = NextDate
    Exit Function
ErrHnd:
    clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next
  End Function

  ''' <summary>
  ''' Returns the DayOfWeek occurrence chosen by Daynumber in the month of vStartingDate, which is
  ''' first moved to the 1st.
  ''' </summary>
  Private Function DayCountDate(ByVal vStartingDate As Date) As Date
    On Error GoTo ErrHnd
    Dim ldate As Date
    Dim days As Integer
    Dim weekday As Integer
    Dim daygone As Single

    daygone = Timer

    'global typeofweek 1 = sunday ...... 7 = saturday
    If Day(vStartingDate) <> 1 Then vStartingDate = DateSerial(Year(vStartingDate), Month(vStartingDate), 1)

    ' A Daynumber of 0 or less runs no pass of the loop below and returns the 1st itself.
    If Me.Daynumber < 5 Then
      'loop round until the correct day has been found, incrementing the day each time
      'mydaynumber is the 1st/2nd/3rd/4th day of the month
      weekday = Microsoft.VisualBasic.Weekday(vStartingDate, FirstDayOfWeek.Sunday)
      days = 1
      For days = 1 To Daynumber
        While weekday <> DayOfWeek
          vStartingDate = vStartingDate.FromOADate(vStartingDate.ToOADate + 1)
          weekday = Microsoft.VisualBasic.Weekday(vStartingDate, FirstDayOfWeek.Sunday)
        End While
        ' Zeroing weekday forces the next pass to step past the day just found: for the 2nd Monday
        ' of March 2023 the first pass stops on the 6th and the second on the 13th.
        weekday = 0
      Next

      DayCountDate = vStartingDate
      Exit Function
    End If
    'If wanting 'The last..' the loop starts at the last day of the month and
    'counts back until the specified day is found
    ldate = DateSerial(Year(vStartingDate), Month(vStartingDate), 31)
    Do While Month(ldate) <> Month(vStartingDate)
      ldate = ldate.FromOADate(ldate.ToOADate - 1)
    Loop

    Do While Microsoft.VisualBasic.Weekday(ldate, FirstDayOfWeek.Sunday) <> Me.DayOfWeek
      ldate = ldate.FromOADate(ldate.ToOADate - 1)
    Loop

    DayCountDate = ldate
    Exit Function

ErrHnd:
    clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next

  End Function

  ''' <summary>
  ''' Each field is taken from the text between its tags; errors are logged and the next field is
  ''' read, so the function still returns True when some fields failed.
  ''' </summary>
  Public Function XMLToData(ByVal XMLRecord As String) As Boolean
    On Error GoTo ErrFound

    Me.IDCode = clsShared.cHtml.ExtractString(XMLRecord, "<IDCode>", "</IDCode>")
    Me.AlarmSet = clsShared.cHtml.ExtractBool(XMLRecord, "<AlarmSet>", "</AlarmSet>")
    Me.AlarmTime = clsShared.cHtml.ExtractDate(XMLRecord, "<AlarmTime>", "</AlarmTime>")
    Me.Daynumber = clsShared.cHtml.ExtractInt(XMLRecord, "<DayNumber>", "</DayNumber>")
    Me.DayOfMonth = clsShared.cHtml.ExtractInt(XMLRecord, "<DayOfMonth>", "</DayOfMonth>")
    Me.DayOfWeek = clsShared.cHtml.ExtractInt(XMLRecord, "<DayOfWeek>", "</DayOfWeek>")
    Me.DaysWarning = clsShared.cHtml.ExtractInt(XMLRecord, "<DaysWarning>", "</DaysWarning>")
    Me.MailSent = clsShared.cHtml.ExtractBool(XMLRecord, "<MailSent>", "</MailSent>")
    Me.Desc = clsShared.cHtml.ExtractString(XMLRecord, "<Desc>", "</Desc>")
    Me.DueDate = clsShared.cHtml.ExtractDate(XMLRecord, "<DueDate>", "</DueDate>")
    Me.DueTime = clsShared.cHtml.ExtractTime(XMLRecord, "<DueTime>", "</DueTime>")
    Me.Category = clsShared.cHtml.ExtractInt(XMLRecord, "<Category>", "</Category>")
    ' Uses the tag-name form of the helper, matching EncloseInt in DataToXML.
    Me.LastsDays = clsShared.cHtml.ExtractInt(XMLRecord, "LastsDays")
    ' A Category of 0 falls back to a Layer tag, which DataToXML never writes.
    If Me.Category = 0 Then
      Me.Category = clsShared.cHtml.ExtractInt(XMLRecord, "<Layer>", "</Layer>")
    End If
    Me.Email = clsShared.cHtml.ExtractString(XMLRecord, "<Email>", "</Email>")
    Me.MinutesWarning = clsShared.cHtml.ExtractInt(XMLRecord, "<MinutesWarning>", "</MinutesWarning>")
    Me.MonthNumber = clsShared.cHtml.ExtractInt(XMLRecord, "<MonthNumber>", "</MonthNumber>")
    Me.Owner = clsShared.cHtml.ExtractString(XMLRecord, "<Owner>", "</Owner>")
    Me.Period = clsShared.cHtml.ExtractInt(XMLRecord, "<Period>", "</Period>")
    Me.RecurrenceType = clsShared.cHtml.ExtractInt(XMLRecord, "<RecurrenceType>", "</RecurrenceType>")
    Me.Recurring = clsShared.cHtml.ExtractBool(XMLRecord, "<Recurring>", "</Recurring>")
    Me.StartDate = clsShared.cHtml.ExtractDate(XMLRecord, "<StartDate>", "</StartDate>")
    Me.WeekDays = clsShared.cHtml.ExtractInt(XMLRecord, "<WeekDays>", "</WeekDays>")
    Me.SharedEvent = clsShared.cHtml.ExtractBool(XMLRecord, "<SharedEvent>", "</SharedEvent>")
    Me.SharedCategoryName = clsShared.cHtml.ExtractString(XMLRecord, "<SharedCategoryName>", "</SharedCategoryName>")

    Me.ExecFile = clsShared.cHtml.ExtractBool(XMLRecord, "<ExecFile>", "</ExecFile>")
    Me.Filename = clsShared.cHtml.ExtractString(XMLRecord, "<Filename>", "</Filename>")
    Me.ShareWithSpecific = clsShared.cHtml.ExtractBool(XMLRecord, "<ShareWithSpecific>", "</ShareWithSpecific>")
    Me.ShareNames = clsShared.cHtml.ExtractString(XMLRecord, "<ShareNames>", "</ShareNames>")

    Me.WavFile = clsShared.cHtml.ExtractString(XMLRecord, "<WavFile>", "</WavFile>")
    Me.PlayWav = clsShared.cHtml.ExtractBool(XMLRecord, "<PlayWav>", "</PlayWav>")

    XMLToData = True

    Exit Function
ErrFound:
    clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next

  End Function

  ''' <summary>
  ''' Builds one record wrapped in RMP2 and EVENT elements, with tags matching those XMLToData
  ''' reads; ExpiredEvent, AlarmSounded and FromSharedDB are not written.
  ''' </summary>
  Public Function DataToXML() As String
    On Error GoTo ErrFound
    Dim retValue As New System.Text.StringBuilder
    Dim Spaces As String

    Spaces = vbTab & vbTab
    retValue.AppendLine("<RMP2>")
    retValue.AppendLine(vbTab & "<EVENT>")
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseString(Me.IDCode, "<IDCode>", "</IDCode>"))
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseBool(Me.AlarmSet, "<AlarmSet>", "</AlarmSet>"))
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseDate(Me.AlarmTime, "<AlarmTime>", "</AlarmTime>"))
    retValue.AppendLine(Spaces & "<DayNumber>" & Me.Daynumber & "</DayNumber>")
    retValue.AppendLine(Spaces & "<DayOfMonth>" & Me.DayOfMonth & "</DayOfMonth>")
    retValue.AppendLine(Spaces & "<DayOfWeek>" & Me.DayOfWeek & "</DayOfWeek>")
    retValue.AppendLine(Spaces & "<DaysWarning>" & Me.DaysWarning & "</DaysWarning>")
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseBool(Me.MailSent, "<MailSent>", "</MailSent>"))
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseString(Me.Desc, "<Desc>", "</Desc>"))
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseDate(Me.DueDate, "<DueDate>", "</DueDate>"))
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseDate(Me.DueTime, "<DueTime>", "</DueTime>"))
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseInt(Me.LastsDays, "LastsDays"))
    retValue.AppendLine(Spaces & "<Category>" & Me.Category & "</Category>")
    retValue.AppendLine(Spaces & "<SharedCategoryName>" & Me.SharedCategoryName & "</SharedCategoryName>")
    retValue.AppendLine(Spaces & "<Email>" & Me.Email & "</Email>")
    retValue.AppendLine(Spaces & "<MinutesWarning>" & Me.MinutesWarning & "</MinutesWarning>")
    retValue.AppendLine(Spaces & "<MonthNumber>" & Me.MonthNumber & "</MonthNumber>")
    retValue.AppendLine(Spaces & "<Owner>" & Me.Owner & "</Owner>")
    retValue.AppendLine(Spaces & "<Period>" & Me.Period & "</Period>")
    ' Written as its integer value, which XMLToData reads back with ExtractInt.
    retValue.AppendLine(Spaces & "<RecurrenceType>" & CInt(Me.RecurrenceType) & "</RecurrenceType>")
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseBool(Me.Recurring, "<Recurring>", "</Recurring>"))
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseDate(Me.StartDate, "<StartDate>", "</StartDate>"))
    retValue.AppendLine(Spaces & "<WeekDays>" & Me.WeekDays & "</WeekDays>")
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseBool(Me.SharedEvent, "<SharedEvent>", "</SharedEvent>"))


    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseBool(Me.ExecFile, "<ExecFile>", "</ExecFile>"))
    retValue.AppendLine(Spaces & "<Filename>" & Me.Filename & "</Filename>")

    retValue.AppendLine(Spaces & "<WavFile>" & Me.WavFile & "</WavFile>")
    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseBool(Me.PlayWav, "<PlayWav>", "</PlayWav>"))

    retValue.AppendLine(Spaces & clsShared.cHtml.EncloseBool(Me.ShareWithSpecific, "<ShareWithSpecific>", "</ShareWithSpecific>"))
    retValue.AppendLine(Spaces & "<ShareNames>" & clsShared.cHtml.HtmlEncode(Me.ShareNames) & "</ShareNames>")


    retValue.AppendLine(vbTab & "</EVENT>")
    retValue.AppendLine("</RMP2>")

    DataToXML = retValue.ToString
    Exit Function
ErrFound:
    clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next
  End Function

End Class
