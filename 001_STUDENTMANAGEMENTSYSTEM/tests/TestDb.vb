Imports Mono.Data.Sqlite

''' <summary>
''' A fresh local database for each test: SMGS.mdb made from SMGS.sql beside the test runner (the
''' program's own folder here), opened as the login opens it, with Admin logged in.
''' </summary>
Public Module TestDb
    Public Const Year As String = "2026-27"

    Public Sub Fresh()
        If myCon IsNot Nothing Then myCon.Close()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        Dim file As String = Path.Combine(Application.StartupPath, "SMGS.mdb")
        IO.File.Delete(file)
        Using c As New SqliteConnection("Data Source=" & file)
            c.Open()
            Using cmd As New SqliteCommand(IO.File.ReadAllText(Path.Combine(Application.StartupPath, "SMGS.sql")), c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        OpenDatabase()
        P_user = "Admin"
        acadamicyear = Year
        P_AdmnEntry = Nothing
        P_FeeEntry = Nothing
        P_FeeDelete = Nothing
        P_Web = Nothing
        LaserPrint = False
        SchoolInfoClass.GetSchool()
    End Sub

    ''' <summary>Runs SQL for a test's own setup, with positional (?) values.</summary>
    Public Sub Exec(ByVal sql As String, ParamArray values() As Object)
        Command(sql, values).ExecuteNonQuery()
    End Sub

    Public Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Return Command(sql, values).ExecuteScalar
    End Function

    Public Function Table(ByVal sql As String, ParamArray values() As Object) As DataTable
        Dim t As New DataTable
        t.Load(Command(sql, values).ExecuteReader)
        Return t
    End Function

    ' The program's OleDb classes stand in for the framework's, so tests reach them through their bases.
    Private Function Command(ByVal sql As String, ByVal values() As Object) As Common.DbCommand
        Dim cmd As Common.DbCommand = myCon.CreateCommand
        cmd.CommandText = sql
        For Each v As Object In values
            Dim p As Common.DbParameter = cmd.CreateParameter
            p.Value = v
            cmd.Parameters.Add(p)
        Next
        Return cmd
    End Function

    ''' <summary>An object's private field: a form's control, a message box's text, a class's port.</summary>
    Public Function Field(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(owner)
    End Function
End Module
