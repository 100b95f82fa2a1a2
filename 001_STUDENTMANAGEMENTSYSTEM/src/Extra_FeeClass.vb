''' <summary>
''' Extra fees (table Extra_Fee): instalments of an amount due on set dates, one row a student and
''' due date. Status "Running" or "Stop", and "Completed" once paid. Students are found through
''' StudentAdminClass.
''' </summary>
Public Class Extra_FeeClass

    ''' <summary>The class and section's students of the year (admin_no1, StudentName, ..., admin_no).</summary>
    Public Shared Function GetStudents(ByVal cls As String, ByVal sec As String, ByVal academicYear As String) As DataTable
        Dim dt As DataTable = StudentAdminClass.GetStudentsByAcademicYear(academicYear, cls, sec)
        dt.Columns.Add("admin_no", GetType(Integer))
        For Each r As DataRow In dt.Rows
            r("admin_no") = StudentAdminClass.GetAdminNoByAdmNo(r("admin_no1").ToString)
        Next
        dt.AcceptChanges()
        Return dt
    End Function

    ''' <summary>Inserts every record; returns the number inserted.</summary>
    Public Shared Function Insert_ExtraFeeDetails(ByVal list As List(Of Extra_FeeClass_Properties)) As Integer
        Dim n As Integer = 0
        For Each p As Extra_FeeClass_Properties In list
            Dim cmd As New OleDb.OleDbCommand("insert into Extra_Fee (admin_no, academicYear, particulars, status, dueDate, amount) values (?, ?, ?, ?, ?, ?)", myCon)
            cmd.Parameters.AddWithValue("?", p.adminNo)
            cmd.Parameters.AddWithValue("?", p.academicYear)
            cmd.Parameters.AddWithValue("?", p.particulars)
            cmd.Parameters.AddWithValue("?", p.status)
            cmd.Parameters.AddWithValue("?", p.dueDate)
            cmd.Parameters.AddWithValue("?", p.amount)
            n += cmd.ExecuteNonQuery
        Next
        Return n
    End Function

    ''' <summary>
    ''' The class and section's students with an extra fee of the year due from fromDate to toDate, a
    ''' row a fee (admin_no, admin_no1, studentname, particulars, status).
    ''' </summary>
    Public Shared Function GetStudentsByMonth(ByVal cls As String, ByVal sec As String, ByVal year As String, ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        Dim cmd As New OleDb.OleDbCommand("select admin_no, particulars, status, dueDate from Extra_Fee where academicYear=? order by dueDate", myCon)
        cmd.Parameters.AddWithValue("?", year)
        Dim fees As DataTable = Fill(cmd)
        Dim dt As New DataTable
        For Each c As String In {"admin_no", "admin_no1", "studentname", "particulars", "status"}
            dt.Columns.Add(c)
        Next
        For Each s As DataRow In GetStudents(cls, sec, year).Rows
            For Each f As DataRow In fees.Select("admin_no=" & CInt(s("admin_no")))
                Dim due As Date = CDate(f("dueDate"))
                If due >= fromDate AndAlso due <= toDate Then
                    dt.Rows.Add(s("admin_no"), s("admin_no1"), s("StudentName"), f("particulars"), f("status"))
                End If
            Next
        Next
        Return dt
    End Function

    ''' <summary>A student's extra fees of the year by due date (ID, dueDate, particulars, status, amount).</summary>
    Public Shared Function GetExtraFeeMonths(ByVal admissionNo As String, ByVal year As String) As DataTable
        Dim cmd As New OleDb.OleDbCommand("select ID, dueDate, particulars, status, amount from Extra_Fee where admin_no=? and academicYear=? order by dueDate", myCon)
        cmd.Parameters.AddWithValue("?", StudentAdminClass.GetAdminNoByAdmNo(admissionNo))
        cmd.Parameters.AddWithValue("?", year)
        Return Fill(cmd)
    End Function

    ''' <summary>
    ''' Deletes a student's extra fees of the year; returns the number deleted, or 0 (and deletes
    ''' nothing) when one of them is "Completed".
    ''' </summary>
    Public Shared Function Delete_ExtraFeeByStudent(ByVal adminNo As Integer, ByVal year As String) As Integer
        Return DeleteUnpaid("Extra_Fee", adminNo, year)
    End Function

    ''' <summary>Writes the status, particulars and amount of one record; returns the rows changed.</summary>
    Public Shared Function Modify_SingleRecord(ByVal p As Extra_FeeClass_Properties) As Integer
        Dim cmd As New OleDb.OleDbCommand("update Extra_Fee set status=?, particulars=?, amount=? where ID=?", myCon)
        cmd.Parameters.AddWithValue("?", p.status)
        cmd.Parameters.AddWithValue("?", p.particulars)
        cmd.Parameters.AddWithValue("?", p.amount)
        cmd.Parameters.AddWithValue("?", p.ID)
        Return cmd.ExecuteNonQuery
    End Function

    Friend Shared Function Fill(ByVal cmd As OleDb.OleDbCommand) As DataTable
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter(cmd)
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>Deletes a student's rows of the year from a fee table unless one is "Completed".</summary>
    Friend Shared Function DeleteUnpaid(ByVal table As String, ByVal adminNo As Integer, ByVal year As String) As Integer
        Dim cmd As New OleDb.OleDbCommand("select count(*) from " & table & " where admin_no=? and academicYear=? and status='Completed'", myCon)
        cmd.Parameters.AddWithValue("?", adminNo)
        cmd.Parameters.AddWithValue("?", year)
        If CInt(cmd.ExecuteScalar) > 0 Then Return 0
        cmd.CommandText = "delete from " & table & " where admin_no=? and academicYear=?"
        Return cmd.ExecuteNonQuery
    End Function
End Class

Public Class Extra_FeeClass_Properties
    Public Property ID As Integer
    Public Property adminNo As Integer
    Public Property academicYear As String
    Public Property particulars As String
    Public Property status As String
    Public Property dueDate As Date
    Public Property amount As Double
End Class
