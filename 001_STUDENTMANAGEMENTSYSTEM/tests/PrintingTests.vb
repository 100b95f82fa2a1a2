Imports Xunit

''' <summary>
''' Printing: the text report Report.txt and the text printer (its port a file here), the PDF
''' report, and the default printer (CUPS with cups-pdf).
''' </summary>
Public Class PrintingTests
    Implements IDisposable

    ''' <summary>
    ''' Collects the text of each message box raised while a test runs. The text test ends by
    ''' asserting the list is empty, so any message from printing fails it.
    ''' </summary>
    Private ReadOnly w As New MessageWatcher
    ''' <summary>
    ''' The constructor points the PrinterPort setting at this temp file, so text printing lands
    ''' here. Deleting it first means whatever the tests read was written by that test.
    ''' </summary>
    Private ReadOnly Port As String = Path.Combine(Path.GetTempPath, "smgs-printer.txt")
    Private ReadOnly Report As String = Path.Combine(Application.StartupPath, "Report.txt")

    ''' <summary>
    ''' The school row must exist before GetSchool runs, because GetSchool loads the "Green School"
    ''' / "Hilltown" header that every report starts with.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        Exec("insert into schoolname (schname, cityortown) values ('Green School', 'Hilltown')")
        SchoolInfoClass.GetSchool()
        My.MySettings.Default("PrinterPort") = Port
        File.Delete(Port)
    End Sub

    ''' <summary>
    ''' Reload drops the in-memory PrinterPort change. Clearing the column totals keeps Col_Total
    ''' registrations from leaking into the next test's report.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        w.Dispose()
        My.MySettings.Default.Reload()
        DataTablePrint.m_Col_Totals.Clear()
    End Sub

    ''' <summary>
    ''' Seeds class 1 with two students in section A and one in B, then selects 1/A with roll-number
    ''' allotment. DoEvents lets the form finish loading before its combos are set.
    ''' </summary>
    Private Function Allotment() As SectionRollNoAllotmentForm
        Exec("insert into ACADEMIC (ACADEMIC) values (?)", Year)
        Exec("insert into cls values ('1')")
        Exec("insert into sec values ('A'), ('B')")
        ' Each entry is admission number, first name, last name, gender, section and roll number.
        For Each s In {"A1,Ravi,Kumar,Male,A,1", "A2,Sita,Devi,Female,A,2", "A3,John,Mathew,Male,B,1"}
            Dim v = s.Split(","c)
            Exec("insert into admission (admin_no1, academicyear, first_name, last_name, gender, yea, sec, rollNo) values (?,?,?,?,?,'1',?,?)", v(0), Year, v(1), v(2), v(3), v(4), CInt(v(5)))
        Next
        Dim f As New SectionRollNoAllotmentForm
        f.Show()
        Application.DoEvents()
        f.Controls.Find("ClassComboBox", True)(0).Text = "1"
        f.Controls.Find("SectionComboBox", True)(0).Text = "A"
        f.RollNoRadioButton.Checked = True
        Return f
    End Function

    <Fact>
    Public Sub Allotment_PrintAsText_WritesReportAndSendsItToTheTextPrinter()
        Dim f = Allotment()
        f.PrintButton.PerformClick()
        Dim lines = File.ReadAllLines(Report)
        Assert.Equal("Green School", lines(1).Trim)
        Assert.Equal("Roll Number Allotment", lines(2).Trim)
        Assert.Contains("  Class: 1/A", lines)
        Assert.Contains("  Admin No    StudentName                     gender  Section  Roll No", lines)
        Assert.Contains("  A1          Ravi Kumar                      Male    A        1", lines)
        Assert.Contains("  A2          Sita Devi                       Female  A        2", lines)
        ' John is in section B, so a 1/A report must leave him out.
        Assert.DoesNotContain(lines, Function(l) l.Contains("John"))
        ' The printer port must receive exactly the bytes of Report.txt.
        Assert.Equal(File.ReadAllBytes(Report), File.ReadAllBytes(Port))
        ' Printing works on a copy, so printing again gives the same report.
        File.Delete(Port)
        f.PrintButton.PerformClick()
        Assert.Equal(lines, File.ReadAllLines(Port))
        ' A roll number not yet saved stays for Save, and is printed.
        CType(f.StudentsDataGridView.DataSource, DataTable).Rows(0)("rollNo") = 5
        f.PrintButton.PerformClick()
        Assert.Equal(5, CType(f.StudentsDataGridView.DataSource, DataTable).Rows(0)("rollNo"))
        Assert.Contains("  A1          Ravi Kumar                      Male    A        5", File.ReadAllLines(Port))
        Assert.Empty(w.Messages)
    End Sub

    <Fact>
    Public Sub Allotment_PrintWithLaserPrint_WritesPdfWithHeaderAndStudents()
        ' The LaserPrint flag switches the Print button from the text printer to PDF output.
        LaserPrint = True
        Dim f = Allotment()
        ' Snapshot of the existing PDFs, so only files made by this test are counted and deleted.
        Dim before = Directory.GetFiles(Application.StartupPath, "*.pdf")
        f.PrintButton.PerformClick()
        ' No PDF viewer opens the file here; the form goes on and can print again.
        f.PrintButton.PerformClick()
        Dim pdfs = Directory.GetFiles(Application.StartupPath, "*.pdf").Except(before).ToArray
        Assert.Equal(2, pdfs.Length)
        Dim text = PdfText(pdfs(0))
        For Each p In pdfs
            File.Delete(p)
        Next
        For Each s In {"Green School", "Roll Number Allotment", "Academic Year", Year, "Class", "1/A", "Admin No", "Roll No", "Ravi Kumar", "Sita Devi"}
            Assert.Contains(s, text)
        Next
        Assert.DoesNotContain("John", text)
        ' In PDF mode nothing is written to the text printer port.
        Assert.False(File.Exists(Port))
    End Sub

    <Fact>
    Public Sub LongReport_TotalsOnceUnderTheLastRow_HeadingsOnEveryPage()
        Dim t As New DataTable
        t.Columns.Add("ReceiptNo")
        t.Columns.Add("tDate", GetType(Date))
        t.Columns.Add("Fee", GetType(Double))
        t.Columns.Add("Id", GetType(Integer))
        For i = 1 To 130
            t.Rows.Add("R" & i, New Date(2026, 6, 1).AddDays(i), 100 + i, i)
        Next
        ' A row with null date and fee must print its receipt number only and add nothing to the
        ' total.
        t.Rows.Add("R131", DBNull.Value, DBNull.Value, 0)
        t.Rows.Add("Totals:", DBNull.Value, 99999, 0)
        t.AcceptChanges()
        ' The summary row is deleted after AcceptChanges, so it stays in the table with Deleted
        ' state.
        t.Select("ReceiptNo='Totals:'")(0).Delete()
        ' Registering column 2 (Fee) twice must still give a single Total line, as the
        ' Assert.Single below checks.
        DataTablePrint.Col_Total(2)
        DataTablePrint.Col_Total(2)
        ' The fourth width is 0, so Id is not printed and the heading shows three columns.
        ' Headings recur every 60 lines: at 6, 66 and 126.
        DataTablePrint.FilePrint(t, "Green School" & vbCrLf & "Hilltown", {9, 10, 6, 0, 9}, DataTablePrint.Align.Left, "Student Fee Paid List", {"Student: Ravi - A1"}, 60, 2, 2, 1, 1, "-"c, False, vbCrLf & "Authorised Signature")
        Dim lines = File.ReadAllLines(Report)
        Dim heads = Enumerable.Range(0, lines.Length).Where(Function(i) lines(i) = "  ReceiptNo  tDate       Fee").ToArray
        Assert.Equal({6, 66, 126}, heads)
        For Each h In heads
            ' The four header lines sit from five lines above each heading; the line just above
            ' the heading is not checked.
            Assert.Equal({"Green School", "Hilltown", "Student Fee Paid List", "Student: Ravi - A1"}, lines.Skip(h - 5).Take(4).Select(Function(l) l.Trim))
        Next
        Assert.Equal("", lines(59))
        ' Dates print day first: i = 1 gives 2 June 2026 as 02/06/2026.
        Assert.Equal("  R1         02/06/2026  101", lines(8))
        ' The sum of 101..230; the empty row and the deleted summary row add nothing.
        Assert.Equal({"  R131", "  " & New String("-"c, 29), "  Total                  21515", "  " & New String("-"c, 29), "  ", "  Authorised Signature"}, lines.Skip(lines.Length - 6))
        Assert.Single(lines, Function(l) l.Contains("21515"))
        ' A receipt is one slip: no page breaks.
        DataTablePrint.m_Col_Totals.Clear()
        DataTablePrint.FilePrint_Receipt(t, "Green School", {9, 10, 6}, DataTablePrint.Align.Left, "Fee Receipt", {}, 60, 2, 2, 1, 1, "-"c, False, "")
        lines = File.ReadAllLines(Report)
        Assert.Single(lines, Function(l) l.StartsWith("  ReceiptNo"))
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("  Total"))
    End Sub

    <Fact>
    Public Sub PrintComLaser_ReachesTheDefaultPrinter()
        ' Ticks make the line unique, so a match can only come from this print.
        Dim line = "Laser check " & Now.Ticks
        File.WriteAllLines(Report, {"Green School", line})
        ' Lists the PDFs in both cups-pdf output folders, skipping any folder that does not exist.
        Dim outputs = Function() {Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"), "/var/spool/cups-pdf/ANONYMOUS"}.Where(Function(d) Directory.Exists(d)).SelectMany(Function(d) Directory.GetFiles(d, "*.pdf")).ToArray
        Dim before = outputs()
        PrintComLaser("report.txt")
        ' cups-pdf writes the printed page as a PDF a few seconds later.
        Dim made As String() = {}
        ' Polls for up to 60 × 500 ms, 30 seconds in all.
        For i = 1 To 60
            Threading.Thread.Sleep(500)
            made = outputs().Except(before).ToArray
            If made.Length > 0 Then Exit For
        Next
        ' Gives cups-pdf time to finish writing; Single throws if no new PDF or more than one
        ' appeared.
        Threading.Thread.Sleep(500)
        Dim text = PdfText(made.Single)
        File.Delete(made(0))
        Assert.Contains(line, text)
    End Sub

    Private Shared Function PdfText(ByVal pdf As String) As String
        ' Runs pdftotext with output to stdout ("-"). The -layout option keeps columns on their
        ' lines.
        Dim p As New Process With {.StartInfo = New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        p.Start()
        ' Output is read to the end before waiting, so a full pipe cannot block the exit.
        Dim text = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        Return text
    End Function
End Class
