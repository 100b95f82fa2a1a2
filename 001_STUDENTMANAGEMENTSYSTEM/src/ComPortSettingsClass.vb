''' <summary>The phones on record and the COM ports they are on (table ComPortSettings).</summary>
Public Class ComPortSettingsClass
    ''' <summary>MobileNo and CommPort of each phone.</summary>
    Public Shared Function GetCommPortData() As DataTable
        Dim da As New OleDb.OleDbDataAdapter("select MobileNo, CommPort from ComPortSettings order by MobileNo", myCon)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
End Class
