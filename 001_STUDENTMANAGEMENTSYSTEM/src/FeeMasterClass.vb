''' <summary>The fee heads of the local database (table FeeMaster).</summary>
Public Class FeeMasterClass
    ''' <summary>Every fee head (Id, feename, printName) in the order entered.</summary>
    Public Shared Function GetFeeHeads() As DataTable
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter("select Id, feename, printName from FeeMaster order by Id", myCon)
        da.Fill(dt)
        Return dt
    End Function
End Class
