' Builds one HTML performance email for a single student and sends it over SMTP through an account
' the user picks. On load, a template from EmailSettingsClass is filled with the student's
' details, and the "Classes" table of Rankings is rendered as HTML in place of "InsertTable". The
' result is stored as a row of myEmailsData, which also feeds the grid. Committing a choice in
' EmailComboBox fills the SMTP fields that SendEmail reads, so that must happen before ViewButton
' sends. Sends run asynchronously, and client_SendCompleted writes each row's status and the
' Sent/Failed counters.
Imports System.Net.Mail
Public Class StudentPerformanceEMailForm
    ''' <summary>
    ''' Set by the caller before the form loads, and it must hold a table named "Classes", which the
    ''' load handler reads without a check.
    ''' </summary>
    Public Rankings As DataSet
    ''' <summary>
    ''' The caller sets these three before loading; they fill the template placeholders, and
    ''' myAdminNo also looks up the recipient address.
    ''' </summary>
    Public myClassSec As String
    Public myStudentName As String
    Public myAdminNo As String
    ''' <summary>
    ''' SMTP account settings, filled only by EmailComboBox_SelectionChangeCommitted from the chosen
    ''' account row.
    ''' </summary>
    Private EmailId As String
    Private Password As String
    Private Port As Integer
    Private Host As String
    ''' <summary>
    ''' Reset at the start of each send run; raised by SendEmail's Catch and by
    ''' client_SendCompleted.
    ''' </summary>
    Private SentEmails As Integer
    Private FailedEmails As Integer
    ''' <summary>
    ''' Holds one row per outgoing message; the status column stays empty until the send path writes
    ''' to it.
    ''' </summary>
    Private myEmailsData As New DataTable


    Private Sub StudentPerformanceEMailForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        myEmailsData.Columns.Add("admin_no1", GetType(String))
        myEmailsData.Columns.Add("StudentName", GetType(String))
        myEmailsData.Columns.Add("Email", GetType(String))
        myEmailsData.Columns.Add("Message", GetType(String))
        myEmailsData.Columns.Add("status", GetType(String))

        Dim message As String = EmailSettingsClass.GetMessage("Student Performance")

        Dim smessage As String

        ' Replace is case-sensitive and changes every occurrence, so "Dear (Student Name)" with a
        ' name of X becomes "Dear X"; placeholders missing from the template are simply ignored.
        smessage = message
        smessage = smessage.Replace("(Admin No)", myAdminNo)
        smessage = smessage.Replace("(Student Name)", myStudentName)
        smessage = smessage.Replace("(Class)", myClassSec)
        smessage = smessage.Replace("(School Name)", SchoolInfo.SchoolName)
        smessage = smessage.Replace("(Place)", SchoolInfo.City)

        Dim HeaderRow As String
        Dim DataRows As String
        Dim table As String = "<table cellpadding='0' cellspacing='0' style='border-left: solid 1px; border-right: solid 1px; border-top: solid 1px; border-bottom: solid 1px; padding-left:5px; padding-right:5px'>"
        HeaderRow = "<tr style='font-weight:bold'>"
        DataRows = ""

        ' HeaderRow is rebuilt on every row, so after the loop it holds exactly one set of
        ' captions; for example, 3 columns and 2 rows give 3 header cells and 2 data rows of 3
        ' cells each.
        For Each row As DataRow In Rankings.Tables("Classes").Rows
            HeaderRow = "<tr style='font-weight:bold'>"
            ' now the data
            DataRows = DataRows & "<tr>"
            For c As Integer = 0 To Rankings.Tables("Classes").Columns.Count - 1
                HeaderRow = HeaderRow & "<td style='border-left: solid 1px; border-right: solid 1px; border-top: solid 1px; border-bottom: solid 1px'>" & Rankings.Tables("Classes").Columns(c).Caption & "</td>"

                ' Empty values, including DBNull whose ToString is "", become &nbsp; so the
                ' bordered cell still renders.
                If row(c).ToString = "" Then

                    DataRows = DataRows & "<td style='border-left: solid 1px; border-right: solid 1px; border-top: solid 1px; border-bottom: solid 1px'>&nbsp;</td>"
                Else
                    DataRows = DataRows & "<td style='border-left: solid 1px; border-right: solid 1px; border-top: solid 1px; border-bottom: solid 1px'>" & row(c) & "</td>"
                End If

            Next

            DataRows = DataRows & "</tr>"
        Next
        table = table & HeaderRow & "</tr>" & DataRows & "</table>"

        ' A template without the "InsertTable" marker sends no table at all.
        smessage = smessage.Replace("InsertTable", table)
        Dim dr As DataRow
        dr = myEmailsData.NewRow
        dr("admin_no1") = myAdminNo
        dr("StudentName") = myStudentName
        ' The address may come back empty; ViewButton then skips this row.
        dr("Email") = StudentAdminClass.GetEmailByAdmNo(myAdminNo)
        dr("Message") = smessage
        myEmailsData.Rows.Add(dr)

        ' With auto-generation off, only the designer's columns appear in the grid.
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myEmailsData
        FillReportColumnColor(StudentsDataGridView)
        TotalNoofMessagesLabel.Text = "Total No of Mails: " & myEmailsData.Rows.Count
        Dim myEmailAccounts As DataTable = EmailsClass.GetEmails.Tables(0)

        EmailComboBox.DataSource = myEmailAccounts
        EmailComboBox.DisplayMember = "EmailId"
        EmailComboBox.ValueMember = "Id"
        ' Nothing is preselected, so the SMTP fields stay unset until the user commits a choice,
        ' and ViewButton refuses to run until then.
        EmailComboBox.SelectedIndex = -1
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        If EmailComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Email is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        SentEmails = 0
        FailedEmails = 0

        Dim dEmailSend As EmailsSent_Properties


        ' Only rows with a non-empty Email are sent; the others are left untouched.
        For Each sRow As DataRow In myEmailsData.Rows
            If sRow("Email").ToString <> "" Then

                ' True only means SendAsync was started, so the log entry records a queued
                ' message, not a delivered one.
                Dim Sent As Boolean = SendEmail(sRow("Email"), sRow("Message"))
                If Sent Then
                    dEmailSend = New EmailsSent_Properties
                    dEmailSend.ReportName = "Student Performance"
                    dEmailSend.tDate = Date.Now
                    dEmailSend.Email = sRow("Email")
                    dEmailSend.Message = sRow("Message")
                    EmailsSentClass.Insert(dEmailSend)
                End If
                ' During the loop these labels reflect only synchronous failures, plus any
                ' completions that DoEvents lets run and repaint.
                SentMessagesLabel.Text = "Sent: " & SentEmails
                FailedLabel.Text = "Failed: " & FailedEmails
                Application.DoEvents()
            End If
        Next

        ' This can appear before the asynchronous sends have finished.
        MessageBox.Show("Completed", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Returns True once the message is handed to SendAsync. On any exception, it writes the
    ''' message text to the status of every row with this address, counts one failure and returns
    ''' False.
    ''' </summary>
    Private Function SendEmail(ByVal ToEmail As String, ByVal Message As String) As Boolean
        Try
            Dim objMail As New MailMessage()
            ' A malformed address throws here and lands in the Catch.
            objMail.To.Add(ToEmail)
            objMail.From = New MailAddress(EmailId, SchoolInfo.SchoolName, System.Text.Encoding.UTF8)

            objMail.Subject = "Student Performance"
            objMail.SubjectEncoding = System.Text.Encoding.UTF8
            objMail.Body = Message
            objMail.BodyEncoding = System.Text.Encoding.UTF8
            objMail.IsBodyHtml = True

            objMail.Priority = MailPriority.High

            Dim client As New SmtpClient
            client.Credentials = New System.Net.NetworkCredential(EmailId, Password)

            ' Any non-zero stored port is used, with SSL. A zero port keeps the SmtpClient
            ' defaults.
            If Port <> 0 Then
                client.Port = Port
                client.EnableSsl = True
            End If
            client.Host = Host
            ' A new SmtpClient is built per message, so the handler is attached once per client.
            AddHandler client.SendCompleted, New SendCompletedEventHandler(AddressOf client_SendCompleted)

            ' The message travels as user state so the handler can recover its subject and
            ' recipient.
            Dim userState As Object = objMail
            client.SendAsync(objMail, userState)

            Return True
        Catch ex As Exception
            ' Apostrophes are doubled so the Select filter stays valid; o'neil@x becomes
            ' 'o''neil@x'.
            Dim EmailRows As DataRow() = myEmailsData.Select("Email='" & Replace(ToEmail, "'", "''") & "'")
            For Each sRow As DataRow In EmailRows
                sRow("status") = ex.Message
            Next
            FailedEmails = FailedEmails + 1
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs once per finished send; it marks the matching rows and updates the counters.
    ''' </summary>
    Private Sub client_SendCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        Dim mailMessage As MailMessage = CType(e.UserState, MailMessage)
        Dim mailSubject As String = mailMessage.Subject

        If e.Cancelled Then
            Dim canceledMessage As String = String.Format("[{0}] Send canceled.", mailSubject)
            ' To(0) is the only recipient, since SendEmail adds a single address.
            Dim EmailRows As DataRow() = myEmailsData.Select("Email='" & Replace(mailMessage.To(0).Address, "'", "''") & "'")
            For Each sRow As DataRow In EmailRows
                sRow("status") = canceledMessage
            Next
            FailedEmails = FailedEmails + 1
        End If

        If (e.Error IsNot Nothing) Then
            Dim errorMessage As String = String.Format("[{0}] {1}", mailSubject, e.Error.ToString())
            Dim EmailRows As DataRow() = myEmailsData.Select("Email='" & Replace(mailMessage.To(0).Address, "'", "''") & "'")
            For Each sRow As DataRow In EmailRows
                sRow("status") = errorMessage
            Next
            FailedEmails = FailedEmails + 1
        Else
            Dim EmailRows As DataRow() = myEmailsData.Select("Email='" & Replace(mailMessage.To(0).Address, "'", "''") & "'")
            For Each sRow As DataRow In EmailRows
                sRow("status") = "Sent"
            Next
            SentEmails = SentEmails + 1
        End If
        ' Completions after the send loop refresh the counts too.
        SentMessagesLabel.Text = "Sent: " & SentEmails
        FailedLabel.Text = "Failed: " & FailedEmails
    End Sub
    ''' <summary>
    ''' Copies the chosen account row into the fields that SendEmail uses.
    ''' </summary>
    Private Sub EmailComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailComboBox.SelectionChangeCommitted
        If EmailComboBox.SelectedIndex >= 0 Then
            Dim drv As DataRowView = EmailComboBox.SelectedItem

            EmailId = drv.Row("EmailId")
            Password = drv.Row("Pwd")
            ' A DBNull port is stored as 0.
            If IsDBNull(drv.Row("Port")) Then
                Port = 0
            Else
                ' Val reads only the leading number, so "587" gives 587 and non-numeric text gives
                ' 0.
                Port = Val(drv.Row("Port"))
            End If
            Host = drv.Row("Host")
        End If
    End Sub

    Private Sub StudentsDataGridView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles StudentsDataGridView.CellContentClick
        ' A click in the Preview column shows the current row's hidden EmailMessage text. Both
        ' columns are found through their designer fields, so the column order does not matter.
        If e.ColumnIndex = Preview.Index Then
            Dim Message As String = StudentsDataGridView.CurrentRow.Cells(EmailMessage.Index).Value.ToString
            Dim frm As New EmailPreviewForm
            frm.Message = Message
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without sending.
    ''' </summary>
    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        Me.Close()
    End Sub

End Class
