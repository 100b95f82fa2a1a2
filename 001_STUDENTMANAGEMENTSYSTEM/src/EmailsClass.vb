''' <summary>The accounts mails are sent from (table Emails), as SETTINGS › EMAIL edits them.</summary>
Public Class EmailsClass
    Private Const SelectSql As String = "select Id, EmailId, Pwd, Port, Host from Emails order by Id"

    ''' <summary>The accounts in one table: Id, EmailId, Pwd, Port, Host; a blank text rather than a null.</summary>
    Public Shared Function GetEmails() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter(SelectSql, myCon)
        da.Fill(ds, "Emails")
        For Each r As DataRow In ds.Tables(0).Rows
            For Each c As DataColumn In ds.Tables(0).Columns
                If c.DataType Is GetType(String) AndAlso IsDBNull(r(c)) Then r(c) = ""
            Next
        Next
        ds.AcceptChanges()
        Return ds
    End Function

    ''' <summary>Writes the rows added, changed and deleted in ds's table; returns the number of rows written.</summary>
    Public Shared Function SaveEmails(ByVal ds As DataSet) As Integer
        Dim da As New OleDb.OleDbDataAdapter(SelectSql, myCon)
        ' Rows are found by Id alone, as GetEmails shows a null text as "".
        Dim cb As New OleDb.OleDbCommandBuilder(da) With {.ConflictOption = ConflictOption.OverwriteChanges}
        Return da.Update(ds.Tables(0))
    End Function

End Class
