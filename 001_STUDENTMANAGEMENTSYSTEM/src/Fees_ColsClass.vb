''' <summary>The headings of the fees upload (table Fees_Cols), scoped by schoolCode.</summary>
Public Class Fees_ColsClass

    ''' <summary>The school's headings (id, colName, colHead, colWidth, colType, orderNo, totals) by orderNo.</summary>
    Public Shared Function GetFeesColsData() As DataTable
        Dim _dTable As New DataTable
        Dim _da As New SqlClient.SqlDataAdapter("Select id, colName, colHead, colWidth, colType, orderNo, totals from Fees_Cols Where schoolCode=@schoolCode order by orderNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>The same headings as a list, by orderNo.</summary>
    Public Shared Function GetFeesCols() As List(Of Fees_Cols_Properties)
        Dim _List As New List(Of Fees_Cols_Properties)
        For Each _ro As DataRow In GetFeesColsData().Rows
            _List.Add(New Fees_Cols_Properties With {.id = Convert.ToInt32(_ro("id")), .schoolCode = School_InfoClass.GetSchoolId,
                .colName = _ro("colName").ToString, .colHead = _ro("colHead").ToString, .colWidth = Convert.ToInt32(_ro("colWidth")),
                .colType = _ro("colType").ToString, .orderNo = Convert.ToInt32(_ro("orderNo")), .totals = _ro("totals").ToString})
        Next
        Return _List
    End Function

    ''' <summary>Adds the heading, or changes the school's heading of that colName; gives Insert_FeesCols' RETURN value.</summary>
    Public Shared Function Insert(ByVal NewRecord As Fees_Cols_Properties) As Integer
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand("Insert_FeesCols", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@colName", NewRecord.colName)
            _cmd.Parameters.AddWithValue("@colHead", NewRecord.colHead)
            _cmd.Parameters.AddWithValue("@colWidth", NewRecord.colWidth)
            _cmd.Parameters.AddWithValue("@colType", NewRecord.colType)
            _cmd.Parameters.AddWithValue("@orderNo", NewRecord.orderNo)
            _cmd.Parameters.AddWithValue("@totals", NewRecord.totals)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function

    ''' <summary>True when the school has uploaded fees, which use the headings.</summary>
    Public Shared Function CheckDataExists() As Boolean
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand("Select count(*) from Fees Where schoolCode=@schoolCode", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
            _conn.Open()
            Return Convert.ToInt32(_cmd.ExecuteScalar) > 0
        End Using
    End Function
End Class
