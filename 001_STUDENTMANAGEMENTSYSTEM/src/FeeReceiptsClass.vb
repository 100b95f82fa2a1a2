Imports System.Data.SqlClient

''' <summary>
''' The fee receipts uploaded to the web database (table FeeReceipts), like FeesClass: the rows of
''' one upload share its time, ttDate, by which they are listed, shown and deleted.
''' </summary>
Public Class FeeReceiptsClass

    ''' <summary>
    ''' Uploads one receipt through Insert_FeeReceipts (tDate sent as tDate and ttDate) and gives its
    ''' RETURN value: 1 added, 0 when the same receipt is already there. An unset column is sent as "".
    ''' </summary>
    Public Shared Function Insert(ByVal NewRecord As FeeReceipts_Properties) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Insert_FeeReceipts", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@AdminNo", NewRecord.AdminNo)
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            For i As Integer = 1 To 10
                _cmd.Parameters.AddWithValue("@col" & i, If(CallByName(NewRecord, "col" & i, CallType.Get), ""))
            Next
            _cmd.Parameters.AddWithValue("@tDate", NewRecord.tDate)
            _cmd.Parameters.AddWithValue("@ttDate", NewRecord.tDate)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function

    ''' <summary>The current school's uploads (ttDate) made in the month of the date given, newest first.</summary>
    Public Shared Function GetReceiptUploads(ByVal tDate As Date) As DataTable
        Dim _dTable As New DataTable
        Dim _from As New Date(tDate.Year, tDate.Month, 1)
        Dim _da As New SqlDataAdapter("Select ttDate from FeeReceipts Where schoolCode=@schoolCode and tDate>=@fromDate and tDate<@toDate group by ttDate order by ttDate desc", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.SelectCommand.Parameters.AddWithValue("@fromDate", _from)
        _da.SelectCommand.Parameters.AddWithValue("@toDate", _from.AddMonths(1))
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>
    ''' The receipts of one upload (its ttDate as text): AdminNo, StudentName (from the uploaded
    ''' profiles; null when the student has none), col1..col10.
    ''' </summary>
    Public Shared Function GetReceiptByTime(ByVal tDate As String) As DataTable
        Dim _dTable As New DataTable
        Dim _da As New SqlDataAdapter("Select f.AdminNo, s.StudentName, f.col1, f.col2, f.col3, f.col4, f.col5, f.col6, f.col7, f.col8, f.col9, f.col10 " &
            "from (FeeReceipts f LEFT JOIN Students s ON f.AdminNo=s.AdminNo and f.schoolCode=s.schoolCode) Where f.schoolCode=@schoolCode and f.ttDate=@tDate order by f.id", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.SelectCommand.Parameters.AddWithValue("@tDate", tDate)
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>Removes the school's receipts of one upload (its ttDate as text); returns the rows deleted.</summary>
    Public Shared Function Delete(ByVal SchoolId As Integer, ByVal tDate As String) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Delete from FeeReceipts Where schoolCode=@schoolCode and ttDate=@tDate", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", SchoolId)
            _cmd.Parameters.AddWithValue("@tDate", tDate)
            _conn.Open()
            Return _cmd.ExecuteNonQuery
        End Using
    End Function
End Class

''' <summary>One uploaded receipt; col1..col10 as the fee receipt headings name them; tDate the upload's time.</summary>
Public Class FeeReceipts_Properties
    Public Property schoolCode As Integer
    Public Property tDate As Date
    Public Property AdminNo As String
    Public Property col1 As String
    Public Property col2 As String
    Public Property col3 As String
    Public Property col4 As String
    Public Property col5 As String
    Public Property col6 As String
    Public Property col7 As String
    Public Property col8 As String
    Public Property col9 As String
    Public Property col10 As String
End Class
