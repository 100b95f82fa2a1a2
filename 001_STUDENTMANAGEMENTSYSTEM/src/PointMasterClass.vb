''' <summary>The stops of each transport route and their monthly charge (table PointMaster).</summary>
Public Class PointMasterClass
    ''' <summary>The stops (ID, pointName) of one route, by name.</summary>
    Public Shared Function GetPointsList(ByVal routeId As Integer) As DataTable
        Dim cmd As New OleDb.OleDbCommand("select ID, pointName from PointMaster where route=? order by pointName", myCon)
        cmd.Parameters.AddWithValue("?", routeId)
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter(cmd)
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>The monthly charge of a stop; 0 when the stop is not found.</summary>
    Public Shared Function GetPointAmountById(ByVal pointId As Integer) As Double
        Dim cmd As New OleDb.OleDbCommand("select amount from PointMaster where ID=?", myCon)
        cmd.Parameters.AddWithValue("?", pointId)
        Dim v As Object = cmd.ExecuteScalar
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        Return CDbl(v)
    End Function
End Class
