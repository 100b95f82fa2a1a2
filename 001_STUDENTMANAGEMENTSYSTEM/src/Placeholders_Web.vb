' Placeholders until the issue "Web database" lands.
Public Class Students_ColsClass
    Public Shared Function GetStudentCols(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetStudentColsData(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class Students_Cols_Properties
    Public colHead As Object
    Public colName As Object
    Public colType As Object
    Public colWidth As Object
    Public orderNo As Object
    Public schoolCode As Object

End Class

Public Class Class_InfoClass
    Public Shared Function Delete(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetClassInfo(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetClassInfoData(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetClassInfoWithoutMarks(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class Class_Info_Properties
    Public className As Object
    Public id As Object
    Public orderNo As Object
    Public schoolCode As Object

End Class

Public Class ExamsClass
    Public Shared Function Delete(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetExams(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetExamsData(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class Exams_Properties
    Public examName As Object
    Public orderNo As Object
    Public schoolCode As Object

End Class

Public Class MarksWebClass
    Public Shared Function Delete(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetMarksByClass(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class Marks_Properties
    Public AdminNo As Object
    Public classId As Object
    Public col1 As Object
    Public col10 As Object
    Public col11 As Object
    Public col12 As Object
    Public col13 As Object
    Public col14 As Object
    Public col15 As Object
    Public col16 As Object
    Public col17 As Object
    Public col18 As Object
    Public col19 As Object
    Public col2 As Object
    Public col20 As Object
    Public col3 As Object
    Public col4 As Object
    Public col5 As Object
    Public col6 As Object
    Public col7 As Object
    Public col8 As Object
    Public col9 As Object
    Public examId As Object
    Public schoolCode As Object

End Class

Public Class MarksClass
    Public Shared Function Rankng_Report(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class MarksColumnNamesClass
    Public Shared Function GetColumnHead(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetColumnNames(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetFeeReceiptsColumnNames(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetFeesColumnNames(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetStudentColumnNames(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class MarksColumnNames_Properties
    Public ColHead As Object
    Public ColName As Object

End Class

Public Class Marks_Cols_Properties
    Public classId As Object
    Public colHead As Object
    Public colName As Object
    Public colNameHead As Object
    Public colType As Object
    Public colWidth As Object
    Public id As Object
    Public orderNo As Object
    Public schoolCode As Object

End Class

Public Class FeeReceipts_ColsClass
    Public Shared Function CheckDataExists(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetReceiptCols(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetReceiptColsData(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class FeeReceipts_Cols_Properties
    Public colHead As Object
    Public colName As Object
    Public colType As Object
    Public colWidth As Object
    Public orderNo As Object
    Public schoolCode As Object
    Public totals As Object

End Class

Public Class FeeReceiptsClass
    Public Shared Function Delete(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetReceiptByTime(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetReceiptUploads(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class FeeReceipts_Properties
    Public AdminNo As Object
    Public col1 As Object
    Public col10 As Object
    Public col2 As Object
    Public col3 As Object
    Public col4 As Object
    Public col5 As Object
    Public col6 As Object
    Public col7 As Object
    Public col8 As Object
    Public col9 As Object
    Public schoolCode As Object
    Public tDate As Object

End Class

Public Class Fees_ColsClass
    Public Shared Function CheckDataExists(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetFeesCols(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetFeesColsData(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class FeeMasterClass
    Public Shared Function GetFeeHeads(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class AttendanceWebClass
    Public Shared Function Delete(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetAttendanceByTime(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetAttendanceUploads(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class AttendanceClass
    Public Shared Function GetAbsentsforWeb(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class Attendance_ColsClass
    Public Shared Function GetAttendanceCols(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class

Public Class Attendance_Cols_Properties

End Class

Public Class Attendance_Properties
    Public AM As Object
    Public AdminNo As Object
    Public PM As Object
    Public schoolCode As Object
    Public tDate As Object
    Public ttDate As Object

End Class
Public Module School_InfoModule
    Public School_InfoClass As New School_InfoWeb
End Module
Public Class School_InfoWeb
    Public Shared Function GetSchoolId(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
    Public Shared Function GetSchoolByWebSite(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Web database")
    End Function
End Class
