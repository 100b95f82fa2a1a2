Imports System.Text.RegularExpressions

''' <summary>
''' E-mail and SMS: the e-mail accounts (SETTINGS › EMAIL), the dues, progress card and performance
''' mails through the mail server (aiosmtpd on 127.0.0.1:25, keeping each message in the maildir
''' Mails), and the progress card and dues SMS through the phone stand-in on the port /tmp/smsphone
''' (keeping each message in PhoneFile). The screens are opened as their callers open them.
''' </summary>
Public Class MailSmsTests
    Implements IDisposable

    ''' <summary>
    ''' Maildir folder where the mail server leaves one file per message received; MailCount and
    ''' MailTo read it, and the constructor empties it so each test sees only its own mails.
    ''' </summary>
    Private Const Mails As String = "/tmp/mails/new"
    ''' <summary>
    ''' File that records each SMS sent through the port as one line of number, tab and text; it is
    ''' deleted before each test, so its absence shows that nothing was sent.
    ''' </summary>
    Private Const PhoneFile As String = "/tmp/smsphone.txt"
    ''' <summary>
    ''' Used below to read the message boxes a screen showed, in order, and to handle a dialog by
    ''' its form name before it opens.
    ''' </summary>
    Private ReadOnly w As New MessageWatcher

    ''' <summary>
    ''' xUnit makes a new instance for every test, so this runs before each one: a fresh database,
    ''' one school row, an empty mail folder and no phone file.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        Exec("insert into schoolname (schname, cityortown) values (?, ?)", "Green Valley School", "Pune")
        ' Called after the insert, so the school loaded is the one the progress card mail later
        ' shows as "Green Valley School, Pune".
        SchoolInfoClass.GetSchool()
        ' The folder may not exist before the first mail arrives, so it is emptied only when
        ' present.
        If Directory.Exists(Mails) Then Array.ForEach(Directory.GetFiles(Mails), AddressOf File.Delete)
        ' File.Delete does nothing when the file is missing, so the first test needs no check
        ' here.
        File.Delete(PhoneFile)
        ' Prefix the SMS tests expect at the start of every text, as in "GVS:Marks of ...".
        SMSTitle = "GVS"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after each test, once per instance.
        w.Dispose()
    End Sub

    <Fact>
    Public Sub EmailSettings_AccountsAddedChangedAndDeletedAreSavedAndShowAgain()
        ' The first account has a NULL password, to check that it shows as empty; the second is
        ' deleted below.
        Exec("insert into Emails (EmailId, Pwd, Port, Host) values ('old@gvs.in', NULL, '0', '127.0.0.1'), ('gone@gvs.in', 'x', '587', 'smtp')")
        Dim f As New EmailSettingsForm
        f.Show()
        Dim t = CType(f.EmailsDataGridView.DataSource, DataTable)
        ' The NULL password must reach the grid as "", not as DBNull.
        Assert.Equal("", f.EmailsDataGridView.Rows(0).Cells("colPassword").Value)
        ' The grid's edits, as they reach its table (Mono's grid loses what is typed in its new row).
        t.Rows(0)("Pwd") = "secret"
        ' Delete marks the row as deleted rather than removing it, so the save can drop it from
        ' Emails.
        t.Rows(1).Delete()
        ' Values follow the table's column order; the first column is left empty.
        t.Rows.Add(Nothing, "new@gvs.in", "pw", "0", "127.0.0.1")
        f.SavePhoneButton.PerformClick()
        Assert.Equal({"Data Saved"}, w.Messages)
        f.Close()

        ' A second screen reloads from the database: the changed password is kept, the deleted
        ' account is gone and the new one comes last.
        Dim g As New EmailSettingsForm
        g.Show()
        ' The grid's blank new row is skipped; each remaining row becomes "EmailId|password|Host".
        Dim shown = From r As DataGridViewRow In g.EmailsDataGridView.Rows Where Not r.IsNewRow Select String.Join("|", r.Cells("EmailId").Value, r.Cells("colPassword").Value, r.Cells("Host").Value)
        Assert.Equal({"old@gvs.in|secret|127.0.0.1", "new@gvs.in|pw|127.0.0.1"}, shown)
    End Sub

    <Fact>
    Public Sub DuesEmail_OneLetterPerStudentWithAnAddressReachesTheServerAndIsLogged()
        Dim fees As New DataTable
        For Each c In {"StudentName", "AdminNo", "ClassName", "SectionName", "Tuition Fee", "Bus Fee", "Email", "Mobile"}
            fees.Columns.Add(c)
        Next
        ' Ravi has only a tuition fee and an address, Sita has no address, and Anil has only a bus
        ' fee, so two of the three can be mailed.
        fees.Rows.Add("Ravi Kumar", "A1", "5", "A", "1500", Nothing, "ravi@home.in", "")
        fees.Rows.Add("Sita Rao", "A2", "5", "B", "1500", "600", "", "")
        fees.Rows.Add("Anil Das", "A3", "6", "A", Nothing, "600", "anil@home.in", "")
        Dim f As New DuesIntimationEMailForm With {.FeeData = fees, .Footer1 = "Office hours 9-1"}
        f.Show()
        ' The total counts all three rows, including Sita's row with no address.
        Assert.Equal("Total No of Mails: 3", f.TotalNoofMessagesLabel.Text)
        f.ViewButton.PerformClick()
        ' No account exists in Emails yet, so sending stops with this one message.
        Assert.Equal({"Email is required"}, w.Messages)

        ' Preview shows the letter of the row clicked.
        Dim previewed As String = Nothing
        ' The preview screen is handled when it opens: the letter it wrote to test.htm in the
        ' startup folder is read, then the screen is closed so the test can go on.
        w.Dialogs("EmailPreviewForm") = Sub(p)
                                            previewed = File.ReadAllText(Path.Combine(Application.StartupPath, "test.htm"))
                                            p.Close()
                                        End Sub
        ' The current cell is moved to Anil's row (row 2) before the click at column 7 of that row
        ' is raised through the grid's protected handler.
        f.StudentsDataGridView.CurrentCell = f.StudentsDataGridView.Rows(2).Cells(2)
        Raise(f.StudentsDataGridView, "OnCellContentClick", New DataGridViewCellEventArgs(7, 2))
        Assert.Contains("Anil Das", previewed)
        Assert.Contains("Office hours 9-1", previewed)
        ' Anil's tuition fee is empty, so that fee is left out of his letter.
        Assert.DoesNotContain("Tuition Fee", previewed)

        ' With an account present, a second screen can send.
        Exec("insert into Emails (EmailId, Pwd, Port, Host) values ('office@gvs.in', 'pw', '0', '127.0.0.1')")
        Dim f2 As New DuesIntimationEMailForm With {.FeeData = fees}
        ' Two mails are expected, Ravi's and Anil's; Sita has no address.
        Dim rows = SendAll(f2, 2)
        ' Sita's row keeps an empty status; it is neither sent nor failed.
        Assert.Equal({"Sent", "", "Sent"}, rows.Rows.Cast(Of DataRow).Select(Function(r) r("status").ToString))
        Assert.Matches("^Sent: \d$", f2.SentMessagesLabel.Text)
        Assert.Equal("Failed: 0", f2.FailedLabel.Text)
        Dim ravi = MailTo("ravi@home.in", "Due Reminder")
        Assert.Contains("Ravi Kumar", ravi)
        Assert.Contains("Tuition Fee", ravi)
        ' Ravi's bus fee is Nothing, so only his tuition fee appears.
        Assert.DoesNotContain("Bus Fee", ravi)
        Assert.Contains("Bus Fee", MailTo("anil@home.in", "Due Reminder"))
        ' Each mail sent is logged in EmailsSent with its report name and address.
        Assert.Equal(2L, Scalar("select count(*) from EmailsSent where ReportName='Due Reminder' and Email in ('ravi@home.in', 'anil@home.in')"))
    End Sub

    <Fact>
    Public Sub ProgressCardEmails_OneExamAndSeveralExamsFillTheTemplateWithTheMarks()
        Exec("insert into Emails (EmailId, Pwd, Port, Host) values ('office@gvs.in', 'pw', '0', '127.0.0.1')")
        ' One exam: the Students table of the marks screens, subjects named by their captions.
        Dim one As New DataSet
        Dim s = one.Tables.Add("Students")
        For Each c In {"admin_no", "AdminNo1", "StudentName", "sec", "RollNo", "s1", "s2", "Total", "Per", "Rank", "Email"}
            s.Columns.Add(c)
        Next
        s.Columns("s1").Caption = "Mathematics"
        s.Columns("s2").Caption = "Science"
        s.Rows.Add("1", "A1", "Ravi Kumar", "A", "1", "78", "65", "143", "71.5", "1", "ravi@home.in")
        ' Sita has no address, so only Ravi's mail is expected.
        s.Rows.Add("2", "A2", "Sita Rao", "A", "2", "70", Nothing, "70", "35", "2", "")
        SendAll(New ProgressCardSingleEMailForm With {.Rankings = one, .myExamName = "Quarterly", .myClassSec = "5"}, 1)
        Dim m = MailTo("ravi@home.in", "Progress Card - One Exam")
        ' "class 5 - A" combines myClassSec "5" with Ravi's sec "A"; the school line comes from
        ' the row inserted by the constructor.
        For Each t In {"Ravi Kumar", "Admission No A1", "class 5 - A", "in Quarterly", "Mathematics", "78", "Per(%)", "Green Valley School, Pune"}
            Assert.Contains(t, m)
        Next

        ' Several exams: one marks row per exam.
        Dim many As New DataSet
        ' Students lists the recipients, and StudentsMarks holds one row per exam, joined through
        ' AdminNo "1" to admin_no "1".
        Dim st = many.Tables.Add("Students")
        For Each c In {"admin_no", "admin_no1", "StudentName", "sec", "Email"}
            st.Columns.Add(c)
        Next
        st.Rows.Add("1", "A1", "Ravi Kumar", "A", "ravi@home.in")
        Dim mk = many.Tables.Add("StudentsMarks")
        For Each c In {"SlNo", "AdminNo", "AdminNo1", "StudentName", "RollNo", "Sec", "ExamId", "Exam", "s1", "s2", "Total", "Per", "Grade", "Rank"}
            mk.Columns.Add(c)
        Next
        mk.Columns("s1").Caption = "Mathematics"
        mk.Rows.Add("1", "1", "A1", "Ravi Kumar", "1", "A", "1", "Quarterly", "78", "65", "143", "71.5", "B", "1")
        mk.Rows.Add("2", "1", "A1", "Ravi Kumar", "1", "A", "2", "Half Yearly", "88", "75", "163", "81.5", "A", "1")
        ' A copy taken before the send, for the third screen below.
        Dim again = many.Copy
        ' The count is 2 because the folder still holds the one-exam mail from above plus this
        ' one.
        SendAll(New ProgressCardEMailForm With {.Rankings = many, .myClassSec = "5"}, 2)
        m = MailTo("ravi@home.in", "Progress Card - Multiple Exam")
        For Each t In {"Ravi Kumar", "in the exams so far", "Quarterly", "Half Yearly", "Mathematics", "88"}
            Assert.Contains(t, m)
        Next
        ' One log row per screen, in sorted order.
        Assert.Equal({"Progress Card - Multiple Exam", "Progress Card - One Exam"}, Column("select ReportName from EmailsSent order by ReportName"))
        ' An account's own port is the one the mail goes to.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        ' Every account now points at the listener; if the screen ignored the account's port, no
        ' connection would arrive and Pending would stay false.
        Exec("update Emails set Port=?", CType(listener.LocalEndpoint, Net.IPEndPoint).Port.ToString)
        Dim f As New ProgressCardEMailForm With {.Rankings = again, .myClassSec = "5"}
        f.Show()
        f.EmailComboBox.SelectedIndex = 0
        Raise(f.EmailComboBox, "OnSelectionChangeCommitted", EventArgs.Empty)
        f.ViewButton.PerformClick()
        Dim until = Date.Now.AddSeconds(10)
        ' Events are pumped for up to 10 seconds so the screen's sending can run while the test
        ' waits for a connection.
        Do While Date.Now < until AndAlso Not listener.Pending
            Application.DoEvents()
        Loop
        Assert.True(listener.Pending)
        ' The connection is accepted and dropped at once, so this send cannot complete.
        listener.AcceptTcpClient().Close()
        listener.Stop()
        Dim rows = CType(f.StudentsDataGridView.DataSource, DataTable)
        ' Waits up to 10 more seconds until every row has a status, so the screen finishes before
        ' the test ends.
        Do While Date.Now < until.AddSeconds(10) AndAlso rows.Select("status is null").Length > 0
            Application.DoEvents()
        Loop
    End Sub

    <Fact>
    Public Sub StudentPerformanceEmail_GoesToTheStudentsAddressWithTheTable()
        Exec("insert into Emails (EmailId, Pwd, Port, Host) values ('office@gvs.in', 'pw', '0', '127.0.0.1')")
        ' The admission row gives the address for A1.
        Exec("insert into admission (admin_no1, first_name, Email) values ('A1', 'Ravi', 'ravi@home.in')")
        Dim r As New DataSet
        Dim c = r.Tables.Add("Classes")
        ' Captions become the column headings in the mailed table, as "Percentage" is asserted
        ' below.
        c.Columns.Add("ExamName").Caption = "Exam"
        c.Columns.Add("Per").Caption = "Percentage"
        c.Rows.Add("Quarterly", "71.5")
        c.Rows.Add("Half Yearly", "81.5")
        SendAll(New StudentPerformanceEMailForm With {.Rankings = r, .myAdminNo = "A1", .myStudentName = "Ravi", .myClassSec = "5 - A"}, 1)
        Dim m = MailTo("ravi@home.in", "Student Performance")
        ' The opening line is built from myStudentName, myAdminNo and myClassSec.
        For Each t In {"The performance of Ravi, Admission No A1, class 5 - A", "Percentage", "Half Yearly", "81.5"}
            Assert.Contains(t, m)
        Next
        Assert.Equal(1L, Scalar("select count(*) from EmailsSent where ReportName='Student Performance' and Email='ravi@home.in'"))
    End Sub

    <Fact>
    Public Sub ProgressCardSms_GoesThroughTheOnePhoneOnRecord()
        ' With one phone on record, no phone choice is offered (see the check on MobileComboBox).
        Exec("insert into ComPortSettings (MobileNo, CommPort) values ('9000000001', '/tmp/smsphone')")
        Dim r As New DataSet
        Dim s = r.Tables.Add("Students")
        For Each c In {"admin_no", "AdminNo1", "StudentName", "sec", "RollNo", "email", "s1", "s2", "Total", "Per", "Rank", "Mobile"}
            s.Columns.Add(c)
        Next
        s.Columns("s1").Caption = "Mathematics"
        s.Columns("s2").Caption = "Science"
        s.Rows.Add("1", "A1", "Ravi Kumar", "A", "1", "", "78", "65", "143", "71.5", "1", "9876543210")
        s.Rows.Add("2", "A2", "Sita Rao", "A", "2", "", "70", Nothing, "70", "35", "2", "")
        ' Anil's number "98765x" is refused by the phone, and its reply becomes his row's status.
        s.Rows.Add("3", "A3", "Anil Das", "A", "3", "", "50", "50", "100", "50", "3", "98765x")
        Dim f As New ProgressCardSMSForm With {.Rankings = r, .myExamName = "Quarterly"}
        f.Show()
        Assert.False(f.MobileComboBox.Visible)
        f.ViewButton.PerformClick()
        Assert.Equal({"Completed"}, w.Messages)
        ' Sita has no mobile, so her row keeps an empty status and is counted neither as sent nor
        ' as failed.
        Assert.Equal({"Sent", "", "+CMS ERROR: 305"}, Statuses(f.StudentsDataGridView))
        Assert.Equal("Sent: 1", f.SentMessagesLabel.Text)
        Assert.Equal("Failed: 1", f.FailedLabel.Text)
        ' The expected text shortens each subject and result column to three letters, and each
        ' value is followed by ", ".
        Assert.Equal({"9876543210" & vbTab & "GVS:Marks of Ravi Kumar (A1) in Quarterly: Mat:78, Sci:65, Tot:143, Per:71.5, Ran:1, "}, File.ReadAllLines(PhoneFile))
        ' Only the message that went through is logged in MobileSMS.
        Assert.Equal({"Progress Card|9876543210"}, Column("select ReportName || '|' || MobileNo from MobileSMS"))
        ' Closing the screen frees the phone's port.
        f.Close()
        ' The private mySMSClass field and its Port are read by reflection to check that the port
        ' was closed.
        Assert.False(CType(Field(Field(f, "mySMSClass"), "Port"), IO.Ports.SerialPort).IsOpen)
    End Sub

    <Fact>
    Public Sub DuesSms_OneMessagePerStudentWithAMobile()
        Exec("insert into ComPortSettings (MobileNo, CommPort) values ('9000000001', '/tmp/smsphone')")
        Dim fees As New DataTable
        For Each c In {"StudentName", "AdminNo", "ClassName", "SectionName", "Tuition Fee", "Bus Fee", "Email", "Mobile"}
            fees.Columns.Add(c)
        Next
        fees.Rows.Add("Ravi Kumar", "A1", "5", "A", "1500", Nothing, "", "9876543210")
        fees.Rows.Add("Sita Rao", "A2", "5", "B", "1500", "600", "", "")
        Dim f As New DuesIntimationSMSForm With {.FeeData = fees}
        f.Show()
        ' Both rows are counted, even though Sita has no mobile.
        Assert.Equal("Total No of Messages: 2", f.TotalNoofMessagesLabel.Text)
        f.ViewButton.PerformClick()
        Assert.Equal({"Completed"}, w.Messages)
        Assert.Equal({"Sent", ""}, Statuses(f.StudentsDataGridView))
        ' Only the fee that has a value is listed; the class and section are joined as "5-A".
        Assert.Equal({"9876543210" & vbTab & "GVS:Fees due for Ravi Kumar (A1), 5-A: Tuition Fee:1500, kindly pay within 10 days."}, File.ReadAllLines(PhoneFile))
        Assert.Equal({"Due Reminder|9876543210"}, Column("select ReportName || '|' || MobileNo from MobileSMS"))
    End Sub

    <Fact>
    Public Sub Sms_WithoutAPhoneOnRecordTheScreenCloses_AndAPortWithNoPhoneIsReported()
        Dim fees As New DataTable
        For Each c In {"StudentName", "AdminNo", "ClassName", "SectionName", "Email", "Mobile"}
            fees.Columns.Add(c)
        Next
        fees.Rows.Add("Ravi Kumar", "A1", "5", "A", "", "9876543210")
        Dim f As New DuesIntimationSMSForm With {.FeeData = fees}
        f.Show()
        Application.DoEvents()
        ' With no row in ComPortSettings the screen reports this and does not stay open; DoEvents
        ' above lets that run first.
        Assert.Equal({"ComPort not available"}, w.Messages)
        Assert.False(f.Visible)

        ' Two phones, so the choice is shown; the first one's port does not exist.
        Exec("insert into ComPortSettings (MobileNo, CommPort) values ('9000000001', '/tmp/no-such-port'), ('9000000002', '/tmp/smsphone')")
        Dim g As New DuesIntimationSMSForm With {.FeeData = fees}
        g.Show()
        Assert.True(g.MobileComboBox.Visible)
        g.MobileComboBox.SelectedIndex = 0
        g.ViewButton.PerformClick()
        ' Choosing the port with no device gives two messages, writes nothing to the phone file
        ' and logs nothing.
        Assert.Equal(2, w.Messages.Count)
        Assert.False(File.Exists(PhoneFile))
        Assert.Equal(0L, Scalar("select count(*) from MobileSMS"))
    End Sub

    ' Picks the first account as a user does, sends, and waits until the server holds the mails.
    Private Function SendAll(ByVal f As Form, ByVal expected As Integer) As DataTable
        f.Show()
        ' Controls.Find searches nested controls, so this works for each of the mail screens by
        ' control name.
        Dim combo = CType(f.Controls.Find("EmailComboBox", True)(0), ComboBox)
        combo.SelectedIndex = 0
        Raise(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
        CType(f.Controls.Find("ViewButton", True)(0), Button).PerformClick()
        Dim rows = CType(CType(f.Controls.Find("StudentsDataGridView", True)(0), DataGridView).DataSource, DataTable)
        Dim until = Date.Now.AddSeconds(20)
        ' Polls for up to 20 seconds until the server holds the expected number of mails and every
        ' row with an address has a status, sleeping 20 ms per pass.
        Do While Date.Now < until AndAlso (MailCount() < expected OrElse rows.Select("Email <> '' and status is null").Length > 0)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Equal(expected, MailCount())
        Assert.Contains("Completed", w.Messages)
        Return rows
    End Function

    Private Shared Function MailCount() As Integer
        ' Returns 0 while the server has not yet created the folder.
        Return If(Directory.Exists(Mails), Directory.GetFiles(Mails).Length, 0)
    End Function

    ' The mail to the address with the subject, as the server keeps it: its headers and its body decoded.
    Private Shared Function MailTo(ByVal address As String, ByVal subject As String) As String
        For Each p In Directory.GetFiles(Mails)
            ' Splits at the first blank line into at most two parts: the headers and the body.
            Dim parts = New Regex("\r?\n\r?\n").Split(File.ReadAllText(p), 2)
            If parts(0).Contains(vbLf & "To: " & address & vbLf) AndAlso parts(0).Contains(vbLf & "Subject: " & subject & vbLf) Then
                ' A base64 body is decoded as UTF-8 so the text can be searched; the headers are
                ' kept in front. Returns Nothing when no mail matches.
                Return parts(0) & vbLf & If(parts(0).Contains("Content-Transfer-Encoding: base64"), Text.Encoding.UTF8.GetString(Convert.FromBase64String(parts(1))), parts(1))
            End If
        Next
        Return Nothing
    End Function

    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        ' Calls a control's protected instance handler whose single parameter has exactly e's
        ' type, as a user action would; if no such method exists, GetMethod returns Nothing and
        ' the call fails.
        control.GetType.GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(control, {e})
    End Sub

    Private Shared Function Statuses(ByVal grid As DataGridView) As String()
        ' ToString turns a DBNull status into "", which the tests use to mean that a row was not
        ' processed.
        Return CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("status").ToString).ToArray
    End Function

    Private Shared Function Column(ByVal sql As String) As String()
        ' The first column of each result row, as text.
        Return Table(sql).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray
    End Function
End Class
