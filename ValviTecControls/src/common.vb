''' <summary>
''' Shared enums: ViewMode types ResourceDay.DayMode; Ecode names invalid month, year, resource or
''' percentage input.
''' </summary>
Public Module common

    Public Enum ViewMode
        Daily
        Weekly
        Monthly
    End Enum
    Public Enum Ecode
        InvalidMonth
        InvalidYear
        InvalidResource
        InvalidPercentage
        InvalidYearMonthFormat
        DateNotFittingMonth

    End Enum

End Module
