''' <summary>
''' This form maps each fee-receipt column name to a display heading, with an order number and a
''' totals flag, and saves that mapping. On load it first builds the list of allowed headings and
''' then fills the grid, so GenerateFeeColumns must run before FillGrid: both the combo source and
''' the stale-heading check read FeeColumns. Each grid row takes its saved heading, order and totals
''' where a saved record exists, and defaults otherwise. Saving inserts one record per row whose
''' heading is set and non-empty.
''' </summary>
Public Class FeesHeadingsForm

    ''' <summary>
    ''' Allowed headings shared by the combo column and FillGrid's check; rebuilt from scratch on
    ''' each GenerateFeeColumns call.
    ''' </summary>
    Dim FeeColumns As New DataTable
    Private Sub GenerateFeeColumns()
        FeeColumns = New DataTable
        FeeColumns.Columns.Add("ColumnHead", GetType(String))
        Dim newrow As DataRow
        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Admin No"
        FeeColumns.Rows.Add(newrow)

        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Student Name"
        FeeColumns.Rows.Add(newrow)

        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Receipt No"
        FeeColumns.Rows.Add(newrow)

        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Receipt Date"
        FeeColumns.Rows.Add(newrow)
        ' Fee head names go between the fixed receipt fields and the trailing charge fields. With
        ' two fee heads, the list reads Admin No, Student Name, Receipt No, Receipt Date, both fee
        ' names, Transport, ExtraFee, Fine, Concession, Old Due, Amount.
        Dim dt As DataTable = FeeMasterClass.GetFeeHeads
        For Each dr As DataRow In dt.Rows
            newrow = FeeColumns.NewRow
            newrow("ColumnHead") = dr("feename")
            FeeColumns.Rows.Add(newrow)
        Next
        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Transport"
        FeeColumns.Rows.Add(newrow)
        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "ExtraFee"
        FeeColumns.Rows.Add(newrow)
        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Fine"
        FeeColumns.Rows.Add(newrow)

        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Concession"
        FeeColumns.Rows.Add(newrow)
        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Old Due"
        FeeColumns.Rows.Add(newrow)
        newrow = FeeColumns.NewRow
        newrow("ColumnHead") = "Amount"
        FeeColumns.Rows.Add(newrow)
    End Sub
    Private Sub FeesHeadingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GenerateFeeColumns()
        FillGrid()
    End Sub
    Sub FillGrid()
        ' Column names here must match the grid's bound columns, since AutoGenerateColumns is
        ' turned off below.
        Dim datatable As New DataTable
        datatable.Columns.Add("id", GetType(Integer))
        datatable.Columns.Add("colName", GetType(String))
        datatable.Columns.Add("colNameHead", GetType(String))
        datatable.Columns.Add("colHead", GetType(String))
        datatable.Columns.Add("colWidth", GetType(Integer))
        datatable.Columns.Add("colType", GetType(String))
        datatable.Columns.Add("orderNo", GetType(Integer))
        datatable.Columns.Add("totals", GetType(String))

        Dim newrow As DataRow
        Dim order As Integer = 1
        colHeadCombo.DataSource = FeeColumns
        colHeadCombo.DisplayMember = "ColumnHead"
        colHeadCombo.ValueMember = "ColumnHead"

        Dim colNames As List(Of MarksColumnNames_Properties) = MarksColumnNamesClass.GetFeeReceiptsColumnNames
        Dim dt As DataTable = FeeReceipts_ColsClass.GetReceiptColsData
        For Each r As MarksColumnNames_Properties In colNames
            newrow = datatable.NewRow
            ' Finds the saved record for this column; only the first match is used.
            Dim drs() As DataRow = dt.Select("colName='" & r.ColName & "'")
            newrow("colName") = r.ColName
            newrow("colNameHead") = r.ColHead
            If drs.Length > 0 Then
                newrow("colHead") = drs(0)("colHead")
                newrow("orderNo") = drs(0)("orderNo")
                newrow("totals") = drs(0)("totals")

                ' Quotes in the saved heading are doubled so the Select filter parses. A saved
                ' heading missing from FeeColumns, such as a fee head no longer returned, becomes
                ' DBNull so the row shows no heading.
                drs = FeeColumns.Select("ColumnHead='" & drs(0)("colHead").ToString.Replace("'", "''") & "'")
                If drs.Length = 0 Then
                    newrow("colHead") = DBNull.Value
                End If
            Else
                ' Without a saved record, only AdminNo and StudentName get a default heading.
                ' Other columns get an empty string, which SaveButton_Click skips.
                If (r.ColName = "AdminNo") Then
                    newrow("colHead") = "Admin No"
                ElseIf (r.ColName = "StudentName") Then
                    newrow("colHead") = "Student Name"
                Else
                    newrow("colHead") = ""
                End If
                ' order counts every column position, not only unsaved ones. An unsaved fourth
                ' column therefore gets orderNo 4 even if earlier columns were saved.
                newrow("orderNo") = order
                newrow("totals") = "N"

            End If
            newrow("colWidth") = 100
            newrow("colType") = "Text"

            datatable.Rows.Add(newrow)
            order += 1
        Next
        FeeHeadingsDataGridView.AutoGenerateColumns = False
        FeeHeadingsDataGridView.DataSource = datatable
        Dim i As Integer = 0
        ' The first two grid rows are locked whether or not saved data exists.
        Do Until i > 1
            FeeHeadingsDataGridView.Rows(i).ReadOnly = True
            i += 1
        Loop
        Dim dExists As Boolean = FeeReceipts_ColsClass.CheckDataExists
        If dExists = True Then
            Dim cnt As Integer = 0
            For Each row As DataGridViewRow In FeeHeadingsDataGridView.Rows
                ' When saved data exists, any row with a heading has its third cell locked. Only
                ' rows whose heading was cleared or never saved stay editable there.
                If Not IsDBNull(row.Cells(2).Value) Then
                    row.Cells(2).ReadOnly = True
                End If
                If cnt = 0 Or cnt = 1 Then
                    row.ReadOnly = True
                End If
                cnt += 1
            Next
        Else
            Dim cnt As Integer = 0
            Do Until cnt > 1
                FeeHeadingsDataGridView.Rows(cnt).ReadOnly = True
                cnt += 1
            Loop

        End If
        ' Runs after all ReadOnly flags are set, so the colouring reflects the final locks.
        modCommon.FillReadOnlyColumnColor(FeeHeadingsDataGridView)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim saved As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Dim order As Integer = 1
        For Each row As DataGridViewRow In FeeHeadingsDataGridView.Rows
            Dim colName As String = row.Cells("colName").Value
            ' Rows with no heading are skipped, and rows with an empty heading are skipped below.
            If Not IsDBNull(row.Cells("colHeadCombo").Value) Then

                Dim colHead As String = row.Cells("colHeadCombo").Value
                Dim orderNo As Integer = row.Cells("orderNo").Value
                If (colHead <> "") Then
                    Dim FeeReceipts_Cols As New FeeReceipts_Cols_Properties
                    ' The school id is fetched again for each inserted row.
                    FeeReceipts_Cols.schoolCode = School_InfoClass.GetSchoolId
                    FeeReceipts_Cols.colName = row.Cells("colName").Value
                    FeeReceipts_Cols.colHead = colHead
                    FeeReceipts_Cols.orderNo = orderNo
                    FeeReceipts_Cols.colWidth = 100
                    FeeReceipts_Cols.colType = "Text"
                    FeeReceipts_Cols.totals = row.Cells("totals").Value
                    FeeReceipts_ColsClass.Insert(FeeReceipts_Cols)
                    saved = True
                    ' order here counts inserted rows for the label only; the stored orderNo comes
                    ' from the grid.
                    SavedLabel.Text = "Saved: " & order.ToString
                    order = order + 1
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        ' The message appears only if at least one row was inserted.
        If Not saved = False Then
            MessageBox.Show("Data Saved", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
