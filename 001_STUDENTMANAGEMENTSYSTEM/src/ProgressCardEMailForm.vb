' Builds one HTML progress-card email per student from a ranking DataSet supplied by the caller,
' lists the emails in a grid and sends them through an SMTP account the user picks. Load reshapes
' the StudentsMarks table, fills a message template for each Students row with school details and
' a bordered marks table, and stores the results in myEmailsData, which the grid shows. Picking an
' account fills the credential fields that SendEmail reads. The send button walks myEmailsData and
' queues each message asynchronously, and client_SendCompleted later records each row's status and
' counts. Rankings and myClassSec are read at load, so the caller sets them before the form is
' shown.
Imports System.Net.Mail

Public Class ProgressCardEMailForm

    Public Rankings As DataSet
    Public myExamName As String
    Public myClassSec As String

    Private EmailId As String
    Private Password As String
    Private Port As Integer
    Private Host As String

    ''' <summary>
    ''' Both counters are reset at each send run. SendEmail increments FailedEmails when a send
    ''' throws before it is queued, and client_SendCompleted increments one counter or the other
    ''' when a queued send finishes.
    ''' </summary>
    Private SentEmails As Integer
    Private FailedEmails As Integer

    ''' <summary>
    ''' Holds one row per student and is the grid's data source; status stays blank until a send
    ''' fails or completes.
    ''' </summary>
    Private myEmailsData As New DataTable

    Private Sub ProgressCardEMailForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myEmailsData.Columns.Add("admin_no1", GetType(String))
        myEmailsData.Columns.Add("StudentName", GetType(String))
        myEmailsData.Columns.Add("Email", GetType(String))
        myEmailsData.Columns.Add("Message", GetType(String))
        myEmailsData.Columns.Add("status", GetType(String))

        Dim myRows() As DataRow
        Dim MessageTemplate As String = EmailSettingsClass.GetMessage("Progress Card - Multiple Exam")

        Rankings.Tables("StudentsMarks").Columns("Per").ColumnName = "Per(%)"
        ' Columns are renamed to their captions before any are removed, so the indices still refer
        ' to the original positions. For example, with 20 columns, indices 7 through 15 are
        ' renamed.
        For i As Integer = 7 To Rankings.Tables("StudentsMarks").Columns.Count - 5
            Rankings.Tables("StudentsMarks").Columns(i).ColumnName = Rankings.Tables("StudentsMarks").Columns(i).Caption
        Next
        ' The removed columns are left out of the emailed table. AdminNo is kept so the Select
        ' below can filter on it, and it is skipped when cells are written.
        Rankings.Tables("StudentsMarks").Columns.Remove("SlNo")
        Rankings.Tables("StudentsMarks").Columns.Remove("AdminNo1")
        Rankings.Tables("StudentsMarks").Columns.Remove("StudentName")
        Rankings.Tables("StudentsMarks").Columns.Remove("RollNo")
        Rankings.Tables("StudentsMarks").Columns.Remove("Sec")
        Rankings.Tables("StudentsMarks").Columns.Remove("ExamId")
        Dim Message As String = MessageTemplate
        For Each dr As DataRow In Rankings.Tables("Students").Rows
            ' The message is reset from the template for each student, so placeholders that were
            ' filled for the previous student do not carry over.
            Message = MessageTemplate
            Message = Message.Replace("(Admin No)", dr("admin_no1").ToString())
            Message = Message.Replace("(Student Name)", dr("StudentName").ToString())
            Message = Message.Replace("(Class)", myClassSec + " - " + dr("sec").ToString())
            Message = Message.Replace("(School Name)", SchoolInfo.SchoolName)
            Message = Message.Replace("(Place)", SchoolInfo.City)

            Dim MarksTable As String
            Dim MarksHeader As String
            Dim MarksData As String

            MarksTable = "<table cellpadding='0' cellspacing='0' " _
                + "style='border-left: solid 1px; border-right: solid 1px; " _
                + "border-top: solid 1px; border-bottom: solid 1px; " _
                + "padding-left:5px; padding-right:5px'>"

            MarksHeader = "<tr style='font-weight:bold'>"
            ' Each matching marks row becomes one table row, and its cells follow the remaining
            ' columns in order.
            myRows = Rankings.Tables("StudentsMarks").Select("AdminNo='" & dr("admin_no") & "'")
            MarksData = ""
            For Each dr1 As DataRow In myRows
                ' The header is rebuilt for every marks row, so only one set of header cells is
                ' kept. If no rows match, the header row and the body are both empty.
                MarksHeader = "<tr style='font-weight:bold'>"
                MarksData = MarksData & "<tr>"
                For i As Integer = 0 To Rankings.Tables("StudentsMarks").Columns.Count - 1
                    If Rankings.Tables("StudentsMarks").Columns(i).ColumnName <> "AdminNo" Then
                        MarksHeader = MarksHeader + "<td " _
                            + "style='border-left: solid 1px; border-right: solid 1px; " _
                            + "border-top: solid 1px; border-bottom: solid 1px'>" _
                            + Rankings.Tables("StudentsMarks").Columns(i).ColumnName _
                            + "</td>"
                        ' An empty value becomes a non-breaking space, so the bordered cell still
                        ' renders.
                        If dr1(i).ToString() = "" Then
                            MarksData = MarksData & "<td " _
                                + "style='border-left: solid 1px; border-right: solid 1px; " _
                                + "border-top: solid 1px; border-bottom: solid 1px'>" _
                                + "&nbsp;" _
                                + "</td>"
                        Else
                            MarksData = MarksData & "<td " _
                                + "style='border-left: solid 1px; border-right: solid 1px; " _
                                + "border-top: solid 1px; border-bottom: solid 1px'>" _
                                & dr1(i) _
                                & "</td>"
                        End If
                    End If
                Next
                MarksData = MarksData & "</tr>"
            Next
            MarksTable = MarksTable + MarksHeader + "</tr>" + MarksData + "</table>"
            ' The template marks the position of the marks table with the literal token
            ' InsertTable.
            Message = Message.Replace("InsertTable", MarksTable)

            Dim myRows1() As DataRow
            Dim dr2 As DataRow = myEmailsData.NewRow
            ' The address comes from the first Students row with the same admin_no1. If there is
            ' none, Email stays null, and the send loop reads that as an empty string and skips
            ' the row.
            myRows1 = Rankings.Tables("Students").Select("admin_no1='" & dr("admin_no1") & "'")

            dr2("Message") = Message
            dr2("admin_no1") = dr("admin_no1")
            dr2("StudentName") = dr("StudentName")
            If myRows1.Length > 0 Then dr2("Email") = myRows1(0)("Email")

            myEmailsData.Rows.Add(dr2)
        Next dr

        ' With column generation turned off, only the designer's columns are shown, and they bind
        ' to myEmailsData by their property names.
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myEmailsData
        FillReportColumnColor(StudentsDataGridView)

        TotalNoofMessagesLabel.Text = "Total No of Mails: " & myEmailsData.Rows.Count()
        Dim myEmailAccounts As DataTable = EmailsClass.GetEmails().Tables(0)

        EmailComboBox.DataSource = myEmailAccounts
        EmailComboBox.DisplayMember = "EmailId"
        EmailComboBox.ValueMember = "Id"
        ' No account is preselected, so the credential fields stay unset until the user commits a
        ' choice; ViewButton_Click checks for this.
        EmailComboBox.SelectedIndex = -1

    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        If EmailComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Email is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        SentEmails = 0
        FailedEmails = 0
        For Each dr As DataRow In myEmailsData.Rows
            ' Rows without an address are skipped and not counted as sent or failed.
            If dr("Email").ToString() <> "" Then
                ' True only means the message was handed to SendAsync. The delivery result arrives
                ' later in client_SendCompleted, but the sent record is inserted now.
                If SendEmail(dr("Email"), dr("Message")) = True Then
                    Dim EmailSent As New EmailsSent_Properties
                    EmailSent.ReportName = "Progress Card - Multiple Exam"
                    EmailSent.tDate = Date.Now
                    EmailSent.Email = dr("Email")
                    EmailSent.Message = dr("Message")
                    EmailsSentClass.Insert(EmailSent)
                End If
                SentMessagesLabel.Text = "Sent: " & SentEmails
                FailedLabel.Text = "Failed: " & FailedEmails
                ' Lets the labels repaint and lets pending events, such as send completions, run
                ' while the loop continues.
                Application.DoEvents()
            End If
        Next dr
        MessageBox.Show("Completed", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Function SendEmail(ByVal ToEmail As String, ByVal Message As String) As Boolean
        Dim MyMail As MailMessage
        Try
            MyMail = New MailMessage()
            MyMail.To.Add(ToEmail)
            MyMail.From = New MailAddress(EmailId, SchoolInfo.SchoolName, System.Text.Encoding.UTF8)
            MyMail.Subject = "Progress Card - Multiple Exam"
            MyMail.SubjectEncoding = System.Text.Encoding.UTF8
            MyMail.Body = Message
            MyMail.BodyEncoding = System.Text.Encoding.UTF8
            MyMail.IsBodyHtml = True
            MyMail.Priority = MailPriority.High

            ' A new client is created for each message, so several asynchronous sends can be in
            ' progress at once.
            Dim SmtpMail As New SmtpClient()
            SmtpMail.Credentials = New System.Net.NetworkCredential(EmailId, Password)
            ' Any nonzero stored port is used, with SSL. Zero keeps the client's default port
            ' without SSL.
            If Port <> 0 Then
                SmtpMail.Port = Port
                SmtpMail.EnableSsl = True
            End If
            SmtpMail.Host = Host

            ' The MailMessage is passed as the user state, so the handler can read its subject and
            ' recipient.
            AddHandler SmtpMail.SendCompleted, AddressOf client_SendCompleted
            Dim userState As Object = MyMail
            SmtpMail.SendAsync(MyMail, userState)
            Return True
        Catch ex As Exception
            ' Every row with this address gets the same status.
            ' Quotes are doubled for the Select filter syntax.
            Dim myRows() As DataRow = myEmailsData.Select("Email='" & ToEmail.Replace("'", "''") & "'")
            For Each dr As DataRow In myRows
                dr("status") = ex.Message
            Next
            FailedEmails = FailedEmails + 1
            Return False
        End Try
    End Function

    Private Sub client_SendCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        Dim MyMail As MailMessage = DirectCast(e.UserState, MailMessage)
        Dim myMessage As String
        Dim myFailedRows() As DataRow

        Dim Subject As String = MyMail.Subject

        If e.Cancelled Then
            myMessage = String.Format("[{0}] Send canceled.", Subject)
            myFailedRows = myEmailsData.Select("Email='" + MyMail.To(0).Address.Replace("'", "''") + "'")
            For Each dr1 As DataRow In myFailedRows
                dr1("status") = myMessage
            Next
            FailedEmails = FailedEmails + 1
        End If
        ' A failure stores the full exception text in the status of every row that has this
        ' address.
        If e.Error IsNot Nothing Then
            myMessage = String.Format("[{0}] {1}", _
                Subject, e.Error.ToString())
            myFailedRows = myEmailsData.Select("Email='" + MyMail.To(0).Address.Replace("'", "''") + "'")
            For Each dr1 As DataRow In myFailedRows
                dr1("status") = myMessage
            Next
            FailedEmails = FailedEmails + 1
        Else
            myFailedRows = myEmailsData.Select("Email='" + MyMail.To(0).Address.Replace("'", "''") + "'")
            For Each dr1 As DataRow In myFailedRows
                dr1("status") = "Sent"
            Next
            SentEmails = SentEmails + 1
        End If
        ' Completions after the send loop refresh the counts too.
        SentMessagesLabel.Text = "Sent: " & SentEmails
        FailedLabel.Text = "Failed: " & FailedEmails
    End Sub

    Private Sub EmailComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailComboBox.SelectionChangeCommitted
        If EmailComboBox.SelectedIndex >= 0 Then
            Dim drv As DataRowView = DirectCast(EmailComboBox.SelectedItem, DataRowView)

            ' These fields are only set here, and SendEmail reads them for each message.
            EmailId = drv.Row.Item("EmailId")
            Password = drv.Row.Item("Pwd")
            If IsDBNull(drv.Row.Item("Port")) Then
                Port = 0
            Else
                ' Val reads any leading digits, so "587" gives 587, and text without digits gives
                ' 0, which SendEmail treats as the default port without SSL.
                Port = CInt(Val(drv.Row.Item("Port")))
            End If
            Host = drv.Row.Item("Host")
        End If
    End Sub

    Private Sub StudentsDataGridView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles StudentsDataGridView.CellContentClick
        ' A click in the Preview column shows the current row's hidden EmailMessage text. Both
        ' columns are found through their designer fields, so the column order does not matter.
        If e.ColumnIndex = Preview.Index Then
            Dim m As String = StudentsDataGridView.CurrentRow.Cells(EmailMessage.Index).Value.ToString
            Dim EmailPreview As New EmailPreviewForm
            EmailPreview.Message = m
            EmailPreview.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            EmailPreview.Dispose()
        End If
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' The button only closes the form.
        Close()
    End Sub

End Class
