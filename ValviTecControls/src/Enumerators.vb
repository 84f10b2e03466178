Public Module Enumerators

    ''' <summary>
    ''' Which month a calendar cell belongs to; Daybox colours itself by it.
    ''' </summary>
    Public Enum TypeofDay
        PrevMonth
        CurrentMonth
        NextMonth
    End Enum

End Module
