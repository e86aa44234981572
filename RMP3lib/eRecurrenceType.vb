''' <summary>
''' Names the recurrence patterns an event can follow, with daily, weekly and monthly variants.
''' </summary>
Public Enum eRecurrenceType
    Daily
    NormalMonthly
    RecurringMonthly
    RecurringWeekly
    SpecialMonthly
    RecurringDaily
End Enum
