''' <summary>The kinds of employee (table Employee_Types: Id autonumber, EmpType).</summary>
Public Class Employee_TypesClass
    Private Const TypesSql As String = "select Id, EmpType from Employee_Types order by Id"

    ''' <summary>Every type in Tables(0) (Id, EmpType), a new DataSet each call; SaveTypes writes it back.</summary>
    Public Shared Function GetTypes() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter(TypesSql, myCon)
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>
    ''' Writes the added, changed and deleted types; returns the number of rows written. Each added
    ''' type gets its new Id.
    ''' </summary>
    Public Shared Function SaveTypes(ByVal ds As DataSet) As Integer
        Dim da As New OleDb.OleDbDataAdapter(TypesSql, myCon)
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        Dim n As Integer = 0
        For Each r As DataRow In ds.Tables(0).Select("", "", DataViewRowState.Added)
            n += da.Update({r})
            r("Id") = New OleDb.OleDbCommand("select max(Id) from Employee_Types", myCon).ExecuteScalar
            r.AcceptChanges()
        Next
        Return n + da.Update(ds.Tables(0))
    End Function
End Class
