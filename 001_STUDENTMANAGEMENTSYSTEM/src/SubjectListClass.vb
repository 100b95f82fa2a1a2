''' <summary>
''' Subjects: the school's subject master list (table SubjectList: SubjectName, ShortName) and the
''' subjects of each class and medium (table SUBJECT).
''' </summary>
Public Class SubjectListClass

    Private Const SubjectCols As String = "GRP, YR, SUBJECT, MEDIUM, acyear, MaxMarks, orderNo, IncInPer, passMarks, ShortName"

    ''' <summary>The master list in Tables(0) (SubjectName, ShortName); SaveSubjectLists writes it back.</summary>
    Public Shared Function GetSubjectLists() As DataSet
        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter("select SubjectName, ShortName from SubjectList", myCon)
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>Writes the added, changed and deleted master rows; returns the number of rows written.</summary>
    Public Shared Function SaveSubjectLists(ByVal ds As DataSet) As Integer
        Dim da As New OleDb.OleDbDataAdapter("select SubjectName, ShortName from SubjectList", myCon)
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        Return da.Update(ds.Tables(0))
    End Function

    ''' <summary>The master list as a table (SubjectName, ShortName).</summary>
    Public Shared Function GetSubjects() As DataTable
        Return Query("select SubjectName, ShortName from SubjectList")
    End Function

    ''' <summary>Deletes one master subject by its name (the grid's first cell); returns the rows deleted.</summary>
    Public Shared Function Delete(ByVal subjectName As Object) As Integer
        Return Execute("delete from SubjectList where SubjectName=?", subjectName)
    End Function

    ''' <summary>
    ''' Deletes one class subject by SUBJECT.ID; returns 0 when exam_master still names the subject
    ''' for that class and medium.
    ''' </summary>
    Public Shared Function Delete(ByVal id As Integer) As Integer
        Return Execute("delete from SUBJECT where ID=? and not exists (select * from exam_master where exam_master.subject=SUBJECT.SUBJECT and exam_master.cls=SUBJECT.YR and exam_master.medium=SUBJECT.MEDIUM)", id)
    End Function

    ''' <summary>The subjects of a class and medium, every SUBJECT column, by orderNo.</summary>
    Public Shared Function GetSubjectsByClass(ByVal medium As String, ByVal cls As String) As DataTable
        Return Query("select ID, " & SubjectCols & " from SUBJECT where MEDIUM=? and YR=? order by orderNo", medium, cls)
    End Function

    ''' <summary>The subjects of a class in any medium (ID, SUBJECT, ShortName), by orderNo.</summary>
    Public Shared Function GetSubjectsOnlyClass(ByVal cls As String) As DataTable
        Return Query("select ID, SUBJECT, ShortName from SUBJECT where YR=? order by orderNo", cls)
    End Function

    ''' <summary>The distinct subject names taught in a medium (SUBJECT).</summary>
    Public Shared Function GetGroupSubjects(ByVal medium As String) As DataTable
        Return Query("select SUBJECT from SUBJECT where MEDIUM=? group by SUBJECT", medium)
    End Function

    ''' <summary>The classes ("cls") that have no subjects yet in the medium.</summary>
    Public Shared Function GetFreeClasses(ByVal medium As String) As DataTable
        Return Query("select cls from cls where cls not in (select YR from SUBJECT where MEDIUM=? and YR is not null)", medium)
    End Function

    ''' <summary>The classes ("cls") that have no exam names yet in the medium.</summary>
    Public Shared Function GetFreeExamClasses(ByVal medium As String) As DataTable
        Return Query("select cls from cls where cls not in (select cls from ExamNames where medium=? and cls is not null)", medium)
    End Function

    ''' <summary>
    ''' Writes a class's subject rows by their state: added rows are inserted (a new ID, whatever ID
    ''' they carry), changed rows updated and deleted rows deleted by ID. False when a write fails.
    ''' </summary>
    Public Shared Function SaveSubjects(ByVal dt As DataTable) As Boolean
        Dim cols() As String = SubjectCols.Split(","c)
        Try
            For Each r As DataRow In dt.Rows
                Select Case r.RowState
                    Case DataRowState.Added, DataRowState.Modified
                        Dim values As New List(Of Object)
                        For Each c As String In cols
                            values.Add(r(c.Trim))
                        Next
                        If r.RowState = DataRowState.Added Then
                            Execute("insert into SUBJECT (" & SubjectCols & ") values (?,?,?,?,?,?,?,?,?,?)", values.ToArray)
                        Else
                            values.Add(r("ID"))
                            Execute("update SUBJECT set " & String.Join("=?,", cols) & "=? where ID=?", values.ToArray)
                        End If
                    Case DataRowState.Deleted
                        Execute("delete from SUBJECT where ID=?", r("ID", DataRowVersion.Original))
                End Select
            Next
            dt.AcceptChanges()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
