''' <summary>
''' Lists the fee-receipt uploads for a chosen date, shows the receipts of one upload in a grid, and
''' deletes that upload on request. The date handler fills the time combo and selects the first
''' time, and both Load and Delete call it directly. View reads the selected time, loads its
''' receipts and builds a display table in the same way as the class fees view. It keeps the time in
''' ShownTime, which Delete uses.
''' </summary>
Public Class FeesViewForm
    ' The upload time whose rows the grid shows; Delete removes that upload.
    Dim ShownTime As String
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Also called directly with Nothing arguments, which is harmless because neither argument is
    ''' read.
    ''' </summary>
    Private Sub tDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDateTimePicker.ValueChanged
        Dim ttDate As DataTable = FeeReceiptsClass.GetReceiptUploads(tDateTimePicker.Value)
        ' The time column serves as both the displayed text and the value.
        tTimeComboBox.DataSource = ttDate
        tTimeComboBox.DisplayMember = "ttDate"
        tTimeComboBox.ValueMember = "ttDate"
        ' Picking the first time lets View run without a manual choice. When the date has no
        ' uploads the index stays at -1, and View reports it.
        If tTimeComboBox.Items.Count > 0 Then
            tTimeComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        Dim cols As List(Of FeeReceipts_Cols_Properties)
        If tTimeComboBox.SelectedIndex < 0 Then
            MessageLabel.Text = "Time is required"
            Exit Sub
        Else
            MessageLabel.Text = ""


        End If
        Me.Cursor = Cursors.WaitCursor
        ViewButton.Enabled = False
        Windows.Forms.Application.DoEvents()
        Dim dt As DataTable
        Dim dc As DataColumn
        Dim g As Graphics
        Dim drv As DataRowView
        cols = FeeReceipts_ColsClass.GetReceiptCols
        ' Because the combo is bound to a DataTable, SelectedItem is a DataRowView, and the time
        ' is read from its row.
        drv = tTimeComboBox.SelectedItem
        ' Kept so Delete removes the upload the grid shows.
        ShownTime = drv.Row("ttDate").ToString
        dt = FeeReceiptsClass.GetReceiptByTime(ShownTime)
        Dim tempFeeReceiptDataTable As New DataTable
        ' Only the listed receipt columns are copied, as strings, in list order. A column listed
        ' here but absent from the fetched table throws.
        For Each col As FeeReceipts_Cols_Properties In cols
            dc = New DataColumn(col.colName, GetType(String))
            dc.Caption = col.colHead
            tempFeeReceiptDataTable.Columns.Add(dc)
        Next
        For Each dr As DataRow In dt.Rows
            Dim tempDataRow As DataRow
            tempDataRow = tempFeeReceiptDataTable.NewRow
            For Each col As FeeReceipts_Cols_Properties In cols
                tempDataRow.Item(col.colName) = dr.Item(col.colName)
            Next
            tempFeeReceiptDataTable.Rows.Add(tempDataRow)
        Next
        Dim column As DataColumn

        ' Swaps name and caption so the grid headers show colHead. Each colHead must therefore be
        ' unique.
        For Each column In tempFeeReceiptDataTable.Columns
            Dim tempHead, tempName As String
            tempName = column.ColumnName
            tempHead = column.Caption
            column.Caption = tempName
            column.ColumnName = tempHead
        Next
        FeesDataGridView.DataSource = tempFeeReceiptDataTable
        ' Each header width is its measured text plus 25 pixels, so 40.6 becomes 41 + 25 = 66.
        g = Me.CreateGraphics
        For Each col As DataGridViewColumn In FeesDataGridView.Columns
            Dim s As System.Drawing.SizeF
            s = g.MeasureString(col.HeaderText, Me.Font)
            col.Width = Convert.ToInt32(s.Width) + 25
        Next
        g.Dispose()
        modCommon.FillReportColumnColor(FeesDataGridView)
        Me.Cursor = Cursors.Default
        ViewButton.Enabled = True
        Windows.Forms.Application.DoEvents()
        If FeesDataGridView.RowCount > 0 Then
            DeleteButton.Visible = True
        Else
            DeleteButton.Visible = False
            MessageLabel.Text = "No data found"
        End If

        Exit Sub
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If FeesDataGridView.RowCount > 0 Then
            If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                ' The shown upload, whatever the month and time lists hold now.
                If FeeReceiptsClass.Delete(School_InfoClass.GetSchoolId, ShownTime) > 0 Then
                    MessageLabel.Text = "Data deleted successfully"
                    DeleteButton.Visible = False
                    ' Reloads the times for the current date so the deleted upload drops out of
                    ' the list, then selects the first remaining time if any.
                    tDateTimePicker_ValueChanged(Nothing, Nothing)
                    FeesDataGridView.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub FeesViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the time list for the picker's starting date, because setting that value in the
        ' designer may not raise ValueChanged.
        tDateTimePicker_ValueChanged(Nothing, Nothing)
    End Sub
End Class
