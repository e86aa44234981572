' Lists six recurrence kinds, each pinned to an explicit integer from 0 to 5.
Namespace RMPLibrary
Public Enum eRecurrenceType
    Daily = 0
    NormalMonthly = 1
    RecurringMonthly = 2
    RecurringWeekly = 3
    SpecialMonthly = 4
    RecurringDaily = 5
End Enum

End Namespace
