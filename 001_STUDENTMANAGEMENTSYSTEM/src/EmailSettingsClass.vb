''' <summary>The mail templates by report (table EmailSettings).</summary>
Public Class EmailSettingsClass
    ''' <summary>The template of the report; "" when there is none.</summary>
    Public Shared Function GetMessage(ByVal reportName As String) As String
        Dim cmd As New OleDb.OleDbCommand("select Message from EmailSettings where ReportName=?", myCon)
        cmd.Parameters.AddWithValue("?", reportName)
        Dim message As Object = cmd.ExecuteScalar
        Return If(message Is Nothing OrElse IsDBNull(message), "", message.ToString)
    End Function
End Class
