''' <summary>The attendance of the local database (table attendance: a student's day, AM and PM 'P' or 'A').</summary>
Public Class AttendanceClass

    ''' <summary>
    ''' The students of the academic year absent on the day, in the morning or the afternoon:
    ''' admin_no1, StudentName, AM, PM, by admission number.
    ''' </summary>
    Public Shared Function GetAbsentsforWeb(ByVal day As Date, ByVal year As String) As DataTable
        Dim cmd As New OleDb.OleDbCommand("select a.admin_no1, a.first_name, a.middle_name, a.last_name, t.AM, t.PM from attendance t inner join admission a on t.admin_no=a.admin_no " &
            "where t.academicyear=? and t.aDate>=? and t.aDate<? and (t.AM='A' or t.PM='A') order by a.admin_no1", myCon)
        cmd.Parameters.AddWithValue("?", year)
        cmd.Parameters.AddWithValue("?", day.Date)
        cmd.Parameters.AddWithValue("?", day.Date.AddDays(1))
        Dim found As New DataTable
        Dim da As New OleDb.OleDbDataAdapter(cmd)
        da.Fill(found)
        Dim dt As New DataTable
        For Each c As String In {"admin_no1", "StudentName", "AM", "PM"}
            dt.Columns.Add(c, GetType(String))
        Next
        For Each r As DataRow In found.Rows
            Dim name = From n In {"first_name", "middle_name", "last_name"} Where r(n).ToString.Trim <> "" Select r(n).ToString.Trim
            dt.Rows.Add(r("admin_no1"), String.Join(" ", name), r("AM"), r("PM"))
        Next
        Return dt
    End Function
End Class
