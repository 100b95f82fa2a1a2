''' <summary>The school's sections, as a table for a grid's combo column.</summary>
Public Class SectionClass
    ''' <summary>The same rows as ClsClass.GetSections (column "sec").</summary>
    Public Shared Function GetSections() As DataTable
        Return ClsClass.GetSections().Tables(0)
    End Function
End Class
