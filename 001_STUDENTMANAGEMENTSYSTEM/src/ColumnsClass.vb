''' <summary>The columns a user chose for a report (table ReportColumns), as a comma-terminated list ("A,B,").</summary>
Public Class ColumnsClass
    ''' <summary>The chosen columns of a report; "" when none are stored.</summary>
    Public Shared Function GetColumns(ByVal reportName As String) As String
        Dim dt As DataTable = Query("select Columns from ReportColumns where ReportName=?", reportName)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    ''' <summary>Stores a report's chosen columns, replacing those stored before; returns 1.</summary>
    Public Shared Function Insert_Modify(ByVal p As Columns_Properties) As Integer
        Dim n As Integer = Execute("update ReportColumns set Columns=? where ReportName=?", p.Columns, p.ReportName)
        If n = 0 Then n = Execute("insert into ReportColumns (ReportName, Columns) values (?,?)", p.ReportName, p.Columns)
        Return n
    End Function
End Class

''' <summary>A report's name and its chosen columns.</summary>
Public Class Columns_Properties
    Public Property ReportName As String
    Public Property Columns As String
End Class
