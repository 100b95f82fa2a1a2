''' <summary>The SMS templates by report (table MobileSMSSettings).</summary>
Public Class MobileSMSSettingsClass
    ''' <summary>The template of the report; "" when there is none.</summary>
    Public Shared Function GetMessage(ByVal reportName As String) As String
        Dim cmd As New OleDb.OleDbCommand("select Message from MobileSMSSettings where ReportName=?", myCon)
        cmd.Parameters.AddWithValue("?", reportName)
        Dim message As Object = cmd.ExecuteScalar
        Return If(message Is Nothing OrElse IsDBNull(message), "", message.ToString)
    End Function
End Class
