''' <summary>A new, closed connection to the local database, for a caller that opens and disposes it.</summary>
Public Class ConnectionClass
    Public Shared Function GetConnection() As OleDb.OleDbConnection
        Return New OleDb.OleDbConnection(ModDatabase.ConnectionString())
    End Function
End Class
