' Stands in for the Jet OLE DB provider (System.Data.OleDb) and hands on to SQLite (Mono.Data.Sqlite):
' the connection and its transaction. SMGS.mdb is a SQLite file here.
Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits Common.DbConnection

        Friend Inner As Mono.Data.Sqlite.SqliteConnection

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String

        ' The file named by Data Source; the provider and a Jet password part are ignored.
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim b As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
                Dim s As String = CStr(b("Data Source"))
                Return If(IO.Path.DirectorySeparatorChar = "/"c, s.Replace("\", "/"), s)
            End Get
        End Property

        ' Like Jet, a missing file is an error rather than a new empty database.
        Public Overrides Sub Open()
            If Inner Is Nothing Then Inner = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DataSource & ";FailIfMissing=True")
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me)
        End Function

        ''' <summary>
        ''' The isolation level asked for is dropped here. The real OleDbConnection starts the
        ''' transaction at that level.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As Common.DbTransaction
            Return BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As Common.DbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property Database As String = ""
        Public Overrides ReadOnly Property ServerVersion As String = ""

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub
    End Class

    Public NotInheritable Class OleDbTransaction
        Inherits Common.DbTransaction

        Private ReadOnly m_Connection As OleDbConnection
        Friend ReadOnly Inner As Mono.Data.Sqlite.SqliteTransaction

        Friend Sub New(connection As OleDbConnection)
            m_Connection = connection
            ' Inner is Nothing until Open is called, so on a connection that was never opened this
            ' throws NullReferenceException. The real provider throws InvalidOperationException.
            Inner = connection.Inner.BeginTransaction()
        End Sub

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub

        Protected Overrides ReadOnly Property DbConnection As Common.DbConnection
            Get
                Return m_Connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property
    End Class

End Namespace
