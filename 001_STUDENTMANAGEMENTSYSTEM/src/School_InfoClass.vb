''' <summary>
''' School_InfoClass is the one web school object: MainForm works on it in a With block, and the
''' web classes read its id (the schoolCode of every web row) as School_InfoClass.GetSchoolId.
''' </summary>
Public Module School_InfoModule
    Public ReadOnly School_InfoClass As New School_Info
End Module

''' <summary>The school's row in the web table School_Info, found by the school's website.</summary>
Public Class School_Info
    Private _id As Integer

    ''' <summary>Keeps the id of the school with this website; 0 when the web database has none.</summary>
    Public Sub GetSchoolByWebSite(ByVal WebSite As String)
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand("Select id from School_Info Where website=@website", _conn)
            _cmd.Parameters.AddWithValue("@website", WebSite)
            _conn.Open()
            Dim val As Object = _cmd.ExecuteScalar
            If val Is Nothing Then _id = 0 Else _id = Convert.ToInt32(val)
        End Using
    End Sub

    ''' <summary>The id kept by the last GetSchoolByWebSite (0 before it or when none was found).</summary>
    Public Function GetSchoolId() As Integer
        Return _id
    End Function
End Class
