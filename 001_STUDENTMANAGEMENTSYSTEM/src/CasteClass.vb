''' <summary>The castes offered by the admission register (table caste).</summary>
Public Class CasteClass

    ''' <summary>Every caste in Tables(0), column "casteName", by name.</summary>
    Public Shared Function GetCastes() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter("select casteName from caste order by casteName", myCon)
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>Adds a caste; returns the number of rows added.</summary>
    Public Shared Function Insert(ByVal casteName As String) As Integer
        Dim cmd As New OleDb.OleDbCommand("insert into caste (casteName) values (?)", myCon)
        cmd.Parameters.AddWithValue("?", casteName)
        Return cmd.ExecuteNonQuery
    End Function
End Class
