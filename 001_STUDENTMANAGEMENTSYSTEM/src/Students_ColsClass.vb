''' <summary>The headings of the profile upload (table Students_Cols), scoped by schoolCode.</summary>
Public Class Students_ColsClass

    ''' <summary>The school's headings (id, colName, colHead, colWidth, colType, orderNo) by orderNo.</summary>
    Public Shared Function GetStudentColsData() As DataTable
        Dim _dTable As New DataTable
        Dim _da As New SqlClient.SqlDataAdapter("Select id, colName, colHead, colWidth, colType, orderNo from Students_Cols Where schoolCode=@schoolCode order by orderNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>The same headings as a list, by orderNo.</summary>
    Public Shared Function GetStudentCols() As List(Of Students_Cols_Properties)
        Dim _List As New List(Of Students_Cols_Properties)
        For Each _ro As DataRow In GetStudentColsData().Rows
            _List.Add(New Students_Cols_Properties With {.id = Convert.ToInt32(_ro("id")), .schoolCode = School_InfoClass.GetSchoolId,
                .colName = _ro("colName").ToString, .colHead = _ro("colHead").ToString, .colWidth = Convert.ToInt32(_ro("colWidth")),
                .colType = _ro("colType").ToString, .orderNo = Convert.ToInt32(_ro("orderNo"))})
        Next
        Return _List
    End Function

    ''' <summary>Adds the heading, or changes the school's heading of that colName; gives Insert_StudentsCols' RETURN value.</summary>
    Public Shared Function Insert(ByVal NewRecord As Students_Cols_Properties) As Integer
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand("Insert_StudentsCols", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@colName", NewRecord.colName)
            _cmd.Parameters.AddWithValue("@colHead", NewRecord.colHead)
            _cmd.Parameters.AddWithValue("@colWidth", NewRecord.colWidth)
            _cmd.Parameters.AddWithValue("@colType", NewRecord.colType)
            _cmd.Parameters.AddWithValue("@orderNo", NewRecord.orderNo)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
End Class

Public Class Students_Cols_Properties
    Public Property id As Integer
    Public Property schoolCode As Integer
    Public Property colName As String
    Public Property colHead As String
    Public Property colWidth As Integer
    Public Property colType As String
    Public Property orderNo As Integer
End Class
