''' <summary>Holidays of an academic year (table holidays).</summary>
Public Class Employee_HolidaysClass
    ''' <summary>The year's holidays (id, hDate, holiday, acyear) by date; empty when none.</summary>
    Public Shared Function GetHolidays(ByVal year As String) As DataTable
        Dim cmd As New OleDb.OleDbCommand("select id, hDate, holiday, acyear from holidays where acyear=? order by hDate", myCon)
        cmd.Parameters.AddWithValue("?", year)
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter(cmd)
        da.Fill(dt)
        Return dt
    End Function
End Class
