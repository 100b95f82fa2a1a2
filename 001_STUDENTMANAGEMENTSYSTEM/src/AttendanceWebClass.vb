Imports System.Data.SqlClient

''' <summary>
''' The absents uploaded to the web database (table Attendance): tDate the day, ttDate the time of
''' the upload, by which its rows are listed, shown and deleted.
''' </summary>
Public Class AttendanceWebClass

    ''' <summary>
    ''' Uploads one student's absents of a day through Insert_Attendance and gives its RETURN value:
    ''' 1 added, 0 when the student's absents of that day are already there.
    ''' </summary>
    Public Shared Function Insert(ByVal NewRecord As Attendance_Properties) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Insert_Attendance", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@AdminNo", NewRecord.AdminNo)
            _cmd.Parameters.AddWithValue("@AM", NewRecord.AM)
            _cmd.Parameters.AddWithValue("@PM", NewRecord.PM)
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@tDate", NewRecord.tDate)
            _cmd.Parameters.AddWithValue("@ttDate", NewRecord.ttDate)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function

    ''' <summary>The school's uploads (ttDate) of the days of the month of the date given, newest first.</summary>
    Public Shared Function GetAttendanceUploads(ByVal SchoolId As Integer, ByVal tDate As Date) As DataTable
        Dim _dTable As New DataTable
        Dim _from As New Date(tDate.Year, tDate.Month, 1)
        Dim _da As New SqlDataAdapter("Select ttDate from Attendance Where schoolCode=@schoolCode and tDate>=@fromDate and tDate<@toDate group by ttDate order by ttDate desc", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", SchoolId)
        _da.SelectCommand.Parameters.AddWithValue("@fromDate", _from)
        _da.SelectCommand.Parameters.AddWithValue("@toDate", _from.AddMonths(1))
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>
    ''' The absents of one upload (its ttDate as text): AdminNo, StudentName (from the uploaded
    ''' profiles; null when the student has none), AM, PM, by AdminNo.
    ''' </summary>
    Public Shared Function GetAttendanceByTime(ByVal SchoolId As Integer, ByVal ttDate As String) As DataTable
        Dim _dTable As New DataTable
        Dim _da As New SqlDataAdapter("Select a.AdminNo, s.StudentName, a.AM, a.PM from (Attendance a LEFT JOIN Students s ON a.AdminNo=s.AdminNo and a.schoolCode=s.schoolCode) " &
            "Where a.schoolCode=@schoolCode and a.ttDate=@ttDate order by a.AdminNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", SchoolId)
        _da.SelectCommand.Parameters.AddWithValue("@ttDate", ttDate)
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>Removes the school's absents of one upload (its ttDate as text); returns the rows deleted.</summary>
    Public Shared Function Delete(ByVal SchoolId As Integer, ByVal ttDate As String) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Delete from Attendance Where schoolCode=@schoolCode and ttDate=@ttDate", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", SchoolId)
            _cmd.Parameters.AddWithValue("@ttDate", ttDate)
            _conn.Open()
            Return _cmd.ExecuteNonQuery
        End Using
    End Function
End Class

''' <summary>One student's absents of a day: AM and PM the halves' marks; ttDate the upload's time.</summary>
Public Class Attendance_Properties
    Public Property AdminNo As String
    Public Property AM As String
    Public Property PM As String
    Public Property schoolCode As Integer
    Public Property tDate As Date
    Public Property ttDate As Date
End Class
