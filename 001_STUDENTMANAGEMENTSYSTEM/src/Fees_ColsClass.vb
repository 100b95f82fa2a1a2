''' <summary>The headings of the fees upload (table Fees_Cols), scoped by schoolCode.</summary>
Public Class Fees_ColsClass

    ''' <summary>The school's headings (id, colName, colHead, colWidth, colType, orderNo, totals) by orderNo.</summary>
    Public Shared Function GetFeesColsData() As DataTable
        ' Passing True adds the totals column to the query, so the rows from ColsData carry totals
        ' for the fees headings.
        Return ColsData("Fees_Cols", True)
    End Function

    ''' <summary>The same headings as a list, by orderNo.</summary>
    Public Shared Function GetFeesCols() As List(Of Fees_Cols_Properties)
        ' Cols turns each row into an item and keeps the orderNo order of the DataTable.
        Return Cols(Of Fees_Cols_Properties)(GetFeesColsData())
    End Function

    ''' <summary>Adds the heading, or changes the school's heading of that colName; gives Insert_FeesCols' RETURN value.</summary>
    Public Shared Function Insert(ByVal NewRecord As Fees_Cols_Properties) As Integer
        ' Passing True also sends @totals to the procedure. The Integer returned is whatever the
        ' procedure gives as its RETURN value.
        Return InsertCols("Insert_FeesCols", NewRecord, True)
    End Function

    ''' <summary>True when the school has uploaded fees, which use the headings.</summary>
    Public Shared Function CheckDataExists() As Boolean
        ' The Fees rows are counted under the current school's code only.
        Return DataExists("Fees")
    End Function

    ' The headings tables of the web uploads (Fees_Cols, FeeReceipts_Cols, Students_Cols) share these.

    Friend Shared Function ColsData(ByVal table As String, ByVal withTotals As Boolean) As DataTable
        Dim _dTable As New DataTable
        ' The table name is joined into the SQL text, so callers pass a fixed headings table name;
        ' only the school code goes as a parameter.
        Dim _da As New SqlClient.SqlDataAdapter("Select id, colName, colHead, colWidth, colType, orderNo" & If(withTotals, ", totals", "") & " from " & table & " Where schoolCode=@schoolCode order by orderNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>
    ''' T can be Fees_Cols_Properties or any type derived from it that has a parameterless
    ''' constructor, so the one mapping can fill several headings classes.
    ''' </summary>
    Friend Shared Function Cols(Of T As {Fees_Cols_Properties, New})(ByVal data As DataTable) As List(Of T)
        Dim _List As New List(Of T)
        For Each _ro As DataRow In data.Rows
            ' The schoolCode comes from the current school, not from the row. totals is Nothing
            ' when the table has no totals column. A null id, colWidth or orderNo makes
            ' Convert.ToInt32 throw.
            _List.Add(New T With {.id = Convert.ToInt32(_ro("id")), .schoolCode = School_InfoClass.GetSchoolId,
                .colName = _ro("colName").ToString, .colHead = _ro("colHead").ToString, .colWidth = Convert.ToInt32(_ro("colWidth")),
                .colType = _ro("colType").ToString, .orderNo = Convert.ToInt32(_ro("orderNo")),
                .totals = If(data.Columns.Contains("totals"), _ro("totals").ToString, Nothing)})
        Next
        Return _List
    End Function

    Friend Shared Function InsertCols(ByVal procedure As String, ByVal NewRecord As Fees_Cols_Properties, ByVal withTotals As Boolean) As Integer
        ' The Using block closes the connection when it ends, even after an exception.
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand(procedure, _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@colName", NewRecord.colName)
            _cmd.Parameters.AddWithValue("@colHead", NewRecord.colHead)
            _cmd.Parameters.AddWithValue("@colWidth", NewRecord.colWidth)
            _cmd.Parameters.AddWithValue("@colType", NewRecord.colType)
            _cmd.Parameters.AddWithValue("@orderNo", NewRecord.orderNo)
            If withTotals Then _cmd.Parameters.AddWithValue("@totals", NewRecord.totals)
            ' The ReturnValue parameter picks up the procedure's RETURN value once ExecuteNonQuery
            ' has run.
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            ' Convert.ToInt16 throws OverflowException for a RETURN value outside -32768 to 32767.
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function

    Friend Shared Function DataExists(ByVal table As String) As Boolean
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            ' As in ColsData, the table name is part of the text and only the school code is a
            ' parameter.
            Dim _cmd As New SqlClient.SqlCommand("Select count(*) from " & table & " Where schoolCode=@schoolCode", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
            _conn.Open()
            Return Convert.ToInt32(_cmd.ExecuteScalar) > 0
        End Using
    End Function
End Class
