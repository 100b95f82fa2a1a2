Imports System.Data.SqlClient

''' <summary>
''' The SQL Server stand-in for the web tests: started once on a free port with a fresh database
''' file (made from SMGSWeb.sql), the program's web connection pointed at it, stopped at the end.
''' </summary>
Public Class WebServer
    Implements IDisposable
    Private ReadOnly Server As Process
    ''' <summary>
    ''' A new GUID (in "N" form, with no hyphens) gives each fixture its own database file in the
    ''' temp folder, so runs never share data; Dispose deletes the file.
    ''' </summary>
    Private ReadOnly Db As String = Path.Combine(Path.GetTempPath, "SMGSWeb-" & Guid.NewGuid.ToString("N") & ".db")

    Public Sub New()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim dir As String = Application.StartupPath
        Dim exe As String = Path.GetFullPath(Path.Combine(dir, "../../../../../stubs/SqlServer/bin/Debug/net48/SqlServer.exe"))
        ' The arguments are the exe, the port, the database file and the SQL script. Each path is
        ' quoted so that spaces in it survive.
        Dim args As String = String.Format("""{0}"" {1} ""{2}"" ""{3}""", exe, port, Db, Path.Combine(dir, "SMGSWeb.sql"))
        Server = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim line As String = Server.StandardOutput.ReadLine
        If line Is Nothing OrElse Not line.Contains("listening") Then Throw New InvalidOperationException("SQL Server stand-in did not start: " & exe)
        ' The setting is application-scoped (read-only property); its value is set for this run only.
        My.Settings("WebConnectionString") = "Data Source=127.0.0.1," & port & ";Initial Catalog=SMGSWeb;User ID=sa;Password=sa"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Empties SqlClient's connection pools, so no pooled connection to this port outlives the
        ' server.
        SqlConnection.ClearAllPools()
        Server.Kill()
        ' The exit is awaited before the database file is deleted.
        Server.WaitForExit()
        File.Delete(Db)
    End Sub
End Class

