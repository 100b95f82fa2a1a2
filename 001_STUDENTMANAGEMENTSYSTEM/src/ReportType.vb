''' <summary>
''' Members are numbered 1 to 4, so a zero value names none.
''' </summary>
Public Enum ReportType
    Grade = 1
    Rank = 2
    Both = 3
    All = 4
End Enum
