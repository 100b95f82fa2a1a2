Imports System.Data.SqlClient
''' <summary>A new, closed connection to the web database; its connection string is a setting.</summary>
Public Class DBConnectionClass
    Public Shared Function Connection() As SqlConnection
        Return New SqlConnection(My.Settings.WebConnectionString)
    End Function
End Class
