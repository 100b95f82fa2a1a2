' Stands in for the Jet OLE DB provider (System.Data.OleDb) and hands on to SQLite (Mono.Data.Sqlite):
' the data adapter and the command builder that writes its insert, update and delete commands.
Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataAdapter
        Inherits Common.DbDataAdapter

        Friend Builder As OleDbCommandBuilder

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Protected Overrides Sub OnRowUpdating(value As Common.RowUpdatingEventArgs)
            If Builder IsNot Nothing Then Builder.Handle(value)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommandBuilder
        Inherits Common.DbCommandBuilder

        Public Sub New(adapter As OleDbDataAdapter)
            QuotePrefix = "["
            QuoteSuffix = "]"
            DataAdapter = adapter
        End Sub

        Friend Sub Handle(e As Common.RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub

        ' Called once to attach to the adapter and once to let go of it.
        Protected Overrides Sub SetRowUpdatingHandler(adapter As Common.DbDataAdapter)
            CType(adapter, OleDbDataAdapter).Builder = If(adapter Is DataAdapter, Nothing, Me)
        End Sub

        Protected Overrides Sub ApplyParameterInfo(parameter As Common.DbParameter, row As DataRow, statementType As StatementType, whereClause As Boolean)
        End Sub

        Protected Overrides Function GetParameterName(parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(parameterName As String) As String
            Return "@" & parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(parameterOrdinal As Integer) As String
            Return "?"
        End Function
    End Class

End Namespace
