' Builds one personalised HTML progress-card email per student from a stored template and the
' caller's Rankings data, lists them in a grid, and sends them through an SMTP account picked in
' the combo box. The caller must set Rankings, myExamName and myClassSec before the form loads.
' Load fills myEmailsData and reshapes the Students table in place. Choosing an account stores its
' SMTP settings in the form's fields. The View button walks myEmailsData and calls SendEmail per
' address, and client_SendCompleted writes each outcome back into the rows and the counters.
Imports System.Net.Mail

Public Class ProgressCardSingleEMailForm

    ''' <summary>
    ''' Must hold a "Students" table with admin_no, AdminNo1, Per, sec, RollNo, StudentName and
    ''' Email columns. Load renames and removes columns on this same table, so it cannot be loaded
    ''' twice.
    ''' </summary>
    Public Rankings As DataSet
    Public myExamName As String
    Public myClassSec As String
    Private EmailId As String
    Private Password As String
    Private Port As Integer
    Private Host As String
    Private SentEmails As Integer
    Private FailedEmails As Integer
    ''' <summary>
    ''' One row per student holding the finished message. The status column is filled later by
    ''' SendEmail's catch block or by client_SendCompleted.
    ''' </summary>
    Private myEmailsData As New DataTable

    Private Sub ProgressCardSingleEMailForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myEmailsData.Columns.Add("admin_no1", GetType(String))
        myEmailsData.Columns.Add("StudentName", GetType(String))
        myEmailsData.Columns.Add("Email", GetType(String))
        myEmailsData.Columns.Add("Message", GetType(String))
        myEmailsData.Columns.Add("status", GetType(String))

        Dim message As String
        ' The template holds text placeholders such as "(Admin No)" and "InsertTable" that the
        ' loop below swaps for each student's values.
        message = EmailSettingsClass.GetMessage("Progress Card - One Exam")

        ' admin_no is dropped before AdminNo1 takes the name AdminNo, which the loop reads.
        Rankings.Tables("Students").Columns.Remove("admin_no")
        Rankings.Tables("Students").Columns("AdminNo1").ColumnName = "AdminNo"
        Rankings.Tables("Students").Columns("Per").ColumnName = "Per(%)"
        Dim i As Integer
        Dim ColumnsCount As Integer
        ColumnsCount = Rankings.Tables("Students").Columns.Count - 1
        ' Columns 3 through Count-5 are renamed to their captions so the marks table shows
        ' readable headers. With 12 columns, ColumnsCount is 11 and i runs from 3 to 7.
        For i = 3 To ColumnsCount - 4
            Rankings.Tables("Students").Columns(i).ColumnName = Rankings.Tables("Students").Columns(i).Caption
        Next

        Dim FinalMessage As String
        FinalMessage = message
        For Each rankDR As DataRow In Rankings.Tables("Students").Rows
            ' Each row restarts from the raw template so one student's values never carry into the
            ' next message.
            FinalMessage = message
            FinalMessage = FinalMessage.Replace("(Admin No)", rankDR("AdminNo").ToString)
            FinalMessage = FinalMessage.Replace("(Student Name)", rankDR("StudentName").ToString)
            FinalMessage = FinalMessage.Replace("(Class)", myClassSec & " - " & rankDR("sec").ToString)
            FinalMessage = FinalMessage.Replace("(Exam)", myExamName)

            FinalMessage = FinalMessage.Replace("(School Name)", SchoolInfo.SchoolName)
            FinalMessage = FinalMessage.Replace("(Place)", SchoolInfo.City)

            Dim MarksTable As String = "<table cellpadding='0' cellspacing='0' style='border-left: solid 1px; border-right: solid 1px; border-top: solid 1px; border-bottom: solid 1px; padding-left:5px; padding-right:5px'>"
            Dim Head As String = "<tr style='font-weight:bold'>"
            Dim Record As String = "<tr>"
            ' Every column from index 4 on becomes a header cell and a value cell, except Email,
            ' which is matched case-insensitively. An empty value becomes &nbsp; so the bordered
            ' cell still renders.
            For j As Integer = 4 To Rankings.Tables("Students").Columns.Count - 1
                If Rankings.Tables("Students").Columns(j).ColumnName.ToLower <> "email" Then
                    Head = Head & "<td style='border-left: solid 1px; border-right: solid 1px; border-top: solid 1px; border-bottom: solid 1px'>" & Rankings.Tables("Students").Columns(j).ColumnName & "</td>"
                    If rankDR(j).ToString = "" Then
                        Record = Record & "<td style='border-left: solid 1px; border-right: solid 1px; border-top: solid 1px; border-bottom: solid 1px'>&nbsp;</td>"
                    Else
                        Record = Record & "<td style='border-left: solid 1px; border-right: solid 1px; border-top: solid 1px; border-bottom: solid 1px'>" & rankDR(j) & "</td>"
                    End If
                End If
            Next


            MarksTable = MarksTable & Head & Record & "</table>"
            ' The bare word InsertTable in the template is where the marks table lands. A template
            ' without it gets no table.
            FinalMessage = FinalMessage.Replace("InsertTable", MarksTable)

            Dim EmailRow As DataRow
            EmailRow = myEmailsData.NewRow
            EmailRow("Message") = FinalMessage
            EmailRow("admin_no1") = rankDR("AdminNo")
            EmailRow("StudentName") = rankDR("StudentName")
            EmailRow("Email") = rankDR("Email")
            myEmailsData.Rows.Add(EmailRow)
        Next

        ' Email is removed only now because the loop above still reads rankDR("Email").
        Rankings.Tables("Students").Columns.Remove("Email")
        Rankings.Tables("Students").AcceptChanges()
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myEmailsData
        FillReportColumnColor(StudentsDataGridView)
        ' The count includes students with no address, who are later skipped when sending.
        TotalNoofMessagesLabel.Text = "Total No of Mails: " & myEmailsData.Rows.Count

        Dim myEmailAddresses As DataTable = EmailsClass.GetEmails.Tables(0)
        EmailComboBox.DataSource = myEmailAddresses
        EmailComboBox.DisplayMember = "EmailId"
        EmailComboBox.ValueMember = "Id"
        EmailComboBox.SelectedIndex = -1

        ' After Load the Students table no longer has sec, RollNo or AdminNo.
        Rankings.Tables("Students").Columns.Remove("sec")
        Rankings.Tables("Students").Columns.Remove("RollNo")
        Rankings.Tables("Students").Columns.Remove("AdminNo")
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        ' Load leaves SelectedIndex at -1, and only SelectionChangeCommitted fills EmailId,
        ' Password, Port and Host, so an account must be picked first.
        If EmailComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Email is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        SentEmails = 0
        FailedEmails = 0
        ' Rows with an empty Email are skipped entirely and counted neither as sent nor as failed.
        For Each EmailDR As DataRow In myEmailsData.Rows
            If EmailDR("Email").ToString <> "" Then
                ' True only means the asynchronous send was started. The history record is
                ' inserted before delivery is known, so a later failure still leaves it logged.
                If SendEmail(EmailDR("Email"), EmailDR("Message")) Then
                    Dim EmailSend As New EmailsSent_Properties
                    EmailSend.ReportName = "Progress Card - One Exam"
                    EmailSend.tDate = Date.Now
                    EmailSend.Email = EmailDR("Email")
                    EmailSend.Message = EmailDR("Message")
                    EmailsSentClass.Insert(EmailSend)
                End If
                ' These counters change only in SendCompleted and in SendEmail's catch block, so
                ' the labels can lag behind the loop until SendCompleted refreshes them.
                SentMessagesLabel.Text = "Sent: " & SentEmails
                FailedLabel.Text = "Failed: " & FailedEmails
                ' DoEvents repaints the labels and lets pending SendCompleted handlers run during
                ' the loop.
                Application.DoEvents()
            End If
        Next

        ' This can appear while sends are still pending, so the counters may keep changing
        ' afterwards.
        MessageBox.Show("Completed", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Function SendEmail(ByVal ToEmail As String, ByVal Message As String) As Boolean
        Try
            Dim mail As New MailMessage()
            mail.To.Add(ToEmail)
            mail.From = New MailAddress(EmailId, SchoolInfo.SchoolName, System.Text.Encoding.UTF8)
            mail.Subject = "Progress Card - One Exam"
            mail.SubjectEncoding = System.Text.Encoding.UTF8
            mail.Body = Message
            mail.BodyEncoding = System.Text.Encoding.UTF8
            mail.IsBodyHtml = True
            mail.Priority = MailPriority.High

            ' Each message gets its own client and handler, so SendAsync is never called on a
            ' client that is still busy.
            Dim client As New SmtpClient()
            client.Credentials = New System.Net.NetworkCredential(EmailId, Password)
            ' Any non-zero stored port is used, with SSL. Zero keeps the client's default port
            ' without SSL.
            If Port <> 0 Then
                client.Port = Port
                client.EnableSsl = True
            End If
            client.Host = Host

            AddHandler client.SendCompleted, AddressOf client_SendCompleted
            Dim userState As Object = mail
            client.SendAsync(mail, userState)
            SendEmail = True
        Catch ex As Exception
            ' Every row with this address is marked. Quotes are doubled so that an address like
            ' o'n@x becomes the filter Email='o''n@x' instead of breaking the expression.
            Dim EmailRows As DataRow() = myEmailsData.Select("Email='" & ToEmail.Replace("'", "''") & "'")
            For Each DR As DataRow In EmailRows
                DR("status") = ex.Message
            Next
            FailedEmails += 1
            SendEmail = False
        End Try
    End Function

    Private Sub client_SendCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' The user state is the MailMessage that SendEmail passed.
        Dim completedMail As MailMessage = DirectCast(e.UserState, MailMessage)
        Dim subject As String = completedMail.Subject
        Dim ErrorMessage As String
        ' The cancel check and the error check are independent. The Else below belongs only to the
        ' error check.
        If e.Cancelled Then
            ErrorMessage = String.Format("[{0}] Send canceled.", subject)
            ' Rows are matched by the message's first recipient, so rows sharing an address all
            ' get the same status.
            Dim EmailRows As DataRow() = myEmailsData.Select("Email='" & completedMail.To(0).Address.Replace("'", "''") & "'")
            For Each DR As DataRow In EmailRows
                DR("status") = ErrorMessage
            Next
            FailedEmails += 1
        End If
        If e.Error IsNot Nothing Then
            ' The status holds the full exception text, not just its message.
            ErrorMessage = String.Format("[{0}] {1}", subject, e.Error.ToString())
            Dim EmailRows As DataRow() = myEmailsData.Select("Email='" & completedMail.To(0).Address.Replace("'", "''") & "'")
            For Each DR As DataRow In EmailRows
                DR("status") = ErrorMessage
            Next
            FailedEmails += 1
        Else
            Dim EmailRows As DataRow() = myEmailsData.Select("Email='" & completedMail.To(0).Address.Replace("'", "''") & "'")
            For Each DR As DataRow In EmailRows
                DR("status") = "Sent"
            Next
            SentEmails += 1

        End If
        ' Completions after the send loop refresh the counts too.
        SentMessagesLabel.Text = "Sent: " & SentEmails
        FailedLabel.Text = "Failed: " & FailedEmails
    End Sub

    Private Sub EmailComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailComboBox.SelectionChangeCommitted
        If EmailComboBox.SelectedIndex >= 0 Then
            Dim drv As DataRowView
            drv = EmailComboBox.SelectedItem
            EmailId = drv.Row("EmailId")
            Password = drv.Row("Pwd")
            ' A null port becomes 0, which SendEmail treats as the client's default port without
            ' SSL. Val reads leading digits, so "587abc" gives 587 and text without digits gives
            ' 0.
            If IsDBNull(drv.Row("Port")) Then
                Port = 0
            Else
                Port = CInt(Val(drv.Row("Port")))
            End If

            Host = drv.Row("Host")

        End If

    End Sub

    Private Sub StudentsDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles StudentsDataGridView.CellContentClick
        ' A click in the Preview column shows the current row's hidden EmailMessage text. Both
        ' columns are found through their designer fields, so the column order does not matter.
        If e.ColumnIndex = Preview.Index Then
            ' The message comes from the hidden EmailMessage cell of the grid's current row.
            Dim MessageText As String = StudentsDataGridView.CurrentRow.Cells(EmailMessage.Index).Value.ToString
            Dim previewForm As New EmailPreviewForm
            previewForm.Message = MessageText
            previewForm.ShowDialog()
            ' The preview is modal, so it is disposed as soon as it closes.
            previewForm.Dispose()
        End If
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' This button only closes the form.
        Me.Close()
    End Sub

End Class
