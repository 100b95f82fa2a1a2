''' <summary>The transport routes (table RouteMaster).</summary>
Public Class RouteMasterClass
    ''' <summary>Every route (ID, routeName) by name.</summary>
    Public Shared Function GetRouteList() As DataTable
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter("select ID, routeName from RouteMaster order by routeName", myCon)
        da.Fill(dt)
        Return dt
    End Function
End Class
