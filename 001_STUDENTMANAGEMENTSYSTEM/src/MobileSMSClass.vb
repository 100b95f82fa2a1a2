''' <summary>The log of the SMS sent (table MobileSMS).</summary>
Public Class MobileSMSClass
    Public Shared Function Insert(ByVal p As MobileSMS_Properties) As Integer
        Dim cmd As New OleDb.OleDbCommand("insert into MobileSMS (ReportName, tDate, MobileNo, Message) values (?, ?, ?, ?)", myCon)
        cmd.Parameters.AddWithValue("?", p.ReportName)
        cmd.Parameters.AddWithValue("?", p.tDate)
        cmd.Parameters.AddWithValue("?", p.MobileNo)
        cmd.Parameters.AddWithValue("?", p.Message)
        Return cmd.ExecuteNonQuery
    End Function
End Class

''' <summary>One SMS sent: the report it belongs to, when, to which mobile and the message.</summary>
Public Class MobileSMS_Properties
    Public Property ReportName As String
    Public Property tDate As Date
    Public Property MobileNo As String
    Public Property Message As String
End Class
