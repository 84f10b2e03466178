Public Module common

    Public Enum ViewMode
        Daily
        ''' <summary>
        ''' Calendar view granularities; ResourceDay keeps one in its DayMode property.
        ''' </summary>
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
