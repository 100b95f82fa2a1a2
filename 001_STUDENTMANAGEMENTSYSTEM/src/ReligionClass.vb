''' <summary>The religions offered by the admission register (table religion).</summary>
Public Class ReligionClass

    ''' <summary>Every religion in Tables(0), column "religion", by name.</summary>
    Public Shared Function GetReligions() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter("select religion from religion order by religion", myCon)
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>Adds a religion; returns the number of rows added.</summary>
    Public Shared Function Insert(ByVal religion As String) As Integer
        Dim cmd As New OleDb.OleDbCommand("insert into religion (religion) values (?)", myCon)
        cmd.Parameters.AddWithValue("?", religion)
        Return cmd.ExecuteNonQuery
    End Function
End Class
