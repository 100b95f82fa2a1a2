''' <summary>The accounts mails are sent from (table Emails), as SETTINGS › EMAIL edits them.</summary>
Public Class EmailsClass
    Private Const SelectSql As String = "select Id, EmailId, Pwd, Port, Host from Emails order by Id"

    ''' <summary>The accounts in one table: Id, EmailId, Pwd, Port, Host; a blank text rather than a null.</summary>
    Public Shared Function GetEmails() As DataSet
        Dim ds As New DataSet
        Fill(ds.Tables.Add("Emails"))
        Return ds
    End Function

    ''' <summary>Writes the rows added, changed and deleted in ds's table; returns the number of rows written.</summary>
    Public Shared Function SaveEmails(ByVal ds As DataSet) As Integer
        Dim da As New OleDb.OleDbDataAdapter(SelectSql, myCon)
        Dim cb As New OleDb.OleDbCommandBuilder(da) With {.ConflictOption = ConflictOption.OverwriteChanges}
        Dim n As Integer = da.Update(ds.Tables(0))
        ' Read again, so that added rows have their Id when they are changed or deleted later.
        ds.Tables(0).Clear()
        Fill(ds.Tables(0))
        Return n
    End Function

    Private Shared Sub Fill(ByVal dt As DataTable)
        Dim da As New OleDb.OleDbDataAdapter(SelectSql, myCon)
        da.Fill(dt)
        For Each r As DataRow In dt.Rows
            For Each c As DataColumn In dt.Columns
                If c.DataType Is GetType(String) AndAlso IsDBNull(r(c)) Then r(c) = ""
            Next
        Next
        dt.AcceptChanges()
    End Sub
End Class
