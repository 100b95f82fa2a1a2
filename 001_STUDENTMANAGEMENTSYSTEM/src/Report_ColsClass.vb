''' <summary>
''' The fields of a report (table Report_Cols): which are shown, under which heading, in which order.
''' </summary>
Public Class Report_ColsClass

    ''' <summary>
    ''' The report's fields in Tables(0): Id, Selected (Boolean), ColumnName (a field of the report's
    ''' query), ColumnHead, OrderNo; by OrderNo.
    ''' </summary>
    Public Shared Function GetReportColumns(ByVal reportName As String) As DataSet
        Dim cmd As New OleDb.OleDbCommand("select Id, Selected, ColumnName, ColumnHead, OrderNo from Report_Cols where ReportName=? order by OrderNo", myCon)
        cmd.Parameters.AddWithValue("?", reportName)
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter(cmd)
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>Stores each row's Selected, ColumnHead and OrderNo by its Id; returns the rows written.</summary>
    Public Shared Function SaveReportColumns(ByVal ds As DataSet) As Integer
        Dim n As Integer = 0
        For Each dr As DataRow In ds.Tables(0).Rows
            Dim cmd As New OleDb.OleDbCommand("update Report_Cols set Selected=?, ColumnHead=?, OrderNo=? where Id=?", myCon)
            cmd.Parameters.AddWithValue("?", dr("Selected"))
            cmd.Parameters.AddWithValue("?", dr("ColumnHead"))
            cmd.Parameters.AddWithValue("?", dr("OrderNo"))
            cmd.Parameters.AddWithValue("?", dr("Id"))
            n += cmd.ExecuteNonQuery
        Next
        ds.AcceptChanges()
        Return n
    End Function
End Class
