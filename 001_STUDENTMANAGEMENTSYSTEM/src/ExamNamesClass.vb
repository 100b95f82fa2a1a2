''' <summary>
''' Exam names of each class and medium (table ExamNames) and the grade bands of each exam (table
''' marksgrade: PerFrom, PerTo, gra, keyed to the exam by examId).
''' </summary>
Public Class ExamNamesClass

    ''' <summary>An empty grade-band table (PerFrom, PerTo, gra) for a new exam.</summary>
    Public Shared Function ExamGrades_Blank() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("PerFrom", GetType(Double))
        dt.Columns.Add("PerTo", GetType(Double))
        dt.Columns.Add("gra", GetType(String))
        Return dt
    End Function

    ''' <summary>The grade bands of one exam (PerFrom, PerTo, gra), in the order entered.</summary>
    Public Shared Function ExamGrades(ByVal id As Integer) As DataTable
        Return Query("select PerFrom, PerTo, gra from marksgrade where examId=? order by id", id)
    End Function

    ''' <summary>
    ''' The exams of a class (id, examName, maxmarks, orderNo) by orderNo; of one medium when given,
    ''' of every medium when not.
    ''' </summary>
    Public Shared Function ExamNamesByClass(ByVal cls As String, Optional ByVal medium As String = "") As DataTable
        If medium = "" Then
            Return Query("select id, examName, maxmarks, orderNo from ExamNames where cls=? order by orderNo", cls)
        End If
        Return Query("select id, examName, maxmarks, orderNo from ExamNames where cls=? and medium=? order by orderNo", cls, medium)
    End Function

    ''' <summary>Each exam name once (examName), in exam order.</summary>
    Public Shared Function ExamNamesGroup() As DataTable
        Return Query("select examName from ExamNames group by examName order by min(orderNo)")
    End Function

    ''' <summary>Adds the exam and its grade bands; returns the number of exams added (1).</summary>
    Public Shared Function Insert(ByVal p As ExamNamesClass_Properties, ByVal grades As DataTable) As Integer
        Dim i As Integer = Execute("insert into ExamNames (cls, acyear, examName, medium, maxmarks, orderNo) values (?,?,?,?,?,?)", p.cls, p.acyear, p.examName, p.medium, p.maxmarks, p.orderNo)
        If i > 0 Then
            Dim cmd As New OleDb.OleDbCommand("select max(id) from ExamNames", myCon)
            SaveGrades(Convert.ToInt32(cmd.ExecuteScalar), grades)
        End If
        Return i
    End Function

    ''' <summary>Changes the exam p.id and replaces its grade bands; returns the number of exams changed.</summary>
    Public Shared Function Modify(ByVal p As ExamNamesClass_Properties, ByVal grades As DataTable) As Integer
        Dim i As Integer = Execute("update ExamNames set cls=?, acyear=?, examName=?, medium=?, maxmarks=?, orderNo=? where id=?", p.cls, p.acyear, p.examName, p.medium, p.maxmarks, p.orderNo, p.id)
        If i > 0 Then SaveGrades(p.id, grades)
        Return i
    End Function

    ''' <summary>Deletes the exam and its grade bands; returns the number of exams deleted.</summary>
    Public Shared Function Delete(ByVal id As Integer) As Integer
        Execute("delete from marksgrade where examId=?", id)
        Return Execute("delete from ExamNames where id=?", id)
    End Function

    ''' <summary>Sets one exam's order number; returns the number of exams changed.</summary>
    Public Shared Function Modify_Order(ByVal id As Integer, ByVal orderNo As Integer) As Integer
        Return Execute("update ExamNames set orderNo=? where id=?", orderNo, id)
    End Function

    ''' <summary>Replaces the exam's grade bands with the table's current rows.</summary>
    Private Shared Sub SaveGrades(ByVal examId As Integer, ByVal grades As DataTable)
        Execute("delete from marksgrade where examId=?", examId)
        For Each r As DataRow In grades.Select()
            Execute("insert into marksgrade (examId, PerFrom, PerTo, gra) values (?,?,?,?)", examId, r("PerFrom"), r("PerTo"), r("gra"))
        Next
    End Sub
End Class
