Imports SMS_ClassLibrary

''' <summary>
''' The dues reminder by SMS: one message a student of FeeData, from the "Due Reminder" template,
''' sent to the student's Mobile through the phone on record, as ProgressCardSMSForm does for
''' progress cards.
''' </summary>
Public Class DuesIntimationSMSForm
    ''' <summary>Set by the caller before the form loads: StudentName, AdminNo, ClassName, SectionName, the fee heads, then Email and Mobile.</summary>
    Public FeeData As DataTable
    Dim mySMSClass As SMSClass
    Dim myMessagesData As New DataTable

    Private Sub DuesIntimationSMSForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MessageTemplate As String = MobileSMSSettingsClass.GetMessage("Due Reminder")
        myMessagesData.Columns.Add("admin_no1", GetType(String))
        myMessagesData.Columns.Add("StudentName", GetType(String))
        myMessagesData.Columns.Add("Mobile", GetType(String))
        myMessagesData.Columns.Add("Message", GetType(String))
        myMessagesData.Columns.Add("status", GetType(String))

        For Each row As DataRow In FeeData.Rows
            ' Each fee line with a balance, from column 4 on, as "Tuition Fee:1500, ".
            Dim Fees As String = ""
            For j As Integer = 4 To FeeData.Columns.Count - 1
                Dim name As String = FeeData.Columns(j).ColumnName
                If name <> "Mobile" AndAlso name <> "Email" AndAlso Not IsDBNull(row(j)) Then Fees &= name & ":" & row(j).ToString & ", "
            Next
            Dim r As DataRow = myMessagesData.NewRow
            r("admin_no1") = row("AdminNo")
            r("StudentName") = row("StudentName")
            r("Mobile") = row("Mobile")
            r("Message") = MessageTemplate.Replace("<Student Name>", row("StudentName").ToString).Replace("<Admin No>", row("AdminNo").ToString) _
                .Replace("<Class>", row("ClassName").ToString & "-" & row("SectionName").ToString).Replace("<Fees>", Fees)
            myMessagesData.Rows.Add(r)
        Next

        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myMessagesData
        FillReportColumnColor(StudentsDataGridView)
        TotalNoofMessagesLabel.Text = "Total No of Messages: " & myMessagesData.Rows.Count

        Dim Phones As DataTable = ComPortSettingsClass.GetCommPortData
        MobileComboBox.DataSource = Phones
        MobileComboBox.DisplayMember = "MobileNo"
        MobileComboBox.ValueMember = "CommPort"
        If Phones.Rows.Count = 0 Then
            MessageBox.Show("ComPort not available", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        ElseIf Phones.Rows.Count = 1 Then
            ' With a single phone it is chosen by itself and the picker is hidden.
            MobileComboBox.SelectedIndex = 0
            MobileComboBox.Visible = False
            MobileLabel.Visible = False
        End If
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        If MobileComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Mobile is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            If mySMSClass IsNot Nothing Then mySMSClass.Close()
            mySMSClass = New SMSClass(MobileComboBox.SelectedValue, PhoneType.Mobile)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim SentCount, FailedCount As Integer
        ' Rows with no mobile number are skipped and counted as neither sent nor failed.
        For Each dr As DataRow In myMessagesData.Rows
            If dr("Mobile").ToString <> "" Then
                If SendSMS(dr) Then
                    SentCount += 1
                    SentMessagesLabel.Text = "Sent: " & SentCount
                    MobileSMSClass.Insert(New MobileSMS_Properties With {.ReportName = "Due Reminder", .tDate = Date.Now, .MobileNo = dr("Mobile"), .Message = dr("Message")})
                Else
                    FailedCount += 1
                    FailedLabel.Text = "Failed: " & FailedCount
                End If
                Application.DoEvents()
            End If
        Next
        MessageBox.Show("Completed", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ' True when the phone answers "Sent"; otherwise the row's status shows the phone's answer.
    Private Function SendSMS(ByVal myRow As DataRow) As Boolean
        Try
            Dim myResult As String = mySMSClass.SendSMS(SMSTitle & ":" & myRow("Message"), myRow("Mobile"), SecPassword)
            myRow("status") = myResult
            Return myResult = "Sent"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub EditMessageCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMessageCheckBox.CheckedChanged
        ' The Message column is bound to myMessagesData, so edits made in it are the text sent.
        StudentsDataGridView.Columns("StudentName").Visible = Not EditMessageCheckBox.Checked
        StudentsDataGridView.Columns("Message").Visible = EditMessageCheckBox.Checked
        For Each r As DataGridViewRow In StudentsDataGridView.Rows
            r.Height = If(EditMessageCheckBox.Checked, 44, 22)
        Next
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        Me.Close()
    End Sub

    ' The phone's port is released with the screen.
    Private Sub DuesIntimationSMSForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If mySMSClass IsNot Nothing Then mySMSClass.Close()
    End Sub

    Private Sub StudentsDataGridView_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles StudentsDataGridView.CellEnter
        TextBox1.Text = StudentsDataGridView.CurrentRow.Cells("Message").Value.ToString
    End Sub
End Class