''' <summary>The web database as the tests reach it: SQL with @p0, @p1... values, and rows joined for comparing.</summary>
Public Module WebDb
    Public Sub Web(ByVal sql As String, ParamArray values() As Object)
        ' Each call gets its own connection from DBConnectionClass.Connection, opens it and
        ' disposes it when the Using block ends.
        Using c As SqlConnection = DBConnectionClass.Connection
            Dim cmd As New SqlCommand(sql, c)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            c.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function WebTable(ByVal sql As String, ParamArray values() As Object) As DataTable
        Dim t As New DataTable
        Dim da As New SqlDataAdapter(sql, DBConnectionClass.Connection)
        For i As Integer = 0 To values.Length - 1
            da.SelectCommand.Parameters.AddWithValue("@p" & i, values(i))
        Next
        ' Fill opens the adapter's connection itself when it is closed, so no Open call is needed
        ' here.
        da.Fill(t)
        Return t
    End Function

    ''' <summary>The rows' columns joined: "a|b;a|b".</summary>
    Public Function Rows(ByVal t As DataTable) As String
        ' Two rows (1, "I") and (5, "Other") give "1|I;5|Other". A DBNull joins as an empty text,
        ' and an empty table gives "".
        Return String.Join(";", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function
End Module

''' <summary>WEB masters and headings against the stand-in; the school is www.sampleschool.edu (web id 1).</summary>
Public Class WebTests
    Implements IClassFixture(Of WebServer)

    ''' <summary>
    ''' The server argument is never used here; asking for it makes xUnit start one WebServer for
    ''' the whole class before any test runs.
    ''' </summary>
    Public Sub New(ByVal server As WebServer)
        TestDb.Fresh()
        ' Clears every web table and keeps only School_Info row 1, the sample school, so each test
        ' starts with the same server rows.
        Web("Delete from Class_Info; Delete from Exams; Delete from Students; Delete from Marks; Delete from Marks_Cols; Delete from Students_Cols; " &
            "Delete from FeeReceipts_Cols; Delete from Fees_Cols; Delete from FeeReceipts; Delete from Fees; Delete from School_Info Where id > 1")
        ' The local school record must exist before GetSchool reads it, and GetSchoolByWebSite
        ' uses the website that GetSchool loaded, so these three calls must stay in this order.
        Exec("insert into schoolname(schname, website) values(?,?)", "Green Valley School", "www.sampleschool.edu")
        SchoolInfoClass.GetSchool()
        School_InfoClass.GetSchoolByWebSite(SchoolInfo.Website)
    End Sub

    Private Function Open(Of F As Form)(ByVal form As F) As F
        ' DoEvents runs the queued window messages, so the shown form has handled them before the
        ' test touches its controls.
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Clicks the cell's content (the Delete button) as the mouse does.</summary>
    Private Sub ClickCell(ByVal grid As DataGridView, ByVal col As Integer, ByVal row As Integer)
        ' CurrentCell is set first, as a real click would set it.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        ' OnCellContentClick is protected, so it is called through reflection to raise
        ' CellContentClick for that cell.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    <Fact>
    Public Sub TheSchoolIsFoundByItsWebsiteAndScopesTheWebRows()
        ' The constructor's website lookup must have found web id 1.
        Assert.Equal(1, School_InfoClass.GetSchoolId)
        ' A second school with its own class checks that exporting touches only school 1's rows.
        Web("Insert into School_Info (website) values (@p0)", "www.other.edu")
        Dim other As Integer = WebTable("Select id from School_Info Where website=@p0", "www.other.edu").Rows(0)(0)
        Web("Insert into Class_Info (schoolCode, className, orderNo) values (@p0, @p1, 1)", other, "Other")
        Exec("insert into cls values(?)", "I")
        Using w As New MessageWatcher
            Open(New ClassInfoExportForm).ExportButton.PerformClick()
        End Using
        ' Class "I" is stored under school 1, and the other school's "Other" row is left
        ' unchanged.
        Assert.Equal("1|I;" & other & "|Other", Rows(WebTable("Select schoolCode, className from Class_Info order by schoolCode")))
        ' GetClassInfo lists only the classes of the current school.
        Assert.Equal({"I"}, Class_InfoClass.GetClassInfo.Select(Function(c) c.className))
        School_InfoClass.GetSchoolByWebSite("www.unknown.edu")
        ' An unknown website gives school id 0.
        Assert.Equal(0, School_InfoClass.GetSchoolId)
    End Sub

    <Fact>
    Public Sub ClassesAreExportedAndOnlyUnusedOnesDeleted()
        For Each c In {"I", "II", "III"}
            Exec("insert into cls values(?)", c)
        Next
        ' Only "II" exists on the server, so only its grid row should show "Exported".
        Web("Insert into Class_Info (schoolCode, className, orderNo) values (1, @p0, 2)", "II")
        Using w As New MessageWatcher
            Dim f = Open(New ClassInfoExportForm)
            Dim g = f.ClassDataGridView
            ' Column 1 holds the class name and column 2 holds the export state.
            Assert.Equal("I|;II|Exported;III|", String.Join(";", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value & "|" & r.Cells(2).Value.ToString)))
            f.ExportButton.PerformClick()
            ' After export, each class's orderNo follows its local position: I=1, II=2, III=3.
            Assert.Equal("I|1;II|2;III|3", Rows(WebTable("Select className, orderNo from Class_Info Where schoolCode=1 order by className")))
            Assert.Equal("Exported", g.Rows(2).Cells(2).Value)
            Dim used As Integer = WebTable("Select id from Class_Info Where className=@p0", "I").Rows(0)(0)
            ' A student in class "I" makes that class used, so its delete must be refused.
            Web("Insert into Students (AdminNo, schoolCode, StudentName, ClassId) values (@p0, 1, @p1, @p2)", "1", "Asha", used)
            f = Open(New ClassInfoExportForm)
            g = f.ClassDataGridView
            ' Column 3 holds the Delete button. Row 0 ("I") has a student, and row 2 ("III") has
            ' none.
            ClickCell(g, 3, 0)
            ClickCell(g, 3, 2)
            Assert.Equal({"Classes information exported", "Class Data Exists", "Class deleted"}, w.Messages)
            ' Deleting a class clears its export state in the grid.
            Assert.Equal(DBNull.Value, g.Rows(2).Cells(2).Value)
            ' Exported again, the class is deleted by its new server Id.
            f.ExportButton.PerformClick()
            ClickCell(g, 3, 2)
            Assert.Equal("Class deleted", w.Messages.Last)
        End Using
        ' "III" is gone, and "I" stays because it has data.
        Assert.Equal("I;II", Rows(WebTable("Select className from Class_Info order by className")))
    End Sub

    <Fact>
    Public Sub ExamsAreExportedAndOnlyUnusedOnesDeleted()
        ' Each exam's orderNo follows its position in the list below: Unit 1=1, Term 1=2,
        ' Annual=3.
        Dim n As Integer = 1
        For Each e In {"Unit 1", "Term 1", "Annual"}
            Exec("insert into ExamNames (cls, acyear, examName, medium, maxmarks, orderNo) values(?,?,?,?,?,?)", "I", Year, e, "English", 100, n)
            n += 1
        Next
        ' Only "Term 1" starts out on the server.
        Web("Insert into Exams (schoolCode, examName, orderNo) values (1, @p0, 2)", "Term 1")
        Using w As New MessageWatcher
            Dim f = Open(New ExamsExportForm)
            Dim g = f.ClassDataGridView
            ' The grid lists the exams by orderNo, so row 1 is "Term 1".
            Assert.Equal("Exported", g.Rows(1).Cells(2).Value)
            f.ExportButton.PerformClick()
            ' Export adds the missing exams and stores each one's local order.
            Assert.Equal("Annual|3;Term 1|2;Unit 1|1", Rows(WebTable("Select examName, orderNo from Exams Where schoolCode=1 order by examName")))
            ' An exam exported here is deleted by its new server Id.
            ClickCell(g, 3, 2)
            Dim used As Integer = WebTable("Select id from Exams Where examName=@p0", "Unit 1").Rows(0)(0)
            ' A Marks row that points at "Unit 1" makes that exam used.
            Web("Insert into Marks (schoolCode, classId, examId, AdminNo) values (1, 1, @p0, @p1)", used, "1")
            ' The screen is reopened so the grid reads the server ids and Marks rows as they are
            ' now.
            g = Open(New ExamsExportForm).ClassDataGridView
            ClickCell(g, 3, 0)
            ' An exam not on the server has no Id: nothing to delete.
            ClickCell(g, 3, 2)
            ' The exam with no server Id gives no message, so three clicks produce only these
            ' three messages.
            Assert.Equal({"Exams information exported", "Exam deleted", "Exam Data Exists"}, w.Messages)
        End Using
        ' "Annual" has been deleted, and "Unit 1" is kept because of its marks.
        Assert.Equal("Term 1;Unit 1", Rows(WebTable("Select examName from Exams order by examName")))
    End Sub

    ''' <summary>
    ''' One headings screen: grid row `row` (col1) shows its name, takes heading `first` on Save, shows
    ''' it on reopening and takes `second` on a second Save; once `upload` puts data in, the heading
    ''' is locked. Returns the stored "colName|colHead" rows.
    ''' </summary>
    Private Function Headings(ByVal openScreen As Func(Of Form), ByVal grid As String, ByVal row As Integer, ByVal first As String, ByVal second As String,
                              ByVal table As String, ByVal upload As String, ParamArray uploadValues() As Object) As String
        Dim stored As String = ""
        ' Two passes: the first Save stores `first`, and the second Save replaces it with
        ' `second`.
        For Each head In {first, second}
            Using w As New MessageWatcher
                Dim f = openScreen()
                ' Find searches nested controls, and the first match is taken as the grid.
                Dim g = CType(f.Controls.Find(grid, True)(0), DataGridView)
                Assert.Equal("Column 1", g.Rows(row).Cells("colNameHead").Value)
                ' On the first pass the heading is still empty; on the second pass the reopened
                ' screen must show `first`.
                Assert.Equal(If(head = first, "", first), g.Rows(row).Cells("colHeadCombo").Value)
                ' Cell 2 is the heading cell, which can be edited while the table holds no data.
                Assert.False(g.Rows(row).Cells(2).ReadOnly)
                g.Rows(row).Cells("colHeadCombo").Value = head
                CType(f.Controls.Find("SaveButton", True)(0), Button).PerformClick()
                Assert.Equal({"Data Saved"}, w.Messages)
                f.Close()
            End Using
            ' The stored rows are read again after each Save, so the returned text reflects the
            ' second Save.
            stored = Rows(WebTable("Select colName, colHead from " & table & " Where schoolCode=1 order by orderNo"))
        Next
        Web(upload, uploadValues)
        ' The screen is reopened after the upload, so it sees the new data and locks the heading.
        Dim locked = CType(openScreen().Controls.Find(grid, True)(0), DataGridView)
        Assert.True(locked.Rows(row).Cells(2).ReadOnly)
        Return stored
    End Function

    <Fact>
    Public Sub ProfileHeadingsAreSavedChangedAndLocked()
        Dim stored = Headings(Function() Open(New ProfileHeadingsForm), "ProfileHeadingsDataGridView", 3, "Gender", "Mobile", "Students_Cols",
                              "Insert into Students (AdminNo, schoolCode, StudentName, ClassId) values ('1', 1, 'Asha', 1)")
        ' The stored rows hold three fixed fields before the chosen heading, which lands in col1.
        Assert.Equal("AdminNo|Admin No;StudentName|Student Name;ClassId|Class;col1|Mobile", stored)
    End Sub

    <Fact>
    Public Sub MarksHeadingsAreSavedPerClassChangedAndLocked()
        Web("Insert into Class_Info (schoolCode, className, orderNo) values (1, 'I', 1); Insert into Class_Info (schoolCode, className, orderNo) values (1, 'II', 2)")
        Dim classII As Integer = WebTable("Select id from Class_Info Where className='II'").Rows(0)(0)
        Exec("insert into SUBJECT (YR, SUBJECT, ShortName, orderNo) values(?,?,?,?)", "II", "English", "ENG", 1)
        Exec("insert into SUBJECT (YR, SUBJECT, ShortName, orderNo) values(?,?,?,?)", "II", "Maths", "MAT", 2)
        Dim openII = Function()
                         Dim f = Open(New MarksHeadingsForm)
                         ' Index 1 selects class II.
                         f.ClassComboBox.SelectedIndex = 1
                         ' Setting SelectedIndex from code does not raise
                         ' SelectionChangeCommitted, so the handler is invoked through reflection,
                         ' as a user's pick would raise it.
                         GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ClassComboBox, {EventArgs.Empty})
                         Return f
                     End Function
        ' Marks data for class II is the upload that locks the heading.
        Dim stored = Headings(openII, "ProfileHeadingsDataGridView", 2, "ENG", "MAT", "Marks_Cols",
                              "Insert into Marks (schoolCode, classId, examId, AdminNo) values (1, @p0, 1, '1')", classII)
        Assert.Equal("AdminNo|Admin No;StudentName|Student Name;col1|MAT", stored)
        ' Every saved heading row carries class II's id.
        Assert.Equal(classII.ToString, Rows(WebTable("Select distinct classId from Marks_Cols")))
        ' A field with no saved heading can still take one.
        Assert.False(CType(openII().Controls.Find("ProfileHeadingsDataGridView", True)(0), DataGridView).Rows(3).Cells(2).ReadOnly)
    End Sub

    <Fact>
    Public Sub FeeReceiptHeadingsAreSavedChangedAndLocked()
        Exec("insert into FeeMaster (feename, printName) values(?,?)", "Tuition", "Tuition Fee")
        Exec("insert into FeeMaster (feename, printName) values(?,?)", "Library", "Library Fee")
        Dim stored = Headings(Function() Open(New FeesHeadingsForm), "FeeHeadingsDataGridView", 2, "Tuition", "Library", "FeeReceipts_Cols",
                              "Insert into FeeReceipts (AdminNo, schoolCode) values ('1', 1)")
        ' Only the fixed fields and the second heading remain stored.
        Assert.Equal("AdminNo|Admin No;StudentName|Student Name;col1|Library", stored)
    End Sub

    <Fact>
    Public Sub FeesHeadingsAreSavedChangedAndLocked()
        Exec("insert into FeeMaster (feename, printName) values(?,?)", "Tuition", "Tuition Fee")
        Dim stored = Headings(Function() Open(New FeesTotalHeadingsForm), "FeeHeadingsDataGridView", 2, "Tuition", "Total Fees", "Fees_Cols",
                              "Insert into Fees (AdminNo, schoolCode) values ('1', 1)")
        ' "Total Fees" is offered as a heading alongside the fee names.
        Assert.Equal("AdminNo|Admin No;StudentName|Student Name;col1|Total Fees", stored)
    End Sub
End Class
