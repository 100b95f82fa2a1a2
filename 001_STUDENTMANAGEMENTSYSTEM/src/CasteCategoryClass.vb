''' <summary>The caste categories, each under its caste (table castecategory).</summary>
Public Class CasteCategoryClass

    ''' <summary>
    ''' The categories of a caste in Tables(0), column "CasteCategoryName", by name; every category
    ''' (each name once) when the caste is "NA", blank or Nothing.
    ''' </summary>
    Public Shared Function GetCategoryByCaste(ByVal caste As String) As DataSet
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        If caste = "" OrElse caste = "NA" Then
            da = New OleDb.OleDbDataAdapter("select distinct CasteCategoryName from castecategory order by CasteCategoryName", myCon)
        Else
            da = New OleDb.OleDbDataAdapter("select CasteCategoryName from castecategory where casteName=? order by CasteCategoryName", myCon)
            da.SelectCommand.Parameters.AddWithValue("?", caste)
        End If
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>Adds a category under a caste; returns the number of rows added.</summary>
    Public Shared Function Insert(ByVal categoryName As String, ByVal caste As String) As Integer
        Dim cmd As New OleDb.OleDbCommand("insert into castecategory (CasteCategoryName, casteName) values (?, ?)", myCon)
        cmd.Parameters.AddWithValue("?", categoryName)
        cmd.Parameters.AddWithValue("?", caste)
        Return cmd.ExecuteNonQuery
    End Function
End Class
