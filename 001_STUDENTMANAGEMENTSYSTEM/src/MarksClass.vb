''' <summary>The marks of the local database (table marks: a student's marks in a subject of an exam).</summary>
Public Class MarksClass

    ''' <summary>
    ''' The ranking of one exam (an ExamNames id) of the year's students of a medium and class in the
    ''' sections given (a quoted list, 'A','B'), over the subjects given (SUBJECT IDs, "1,2"). Its table
    ''' "Students": admin_no1, admin_no, StudentName, RollNo, Email, Mobile, sec, a column a subject
    ''' (named by its ID, Caption its ShortName: the marks, null when none), then Total, Per, Grade,
    ''' SecRank and ClsRank; sorted by the column orderBy, ascending or not. failedOnly keeps only the
    ''' students below a subject's pass marks. Total and Per count the subjects in the percentage
    ''' (IncInPer not "N"), each out of the exam's maxmarks; Grade is the exam's grade band (marksgrade)
    ''' that Per falls in; the ranks go by Total, highest first, equal totals sharing a rank.
    ''' </summary>
    Public Shared Function Rankng_Report(ByVal medium As String, ByVal cls As String, ByVal sections As String, ByVal examId As Integer,
                                         ByVal orderBy As String, ByVal ascending As Boolean, ByVal subjectIds As String, ByVal failedOnly As Boolean) As DataSet
        Dim secs As New List(Of String)(From s In sections.Split(","c) Select s.Trim.Trim("'"c))
        Dim allSubjects As DataTable = Query("select ID, ShortName, IncInPer, passMarks from SUBJECT")
        Dim subjects As New List(Of DataRow)(From id In subjectIds.Split(","c) Where id.Trim <> "" From s In allSubjects.Select("ID=" & CInt(id)) Select s)
        Dim exam As DataTable = Query("select maxmarks from ExamNames where id=?", examId)
        Dim maxMarks As Double = If(exam.Rows.Count > 0, Num(exam.Rows(0)("maxmarks")), 0)
        Dim grades As DataTable = Query("select PerFrom, PerTo, gra from marksgrade where examId=?", examId)
        Dim marks As DataTable = Query("select admin_no, subjectId, marks from marks where examId=?", examId)
        Dim students As DataTable = Query("select admin_no1, admin_no, first_name, middle_name, last_name, rollNo, Email, Mobile, sec from admission where academicyear=? and medium=? and yea=? order by admin_no1", acadamicyear, medium, cls)

        Dim dt As New DataTable("Students")
        For Each c As String In {"admin_no1", "admin_no", "StudentName", "RollNo", "Email", "Mobile", "sec"}
            dt.Columns.Add(c, If(c = "admin_no", GetType(Integer), GetType(String)))
        Next
        For Each s As DataRow In subjects
            dt.Columns.Add(s("ID").ToString, GetType(Double)).Caption = s("ShortName").ToString
        Next
        dt.Columns.Add("Total", GetType(Double))
        dt.Columns.Add("Per", GetType(Double))
        dt.Columns.Add("Grade", GetType(String))
        dt.Columns.Add("SecRank", GetType(Integer))
        dt.Columns.Add("ClsRank", GetType(Integer))

        For Each st As DataRow In students.Rows
            If Not secs.Contains(st("sec").ToString) Then Continue For
            Dim name = From n In {"first_name", "middle_name", "last_name"} Where st(n).ToString.Trim <> "" Select st(n).ToString.Trim
            Dim r As DataRow = dt.Rows.Add(st("admin_no1"), st("admin_no"), String.Join(" ", name), st("rollNo"), st("Email"), st("Mobile"), st("sec"))
            Dim total As Double = 0, counted As Integer = 0, failed As Boolean = False
            For Each s As DataRow In subjects
                Dim m() As DataRow = marks.Select("admin_no=" & Num(st("admin_no")) & " and subjectId=" & Num(s("ID")))
                If m.Length > 0 AndAlso Not IsDBNull(m(0)("marks")) Then
                    r(s("ID").ToString) = m(0)("marks")
                    If Num(m(0)("marks")) < Num(s("passMarks")) Then failed = True
                End If
                If s("IncInPer").ToString <> "N" Then
                    total += Num(r(s("ID").ToString))
                    counted += 1
                End If
            Next
            If failedOnly AndAlso Not failed Then
                dt.Rows.Remove(r)
                Continue For
            End If
            r("Total") = total
            If counted > 0 AndAlso maxMarks > 0 Then
                Dim per As Double = Math.Round(total * 100 / (maxMarks * counted), 2)
                r("Per") = per
                Dim g() As DataRow = grades.Select("PerFrom<=" & per.ToString(Globalization.CultureInfo.InvariantCulture) & " and PerTo>=" & per.ToString(Globalization.CultureInfo.InvariantCulture))
                If g.Length > 0 Then r("Grade") = g(0)("gra")
            End If
        Next
        For Each r As DataRow In dt.Rows
            r("SecRank") = 1 + dt.Rows.Cast(Of DataRow).Count(Function(o) o("sec").ToString = r("sec").ToString AndAlso CDbl(o("Total")) > CDbl(r("Total")))
            r("ClsRank") = 1 + dt.Rows.Cast(Of DataRow).Count(Function(o) CDbl(o("Total")) > CDbl(r("Total")))
        Next

        Dim sorted As DataTable = dt.Clone
        For Each r As DataRow In dt.Select("", orderBy & If(ascending, " asc", " desc"))
            sorted.ImportRow(r)
        Next
        Dim ds As New DataSet
        ds.Tables.Add(sorted)
        Return ds
    End Function
End Class
