' Fetches the absents for a picked date and academic year, shows them in a grid, and then uploads
' each row as an attendance record. View fills the myAbsents and myAbsentsDate fields that Export
' reads, so View must run first; Export does nothing until then. Export builds one record per row,
' counts the successful inserts, and clears the display only when at least one insert succeeds.
Imports System.Data
Public Class TodayAbsentsWebForm
    ''' <summary>
    ''' Holds the rows from the last View and is Nothing before the first one.
    ''' </summary>
    Dim myAbsents As DataTable
    ' The date whose absents View fetched; Export uploads them under it.
    Dim myAbsentsDate As Date
    Private Sub TodayAbsentsWebForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        myAbsentsDate = tDateTimePicker.Value.Date
        myAbsents = AttendanceClass.GetAbsentsforWeb(tDateTimePicker.Value, Mod_Main.acadamicyear)
        ' Turning this off keeps the grid to its designer columns rather than one column per table
        ' field.
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myAbsents
        NoofRecordsAttendanceLabel.Visible = True
        NoofRecordsAttendanceLabel.Text = "No of Records: " & myAbsents.Rows.Count
        FillReportColumnColor(Me.StudentsDataGridView)
    End Sub
    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        If myAbsents Is Nothing Then Exit Sub
        ' This starts at 1 because the label shows it before the increment, so the first success
        ' reads "Uploaded: 1".
        Dim uploadCount As Integer = 1
        Dim isUploaded As Boolean = False

        ' Every row of one export shares this single upload timestamp.
        Dim tnow As DateTime = DateTime.Now
        Me.Cursor = Cursors.WaitCursor

        For Each MRow As DataRow In myAbsents.Rows

            'GetAttendance Details
            Dim AP As New Attendance_Properties
            AP.AdminNo = MRow.Item("admin_no1")
            AP.AM = MRow.Item("AM")
            AP.PM = MRow.Item("PM")
            AP.schoolCode = School_InfoClass.GetSchoolId
            ' The date View fetched, whatever the picker shows now.
            AP.tDate = myAbsentsDate
            AP.ttDate = tnow

            ' Only a result above zero counts as uploaded; uploadCount counts successes, so it can
            ' trail the row count.
            Dim inserted As Boolean = AttendanceWebClass.Insert(AP) > 0
            If inserted = True Then
                isUploaded = True
                UploadedAttendanceLabel.Visible = True
                UploadedAttendanceLabel.Text = "Uploaded: " & uploadCount.ToString
                MessageLabel.Text = AP.AdminNo & " data uploaded."
                ' This lets the labels repaint while the loop still holds the UI thread.
                Application.DoEvents()
                uploadCount += 1
            End If


        Next
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        If isUploaded = True Then
            MessageBox.Show("Attendance data Exported", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            MessageLabel.Text = ""
            StudentsDataGridView.DataSource = Nothing
            UploadedAttendanceLabel.Visible = False
            NoofRecordsAttendanceLabel.Visible = False
        Else
            MessageBox.Show("Data already exists", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            MessageLabel.Text = ""
        End If


    End Sub
End Class
