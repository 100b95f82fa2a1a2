''' <summary>
''' Lists local exam names beside the exams already on the server, so the user can upload missing
''' ones or delete uploaded ones. Load adds Id, Status and OrderNo columns to the shared
''' LocalExamsData table and marks each name found in the server data as Exported, with its server
''' Id. The export button then inserts only rows whose Status is still null. A click in the grid's
''' fourth column deletes the server record whose Id is in the row's first cell.
''' </summary>
Public Class ExamsExportForm
    Dim LocalExamsData As New DataTable
    Dim WebExamsData As New DataTable
    Dim FindRows() As DataRow
    Private Sub ExamsExportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalExamsData = ExamNamesClass.ExamNamesGroup
        WebExamsData = ExamsClass.GetExamsData
        LocalExamsData.Columns.Add("Id", GetType(Int32))
        LocalExamsData.Columns.Add("Status", GetType(String))
        LocalExamsData.Columns.Add("OrderNo", GetType(Integer))
        Dim OrderNo As Integer = 1
        For Each row As DataRow In LocalExamsData.Rows
            ' Single quotes are doubled so a name such as O'Neil stays a valid DataTable.Select
            ' literal; if the server has duplicate names, the first match's id is used.
            FindRows = WebExamsData.Select("examName='" & row.Item("examName").ToString().Replace("'", "''") & "'")
            If FindRows.Length > 0 Then
                row.Item("Id") = FindRows(0).Item("id")
                row.Item("Status") = "Exported"
            End If
            ' Every row is numbered from 1 in table order, matched or not, so the third local exam
            ' is sent with orderNo 3.
            row.Item("OrderNo") = OrderNo
            OrderNo += 1
        Next
        ClassDataGridView.AutoGenerateColumns = False
        ClassDataGridView.DataSource = LocalExamsData
        FillReadOnlyColumnColor(ClassDataGridView)
    End Sub

    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        Dim totalExport As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        For Each row As DataRow In LocalExamsData.Select("Status is null")
            Dim exam As New Exams_Properties
            exam.orderNo = Convert.ToInt32(row.Item("OrderNo"))
            exam.schoolCode = School_InfoClass.GetSchoolId
            exam.examName = row.Item("examName")
            ' The new server Id replaces any deleted one, so Delete reaches the new record.
            row.Item("Id") = ExamsClass.Insert(exam)
            ' A result of zero or less leaves Status null, so the row is offered again on the next
            ' export click.
            If row.Item("Id") > 0 Then
                row.Item("Status") = "Exported"
                totalExport += 1
            End If
        Next
        Me.Cursor = Cursors.Default
        If totalExport > 0 Then
            MessageBox.Show("Exams information exported", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ClassDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ClassDataGridView.CellContentClick
        If e.ColumnIndex = 3 Then
            ' An exam that was never matched on the server has no Id, so there is nothing to
            ' delete.
            If IsDBNull(ClassDataGridView.CurrentRow.Cells(0).Value) Then
                Return
            End If
            Dim examId As Integer = CType(ClassDataGridView.CurrentRow.Cells(0).Value, Integer)
            Dim ReturnResult As Integer = ExamsClass.Delete(examId)
            ' Only a return of 1 counts as deleted; any other value is reported as the exam still
            ' having data.
            If ReturnResult = 1 Then
                ClassDataGridView.CurrentRow.Cells(2).Value = DBNull.Value
                MessageBox.Show("Exam deleted", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Exam Data Exists", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
End Class
