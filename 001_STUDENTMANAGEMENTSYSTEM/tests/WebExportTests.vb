Imports System.Data.SqlClient

''' <summary>
''' WEB exports and views against the SQL Server stand-in (school www.sampleschool.edu, web id 1),
''' from students, marks, payments and absents stored locally; and the given web classes' other calls.
''' </summary>
Public Class WebExportTests
    Implements IClassFixture(Of WebServer)
    ''' <summary>
    ''' This is the fixed day that receipts, dues and absents are recorded against. The fee view
    ''' tests also use it as an upload time.
    ''' </summary>
    Private ReadOnly Day As New Date(2026, 7, 14)
    Private ClassI, ClassII As Integer

    ''' <summary>
    ''' The WebServer fixture is shared by every test in the class. Each test still empties all web
    ''' tables, rebuilds the local database and links the school before adding its own data.
    ''' </summary>
    Public Sub New(ByVal server As WebServer)
        TestDb.Fresh()
        ' All web tables are emptied in one batch, so rows uploaded by one test cannot show up in
        ' another test's "already exists" checks or row counts.
        Web("Delete from Class_Info; Delete from Exams; Delete from Students; Delete from Marks; Delete from Marks_Cols; Delete from Students_Cols; Delete from FeeReceipts_Cols; " &
            "Delete from Fees_Cols; Delete from FeeReceipts; Delete from Fees; Delete from Attendance; Delete from FeeStructure")
        ' The website stored locally is what ties the local school to web school 1. GetSchool
        ' reads it from the database, and GetSchoolByWebSite then finds the web school by it.
        Exec("insert into schoolname(schname, website) values(?,?)", "Green Valley School", "www.sampleschool.edu")
        SchoolInfoClass.GetSchool()
        School_InfoClass.GetSchoolByWebSite(SchoolInfo.Website)
        Web("Insert into Class_Info (schoolCode, className, orderNo) values (1, 'I', 1); Insert into Class_Info (schoolCode, className, orderNo) values (1, 'II', 2)")
        ClassI = WebTable("Select id from Class_Info Where className='I'").Rows(0)(0)
        ClassII = WebTable("Select id from Class_Info Where className='II'").Rows(0)(0)
        For Each s In {"A", "B"}
            Exec("insert into sec values(?)", s)
        Next
        Exec("insert into cls values('I')")
        Exec("insert into MEDIUM values('English')")
    End Sub

    ''' <summary>A grid's table: its column names, then its rows.</summary>
    Private Function Shown(ByVal grid As DataGridView) As String
        ' Only grids bound to a DataTable can be read this way. Any other data source fails the
        ' cast.
        Dim t = CType(grid.DataSource, DataTable)
        ' For example, columns AdminNo and Name with one row A1, Asha give "AdminNo|Name;A1|Asha".
        Return String.Join("|", t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)) & ";" & Rows(t)
    End Function

    Private Function Open(Of F As Form)(ByVal form As F) As F
        ' Showing the form and pumping messages runs its Load handler, which fills its lists
        ' before the test sets them.
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Function Ctl(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' Find also searches nested containers, and the first match is used. A name that is not
        ' found fails with an index error.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Clicks the button answering Yes to the question it asks; gives the texts shown.</summary>
    Private Function AnswerYes(ByVal button As Button) As List(Of String)
        Dim said As New List(Of String)
        ' The click opens a modal message box, so PerformClick does not return until that box
        ' closes. The 50 ms timer keeps ticking inside the box's own message loop and answers it
        ' from there.
        Using t As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   ' Boxes are recognised by their form type's name. Each box's
                                   ' text is recorded before it is closed with Yes, so any later
                                   ' box raised by the same click is recorded and closed too.
                                   For Each b In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
                                       said.Add(CStr(Field(b, "msgbox_text")))
                                       b.DialogResult = DialogResult.Yes
                                   Next
                               End Sub
            ' The timer is disposed only after the click returns, so every box the click raises
            ' gets answered.
            button.PerformClick()
        End Using
        Return said
    End Function

    ''' <summary>A local student of this year in English medium; gives its admin_no.</summary>
    Private Function Student(ByVal no As String, ByVal first As String, ByVal last As String, ByVal cls As String, ByVal sec As String, ByVal mobile As String) As Integer
        ' Roll number 1 and English medium are fixed. admin_no1 holds the admission number that
        ' the grids show.
        Exec("insert into admission (admin_no1, academicyear, first_name, last_name, yea, sec, rollNo, medium, Mobile) values (?,?,?,?,?,?,1,'English',?)", no, Year, first, last, cls, sec, mobile)
        ' The internal admin_no is what links a student's marks, fee and attendance rows to that
        ' student.
        Return CInt(Scalar("select admin_no from admission where admin_no1=?", no))
    End Function

    ''' <summary>Saved web headings "colName:colHead,..." in that order (Marks_Cols for classId).</summary>
    Private Sub Heads(ByVal table As String, ByVal spec As String, Optional ByVal classId As Integer = 0)
        ' Headings receive order numbers 1, 2, 3 and so on in the order they appear in spec.
        Dim n As Integer = 1
        ' Fee heading tables take a totals flag of 'N' instead of a class. The other tables take
        ' classId only when one is passed.
        Dim fee As Boolean = table.Contains("Fee")
        For Each h In spec.Split(","c)
            ' Heads("Marks_Cols", "col1:ENG", 5) inserts colName col1, colHead ENG, width 100,
            ' type Text, orderNo 1 and classId 5. The fourth value is passed even when the SQL has
            ' no @p3.
            Web("Insert into " & table & " (schoolCode, colName, colHead, colWidth, colType, orderNo" & If(fee, ", totals", If(classId > 0, ", classId", "")) &
                ") values (1, @p0, @p1, 100, 'Text', @p2" & If(fee, ", 'N'", If(classId > 0, ", @p3", "")) & ")",
                h.Split(":"c)(0), h.Split(":"c)(1), n, classId)
            n += 1
        Next
    End Sub

    <Fact>
    Public Sub ProfilesOfAClassOrAllAreExportedOnce()
        Student("A1", "Asha", "Rao", "I", "A", "9000000001")
        Student("A2", "Ravi", "", "I", "B", "")
        Student("B1", "Mini", "", "II", "A", "9000000003")
        Heads("Students_Cols", "AdminNo:Admin No,StudentName:Student Name,ClassId:Class,col1:Mobile")
        ' Fields without a heading leave a gap in the order numbers.
        Web("Update Students_Cols set orderNo=9 Where colName='col1'")
        Dim f = Open(New ProfilesExportForm)
        f.ClassComboBox.Text = "I"
        f.ShowButton.PerformClick()
        ' The grid shows the class by its local name. The exported row stores the web class id
        ' instead, as the last assert checks.
        Assert.Equal("Admin No|Student Name|Class|Mobile;A1|Asha Rao|I|9000000001;A2|Ravi|I|", Shown(f.ProfilesDataGridView))
        f.ExportButton.PerformClick()
        Assert.Equal("Students Data Exported", f.MessageLabel.Text)
        f.ClassComboBox.Text = "All"
        f.ShowButton.PerformClick()
        f.ExportButton.PerformClick()
        Assert.Equal("Students Data Exported", f.MessageLabel.Text)
        f.ShowButton.PerformClick()
        f.ExportButton.PerformClick()
        Assert.Equal("Data already exists", f.MessageLabel.Text)
        ' Each uploaded student also gets a photo path made of its admission number plus .jpg.
        Assert.Equal(String.Format("A1|Asha Rao|{0}|9000000001|A1.jpg;A2|Ravi|{0}||A2.jpg;B1|Mini|{1}|9000000003|B1.jpg", ClassI, ClassII),
                     Rows(WebTable("Select AdminNo, StudentName, ClassId, col1, PhotoPath from Students Where schoolCode=1 order by AdminNo")))
    End Sub

    <Fact>
    Public Sub MarksOfAClassAndExamAreExportedUnderTheirHeadings()
        Dim a1 = Student("A1", "Asha", "Rao", "I", "A", "")
        Dim a2 = Student("A2", "Ravi", "", "I", "B", "")
        Student("A3", "Kiran", "", "I", "A", "")
        Exec("insert into SUBJECT (ID, YR, SUBJECT, ShortName, MEDIUM, orderNo, IncInPer, passMarks) values (1, 'I', 'English', 'ENG', 'English', 1, 'Y', 35), (2, 'I', 'Maths', 'MAT', 'English', 2, 'Y', 35)")
        Exec("insert into ExamNames (id, cls, acyear, examName, medium, maxmarks, orderNo) values (7, 'I', ?, 'Term 1', 'English', 100, 1)", Year)
        ' Exam 7 is graded by percentage: below 60 gives B, and 60 up to 100 gives A.
        Exec("insert into marksgrade (examId, PerFrom, PerTo, gra) values (7, 0, 59.99, 'B'), (7, 60, 100, 'A')")
        ' A3 has no marks for exam 7.
        Exec("insert into marks (examId, admin_no, subjectId, marks) values (7,?,1,80), (7,?,2,70), (7,?,1,50), (7,?,2,40)", a1, a1, a2, a2)
        Web("Insert into Exams (schoolCode, examName, orderNo) values (1, 'Term 1', 1)")
        Dim examId As Integer = WebTable("Select id from Exams").Rows(0)(0)
        Heads("Marks_Cols", "AdminNo:Admin No,StudentName:Student Name,col1:ENG,col2:MAT,col3:Total,col4:Grade,col5:ClsRank", ClassI)
        Dim f = Open(New MarksExportForm)
        f.MediumComboBox.Text = "English"
        f.ClassComboBox.SelectedIndex = 0
        f.ExamComboBox.SelectedIndex = 0
        f.ShowButton.PerformClick()
        ' Asha scores 80+70=150 out of 200, which is 75% and grade A. Ravi scores 90, which is 45%
        ' and grade B. Kiran has no marks, so his total is 0 with grade B. The ranks follow the
        ' totals: 150, 90, 0.
        Assert.Equal("Admin No|Student Name|ENG|MAT|Total|Grade|ClsRank;A1|Asha Rao|80|70|150|A|1;A3|Kiran|||0|B|3;A2|Ravi|50|40|90|B|2", Shown(f.ProfilesDataGridView))
        ' The shown marks go under the shown class, whatever the list holds at Export.
        f.ClassComboBox.SelectedIndex = 1
        f.ExportButton.PerformClick()
        Assert.Equal("Marks Data Exported", f.MessageLabel.Text)
        ' The stored rows carry the web class and exam ids. col6 stays empty because only five
        ' mark headings follow the name.
        Assert.Equal(String.Format("{0}|{1}|A1|80|70|150|A|1|;{0}|{1}|A2|50|40|90|B|2|;{0}|{1}|A3|||0|B|3|", ClassI, examId),
                     Rows(WebTable("Select classId, examId, AdminNo, col1, col2, col3, col4, col5, col6 from Marks Where schoolCode=1 order by AdminNo")))
    End Sub

    ''' <summary>A paid receipt of the day: one line of fee head 1.</summary>
    Private Sub Paid(ByVal adminNo As Integer, ByVal receipt As String, ByVal amount As Double, ByVal refId As Integer, ByVal at As Date)
        ' Each receipt is one transaction with no fine plus one detail line of fee 1 for the full
        ' amount. The two are linked through the newest transaction id.
        Exec("insert into Fee_Transaction (admin_no, ReceiptNo, tDate, Amount, fine, academicyear) values (?,?,?,?,0,?)", adminNo, receipt, at, amount, Year)
        Exec("insert into Fee_TransactionDetails (transId, feeType, refId, feeId, Fee) values (?, 'Fee', ?, 1, ?)", Scalar("select max(Id) from Fee_Transaction"), refId, amount)
    End Sub

    <Fact>
    Public Sub TheDaysReceiptsAreExportedAsOneUpload()
        Exec("insert into FeeMaster (feename, printName) values ('Tuition', 'Tuition Fee')")
        ' A3 paid on the previous day, so only the receipts of A1 and A2 belong to Day.
        Paid(Student("A1", "Asha", "Rao", "I", "A", ""), "R1", 500, 1, Day.AddHours(10))
        Paid(Student("A2", "Ravi", "", "I", "B", ""), "R2", 300, 1, Day.AddHours(11))
        Paid(Student("A3", "Kiran", "", "I", "A", ""), "R3", 200, 1, Day.AddDays(-1))
        Heads("FeeReceipts_Cols", "AdminNo:Admin No,StudentName:Student Name,col1:Receipt No,col2:Tuition,col3:Amount")
        Dim f = Open(New FeesExportForm)
        f.tDateTimePicker.Value = Day
        f.ShowButton.PerformClick()
        ' Tuition and Amount are equal because each receipt has a single fee line.
        Assert.Equal("Admin No|Student Name|Receipt No|Tuition|Amount;A1|Asha Rao|R1|500|500;A2|Ravi|R2|300|300", Shown(f.FeesDataGridView))
        f.ExportButton.PerformClick()
        Assert.Equal("Fees Data Exported", f.MessageLabel.Text)
        Assert.Equal("A1|R1|500|500;A2|R2|300|300", Rows(WebTable("Select AdminNo, col1, col2, col3 from FeeReceipts Where schoolCode=1 order by AdminNo")))
        ' All of the day's receipts share one upload time, so together they form a single upload.
        Assert.Equal(1, WebTable("Select distinct ttDate from FeeReceipts").Rows.Count)
    End Sub

    <Fact>
    Public Sub EachStudentsDuesByFeeHeadAreExported()
        Exec("insert into ACADEMIC values (?,?,?)", Year, New Date(2026, 6, 1), New Date(2027, 3, 31))
        Exec("insert into FeeMaster (feename, printName) values ('Tuition', 'Tuition Fee')")
        Exec("insert into Adm_classfeemaster (classfor, medium, feeId, instno, duedt, amt, academicyear) values ('I', 'English', 1, 1, ?, 1000, ?)", New Date(2026, 7, 1), Year)
        ' A1 has paid 400, so 1000 - 400 = 600 is still due. A2 owes the full 1000. A3, in section
        ' B, is not among the rows shown.
        Paid(Student("A1", "Asha", "Rao", "I", "A", ""), "R1", 400, 1, Day)
        Student("A2", "Ravi", "", "I", "A", "")
        Student("A3", "Kiran", "", "I", "B", "")
        Heads("Fees_Cols", "AdminNo:Admin No,StudentName:Student Name,col1:Tuition,col2:Total Fees")
        Dim f = Open(New FeesTotalExportForm)
        f.ClassComboBox.SelectedIndex = 0
        f.ShowButton.PerformClick()
        Assert.Equal("Admin No|Student Name|Tuition|Total Fees;A1|Asha Rao|600|600;A2|Ravi|1000|1000", Shown(f.FeesDataGridView))
        f.ExportButton.PerformClick()
        Assert.Equal("Fees Data Exported", f.MessageLabel.Text)
        ' Total Fees equals Tuition because Tuition is the only fee head.
        Assert.Equal("A1|600|600;A2|1000|1000", Rows(WebTable("Select AdminNo, col1, col2 from Fees Where schoolCode=1 order by AdminNo")))
    End Sub

    <Fact>
    Public Sub TheDaysAbsentsAreExportedOnce()
        ' A2 is present in both halves of the day, and A4's absence falls on the next day. That
        ' leaves A1 and A3 as Day's absents.
        For Each s In {New With {.no = "A1", .am = "A", .pm = "P", .d = Day}, New With {.no = "A2", .am = "P", .pm = "P", .d = Day},
                       New With {.no = "A3", .am = "A", .pm = "A", .d = Day}, New With {.no = "A4", .am = "A", .pm = "A", .d = Day.AddDays(1)}}
            Exec("insert into attendance (admin_no, academicyear, aDate, AM, PM) values (?,?,?,?,?)", Student(s.no, "S" & s.no, "", "I", "A", ""), Year, s.d, s.am, s.pm)
        Next
        Dim f = Open(New TodayAbsentsWebForm)
        f.tDateTimePicker.Value = Day
        f.ViewButton.PerformClick()
        Assert.Equal("admin_no1|StudentName|AM|PM;A1|SA1|A|P;A3|SA3|A|A", Shown(f.StudentsDataGridView))
        Using w As New MessageWatcher
            ' The absents shown go under the day they are of, whatever the picker holds at Export.
            f.tDateTimePicker.Value = Day.AddDays(1)
            f.ExportButton.PerformClick()
            f.tDateTimePicker.Value = Day
            f.ViewButton.PerformClick()
            f.ExportButton.PerformClick()
            ' The first export stores the viewed rows. The second export, after viewing the same
            ' day again, finds those rows already stored and refuses.
            Assert.Equal({"Attendance data Exported", "Data already exists"}, w.Messages)
        End Using
        Dim t = WebTable("Select AdminNo, AM, PM, tDate, ttDate from Attendance Where schoolCode=1 order by AdminNo")
        Assert.Equal("A1|A|P;A3|A|A", String.Join(";", t.Rows.Cast(Of DataRow).Select(Function(r) r(0) & "|" & r(1) & "|" & r(2))))
        ' tDate is stored as the day the absents belong to, and the upload time is stored without
        ' milliseconds.
        Assert.Equal(Day, t.Rows(1)("tDate"))
        Assert.Equal(0, CDate(t.Rows(0)("ttDate")).Millisecond)
    End Sub

    ''' <summary>Web students A1 (Asha, class I), A2 (Ravi, class I), B1 (Mini, class II).</summary>
    Private Sub WebStudents()
        ' Three web students are added, and col1 holds the values that the Mobile heading labels.
        Web("Insert into Students (AdminNo, schoolCode, StudentName, ClassId, col1) values ('A1', 1, 'Asha', @p0, '111'), ('A2', 1, 'Ravi', @p0, '222'), ('B1', 1, 'Mini', @p1, '333')", ClassI, ClassII)
    End Sub

    <Fact>
    Public Sub ViewProfilesShowsAClassAndDeletesIt()
        WebStudents()
        Heads("Students_Cols", "AdminNo:Admin No,StudentName:Student Name,ClassId:Class,col1:Mobile")
        Dim f = Open(New StudentsViewForm)
        Ctl(Of ComboBox)(f, "ClassComboBox").SelectedIndex = 0
        Ctl(Of Button)(f, "ShowButton").PerformClick()
        Dim g = Ctl(Of DataGridView)(f, "StudentsDataGridView")
        ' The view leaves out the Class column even though a heading exists for it.
        Assert.Equal("Admin No|Student Name|Mobile;A1|Asha|111;A2|Ravi|222", Shown(g))
        ' Delete removes the class shown, not the one picked since.
        Ctl(Of ComboBox)(f, "ClassComboBox").SelectedIndex = 1
        ' Only the confirmation question appears as a box. The success note is read from the
        ' label.
        Assert.Equal({"Are you sure you want to delete"}, AnswerYes(Ctl(Of Button)(f, "DeleteButton")))
        Assert.Equal("Data deleted successfully", Ctl(Of Label)(f, "MessageLabel").Text)
        Assert.Equal("B1", Rows(WebTable("Select AdminNo from Students")))
    End Sub

    <Fact>
    Public Sub ViewMarksShowsAClassAndExamAndDeletesThem()
        WebStudents()
        Web("Insert into Exams (schoolCode, examName, orderNo) values (1, 'Term 1', 1), (1, 'Term 2', 2)")
        Dim t1 As Integer = WebTable("Select id from Exams Where examName='Term 1'").Rows(0)(0)
        ' Term 2's id is taken as Term 1's id plus one, on the assumption that one insert gives
        ' consecutive ids. A1 has a row under each exam.
        Web("Insert into Marks (schoolCode, classId, examId, AdminNo, col1, col2) values (1, @p0, @p1, 'A2', '50', '90'), (1, @p0, @p1, 'A1', '80', '150'), (1, @p0, @p2, 'A1', '60', '60')", ClassI, t1, t1 + 1)
        Heads("Marks_Cols", "AdminNo:Admin No,StudentName:Student Name,col1:ENG,col2:Total", ClassI)
        Dim f = Open(New MarksViewForm)
        Ctl(Of ComboBox)(f, "ClassComboBox").SelectedIndex = 0
        Ctl(Of ComboBox)(f, "ExamComboBox").SelectedIndex = 0
        Ctl(Of Button)(f, "ShowButton").PerformClick()
        ' A1's Term 2 row is not shown together with Term 1.
        Assert.Equal("Admin No|Student Name|ENG|Total;A1|Asha|80|150;A2|Ravi|50|90", Shown(Ctl(Of DataGridView)(f, "MarksDataGridView")))
        Ctl(Of ComboBox)(f, "ExamComboBox").SelectedIndex = 1
        AnswerYes(Ctl(Of Button)(f, "DeleteButton"))
        Assert.Equal("Data deleted successfully", Ctl(Of Label)(f, "MessageLabel").Text)
        ' Only A1's Term 2 row is left, so Delete removed the class and exam that were shown.
        Assert.Equal("A1|60", Rows(WebTable("Select AdminNo, col1 from Marks")))
    End Sub

    ''' <summary>Uploads a receipt, as FeesExportForm does, at the time given.</summary>
    Private Sub Receipt(ByVal at As Date, ByVal adminNo As String, ByVal no As String)
        ' Insert returns the number of rows it added, so 1 means the receipt was stored.
        Assert.Equal(1, FeeReceiptsClass.Insert(New FeeReceipts_Properties With {.schoolCode = 1, .tDate = at, .AdminNo = adminNo, .col1 = no}))
    End Sub

    <Fact>
    Public Sub ViewFeeReceiptsListsAMonthsUploadsShowsOneAndDeletesIt()
        WebStudents()
        Heads("FeeReceipts_Cols", "AdminNo:Admin No,StudentName:Student Name,col1:Receipt No")
        Dim first As New Date(2026, 3, 10, 9, 30, 15, 400), second As New Date(2026, 3, 20, 16, 5, 0)
        Receipt(first, "A1", "R1")
        Receipt(first, "A2", "R2")
        Receipt(second, "A1", "R3")
        Receipt(New Date(2026, 4, 1, 8, 0, 0), "B1", "R4")
        ' Uploading the same admission number and receipt number at the same time again adds no
        ' row and returns 0.
        Assert.Equal(0, FeeReceiptsClass.Insert(New FeeReceipts_Properties With {.schoolCode = 1, .tDate = second, .AdminNo = "A1", .col1 = "R3"}))
        Dim f = Open(New FeesViewForm)
        Ctl(Of DateTimePicker)(f, "tDateTimePicker").Value = New Date(2026, 3, 25)
        Dim times = Ctl(Of ComboBox)(f, "tTimeComboBox")
        ' A day in March lists March's uploads newest first, and the April upload is left out.
        ' Times are shown without milliseconds, so 09:30:15.400 is listed as 09:30:15.
        Assert.Equal({second, first.AddMilliseconds(-400)}, CType(times.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CDate(r("ttDate"))))
        ' Index 1 is the earlier upload, which holds R1 and R2.
        times.SelectedIndex = 1
        Ctl(Of Button)(f, "ViewButton").PerformClick()
        Assert.Equal("Admin No|Student Name|Receipt No;A1|Asha|R1;A2|Ravi|R2", Shown(Ctl(Of DataGridView)(f, "FeesDataGridView")))
        ' Delete removes the upload shown, not the first of the month picked since.
        Ctl(Of DateTimePicker)(f, "tDateTimePicker").Value = New Date(2026, 4, 5)
        AnswerYes(Ctl(Of Button)(f, "DeleteButton"))
        Assert.Equal("Data deleted successfully", Ctl(Of Label)(f, "MessageLabel").Text)
        ' After the delete, the time list is refilled and holds only R3's upload.
        Assert.Equal(1, times.Items.Count)
        ' R3 and R4 remain, so only the shown upload was removed.
        Assert.Equal("R3;R4", Rows(WebTable("Select col1 from FeeReceipts order by col1")))
    End Sub

    <Fact>
    Public Sub ViewFeesShowsAClassAndDeletesIt()
        WebStudents()
        Heads("Fees_Cols", "AdminNo:Admin No,StudentName:Student Name,col1:Tuition")
        For Each s In {"A1", "A2", "B1"}
            ' Each of the three students gets one fee row, and B1's row belongs to class II.
            Assert.Equal(1, FeesClass.Insert(New Fees_Properties With {.schoolCode = 1, .AdminNo = s, .col1 = s & "00", .tDate = Day}))
        Next
        Dim f = Open(New FeesTotalViewForm)
        Ctl(Of ComboBox)(f, "ClassComboBox").SelectedIndex = 0
        Ctl(Of Button)(f, "ViewButton").PerformClick()
        Assert.Equal("Admin No|Student Name|Tuition;A1|Asha|A100;A2|Ravi|A200", Shown(Ctl(Of DataGridView)(f, "FeesDataGridView")))
        Ctl(Of ComboBox)(f, "ClassComboBox").SelectedIndex = 1
        AnswerYes(Ctl(Of Button)(f, "DeleteButton"))
        Assert.Equal("Data deleted successfully", Ctl(Of Label)(f, "MessageLabel").Text)
        Assert.Equal("B1", Rows(WebTable("Select AdminNo from Fees")))
    End Sub

    <Fact>
    Public Sub ViewAbsentsListsAMonthsUploadsShowsOneAndDeletesIt()
        WebStudents()
        Dim up As New Date(2026, 7, 14, 9, 0, 5)
        For Each s In {"A1", "B1"}
            ' A1 and B1 share one upload time, and their classes differ.
            Assert.Equal(1, AttendanceWebClass.Insert(New Attendance_Properties With {.AdminNo = s, .AM = "A", .PM = "P", .schoolCode = 1, .tDate = Day, .ttDate = up}))
        Next
        ' A2's upload falls one month later, in August.
        AttendanceWebClass.Insert(New Attendance_Properties With {.AdminNo = "A2", .AM = "A", .PM = "A", .schoolCode = 1, .tDate = Day.AddMonths(1), .ttDate = up.AddMonths(1)})
        Dim f = Open(New AttendanceViewForm)
        Ctl(Of DateTimePicker)(f, "tDateTimePicker").Value = Day.AddDays(3)
        ' Any day in July lists the single July upload time.
        Assert.Equal(1, Ctl(Of ComboBox)(f, "tTimeComboBox").Items.Count)
        Ctl(Of Button)(f, "ViewButton").PerformClick()
        ' B1 of class II appears next to A1, so this view lists by upload time and not by class.
        Assert.Equal("AdminNo|StudentName|AM|PM;A1|Asha|A|P;B1|Mini|A|P", Shown(Ctl(Of DataGridView)(f, "FeesDataGridView")))
        ' Delete removes the upload shown, not the first of the month picked since.
        Ctl(Of DateTimePicker)(f, "tDateTimePicker").Value = Day.AddMonths(1)
        AnswerYes(Ctl(Of Button)(f, "DeleteButton"))
        Assert.Equal("Data deleted successfully", Ctl(Of Label)(f, "MessageLabel").Text)
        Assert.Equal("A2", Rows(WebTable("Select AdminNo from Attendance")))
    End Sub

    <Fact>
    Public Sub FeeStructureIsAddedChangedReadAndDeleted()
        WebStudents()
        ' With no rows for the class, MaxOrderNo gives 1. After orders 1 and 2 it gives 3, so it
        ' returns the next free order number.
        Assert.Equal(1, FeeStructureClass.MaxOrderNo(ClassI))
        Assert.Equal(1, FeeStructureClass.Insert(New FeeStructure_Properties With {.schoolCode = 1, .classId = ClassI, .feeName = "Term 1", .dueDate = #6/10/2026#, .amount = 1500, .orderNo = 1}))
        Assert.Equal(1, FeeStructureClass.Insert(New FeeStructure_Properties With {.schoolCode = 1, .classId = ClassI, .feeName = "Term 2", .dueDate = #10/10/2026#, .amount = 1200, .orderNo = 2}))
        Assert.Equal(3, FeeStructureClass.MaxOrderNo(ClassI))
        Dim id As Integer = FeeStructureClass.GetFeeStructure(ClassI).Rows(0)("id")
        Assert.Equal(1, FeeStructureClass.Modify(New FeeStructure_Properties With {.id = id, .feeName = "Term 1", .dueDate = #6/15/2026#, .amount = 1600, .orderNo = 1}))
        ' Modifying an unknown id changes no rows and returns 0.
        Assert.Equal(0, FeeStructureClass.Modify(New FeeStructure_Properties With {.id = id + 9, .feeName = "X", .dueDate = Day}))
        ' For admission number A1, the fees of the student's class are returned, with due dates
        ' formatted as day/month name/year. B1's class II has no fee structure.
        Dim t = FeeStructureClass.GetFeeStructure("A1")
        Assert.Equal("Term 1|1600|15/Jun/2026;Term 2|1200|10/Oct/2026", String.Join(";", t.Rows.Cast(Of DataRow).Select(Function(r) r("feeName") & "|" & r("amount") & "|" & r("DDate"))))
        Assert.Equal(0, FeeStructureClass.GetFeeStructure("B1").Rows.Count)
        Assert.Equal(1, FeeStructureClass.Delete(id))
        ' A second delete of the same id finds nothing and returns 0.
        Assert.Equal(0, FeeStructureClass.Delete(id))
        Assert.Equal("Term 2", Rows(WebTable("Select feeName from FeeStructure")))
    End Sub

    <Fact>
    Public Sub MarksHeadingsAreAddedChangedAndDeletedByIdOrName()
        Dim p As New Marks_Cols_Properties With {.schoolCode = 1, .classId = ClassI, .colName = "col1", .colHead = "ENG", .colWidth = 80, .colType = "Text", .orderNo = 1}
        Assert.Equal(1, Marks_ColsClass.Insert(p))
        ' Inserting the same heading again is refused and returns 0.
        Assert.Equal(0, Marks_ColsClass.Insert(p))
        Assert.Equal(1, Marks_ColsClass.Insert(New Marks_Cols_Properties With {.schoolCode = 1, .classId = ClassI, .colName = "col2", .colHead = "MAT", .colWidth = 80, .colType = "Text", .orderNo = 2}))
        Assert.Equal(3, Marks_ColsClass.MaxOrderNo(ClassI))
        Dim c = Marks_ColsClass.GetMarksCols(ClassI)(0)
        ' After this change the row reads width 100, although it was inserted with 80 and the
        ' change sets no width.
        Assert.Equal(1, Marks_ColsClass.Modify(New Marks_Cols_Properties With {.id = c.id, .colName = "col3", .colHead = "English", .orderNo = 3}))
        Assert.Equal(0, Marks_ColsClass.Modify(New Marks_Cols_Properties With {.id = c.id + 9, .colName = "col3", .colHead = "X"}))
        Assert.Equal("col2|MAT|80|2;col3|English|100|3", Rows(WebTable("Select colName, colHead, colWidth, orderNo from Marks_Cols order by orderNo")))
        ' col3 now sorts after col2 by order number, so it sits at index 1. Its colNameHead reads
        ' "Column 3".
        Assert.Equal("Column 3", Marks_ColsClass.GetMarksCols(ClassI)(1).colNameHead)
        Assert.Equal(1, Marks_ColsClass.Delete(c.id))
        Assert.Equal(0, Marks_ColsClass.Delete(c.id))
        ' A delete by school, class and name matches only within the given class, and class II has
        ' no col2.
        Assert.Equal(0, Marks_ColsClass.Delete(1, ClassII, "col2"))
        Assert.Equal(1, Marks_ColsClass.Delete(1, ClassI, "col2"))
        Assert.Equal(0, Marks_ColsClass.GetMarksColsData(ClassI).Rows.Count)
    End Sub

    <Fact>
    Public Sub StudentsAreFoundByAdmissionNumberAndClass()
        WebStudents()
        Assert.Equal("Asha", StudentsClass.GetStudentName("A1"))
        ' An unknown admission number gives an empty name rather than an error.
        Assert.Equal("", StudentsClass.GetStudentName("Z9"))
        ' A grown table: ids past 32767.
        Web("Insert into Students (id, AdminNo, schoolCode, StudentName, ClassId, col1) values (40000, 'B2', 1, 'Hari', @p0, '444')", ClassII)
        ' The id past 32767 is read back whole.
        Assert.Equal(40000, StudentsClass.GetStudentInfo("B2").id)
        Dim s = StudentsClass.GetStudentInfo("B1")
        ' ClassName is the web class name found through ClassId, and col2 is empty.
        Assert.Equal("Mini|II|333|", s.StudentName & "|" & s.ClassName & "|" & s.col1 & "|" & s.col2)
        ' An unknown admission number gives Nothing.
        Assert.Null(StudentsClass.GetStudentInfo("Z9"))
        Assert.Equal("A1|Asha||True;A2|Ravi||True", Rows(StudentsClass.GetStudentsData(ClassI)))
    End Sub

    <Fact>
    Public Sub FeesAreReadByStudentListedByUploadAndDeletedByUpload()
        WebStudents()
        Dim up As New Date(2026, 3, 10, 9, 30, 15)
        For Each s In {"A1", "A2"}
            Assert.Equal(1, FeesClass.Insert(New Fees_Properties With {.schoolCode = 1, .AdminNo = s, .col1 = s & "00", .tDate = up}))
        Next
        ' Uploaded on the next month's first day: listed under April only.
        Assert.Equal(1, FeesClass.Insert(New Fees_Properties With {.schoolCode = 1, .AdminNo = "B1", .col1 = "B100", .tDate = New Date(2026, 4, 1, 8, 0, 0)}))
        ' Another school's student with the same admission number; a fee row past id 32767.
        Web("Insert into Students (AdminNo, schoolCode, StudentName, ClassId) values ('A1', 2, 'Other', 0)")
        Web("Insert into Fees (id, AdminNo, schoolCode, col1, tDate, ttDate) values (40000, 'C1', 1, 'C100', @p0, @p0)", New Date(2026, 5, 1))
        ' The fee row with id 40000 is read back with its id intact.
        Assert.Equal(40000, FeesClass.GetFeesByAdminNo("C1").Single.id)
        ' A second fee row for A1 at the same time is refused and returns 0.
        Assert.Equal(0, FeesClass.Insert(New Fees_Properties With {.schoolCode = 1, .AdminNo = "A1", .tDate = up}))
        ' The other school's A1 adds nothing: A1 has exactly one fee row.
        Assert.Equal({"A100|"}, FeesClass.GetFeesByAdminNo("A1").Select(Function(x) x.col1 & "|" & x.col2))
        Dim ups = FeesClass.GetFeeUploads(#3/1/2026#)
        ' The March list holds a single upload time. B1's upload on 1 April belongs to April.
        Assert.Equal(up, ups.Rows.Cast(Of DataRow).Single()("tDate"))
        ' The upload time is passed on as text to GetFeeByTime and Delete.
        Dim time As String = ups.Rows(0)("ttDate").ToString
        Assert.Equal("A1|Asha|A100;A2|Ravi|A200", String.Join(";", FeesClass.GetFeeByTime(time).Rows.Cast(Of DataRow).Select(Function(r) r("AdminNo") & "|" & r("StudentName") & "|" & r("col1"))))
        ' Delete removes the two rows of that upload for school 1.
        Assert.Equal(2, FeesClass.Delete(1, time))
        Assert.Equal(0, FeesClass.GetFeeUploads(#3/1/2026#).Rows.Count)
        ' B1's April row and C1's May row remain.
        Assert.Equal("B1;C1", Rows(WebTable("Select AdminNo from Fees order by AdminNo")))
    End Sub
End Class
