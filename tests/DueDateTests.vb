Imports System.Globalization

''' <summary>The repeat rules of clsEvent.CalcDueDate, asked from a chosen base date, and the event record.</summary>
Public Class DueDateTests

    ''' <summary>
    ''' Parses with a fixed pattern and the invariant culture, so the InlineData strings mean the
    ''' same dates on any machine; a string not in yyyy-MM-dd form throws FormatException and fails
    ''' its row.
    ''' </summary>
    Private Shared Function D(ByVal Text As String) As Date
        Return Date.ParseExact(Text, "yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Asks clsEvent for its next occurrence from BaseDate and reads the answer back from DueDate,
    ''' where CalcNextAfterDate leaves it; every theory below goes through this one path.
    ''' </summary>
    Private Shared Function NextAfter(ByVal Ev As clsEvent, ByVal BaseDate As String) As Date
        Ev.CalcNextAfterDate(D(BaseDate))
        Return Ev.DueDate
    End Function

    ' Day of week: bit 2^1 is Monday ... 2^7 Sunday; the base day itself counts. 2024-01-03 is a Wednesday.
    ' With no day ticked the search ends a week on.
    <Theory>
    <InlineData(8, "2024-01-03", "2024-01-03")>
    <InlineData(2, "2024-01-03", "2024-01-08")>
    <InlineData(128, "2024-01-03", "2024-01-07")>
    <InlineData(2 + 64, "2024-01-03", "2024-01-06")>
    <InlineData(0, "2024-01-03", "2024-01-10")>
    Public Sub DayOfWeek_NextTickedDay(ByVal WeekDays As Integer, ByVal BaseDate As String, ByVal Expected As String)
        ' Only the WeekDays mask drives the Daily search. For 2 + 64 (Monday and Saturday) from
        ' Wednesday 2024-01-03, Saturday the 6th comes before Monday the 8th; for 8 (Wednesday)
        ' the base day itself is the answer.
        Dim Ev As New clsEvent With {.RecurrenceType = eRecurrenceType.Daily, .WeekDays = WeekDays}
        Assert.Equal(D(Expected), NextAfter(Ev, BaseDate))
    End Sub

    ' Monthly: MonthNumber 13 is every month, 1..12 one month a year; a day past the month's end is its last day.
    <Theory>
    <InlineData(13, 15, "2024-01-20", "2024-02-15")>
    <InlineData(13, 31, "2024-04-05", "2024-04-30")>
    <InlineData(13, 30, "2024-02-01", "2024-02-29")>
    <InlineData(13, 30, "2023-02-01", "2023-02-28")>
    <InlineData(3, 10, "2024-03-10", "2024-03-10")>
    <InlineData(3, 10, "2024-03-11", "2025-03-10")>
    <InlineData(2, 30, "2023-06-01", "2024-02-29")>
    <InlineData(4, 31, "2024-01-01", "2024-04-30")>
    Public Sub Monthly_DayOfChosenMonth(ByVal MonthNumber As Integer, ByVal DayOfMonth As Integer, ByVal BaseDate As String, ByVal Expected As String)
        ' Example: MonthNumber 2, day 30, from 2023-06-01: the next February is in 2024, a leap
        ' year, so day 30 is cut to the 29th. MonthNumber 3 from 2024-03-11 has missed this year's
        ' date and gives 2025-03-10.
        Dim Ev As New clsEvent With {.RecurrenceType = eRecurrenceType.NormalMonthly, .MonthNumber = MonthNumber, .DayOfMonth = DayOfMonth}
        Assert.Equal(D(Expected), NextAfter(Ev, BaseDate))
    End Sub

    ' Every X months / weeks / days from a start date: the first StartDate + n * Period on or after the base.
    <Theory>
    <InlineData(eRecurrenceType.RecurringMonthly, "2024-01-10", 2, "2024-02-01", "2024-03-10")>
    <InlineData(eRecurrenceType.RecurringMonthly, "2024-01-10", 2, "2024-03-10", "2024-03-10")>
    <InlineData(eRecurrenceType.RecurringMonthly, "2024-01-31", 1, "2024-03-01", "2024-03-31")>
    <InlineData(eRecurrenceType.RecurringWeekly, "2024-01-03", 2, "2024-01-04", "2024-01-17")>
    <InlineData(eRecurrenceType.RecurringDaily, "2024-01-03", 3, "2024-01-10", "2024-01-12")>
    <InlineData(eRecurrenceType.RecurringDaily, "2024-02-01", 3, "2024-01-01", "2024-02-01")>
    Public Sub EveryPeriod_FromStartDate(ByVal Kind As eRecurrenceType, ByVal StartDate As String, ByVal Period As Integer, ByVal BaseDate As String, ByVal Expected As String)
        ' Steps are counted from StartDate, not from an earlier cut-down date: monthly from
        ' 2024-01-31 gives 2024-03-31 for a March base, not a 29th carried over from February. A
        ' base before StartDate gives StartDate itself (n = 0), as the last row shows.
        Dim Ev As New clsEvent With {.RecurrenceType = Kind, .StartDate = D(StartDate), .Period = Period}
        Assert.Equal(D(Expected), NextAfter(Ev, BaseDate))
    End Sub

    ' Day X of month: Daynumber 1..4, 5 = last; DayOfWeek 1 = Sunday .. 7 = Saturday; MonthNumber 0 = every month.
    <Theory>
    <InlineData(2, 5, 3, "2024-02-10", "2024-03-14")>
    <InlineData(5, 6, 11, "2024-12-05", "2025-11-28")>
    <InlineData(1, 2, 1, "2024-12-15", "2025-01-06")>
    <InlineData(1, 1, 0, "2024-01-08", "2024-02-04")>
    <InlineData(5, 4, 0, "2024-01-31", "2024-01-31")>
    Public Sub DayXOfMonth_NthWeekday(ByVal Daynumber As Integer, ByVal DayOfWeek As Integer, ByVal MonthNumber As Integer, ByVal BaseDate As String, ByVal Expected As String)
        ' Example: Daynumber 2, DayOfWeek 5 (Thursday), MonthNumber 3 from 2024-02-10: March 2024
        ' begins on a Friday, so its Thursdays fall on the 7th and 14th and the second is
        ' 2024-03-14. Daynumber 5 with DayOfWeek 4 on 2024-01-31, itself January's last Wednesday,
        ' returns the base day.
        Dim Ev As New clsEvent With {.RecurrenceType = eRecurrenceType.SpecialMonthly, .Daynumber = Daynumber, .DayOfWeek = DayOfWeek, .MonthNumber = MonthNumber}
        Assert.Equal(D(Expected), NextAfter(Ev, BaseDate))
    End Sub

    ''' <summary>
    ''' Expired compares a date with Today by day: yesterday is expired, today and tomorrow are not.
    ''' </summary>
    <Theory>
    <InlineData(-1, True)>
    <InlineData(0, False)>
    <InlineData(1, False)>
    Public Sub Expired_OnlyBeforeToday(ByVal DaysFromToday As Integer, ByVal Result As Boolean)
        Assert.Equal(Result, Expired(Today.AddDays(DaysFromToday)))
    End Sub

    ' Every stored field survives DataToXML then XMLToData (the flags set on loading are not stored).
    <Fact>
    Public Sub EventRecord_RoundTripsEveryField()
        ' Every field gets a value other than its default, so a field the XML drops would come
        ' back different; Desc carries &, <, > and a CRLF, and ShareNames ends with a line break,
        ' so escaping and line breaks must survive too.
        Dim Original As New clsEvent With {
            .IDCode = "012345", .AlarmSet = True, .AlarmTime = New Date(1, 1, 1, 8, 40, 0), .Daynumber = 5,
            .DayOfMonth = 31, .DayOfWeek = 6, .DaysWarning = 4, .MailSent = True,
            .Desc = "Tom & Jerry <b>" & vbCrLf & "2 > 1", .DueDate = D("2024-03-15"), .DueTime = New Date(1, 1, 1, 9, 10, 0),
            .LastsDays = 3, .Category = 7, .SharedCategoryName = "Work", .Email = "a@b.c", .MinutesWarning = 30,
            .MonthNumber = 11, .Owner = "Ann", .Period = 2, .RecurrenceType = eRecurrenceType.SpecialMonthly,
            .Recurring = True, .StartDate = D("2024-01-31"), .WeekDays = 10, .SharedEvent = True, .ExecFile = True,
            .Filename = "/tmp/run.sh", .WavFile = "/tmp/ding.wav", .PlayWav = True, .ShareWithSpecific = True,
            .ShareNames = "Ann" & vbCrLf & "Bob" & vbCrLf}
        Dim Copy As New clsEvent
        Assert.True(Copy.XMLToData(Original.DataToXML()))
        ' Comparing name=value lists makes a failure name the field that changed.
        Assert.Equal(Fields(Original), Fields(Copy))
    End Sub

    ''' <summary>
    ''' Lists each public property and public field of clsEvent by reflection as name=value text;
    ''' both sides use the same type, so the order matches. Dates use the round-trip "o" format so
    ''' that time parts are compared too.
    ''' </summary>
    Private Shared Function Fields(ByVal Ev As clsEvent) As List(Of String)
        Dim NotStored As String() = {"FromSharedDB", "ExpiredEvent", "AlarmSounded"}
        Dim Values = GetType(clsEvent).GetProperties().Select(Function(p) New KeyValuePair(Of String, Object)(p.Name, p.GetValue(Ev))).
            Concat(GetType(clsEvent).GetFields().Select(Function(f) New KeyValuePair(Of String, Object)(f.Name, f.GetValue(Ev))))
        Return Values.Where(Function(v) Not NotStored.Contains(v.Key)).
            Select(Function(v) v.Key & "=" & If(TypeOf v.Value Is Date, CDate(v.Value).ToString("o"), Convert.ToString(v.Value))).ToList()
    End Function

End Class
