''' <summary>
''' Shows one caller-supplied DataTable of fee, paid or concession rows in a three-column grid.
''' TableType and TableData must be set before the form loads. Source columns are renamed to
''' Particulars, tDate and Amount to match the grid's designer columns, then headings are set per
''' type. Any TableType other than "Fees" or "Paid" gets the concession layout.
''' </summary>
Public Class FeeConcessionDetailsForm
    Public TableType As String
    Public TableData As DataTable

    Private Sub FeeConcessionDetailsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If TableType = "Fees" Then
            TableData.Columns("feename").ColumnName = "Particulars"
            TableData.Columns("duedt").ColumnName = "tDate"
            TableData.Columns("amt").ColumnName = "Amount"
        ElseIf TableType = "Paid" Then
            TableData.Columns("ReceiptNo").ColumnName = "Particulars"
            ' These columns already have their target names, so these two assignments change
            ' nothing.
            TableData.Columns("tDate").ColumnName = "tDate"
            TableData.Columns("Amount").ColumnName = "Amount"
        Else
            TableData.Columns("receiptNo").ColumnName = "Particulars"
            ' The existing tDate is dropped first because renaming recDate to an existing column
            ' name would raise a duplicate-name error.
            TableData.Columns.Remove("tDate")
            TableData.Columns("recDate").ColumnName = "tDate"
            TableData.Columns("concessionAmount").ColumnName = "Amount"
        End If

        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = TableData
        FillReportColumnColor(DataGridView1)
        ' Headings are set after binding.
        If TableType = "Fees" Then
            Particulars.HeaderText = "Fee Name"
            tDate.HeaderText = "Due Date"
            Amount.HeaderText = "Amount"
        ElseIf TableType = "Paid" Then
            Particulars.HeaderText = "Receipt No"
            tDate.HeaderText = "Receipt Date"
            Amount.HeaderText = "Amount"
        Else
            Particulars.HeaderText = "Receipt No"
            tDate.HeaderText = "Receipt Date"
            Amount.HeaderText = "Amount"
        End If
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
    End Sub
End Class
