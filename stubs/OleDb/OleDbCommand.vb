' Stands in for the Jet OLE DB provider (System.Data.OleDb) and hands on to SQLite (Mono.Data.Sqlite):
' the command and its parameters.
Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits Common.DbCommand

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            Me.Transaction = transaction
        End Sub

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        Public Shadows Property Connection As OleDbConnection
        Public Shadows Property Transaction As OleDbTransaction
        Public Shadows ReadOnly Property Parameters As New OleDbParameterCollection

        Protected Overrides Property DbConnection As Common.DbConnection
            Get
                Return Connection
            End Get
            Set(value As Common.DbConnection)
                Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As Common.DbTransaction
            Get
                Return Transaction
            End Get
            Set(value As Common.DbTransaction)
                Transaction = CType(value, OleDbTransaction)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As Common.DbParameterCollection
            Get
                Return Parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As Common.DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c = ToSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Using c = ToSqlite(), r = c.ExecuteReader(behavior)
                Return OleDbDataReader.Load(r, behavior)
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As Common.DbDataReader
            Return ExecuteReader(behavior)
        End Function

        ' Nothing when no row comes back, as with Jet.
        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                Return If(r.Read(), r.GetValue(0), Nothing)
            End Using
        End Function

        ''' <summary>
        ''' Does nothing in this stub; the real OleDbCommand.Prepare throws when the connection is
        ''' not set or not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub; the real OleDbCommand.Cancel tries to stop the running
        ''' command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ' Jet binds parameters by position: each ? and each @name outside quotes becomes the next numbered
        ' SQLite parameter in order of appearance (a repeated @name keeps its number), and takes the value
        ' of the parameter at that position.
        Private Function ToSqlite() As Mono.Data.Sqlite.SqliteCommand
            Dim t As String = CommandText, sql As New Text.StringBuilder, names As New Collections.Generic.List(Of String)
            Dim quote As Char = ChrW(0), i As Integer = 0
            Do While i < t.Length
                Dim c As Char = t(i)
                If quote <> ChrW(0) Then
                    If c = quote Then quote = ChrW(0)
                ElseIf c = "'"c OrElse c = """"c OrElse c = "["c Then
                    quote = If(c = "["c, "]"c, c)
                ElseIf c = "?"c OrElse c = "@"c Then
                    Dim j As Integer = i + 1
                    Do While c = "@"c AndAlso j < t.Length AndAlso (Char.IsLetterOrDigit(t(j)) OrElse t(j) = "_"c)
                        j += 1
                    Loop
                    Dim key As String = If(c = "?"c, Nothing, t.Substring(i, j - i).ToLowerInvariant())
                    Dim n As Integer = If(key Is Nothing, -1, names.IndexOf(key))
                    If n < 0 Then names.Add(key) : n = names.Count - 1
                    sql.Append("@p").Append(n + 1)
                    i = j
                    Continue Do
                End If
                sql.Append(c)
                i += 1
            Loop
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(sql.ToString(), Connection.Inner)
            If Transaction IsNot Nothing Then cmd.Transaction = Transaction.Inner
            For k As Integer = 0 To Math.Min(names.Count, Parameters.Items.Count) - 1
                cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter("@p" & (k + 1), If(Parameters.Items(k).Value, DBNull.Value)))
            Next
            Return cmd
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits Common.DbParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits Common.DbParameterCollection

        Friend ReadOnly Items As New Collections.Generic.List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            Items.Add(p)
            Return p
        End Function

        Public Overrides Function Add(value As Object) As Integer
            Items.Add(CType(value, OleDbParameter))
            Return Items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            Items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return Items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(Items, Collections.ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return Items
            End Get
        End Property

        Public Overrides Function GetEnumerator() As Collections.IEnumerator
            Return Items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As Common.DbParameter
            Return Items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As Common.DbParameter
            Return Items(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return Items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return Items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            Items.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            Items.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            Items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            Items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As Common.DbParameter)
            Items(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As Common.DbParameter)
            Items(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

End Namespace
