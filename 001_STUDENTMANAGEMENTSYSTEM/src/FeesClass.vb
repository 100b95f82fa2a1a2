' Stores and reads uploaded fee rows in the Fees table. Each row holds one student's admission
' number and ten free-text columns, col1 to col10. Insert writes a row through a stored procedure
' and passes one upload time as both tDate and ttDate; ttDate is then the value that identifies a
' batch. GetFeeUploads lists the batches in a month, GetFeeByTime reads one batch and Delete
' removes one, while GetFeeByClass and DeleteByClass reach fee rows through the Students table by
' class. Reads take the school from School_InfoClass.GetSchoolId, whereas the two deletes take it
' as an argument.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient

Public Class FeesClass

    Public Shared Function Insert(ByVal NewRecord As Fees_Properties) As Int32
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Insert_Fees", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@AdminNo", NewRecord.AdminNo)
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            ' Each of the ten columns is sent as an empty string when unset. SqlClient treats a
            ' parameter whose value is Nothing as not supplied, so the procedure call would fail
            ' on it.
            If NewRecord.col1 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col1", "")
            Else
                _cmd.Parameters.AddWithValue("@col1", NewRecord.col1)
            End If
            If NewRecord.col2 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col2", "")
            Else
                _cmd.Parameters.AddWithValue("@col2", NewRecord.col2)
            End If
            If NewRecord.col3 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col3", "")
            Else
                _cmd.Parameters.AddWithValue("@col3", NewRecord.col3)
            End If
            If NewRecord.col4 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col4", "")
            Else
                _cmd.Parameters.AddWithValue("@col4", NewRecord.col4)
            End If
            If NewRecord.col5 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col5", "")
            Else
                _cmd.Parameters.AddWithValue("@col5", NewRecord.col5)
            End If
            If NewRecord.col6 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col6", "")
            Else
                _cmd.Parameters.AddWithValue("@col6", NewRecord.col6)
            End If
            If NewRecord.col7 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col7", "")
            Else
                _cmd.Parameters.AddWithValue("@col7", NewRecord.col7)
            End If
            If NewRecord.col8 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col8", "")
            Else
                _cmd.Parameters.AddWithValue("@col8", NewRecord.col8)
            End If
            If NewRecord.col9 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col9", "")
            Else
                _cmd.Parameters.AddWithValue("@col9", NewRecord.col9)
            End If
            If NewRecord.col10 Is Nothing Then
                _cmd.Parameters.AddWithValue("@col10", "")
            Else
                _cmd.Parameters.AddWithValue("@col10", NewRecord.col10)
            End If
            ' The record's single tDate is passed for both @tDate and @ttDate. GetFeeUploads lists
            ' ttDate, and Delete and GetFeeByTime match on it.
            _cmd.Parameters.AddWithValue("@tDate", NewRecord.tDate)
            _cmd.Parameters.AddWithValue("@ttDate", NewRecord.tDate)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function

    Public Shared Function GetFeesByAdminNo(ByVal AdminNo As String) As List(Of Fees_Properties)
        Using _conn As SqlConnection = DBConnectionClass.Connection
            ' Select * reads every column, but only id and col1 to col10 are copied into each
            ' record. AdminNo, schoolCode and tDate stay at their defaults.
            Dim _cmd As New SqlCommand("Select * from Fees Where schoolCode=@schoolCode and AdminNo=@AdminNo", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", STUDENTMANAGEMENTSYSTEM.School_InfoClass.GetSchoolId)
            _cmd.Parameters.AddWithValue("@AdminNo", AdminNo)
            _conn.Open()
            Using _dr As SqlDataReader = _cmd.ExecuteReader
                Dim _List As New List(Of Fees_Properties)
                While _dr.Read
                    Dim _rec As New Fees_Properties
                    _rec.id = Convert.ToInt32(_dr("id"))
                    ' ToString turns a DBNull column into an empty string, so no col property
                    ' comes back as Nothing.
                    _rec.col1 = _dr("col1").ToString
                    _rec.col2 = _dr("col2").ToString
                    _rec.col3 = _dr("col3").ToString
                    _rec.col4 = _dr("col4").ToString
                    _rec.col5 = _dr("col5").ToString
                    _rec.col6 = _dr("col6").ToString
                    _rec.col7 = _dr("col7").ToString
                    _rec.col8 = _dr("col8").ToString
                    _rec.col9 = _dr("col9").ToString
                    _rec.col10 = _dr("col10").ToString
                    _List.Add(_rec)
                End While
                ' An admission number with no fee rows returns an empty list, not Nothing.
                Return _List
            End Using
        End Using
    End Function

    Public Shared Function Delete(ByVal SchoolId As Integer, ByVal ttDate As String) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Delete from Fees Where schoolCode=@schoolCode and ttDate=@tDate", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", SchoolId)
            _cmd.Parameters.AddWithValue("@tDate", ttDate)
            _conn.Open()
            ' Returns the number of rows removed, which is 0 when no row has this school and
            ' ttDate.
            Return _cmd.ExecuteNonQuery
        End Using
    End Function
    ''' <summary>
    ''' ClassId is matched against Students.ClassId. Fees are removed only for students who are in
    ''' that class when this runs. A class with no students deletes nothing and returns 0.
    ''' </summary>
    Public Shared Function DeleteByClass(ByVal SchoolId As Integer, ByVal ClassId As String) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Delete from Fees Where schoolCode=@schoolCode and AdminNo in (Select AdminNo from Students Where schoolCode=@schoolCode and ClassId=@ClassId)", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", SchoolId)
            _cmd.Parameters.AddWithValue("@ClassId", ClassId)
            _conn.Open()
            Return _cmd.ExecuteNonQuery
        End Using
    End Function
    ''' <summary>
    ''' Lists the distinct ttDate values for the current school whose tDate falls in tDate's month,
    ''' one row per date, newest first.
    ''' </summary>
    Public Shared Function GetFeeUploads(ByVal tDate As Date) As DataTable
        Dim _dTable As New DataTable
        ' The window runs from the first day of tDate's month up to, but not including, the first
        ' day of the next month. AddMonths carries the year, so month 12 gives an end bound in
        ' month 1 of the following year. The day part of tDate has no effect because only Year and
        ' Month are used.
        Dim _endDate As Date = tDate.AddMonths(1)
        Dim _Dad As New SqlDataAdapter("Select ttDate from Fees Where schoolCode=" & STUDENTMANAGEMENTSYSTEM.School_InfoClass.GetSchoolId & " and tDate >= '" & tDate.Year & "-" & tDate.Month & "-01 00:00:00:000' and tDate < '" & _endDate.Year & "-" & _endDate.Month & "-01 00:00:00:000' group by ttDate", DBConnectionClass.Connection)
        _Dad.Fill(_dTable)

        ' A Date-typed copy of ttDate is added so that the sort below orders rows by time rather
        ' than by text.
        _dTable.Columns.Add("tDate", GetType(Date))

        Dim _ro As DataRow
        For Each _ro In _dTable.Rows
            _ro("tDate") = Convert.ToDateTime(_ro("ttDate"))
        Next

        Dim _dView As New DataView(_dTable)
        _dView.Sort = "tDate desc"
        ' ToTable copies the rows in the view's sorted order into a plain table that no longer
        ' depends on the view.
        Return _dView.ToTable
    End Function
    ''' <summary>
    ''' The left join keeps fee rows whose AdminNo has no student of the school. For those rows
    ''' StudentName is DBNull.
    ''' </summary>
    Public Shared Function GetFeeByTime(ByVal ttDate As String) As DataTable
        Dim _dTable As New DataTable
        Dim _Dad As New SqlDataAdapter("Select f.AdminNo, s.StudentName, f.col1, f.col2, f.col3, f.col4, f.col5, f.col6, f.col7, f.col8, f.col9, f.col10 from (Fees f LEFT JOIN Students s ON f.AdminNo=s.AdminNo and s.schoolCode=f.schoolCode) Where f.schoolCode=@schoolCode and f.ttDate=@tDate", DBConnectionClass.Connection)
        _Dad.SelectCommand.Parameters.AddWithValue("@schoolCode", STUDENTMANAGEMENTSYSTEM.School_InfoClass.GetSchoolId)
        _Dad.SelectCommand.Parameters.AddWithValue("@tDate", ttDate)
        _Dad.Fill(_dTable)
        Return _dTable
    End Function

    Public Shared Function GetFeeByClass(ByVal ClassId As String) As DataTable
        Dim _dTable As New DataTable
        ' The join matches on AdminNo only. Because the Where clause tests s.ClassId, fee rows
        ' with no matching student are dropped, so only students whose current ClassId equals the
        ' argument appear.
        Dim _Dad As New SqlDataAdapter("Select f.AdminNo, s.StudentName, f.col1, f.col2, f.col3, f.col4, f.col5, f.col6, f.col7, f.col8, f.col9, f.col10 from (Fees f LEFT JOIN Students s ON f.AdminNo=s.AdminNo) Where f.schoolCode=@schoolCode and s.ClassId=@ClassId", DBConnectionClass.Connection)
        _Dad.SelectCommand.Parameters.AddWithValue("@schoolCode", STUDENTMANAGEMENTSYSTEM.School_InfoClass.GetSchoolId)
        _Dad.SelectCommand.Parameters.AddWithValue("@ClassId", ClassId)
        _Dad.Fill(_dTable)
        Return _dTable
    End Function
End Class
