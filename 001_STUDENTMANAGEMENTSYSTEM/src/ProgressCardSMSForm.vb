' Builds one progress-card text message per student from a caller-supplied rankings dataset and
' sends the messages through a phone attached to a serial port. The Load handler reshapes the
' "Students" table, fills a message table that the grid binds to, and lists the available phones.
' The View button then opens the chosen port and sends each row, logging every successful send.
' Callers must set Rankings and myExamName before the form loads. The open port object is shared
' between the sending loop and the close handler, which releases it.
Imports SMS_ClassLibrary

Public Class ProgressCardSMSForm
    ''' <summary>
    ''' Needs a "Students" table with admin_no, email, AdminNo1, Per, StudentName and Mobile
    ''' columns; Load changes this table in place, so the caller's dataset is altered.
    ''' </summary>
    Public Rankings As DataSet
    Public myExamName As String
    Dim mySMSClass As SMSClass
    Dim MobileType As PhoneType = PhoneType.Mobile
    Public AbsentType As String
    ''' <summary>
    ''' Holds one row per student, and the grid is bound to it; SendSMS writes each row's status.
    ''' </summary>
    Dim myMessagesData As New DataTable

    Private Sub ProgressCardSMSForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Phones As DataTable
        Dim MessageTemplate As String = MobileSMSSettingsClass.GetMessage("Progress Card")
        myMessagesData.Columns.Add("admin_no1", GetType(String))
        myMessagesData.Columns.Add("StudentName", GetType(String))
        myMessagesData.Columns.Add("Mobile", GetType(String))
        myMessagesData.Columns.Add("Message", GetType(String))
        myMessagesData.Columns.Add("status", GetType(String))

        ' These removals shift the later columns left, so the position-based loops below depend on
        ' them running first.
        Rankings.Tables("Students").Columns.Remove("admin_no")
        Rankings.Tables("Students").Columns.Remove("email")
        Rankings.Tables("Students").Columns("AdminNo1").ColumnName = "AdminNo"
        Rankings.Tables("Students").Columns("Per").ColumnName = "Per(%)"
        ' Replaces the names of positions 3 through Count-5 with their captions and leaves the
        ' last four columns alone; with 12 columns, indexes 3 to 7 are renamed.
        For J As Integer = 3 To Rankings.Tables("Students").Columns.Count - 5
            Rankings.Tables("Students").Columns(J).ColumnName = Rankings.Tables("Students").Columns(J).Caption
        Next

        'STUDENT DETAILS LOADING START
        Dim Message As String
        Dim SubjectMessage As String = ""
        For Each myRow As DataRow In Rankings.Tables("Students").Rows
            ' Each student starts from a fresh copy of the template; a placeholder missing from
            ' the template leaves the text unchanged.
            Message = MessageTemplate
            Message = Message.Replace("<Exam Name>", myExamName)
            Message = Message.Replace("<Student Name>", myRow.Item("StudentName").ToString)
            Message = Message.Replace("<Admin No>", myRow.Item("AdminNo").ToString)
            SubjectMessage = ""
            ' Starts at index 4, one past the renaming loop, and runs to the end, so unrenamed
            ' trailing columns such as "Per(%)" also appear. For example, "Maths" holding 78 adds
            ' "Mat:78, ", and an empty cell adds "Mat:, ".
            For j As Integer = 4 To Rankings.Tables("Students").Columns.Count - 1
                If Rankings.Tables("Students").Columns(j).ColumnName.ToLower <> "mobile" Then
                    SubjectMessage += Rankings.Tables("Students").Columns(j).ColumnName.Substring(0, 3) & ":"
                    If myRow.Item(j).ToString = "" Then
                        SubjectMessage += ", "
                    Else
                        SubjectMessage += myRow.Item(j) & ", "
                    End If
                End If
            Next
            Message = Message.Replace("<Subjects>", SubjectMessage)

            Dim myMessageRow As DataRow = myMessagesData.NewRow
            myMessageRow("Message") = Message
            myMessageRow("admin_no1") = myRow("AdminNo")
            myMessageRow("StudentName") = myRow("StudentName")
            myMessageRow("Mobile") = myRow("Mobile")
            myMessagesData.Rows.Add(myMessageRow)
        Next

        ' Only the designer-defined grid columns are shown, not one per table column.
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myMessagesData
        FillReportColumnColor(StudentsDataGridView)

        TotalNoofMessagesLabel.Text = "Total No of Messages: " & myMessagesData.Rows.Count

        ' Phones on record; a single one is picked by itself.
        Phones = ComPortSettingsClass.GetCommPortData
        MobileComboBox.DataSource = Phones
        MobileComboBox.DisplayMember = "MobileNo"
        MobileComboBox.ValueMember = "CommPort"
        ' With no phones the form closes straight after loading; with exactly one, that phone is
        ' selected and the picker is hidden; with more, the user must choose.
        If Phones.Rows.Count = 0 Then
            MessageBox.Show("ComPort not available", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        ElseIf Phones.Rows.Count = 1 Then
            MobileComboBox.SelectedIndex = 0
            MobileComboBox.Visible = False
            MobileLabel.Visible = False
        End If
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        If MobileComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Mobile is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim mySelectedPort As String = MobileComboBox.SelectedValue
            Try
                ' Closes any port opened by an earlier click before opening a new one, so repeated
                ' clicks do not stack connections.
                If mySMSClass IsNot Nothing Then mySMSClass.Close()
                mySMSClass = New SMSClass(mySelectedPort, MobileType)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try

            'MESSAGE SENDING
            Dim myMobileSMSProperty As MobileSMS_Properties
            Dim FailedCount As Integer
            Dim MessageCount As Integer
            For Each dr As DataRow In myMessagesData.Rows
                ' Rows without a mobile number are skipped and count as neither sent nor failed,
                ' so the two totals can add up to less than the message count.
                If dr("Mobile").ToString <> "" Then
                    If SendSMS(dr) Then
                        MessageCount += 1
                        SentMessagesLabel.Text = "Sent: " & MessageCount
                        ' Lets the labels repaint while the loop runs, but it also lets other UI
                        ' events run between sends.
                        Application.DoEvents()
                        myMobileSMSProperty = New MobileSMS_Properties
                        myMobileSMSProperty.ReportName = "Progress Card"
                        myMobileSMSProperty.tDate = Date.Now
                        myMobileSMSProperty.MobileNo = dr.Item("Mobile")
                        myMobileSMSProperty.Message = dr.Item("Message")
                        ' Only messages that were sent are written to the SMS log.
                        MobileSMSClass.Insert(myMobileSMSProperty)
                    Else
                        FailedCount += 1
                        FailedLabel.Text = "Failed: " & FailedCount
                        Application.DoEvents()
                    End If
                End If
            Next
            MessageBox.Show("Completed", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Prefixes the message with SMSTitle and a colon. The row's status becomes "Sent" or whatever
    ''' text the phone returned. On an exception the status is left unchanged, an error box is
    ''' shown, and False is returned.
    ''' </summary>
    Private Function SendSMS(ByVal myRow As DataRow) As Boolean
        Try
            Dim myResult As String = mySMSClass.SendSMS(SMSTitle & ":" & myRow("Message"), myRow("Mobile"), SecPassword)
            If myResult = "Sent" Then
                myRow("status") = "Sent"
                Return True
            Else
                myRow("status") = myResult
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private Sub EditMessageCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMessageCheckBox.CheckedChanged
        If EditMessageCheckBox.Checked Then
            StudentsDataGridView.Columns("StudentName1").Visible = False
            ' The Message column is editable and bound to myMessagesData, so edits made here are the
            ' text that gets sent.
            StudentsDataGridView.Columns("Message").Visible = True
            ' A taller row lets the longer message text wrap onto two lines while editing.
            For I As Integer = 0 To StudentsDataGridView.Rows.Count - 1
                StudentsDataGridView.Rows(I).Height = 44 'double lines
            Next
        Else
            StudentsDataGridView.Columns("StudentName1").Visible = True
            StudentsDataGridView.Columns("Message").Visible = False
            For I As Integer = 0 To StudentsDataGridView.Rows.Count - 1
                StudentsDataGridView.Rows(I).Height = 22 'single lines
            Next
        End If
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' Closing the form triggers FormClosed, which releases the port.
        Me.Close()
    End Sub

    ' The phone's port is released with the screen.
    Private Sub ProgressCardSMSForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If mySMSClass IsNot Nothing Then mySMSClass.Close()
    End Sub

    Private Sub StudentsDataGridView_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles StudentsDataGridView.CellEnter
        ' Mirrors the current row's message into TextBox1 each time a cell gains focus.
        TextBox1.Text = StudentsDataGridView.CurrentRow.Cells("Message").Value.ToString
    End Sub
End Class
