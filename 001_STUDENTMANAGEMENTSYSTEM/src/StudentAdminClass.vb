''' <summary>
''' The students (table admission) on the local database: the admission register, the section and
''' roll number allotment, and the look-ups other screens make by admission number (admin_no1) or
''' by internal number (admin_no).
''' </summary>
Public Class StudentAdminClass

    ' The columns written from the admission register, each named as its property; admin_no1, grp,
    ' sec and Photo are handled apart.
    Private Shared ReadOnly Fields() As String = {"academicyear", "admindate", "Admission_For", "first_name", "middle_name", "last_name", "gender", "dob", "yea", "medium", "category", "idmarks1", "idmarks2", "effect_date", "caste", "religion", "nationality", "optional_language", "address", "city", "state", "country", "Phone", "Mobile", "Email", "pre_school", "status", "joinedclass"}
    Private Shared ReadOnly NormalColumns As String = "admin_no, admin_no1, grp, sec, " & String.Join(", ", Fields)

    ''' <summary>Adds a student; returns 1, or 0 when the admission number is taken already.</summary>
    Public Shared Function Insert(ByVal p As StudentAdminClass_Properties) As Integer
        If GetAdminNoByAdmNo(p.admin_no1) <> 0 Then Return 0
        ' A blank section is stored as none, so the allotment grid's section list accepts it.
        Dim values As New List(Of Object) From {p.admin_no1, p.grp, If(p.sec = "", Nothing, p.sec)}
        values.AddRange(ValuesOf(p))
        values.Add(p.Photo)
        Dim marks As String = String.Join(",", Enumerable.Repeat("?", values.Count))
        Return Execute("insert into admission (admin_no1, grp, sec, " & String.Join(", ", Fields) & ", Photo) values (" & marks & ")", values.ToArray)
    End Function

    ''' <summary>
    ''' Changes the student found by p.admin_no1; returns the number of students changed. The
    ''' group, section and roll number stay as they are (the admission register sends them blank).
    ''' </summary>
    Public Shared Function Modify(ByVal p As StudentAdminClass_Properties) As Integer
        Dim values As New List(Of Object)(ValuesOf(p))
        values.Add(p.Photo)
        values.Add(p.admin_no1)
        Return Execute("update admission set " & String.Join("=?, ", Fields) & "=?, Photo=? where admin_no1=?", values.ToArray)
    End Function

    ''' <summary>The whole student with the photo (an empty array when none), or Nothing.</summary>
    Public Shared Function GetStudentByAdmNo(ByVal admNo As String) As StudentAdminClass_Properties
        Return ToProperties(Query("select " & NormalColumns & ", Photo from admission where admin_no1=?", admNo))
    End Function

    ''' <summary>The student without the photo, or Nothing.</summary>
    Public Shared Function GetStudentNormalByAdmNo(ByVal admNo As String) As StudentAdminClass_Properties
        Return ToProperties(Query("select " & NormalColumns & " from admission where admin_no1=?", admNo))
    End Function

    ''' <summary>The internal number of an admission number; 0 when there is none.</summary>
    Public Shared Function GetAdminNoByAdmNo(ByVal admNo As String) As Integer
        Dim dt As DataTable = Query("select admin_no from admission where admin_no1=?", admNo)
        Return If(dt.Rows.Count = 0, 0, CInt(dt.Rows(0)(0)))
    End Function

    ''' <summary>The full name and the class of the student with internal number adminNo; both left as they are when there is none.</summary>
    Public Shared Sub GetStudentNameByAdminNo(ByVal adminNo As Integer, ByRef name As String, ByRef cls As String)
        Dim dt As DataTable = WithNames(Query("select first_name, middle_name, last_name, yea from admission where admin_no=?", adminNo))
        If dt.Rows.Count > 0 Then
            name = dt.Rows(0)("StudentName").ToString
            cls = dt.Rows(0)("yea").ToString
        End If
    End Sub

    ''' <summary>The student's e-mail address; "" when there is none.</summary>
    Public Shared Function GetEmailByAdmNo(ByVal admNo As String) As String
        Dim dt As DataTable = Query("select Email from admission where admin_no1=?", admNo)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    ''' <summary>
    ''' The students of a class in an academic year, of one section or of all when sec is "":
    ''' admin_no1, StudentName, gender, sec, rollNo, grp, yea, by admission number.
    ''' </summary>
    Public Shared Function GetStudentsByAcademicYear(ByVal year As String, ByVal cls As String, ByVal sec As String) As DataTable
        Dim sql As String = "select admin_no1, first_name, middle_name, last_name, gender, sec, rollNo, grp, yea from admission where academicyear=? and yea=?"
        If sec = "" Then Return WithNames(Query(sql & " order by admin_no1", year, cls))
        Return WithNames(Query(sql & " and sec=? order by admin_no1", year, cls, sec))
    End Function

    ''' <summary>Writes each row's sec and rollNo to its student of that year; returns the number of students written.</summary>
    Public Shared Function SaveStudents(ByVal dt As DataTable, ByVal year As String) As Integer
        Dim n As Integer = 0
        For Each r As DataRow In dt.Rows
            If r.RowState <> DataRowState.Deleted Then
                n += Execute("update admission set sec=?, rollNo=? where admin_no1=? and academicyear=?", r("sec"), r("rollNo"), r("admin_no1"), year)
            End If
        Next
        dt.AcceptChanges()
        Return n
    End Function

    ''' <summary>
    ''' The students (alias a) with their parents (alias p) that the where clause keeps: admin_no1,
    ''' StudentName, gender, dob, yea, sec, rollNo, medium, religion, caste, address, city, Phone,
    ''' Mobile, Email, fat_Name, mot_Name, by admission number.
    ''' </summary>
    Public Shared Function GetProfiles(ByVal where As String) As DataTable
        Return WithNames(Query("select a.admin_no1 as AdminNo, a.first_name, a.middle_name, a.last_name, a.gender, a.dob, a.yea as Cls, a.sec, a.rollNo, a.medium, a.religion, a.caste, a.address, a.city, a.Phone, a.Mobile, a.Email, p.fat_Name, p.mot_Name from admission a left join parents p on a.admin_no1=p.admin_no1" & where & " order by a.admin_no1"))
    End Function

    ''' <summary>
    ''' The students of an academic year for the pick list: admin_no1, StudentName, admin_no, gender,
    ''' yea, sec, rollNo, medium, by admission number.
    ''' </summary>
    Public Shared Function GetPickList(ByVal year As String) As DataTable
        Return WithNames(Query("select admin_no1, first_name, middle_name, last_name, admin_no, gender, yea, sec, rollNo, medium from admission where academicyear=? order by admin_no1", year))
    End Function

    ' Puts StudentName (first, middle and last name, blanks left out) in place of the three name columns.
    Private Shared Function WithNames(ByVal dt As DataTable) As DataTable
        Dim c As DataColumn = dt.Columns.Add("StudentName", GetType(String))
        c.SetOrdinal(dt.Columns("first_name").Ordinal)
        For Each r As DataRow In dt.Rows
            Dim parts = From n In {"first_name", "middle_name", "last_name"} Where r(n).ToString.Trim <> "" Select r(n).ToString.Trim
            r("StudentName") = String.Join(" ", parts)
        Next
        dt.Columns.Remove("first_name")
        dt.Columns.Remove("middle_name")
        dt.Columns.Remove("last_name")
        dt.AcceptChanges()
        Return dt
    End Function

    Private Shared Function ValuesOf(ByVal p As StudentAdminClass_Properties) As Object()
        Return (From f In Fields Select CallByName(p, f, CallType.Get)).ToArray
    End Function

    ' The first row as properties (a blank text for a null text column), or Nothing when there is no row.
    Private Shared Function ToProperties(ByVal dt As DataTable) As StudentAdminClass_Properties
        If dt.Rows.Count = 0 Then Return Nothing
        Dim p As New StudentAdminClass_Properties With {.Photo = New Byte() {}}
        For Each c As DataColumn In dt.Columns
            If Not IsDBNull(dt.Rows(0)(c)) Then
                CallByName(p, c.ColumnName, CallType.Let, dt.Rows(0)(c))
            ElseIf c.DataType Is GetType(String) Then
                CallByName(p, c.ColumnName, CallType.Let, "")
            End If
        Next
        Return p
    End Function
End Class

''' <summary>One student of the admission register (table admission).</summary>
Public Class StudentAdminClass_Properties
    Public Property admin_no As Integer
    Public Property admin_no1 As String
    Public Property academicyear As String
    Public Property admindate As Date
    Public Property Admission_For As String
    Public Property first_name As String
    Public Property middle_name As String
    Public Property last_name As String
    Public Property gender As String
    Public Property dob As Date
    Public Property grp As String
    Public Property yea As String
    Public Property sec As String
    Public Property medium As String
    Public Property category As String
    Public Property idmarks1 As String
    Public Property idmarks2 As String
    Public Property effect_date As Date
    Public Property caste As String
    Public Property religion As String
    Public Property nationality As String
    Public Property optional_language As String
    Public Property address As String
    Public Property city As String
    Public Property state As String
    Public Property country As String
    Public Property Phone As String
    Public Property Mobile As String
    Public Property Email As String
    Public Property pre_school As String
    Public Property status As String
    Public Property Photo As Byte()
    Public Property joinedclass As String
End Class
