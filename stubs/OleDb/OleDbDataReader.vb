' Stands in for the Jet OLE DB provider (System.Data.OleDb) and hands on to SQLite (Mono.Data.Sqlite):
' the data reader. It holds the rows SQLite returned, so other commands can run on the connection while
' it is open, as Jet allows; names are found without regard to case.
Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataReader
        Inherits Common.DbDataReader

        Private ReadOnly R As DataTableReader, m_Schema As DataTable

        Private Sub New(rows As DataTable, schema As DataTable)
            R = rows.CreateDataReader()
            m_Schema = schema
        End Sub

        Friend Shared Function Load(sr As Mono.Data.Sqlite.SqliteDataReader, behavior As CommandBehavior) As OleDbDataReader
            Dim t As New DataTable()
            For i As Integer = 0 To sr.FieldCount - 1
                t.Columns.Add(sr.GetName(i), sr.GetFieldType(i))
            Next
            Dim v(sr.FieldCount - 1) As Object
            Do While (behavior And CommandBehavior.SchemaOnly) = 0 AndAlso sr.Read()
                For i As Integer = 0 To v.Length - 1
                    Try
                        v(i) = sr.GetValue(i)
                    Catch ex As FormatException
                        ' Jet turns a date given as text into a date; SQLite keeps the text.
                        v(i) = Date.Parse(sr.GetString(i))
                    End Try
                Next
                t.Rows.Add(v)
            Loop
            ' The command builder asks for key information to write its commands.
            Return New OleDbDataReader(t, If((behavior And CommandBehavior.KeyInfo) <> 0, sr.GetSchemaTable(), Nothing))
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return If(m_Schema, R.GetSchemaTable())
        End Function
        Public Overrides Function Read() As Boolean
            Return R.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return R.NextResult()
        End Function
        ''' <summary>
        ''' Load reads only SchemaOnly and KeyInfo from the behavior. So with
        ''' CommandBehavior.CloseConnection, closing this reader leaves the connection open, unlike
        ''' the real reader.
        ''' </summary>
        Public Overrides Sub Close()
            R.Close()
        End Sub
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return R.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return R.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return R.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                ' Always -1 here, as for a SELECT. The real reader gives the number of rows
                ' changed by an INSERT, UPDATE or DELETE.
                Return -1
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(i As Integer) As Object
            Get
                Return R(i)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return R(name)
            End Get
        End Property
        Public Overrides Function GetName(i As Integer) As String
            Return R.GetName(i)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return R.GetOrdinal(name)
        End Function
        Public Overrides Function GetFieldType(i As Integer) As Type
            Return R.GetFieldType(i)
        End Function
        Public Overrides Function GetDataTypeName(i As Integer) As String
            Return R.GetDataTypeName(i)
        End Function
        Public Overrides Function GetValue(i As Integer) As Object
            Return R.GetValue(i)
        End Function
        Public Overrides Function GetValues(values As Object()) As Integer
            Return R.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(i As Integer) As Boolean
            Return R.IsDBNull(i)
        End Function
        Public Overrides Function GetString(i As Integer) As String
            Return R.GetString(i)
        End Function
        Public Overrides Function GetBoolean(i As Integer) As Boolean
            Return R.GetBoolean(i)
        End Function
        Public Overrides Function GetByte(i As Integer) As Byte
            Return R.GetByte(i)
        End Function
        Public Overrides Function GetBytes(i As Integer, o As Long, b As Byte(), bo As Integer, n As Integer) As Long
            Return R.GetBytes(i, o, b, bo, n)
        End Function
        Public Overrides Function GetChar(i As Integer) As Char
            Return R.GetChar(i)
        End Function
        Public Overrides Function GetChars(i As Integer, o As Long, b As Char(), bo As Integer, n As Integer) As Long
            Return R.GetChars(i, o, b, bo, n)
        End Function
        Public Overrides Function GetDateTime(i As Integer) As Date
            Return R.GetDateTime(i)
        End Function
        Public Overrides Function GetDecimal(i As Integer) As Decimal
            Return R.GetDecimal(i)
        End Function
        Public Overrides Function GetDouble(i As Integer) As Double
            Return R.GetDouble(i)
        End Function
        Public Overrides Function GetFloat(i As Integer) As Single
            Return R.GetFloat(i)
        End Function
        Public Overrides Function GetGuid(i As Integer) As Guid
            Return R.GetGuid(i)
        End Function
        Public Overrides Function GetInt16(i As Integer) As Short
            Return R.GetInt16(i)
        End Function
        Public Overrides Function GetInt32(i As Integer) As Integer
            Return R.GetInt32(i)
        End Function
        Public Overrides Function GetInt64(i As Integer) As Long
            Return R.GetInt64(i)
        End Function
        Public Overrides Function GetEnumerator() As Collections.IEnumerator
            Return R.GetEnumerator()
        End Function
    End Class

End Namespace
