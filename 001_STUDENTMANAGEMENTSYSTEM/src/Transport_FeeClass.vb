''' <summary>
''' Transport fees (table Transport_Fee): one row a student and month of the academic year, with
''' its route, stop and amount. Status "Running" or "Stop", and "Completed" once paid.
''' </summary>
Public Class Transport_FeeClass

    ''' <summary>The class and section's students of the year, as Extra_FeeClass.GetStudents gives them.</summary>
    Public Shared Function GetStudents(ByVal cls As String, ByVal sec As String, ByVal academicYear As String) As DataTable
        Return Extra_FeeClass.GetStudents(cls, sec, academicYear)
    End Function

    ''' <summary>Inserts every record; returns the number inserted.</summary>
    Public Shared Function Insert_TransportDetails(ByVal list As List(Of Transport_FeeClass_Properties)) As Integer
        Dim n As Integer = 0
        For Each p As Transport_FeeClass_Properties In list
            Dim cmd As New OleDb.OleDbCommand("insert into Transport_Fee (admin_no, academicYear, route, point, status, tMonth, amount) values (?, ?, ?, ?, ?, ?, ?)", myCon)
            cmd.Parameters.AddWithValue("?", p.adminNo)
            cmd.Parameters.AddWithValue("?", p.academicYear)
            cmd.Parameters.AddWithValue("?", p.route)
            cmd.Parameters.AddWithValue("?", p.point)
            cmd.Parameters.AddWithValue("?", p.status)
            cmd.Parameters.AddWithValue("?", p.tMonth)
            cmd.Parameters.AddWithValue("?", p.amount)
            n += cmd.ExecuteNonQuery
        Next
        Return n
    End Function

    ''' <summary>
    ''' A student's transport months of the year in the year's order (ID, tMonth, routeName,
    ''' pointName, status, route, point, amount).
    ''' </summary>
    Public Shared Function GetTransportMonths(ByVal admissionNo As String, ByVal year As String) As DataTable
        Dim cmd As New OleDb.OleDbCommand("select t.ID, t.tMonth, r.routeName, p.pointName, t.status, t.route, t.point, t.amount from (Transport_Fee t left join RouteMaster r on t.route=r.ID) left join PointMaster p on t.point=p.ID where t.admin_no=? and t.academicYear=?", myCon)
        cmd.Parameters.AddWithValue("?", StudentAdminClass.GetAdminNoByAdmNo(admissionNo))
        cmd.Parameters.AddWithValue("?", year)
        Dim dt As DataTable = Extra_FeeClass.Fill(cmd)
        Dim months() As String = Transport_SettingsClass.GetMonthsByAcademicYears(year)
        dt.Columns.Add("monthNo", GetType(Integer))
        For Each r As DataRow In dt.Rows
            r("monthNo") = Array.IndexOf(months, r("tMonth").ToString)
        Next
        dt.DefaultView.Sort = "monthNo, ID"
        dt = dt.DefaultView.ToTable
        dt.Columns.Remove("monthNo")
        Return dt
    End Function

    ''' <summary>
    ''' Deletes a student's transport months of the year; returns the number deleted, or 0 (and
    ''' deletes nothing) when one of them is "Completed".
    ''' </summary>
    Public Shared Function Delete_TransportByStudent(ByVal adminNo As Integer, ByVal year As String) As Integer
        Return Extra_FeeClass.DeleteUnpaid("Transport_Fee", adminNo, year)
    End Function

    ''' <summary>Writes the route, stop, status and amount of one month; returns the rows changed.</summary>
    Public Shared Function Modify_SingleRecord(ByVal p As Transport_FeeClass_Properties) As Integer
        Dim cmd As New OleDb.OleDbCommand("update Transport_Fee set route=?, point=?, status=?, amount=? where ID=?", myCon)
        cmd.Parameters.AddWithValue("?", p.route)
        cmd.Parameters.AddWithValue("?", p.point)
        cmd.Parameters.AddWithValue("?", p.status)
        cmd.Parameters.AddWithValue("?", p.amount)
        cmd.Parameters.AddWithValue("?", p.ID)
        Return cmd.ExecuteNonQuery
    End Function
End Class

Public Class Transport_FeeClass_Properties
    Public Property ID As Integer
    Public Property adminNo As Integer
    Public Property academicYear As String
    Public Property route As Integer
    Public Property point As Integer
    Public Property status As String
    Public Property tMonth As String
    Public Property amount As Double
End Class
