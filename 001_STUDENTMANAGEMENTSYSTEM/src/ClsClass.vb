''' <summary>
''' The school's classes (table cls) and sections (table sec) on the local database.
''' </summary>
Public Class ClsClass

    ''' <summary>Every class in Tables(0), column "cls"; SaveClasses writes the edited set back.</summary>
    Public Shared Function GetClasses() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter("select cls from cls", myCon)
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>Every section in Tables(0), column "sec"; SaveSections writes the edited set back.</summary>
    Public Shared Function GetSections() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter("select sec from sec", myCon)
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>
    ''' Every class joined with every section as one column "Class", such as "1-A": class first,
    ''' then section, split by the first "-".
    ''' </summary>
    Public Shared Function GroupClassSections() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Class", GetType(String))
        Dim secs As DataTable = GetSections().Tables(0)
        For Each c As DataRow In GetClasses().Tables(0).Rows
            For Each s As DataRow In secs.Rows
                dt.Rows.Add(c("cls").ToString & "-" & s("sec").ToString)
            Next
        Next
        Return dt
    End Function

    ''' <summary>Writes the added, changed and deleted classes; returns the number of rows written.</summary>
    Public Shared Function SaveClasses(ByVal ds As DataSet) As Integer
        Dim da As New OleDb.OleDbDataAdapter("select cls from cls", myCon)
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        Return da.Update(ds.Tables(0))
    End Function

    ''' <summary>Writes the added, changed and deleted sections; returns the number of rows written.</summary>
    Public Shared Function SaveSections(ByVal ds As DataSet) As Integer
        Dim da As New OleDb.OleDbDataAdapter("select sec from sec", myCon)
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        Return da.Update(ds.Tables(0))
    End Function

    ''' <summary>Deletes one class; returns the number of rows deleted.</summary>
    Public Shared Function Delete(ByVal cls As String) As Integer
        Dim cmd As New OleDb.OleDbCommand("delete from cls where cls=?", myCon)
        cmd.Parameters.AddWithValue("?", cls)
        Return cmd.ExecuteNonQuery
    End Function
End Class
