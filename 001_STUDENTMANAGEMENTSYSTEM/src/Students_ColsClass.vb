''' <summary>The headings of the profile upload (table Students_Cols), scoped by schoolCode.</summary>
Public Class Students_ColsClass

    ''' <summary>The school's headings (id, colName, colHead, colWidth, colType, orderNo) by orderNo.</summary>
    Public Shared Function GetStudentColsData() As DataTable
        Return Fees_ColsClass.ColsData("Students_Cols", False)
    End Function

    ''' <summary>The same headings as a list, by orderNo.</summary>
    Public Shared Function GetStudentCols() As List(Of Students_Cols_Properties)
        Return Fees_ColsClass.Cols(Of Students_Cols_Properties)(GetStudentColsData())
    End Function

    ''' <summary>Adds the heading, or changes the school's heading of that colName; gives Insert_StudentsCols' RETURN value.</summary>
    Public Shared Function Insert(ByVal NewRecord As Students_Cols_Properties) As Integer
        Return Fees_ColsClass.InsertCols("Insert_StudentsCols", NewRecord, False)
    End Function
End Class

''' <summary>One heading of the profile upload: the same record as a fees heading (totals unused).</summary>
Public Class Students_Cols_Properties
    Inherits Fees_Cols_Properties
End Class
