''' <summary>
''' Loads the fee payments for a chosen date, reshapes them to the configured receipt headings, and
''' uploads each row as a receipt record. ShowButton_Click fills the shared myDailyFees table. It
''' drops the 'Totals:' row and renames columns, then keeps only the columns that match a heading,
''' captioning each with that heading's colName and putting them in heading order.
''' ExportButton_Click relies on that table already being filled: it copies it, maps each row's
''' cells onto a receipt by caption, inserts it, and counts successes in UploadsNo.
''' </summary>
Public Class FeesExportForm
    ''' <summary>
    ''' Filled by ShowButton_Click and read by ExportButton_Click; it is Nothing until Show has run.
    ''' </summary>
    Dim myDailyFees As DataTable

    Private Sub FeesExportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        myDailyFees = Fee_TransactionClass.GetDailyPaidListByDate(tDateTimePicker.Value, acadamicyear, ProgressBar1)

        ' Only the first 'Totals:' row is deleted. AcceptChanges takes it out of Rows, so the
        ' export loop never reads a Deleted row, which would throw.
        Dim allrows As DataRow() = myDailyFees.Select("StudentName='Totals:'")

        If allrows.Length > 0 Then
            allrows(0).Delete()
            myDailyFees.AcceptChanges()
        End If

        ' Renaming comes before matching, so colHead values must use these spaced names, such as
        ' "Admin No".
        myDailyFees.Columns("Due").ColumnName = "Old Due"
        myDailyFees.Columns("AdminNo").ColumnName = "Admin No"
        myDailyFees.Columns("StudentName").ColumnName = "Student Name"
        myDailyFees.Columns("ReceiptNo").ColumnName = "Receipt No"
        myDailyFees.Columns("ReceiptDate").ColumnName = "Receipt Date"

        Dim myRcols As List(Of FeeReceipts_Cols_Properties) = FeeReceipts_ColsClass.GetReceiptCols

        Dim removeColumnsNames As String = ""
        ' Unmatched names are only collected here, because removing from Columns inside this For
        ' Each would break the enumeration.
        For Each myCol As DataColumn In myDailyFees.Columns
            Dim found As Boolean = False
            For Each myRCol As FeeReceipts_Cols_Properties In myRcols
                If myCol.ColumnName = myRCol.colHead Then
                    ' The caption carries colName to the export. For example, heading "Receipt No"
                    ' with colName "col3" sends that column to the receipt's col3.
                    myCol.Caption = myRCol.colName
                    found = True
                End If
            Next
            If Not found Then
                removeColumnsNames &= myCol.ColumnName & ","
            End If

        Next

        If removeColumnsNames.Length > 0 Then
            ' Drops the trailing comma, so "Class,Section," becomes "Class,Section". When nothing
            ' was collected, Split yields one empty item, which the check below skips.
            removeColumnsNames = removeColumnsNames.Substring(0, removeColumnsNames.Length - 1)
        End If

        For Each colName As String In removeColumnsNames.Split(","c)
            If colName <> "" Then
                myDailyFees.Columns.Remove(colName)
            End If
        Next

        myDailyFees.AcceptChanges()

        Dim ordinal As Integer = 0
        ' The outer loop over headings sets the order, and a heading with no matching column takes
        ' no position.
        For Each myRCol As FeeReceipts_Cols_Properties In myRcols
            For Each myCol As DataColumn In myDailyFees.Columns
                If myCol.ColumnName = myRCol.colHead Then
                    ' The headings come by orderNo, so each column found takes the next place.
                    myCol.SetOrdinal(ordinal)
                    ordinal += 1
                    Exit For
                End If
            Next
        Next

        If myDailyFees.Rows.Count > 0 Then
            ExportButton.Visible = True
        Else
            ExportButton.Visible = False
        End If

        FeesDataGridView.DataSource = myDailyFees

        FillReportColumnColor(FeesDataGridView)
    End Sub

    Dim UploadsNo As Integer = 0

    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click

        UploadsNo = 1

        ' Works on a copy, so the table bound to the grid is left untouched during the upload.
        Dim myCopy As DataTable = myDailyFees.Copy
        Dim classDataTable As DataTable = Class_InfoClass.GetClassInfoData()


        Dim UploadSuccess As Boolean = False

        Me.ExportButton.Enabled = False

        Me.Cursor = Cursors.WaitCursor
        ' Lets the disabled button and wait cursor paint before the long loop blocks the UI.
        Windows.Forms.Application.DoEvents()

        ' Taken once, so every receipt in one export shares the same tDate.
        Dim ExportDateTime As Date = Date.Now
        For Each myRow As DataRow In myCopy.Rows


            Dim myReceipt As New FeeReceipts_Properties()
            myReceipt.schoolCode = School_InfoClass.GetSchoolId
            myReceipt.tDate = ExportDateTime
            For Each myColumn As DataColumn In myCopy.Columns


                ' Dispatches on Caption, which Show set to colName. A column whose caption is none
                ' of these is skipped, so the admin number is read only if its heading's colName
                ' is exactly "AdminNo".
                If myColumn.Caption = "AdminNo" Then
                    myReceipt.AdminNo = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col1" Then
                    myReceipt.col1 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col2" Then
                    myReceipt.col2 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col3" Then
                    myReceipt.col3 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col4" Then
                    myReceipt.col4 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col5" Then
                    myReceipt.col5 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col6" Then
                    myReceipt.col6 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col7" Then
                    myReceipt.col7 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col8" Then
                    myReceipt.col8 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col9" Then
                    myReceipt.col9 = myRow(myColumn.ColumnName).ToString
                ElseIf myColumn.Caption = "col10" Then
                    myReceipt.col10 = myRow(myColumn.ColumnName).ToString
                End If


            Next

            ' A row counts as uploaded only when Insert returns a positive value; other rows are
            ' passed over without a message.
            If FeeReceiptsClass.Insert(myReceipt) > 0 Then
                UploadSuccess = True
                UploadedLabel.Visible = True
                UploadedLabel.Text = "Uploaded: " & UploadsNo.ToString
                MessageLabel.Text = myReceipt.AdminNo & " data uploaded."
                Windows.Forms.Application.DoEvents()
                UploadsNo += 1
            End If
        Next


        Me.ExportButton.Enabled = True
        Me.Cursor = Cursors.Default
        Windows.Forms.Application.DoEvents()

        ' One successful insert is enough to report success and clear the grid. "Data already
        ' exists" appears only when no insert returned a positive value.
        If UploadSuccess Then
            MessageLabel.Text = "Fees Data Exported"
            Me.ExportButton.Visible = False
            Me.FeesDataGridView.DataSource = Nothing
        Else
            MessageLabel.Text = "Data already exists"
        End If

        UploadedLabel.Visible = False
        UploadsNo = 0
    End Sub
End Class
