' Builds one HTML dues-reminder email for each row of FeeData when the form loads, keeps the
' messages in myEmailsData, and sends them over SMTP with the account picked in EmailComboBox.
' Load must run first, because it fills both myEmailsData and the account list. Committing a
' selection copies that account's address, password, port and host into the fields SendEmail
' reads. ViewButton_Click walks the messages and SendEmail starts each send asynchronously.
' client_SendCompleted later writes each row's status and updates the SentEmails and FailedEmails
' counters it shares with the click handler.
Imports STUDENTMANAGEMENTSYSTEM.OnlineSMS
Imports System
Imports System.Text
Imports System.Net.Mail
Imports System.Net
Imports System.ComponentModel

Public Class DuesIntimationEMailForm
    ''' <summary>
    ''' Set by the caller before the form loads. Load reads AdminNo, StudentName, ClassName,
    ''' SectionName and Email from it, and lists every other non-null column from index 4 onward as
    ''' a fee head.
    ''' </summary>
    Public FeeData As DataTable
    ''' <summary>
    ''' Footer1 to Footer4 become the last four rows of every message body.
    ''' </summary>
    Public ReportHeader, Footer1, Footer2, Footer3, Footer4 As String
    ''' <summary>
    ''' Filled only by EmailComboBox_SelectionChangeCommitted; until an account is committed they
    ''' stay Nothing and Port stays 0.
    ''' </summary>
    Dim EmailId, Password, Host As String
    ''' <summary>
    ''' The counters are reset at the start of each send run and raised by SendEmail's catch block
    ''' and by client_SendCompleted.
    ''' </summary>
    Dim Port, SentEmails, FailedEmails As Integer
    ''' <summary>
    ''' Holds one row per FeeData row and is the grid's data source; the status column starts empty
    ''' and is written only by the send code.
    ''' </summary>
    Dim myEmailsData As DataTable = New DataTable

    Private Sub DuesIntimationEMailForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid does not generate its own columns, so it shows this data only through its
        ' designer columns.
        myEmailsData.Columns.Add("admin_no1", GetType(String))
        myEmailsData.Columns.Add("StudentName", GetType(String))
        myEmailsData.Columns.Add("Email", GetType(String))
        myEmailsData.Columns.Add("Message", GetType(String))
        myEmailsData.Columns.Add("status", GetType(String))
        Dim Message As String

        ' Message is rebuilt from scratch for each student, so no text carries over between rows.
        For Each row As DataRow In FeeData.Rows
            Message = "<table style='width:500px'>"
            ' The date is taken when the form loads, not when the mail is sent, and is written as
            ' day, abbreviated month name and four-digit year.
            Message = Message & "<tr><td style='text-align:right'><b>Date: </b>" & DateTime.Now.ToString("dd/MMM/yyyy") & "</td></tr>"

            Message = Message & "<tr><td style='text-align:left'>Dear Parent,<br><br></td></tr>"

            Message = Message & "<tr><td style='text-align:left'>This is to bring to your notice that certain fees are still outstanding or your ward, <br></td></tr>"

            Message = Message & "<tr><td style='text-align:left; font-weight:bold'>" & row("StudentName") & ",<br><br></td></tr>"

            Message = Message & "<tr><td style='text-align:left'><b>Admission No:</b> " & row("AdminNo") & ",<br><br></td></tr>"

            Message = Message & "<tr><td style='text-align:left'>Class & Section <b>" & row("ClassName") & "-" & row("SectionName") & "</b> details whereof are given below. You are requested to remit the said payment within 10 days of receipt of this notice.<br><br></td></tr>"
            Message = Message & "<tr><td><table border='0' cellpadding='0' cellspacing='0' style='border-left: solid 1px #000000; border-right: solid 1px #000000; border-top: solid 1px #000000; border-bottom: solid 1px #000000; padding-left:5px; padding-right:5px'>"
            Message = Message & "<tr><td style='border-left: solid 1px #000000; border-right: solid 1px #000000; border-top: solid 1px #000000; border-bottom: solid 1px #000000; font-weight:bold; text-align:center'>NO</td><td style='border-left: solid 1px #000000; border-right: solid 1px #000000; border-top: solid 1px #000000; border-bottom: solid 1px #000000; font-weight:bold; text-align:center'>PARTICULARS</td><td style='border-left: solid 1px #000000; border-right: solid 1px #000000; border-top: solid 1px #000000; border-bottom: solid 1px #000000; font-weight:bold; text-align:center'>BALANCE FEES</td></tr>"
            ' Counter numbers only the rows actually printed, so skipped columns leave no gaps.
            ' For example, fee columns with values, then null, then a value give rows 1 and 2.
            Dim Counter As Integer = 1
            ' Columns 0 to 3 are never listed as fees; Mobile and Email at later positions are
            ' filtered by the test below.
            For j As Integer = 4 To FeeData.Columns.Count - 1
                If Not IsDBNull(row(FeeData.Columns(j).ColumnName)) Then
                    ' The empty Then branch is how contact columns are left out of the fee table.
                    If FeeData.Columns(j).ColumnName = "Mobile" Or FeeData.Columns(j).ColumnName = "Email" Then
                    Else
                        Message = Message & "<tr><td style='border-left: solid 1px #000000; border-right: solid 1px #000000; border-top: solid 1px #000000; border-bottom: solid 1px #000000; text-align:left'>" & Counter & "</td><td style='border-left: solid 1px #000000; border-right: solid 1px #000000; border-top: solid 1px #000000; border-bottom: solid 1px #000000; text-align:left'>" & FeeData.Columns(j).ColumnName & "</td><td style='border-left: solid 1px #000000; border-right: solid 1px #000000; border-top: solid 1px #000000; border-bottom: solid 1px #000000; text-align:left'>" & row(FeeData.Columns(j).ColumnName) & "</td></tr>"
                        Counter = Counter + 1
                    End If
                End If
            Next
            Message = Message & "</table><br><br></td></tr>"
            Message = Message & "<tr><td>It may kindly noted that in the event of non-payment by the above said time frame the name of your ward is liable to be struck off the rolls and will not be allowed to attend classes, thereafter, If there is any discrepancies in the statement of accounts stated above, or if the outstanding payments have been remitted before the receipt of this letter, kindly contact the administrative office, along with Receipt for Reconciliation of accounts.<br><br></td></tr>"
            Message = Message & "<tr><td style='font-weight:bold'>Yours faithfully,<br><br>" & SchoolInfo.SchoolName & "</td></tr>"

            Message = Message & "<tr><td>" & Footer1 & "</td></tr>"
            Message = Message & "<tr><td>" & Footer2 & "</td></tr>"
            Message = Message & "<tr><td>" & Footer3 & "</td></tr>"
            Message = Message & "<tr><td>" & Footer4 & "</td></tr>"

            ' Email is copied even when it is null; ViewButton_Click later skips such rows.
            Dim dr As DataRow = myEmailsData.NewRow
            dr("admin_no1") = row("AdminNo")
            dr("StudentName") = row("StudentName")
            dr("Email") = row("Email")
            dr("Message") = Message
            myEmailsData.Rows.Add(dr)
        Next

        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myEmailsData
        ' The total counts every student, including those with no address, so it can exceed the
        ' number of mails sent.
        TotalNoofMessagesLabel.Text = "Total No of Mails: " & myEmailsData.Rows.Count

        ' The first table must supply EmailId and Id for the list, plus Pwd, Port and Host, which
        ' are read when an account is chosen.
        Dim myEmailDataTable As DataTable = EmailsClass.GetEmails().Tables(0)
        EmailComboBox.DataSource = myEmailDataTable
        EmailComboBox.DisplayMember = "EmailId"
        EmailComboBox.ValueMember = "Id"
        ' No account is preselected, so the user must choose one before ViewButton_Click will
        ' send.
        EmailComboBox.SelectedIndex = -1
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        If EmailComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Email is required", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Dim EmailData As EmailsSent_Properties

        ' The counters restart for each run of the send loop.
        SentEmails = 0 : FailedEmails = 0

        For Each row As DataRow In myEmailsData.Rows
            ' A null Email gives an empty string here, so students without an address are skipped.
            If row("Email").ToString <> "" Then
                ' True only means the send was started, so the log entry is written before
                ' delivery succeeds or fails.
                If SendEmail(row("Email"), row("Message")) Then
                    EmailData = New EmailsSent_Properties()
                    EmailData.ReportName = "Due Reminder"
                    EmailData.tDate = DateTime.Now
                    EmailData.Email = row("Email")
                    EmailData.Message = row("Message")
                    EmailsSentClass.Insert(EmailData)
                End If

                ' The labels show the counts at this moment; completions that arrive after the
                ' loop refresh them.
                SentMessagesLabel.Text = "Sent: " & SentEmails
                FailedLabel.Text = "Failed: " & FailedEmails
                ' DoEvents lets the form repaint and process pending events while the loop runs.
                Application.DoEvents()
            End If
        Next
        MessageBox.Show("Completed", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns True as soon as SendAsync starts. Any exception while building the message or
    ''' starting the send is recorded as the status of every row with that address and counted as a
    ''' failure.
    ''' </summary>
    Private Function SendEmail(ByVal ToEmail As String, ByVal Message As String) As Boolean
        Try
            Dim mailMessage As New MailMessage()
            ' A malformed address throws here and ends in the catch block.
            mailMessage.[To].Add(ToEmail)
            mailMessage.From = New MailAddress(EmailId, SchoolInfo.SchoolName, Encoding.UTF8)
            mailMessage.Subject = "Due Reminder"
            mailMessage.SubjectEncoding = Encoding.UTF8
            mailMessage.Body = Message
            mailMessage.BodyEncoding = Encoding.UTF8
            mailMessage.IsBodyHtml = True
            mailMessage.Priority = System.Net.Mail.MailPriority.High

            ' A new client per message is needed because one SmtpClient cannot start a second
            ' SendAsync while a send is still in progress.
            Dim client As New SmtpClient()

            client.Credentials = New System.Net.NetworkCredential(EmailId, Password)
            ' Any non-zero stored port is used, with SSL. With 0 the client keeps its default port
            ' and SSL setting.
            If Port <> 0 Then
                client.Port = Port
                client.EnableSsl = True
            End If
            client.Host = Host
            ' The completion handler gets the message back through userState.
            AddHandler client.SendCompleted, New System.Net.Mail.SendCompletedEventHandler(AddressOf client_SendCompleted)
            Dim userState As Object = mailMessage
            client.SendAsync(mailMessage, userState)
            Return True
        Catch ex As Exception
            ' Single quotes are doubled for DataTable.Select filter syntax, so an address
            ' containing an apostrophe does not break the expression.
            Dim Rows() As DataRow = myEmailsData.Select("Email='" & ToEmail.Replace("'", "''") & "'")
            For Each r As DataRow In Rows
                r("status") = ex.Message
            Next

            FailedEmails = FailedEmails + 1
            Return False
        End Try
    End Function

    Private Sub client_SendCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        ' UserState is the MailMessage passed to SendAsync, and To(0) is its only recipient.
        Dim mailMessage As MailMessage = DirectCast(e.UserState, MailMessage)
        Dim subject As String = mailMessage.Subject
        If e.Cancelled Then
            Dim msg As String = String.Format("[{0}] Send canceled.", subject)

            ' Rows are matched by address, so every student sharing an address gets the same
            ' status.
            Dim Rows() As DataRow = myEmailsData.Select("Email='" & mailMessage.[To](0).Address.Replace("'", "''") & "'")
            For Each r As DataRow In Rows
                r("status") = msg
            Next
            FailedEmails = FailedEmails + 1
        End If
        If e.Error IsNot Nothing Then
            ' The status keeps the full exception text, prefixed with the subject.
            Dim msg As String = String.Format("[{0}] {1}", subject, e.[Error].ToString())

            Dim Rows() As DataRow = myEmailsData.Select("Email='" & mailMessage.[To](0).Address.Replace("'", "''") & "'")
            For Each r As DataRow In Rows
                r("status") = msg
            Next

            FailedEmails = FailedEmails + 1
        Else
            ' A completion with no error marks every row with this address as Sent.
            Dim Rows() As DataRow = myEmailsData.Select("Email='" & mailMessage.[To](0).Address.Replace("'", "''") & "'")
            For Each r As DataRow In Rows
                r("status") = "Sent"
            Next
            SentEmails = SentEmails + 1
        End If
        ' Completions after the send loop refresh the counts too.
        SentMessagesLabel.Text = "Sent: " & SentEmails
        FailedLabel.Text = "Failed: " & FailedEmails
    End Sub

    Private Sub EmailComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailComboBox.SelectionChangeCommitted
        If EmailComboBox.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' SelectedItem is a DataRowView because the combo box is bound to a DataTable.
        Dim myDataRowView As DataRowView = EmailComboBox.SelectedItem
        EmailId = myDataRowView.Row("EmailId")
        Password = myDataRowView.Row("Pwd")
        If IsDBNull(myDataRowView.Row("Port")) Then
            Port = 0
        Else
            ' Val reads leading digits and gives 0 for non-numeric text, and SendEmail treats 0 as
            ' keeping the client's default port and SSL setting.
            Port = Val(myDataRowView.Row("Port"))
        End If
        Host = myDataRowView.Row("Host")
    End Sub

    Private Sub StudentsDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles StudentsDataGridView.CellContentClick
        ' A click in the Preview column shows the current row's hidden EmailMessage text. Both
        ' columns are found through their designer fields, so the column order does not matter.
        If e.ColumnIndex = Preview.Index Then
            ' The full HTML body comes from the hidden EmailMessage column of the current row.
            Dim Msg As String = StudentsDataGridView.CurrentRow.Cells(EmailMessage.Index).Value.ToString
            Dim f As New EmailPreviewForm
            f.Message = Msg
            f.ShowDialog()
        End If
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' Only closes the form; nothing is printed.
        Me.Close()
    End Sub
End Class
