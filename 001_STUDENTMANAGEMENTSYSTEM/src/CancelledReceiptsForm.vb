''' <summary>
''' Lists cancelled receipts for a date range. Clicking Show fetches a DataTable from
''' CancelledReceiptsClass for the two pickers' dates, keeps it in myReceipts, binds it to the grid
''' and then colours the grid's columns.
''' </summary>
Public Class CancelledReceiptsForm
    Dim myReceipts As DataTable

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        myReceipts = CancelledReceiptsClass.GetCancelledReceipts(Me.FromDateTimePicker.Value, ToDateTimePicker.Value)
        ' Set before binding, so the grid shows only the columns already defined on it instead of
        ' adding one for every field in the DataTable.
        DailyFeesDataGridView.AutoGenerateColumns = False
        DailyFeesDataGridView.DataSource = myReceipts
        FillReportColumnColor(DailyFeesDataGridView)
    End Sub

    Private Sub CancelledReceiptsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click

    End Sub

    Private Sub CancelledReceiptsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub DailyFeesDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DailyFeesDataGridView.CellContentClick

    End Sub
End Class
