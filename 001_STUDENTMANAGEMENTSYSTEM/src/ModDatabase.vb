''' <summary>
''' The local database SMGS.mdb beside the executable: one connection opened at the start and kept
''' open, and the command, reader and transaction that the screens share.
''' </summary>
Module ModDatabase
    Public myCon As OleDb.OleDbConnection
    Public myCmd As OleDb.OleDbCommand
    Public myReader As OleDb.OleDbDataReader
    Public myTrans As OleDb.OleDbTransaction

    Public Function ConnectionString() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\SMGS.mdb"
    End Function

    Public Sub OpenDatabase()
        myCon = New OleDb.OleDbConnection(ConnectionString())
        myCon.Open()
    End Sub
End Module
