''' <summary>The log of the mails sent (table EmailsSent).</summary>
Public Class EmailsSentClass
    Public Shared Function Insert(ByVal p As EmailsSent_Properties) As Integer
        Dim cmd As New OleDb.OleDbCommand("insert into EmailsSent (ReportName, tDate, Email, Message) values (?, ?, ?, ?)", myCon)
        cmd.Parameters.AddWithValue("?", p.ReportName)
        cmd.Parameters.AddWithValue("?", p.tDate)
        cmd.Parameters.AddWithValue("?", p.Email)
        cmd.Parameters.AddWithValue("?", p.Message)
        Return cmd.ExecuteNonQuery
    End Function
End Class

''' <summary>One mail sent: the report it belongs to, when, to whom and the message.</summary>
Public Class EmailsSent_Properties
    Public Property ReportName As String
    Public Property tDate As Date
    Public Property Email As String
    Public Property Message As String
End Class
