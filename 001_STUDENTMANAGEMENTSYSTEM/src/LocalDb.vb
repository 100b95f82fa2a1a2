''' <summary>
''' The small routines that the classes share on the local database: a query with positional (?)
''' values into a DataTable, a command that returns the rows it changed, and a student's full name.
''' </summary>
Friend Module LocalDb
    Friend Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim da As New OleDb.OleDbDataAdapter(sql, myCon)
        For Each v As Object In values
            da.SelectCommand.Parameters.AddWithValue("?", v)
        Next
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    Friend Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Dim cmd As New OleDb.OleDbCommand(sql, myCon)
        For Each v As Object In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        Return cmd.ExecuteNonQuery
    End Function

    ''' <summary>First, middle and last name of a row of the admission table, blanks left out.</summary>
    Friend Function FullName(ByVal r As DataRow) As String
        Return String.Join(" ", From n In {"first_name", "middle_name", "last_name"} Where r(n).ToString.Trim <> "" Select r(n).ToString.Trim)
    End Function

    ''' <summary>A number of a row that may be null, as a Double (0 for null).</summary>
    Friend Function Num(ByVal v As Object) As Double
        Return If(IsDBNull(v) OrElse v Is Nothing, 0, Convert.ToDouble(v))
    End Function
End Module
