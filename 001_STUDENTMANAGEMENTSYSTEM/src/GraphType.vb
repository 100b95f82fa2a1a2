''' <summary>
''' Three unnumbered members, so their values run 0 to 2 in declared order.
''' </summary>
Public Enum GraphType
    StudentExams
    SectionAverage
    ExamsAverage
End Enum
