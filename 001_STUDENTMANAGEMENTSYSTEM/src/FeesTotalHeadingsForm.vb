''' <summary>
''' Lets the user assign a heading to each fees report column and store the result. On load,
''' GenerateFeeColumns builds the list of selectable headings: fixed entries placed around the fee
''' heads from FeeMasterClass. FillGrid then binds that list to the grid's heading combo and adds
''' one row per fees column name, filling in any stored heading, order and totals. SaveButton_Click
''' walks the grid and inserts one record for each row that has a heading. GenerateFeeColumns must
''' run before FillGrid, because FillGrid uses FeeColumns both as the combo source and to check
''' stored headings.
''' </summary>
Public Class FeesTotalHeadingsForm
    Private FeeColumns As New DataTable

    Private Sub GenerateFeeColumns()
        FeeColumns = New DataTable
        FeeColumns.Columns.Add("ColumnHead", GetType(String))

        Dim nr As DataRow = FeeColumns.NewRow
        nr("ColumnHead") = "Admin No"
        FeeColumns.Rows.Add(nr)

        nr = FeeColumns.NewRow
        nr("ColumnHead") = "Student Name"
        FeeColumns.Rows.Add(nr)

        ' Fee head names are inserted between "Student Name" and "Transport", in the order
        ' GetFeeHeads returns them.
        Dim FeeHeads As DataTable = FeeMasterClass.GetFeeHeads

        For Each fr As DataRow In FeeHeads.Rows
            nr = FeeColumns.NewRow
            nr("ColumnHead") = fr("feename")
            FeeColumns.Rows.Add(nr)
        Next

        nr = FeeColumns.NewRow
        nr("ColumnHead") = "Transport"
        FeeColumns.Rows.Add(nr)

        nr = FeeColumns.NewRow
        nr("ColumnHead") = "ExtraFee"
        FeeColumns.Rows.Add(nr)

        nr = FeeColumns.NewRow
        nr("ColumnHead") = "Total Fees"
        FeeColumns.Rows.Add(nr)

    End Sub

    Private Sub FeesTotalHeadingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GenerateFeeColumns()
        FillGrid()
    End Sub

    Public Sub FillGrid()
        Dim FeeCols As New DataTable
        FeeCols.Columns.Add("id", GetType(Integer))
        FeeCols.Columns.Add("colName", GetType(String))
        FeeCols.Columns.Add("colNameHead", GetType(String))
        FeeCols.Columns.Add("colHead", GetType(String))
        FeeCols.Columns.Add("colWidth", GetType(Integer))
        FeeCols.Columns.Add("colType", GetType(String))
        FeeCols.Columns.Add("orderNo", GetType(Integer))
        FeeCols.Columns.Add("totals", GetType(String))

        ' i is the 1-based position in cols and grows for every column, stored or not, so the
        ' third column with no stored row gets orderNo 3.
        Dim i As Integer = 1
        colHeadCombo.DataSource = FeeColumns
        colHeadCombo.DisplayMember = "ColumnHead"
        colHeadCombo.ValueMember = "ColumnHead"

        Dim cols As List(Of MarksColumnNames_Properties) = MarksColumnNamesClass.GetFeesColumnNames
        Dim colsData As DataTable = Fees_ColsClass.GetFeesColsData

        For Each c As MarksColumnNames_Properties In cols
            Dim fc As DataRow = FeeCols.NewRow
            ' Doubling single quotes keeps a column name containing an apostrophe from breaking
            ' the Select filter expression.
            Dim dr() As DataRow = colsData.Select("colName='" & Replace(c.ColName, "'", "''") & "'")

            fc("colName") = c.ColName
            fc("colNameHead") = c.ColHead

            If dr.Length > 0 Then
                fc("colHead") = dr(0).Item("colHead")
                fc("orderNo") = dr(0).Item("orderNo")
                fc("totals") = dr(0)("totals")
                ' If the stored heading is no longer among the offered headings, colHead becomes
                ' DBNull so the combo holds no value outside its list; the stored orderNo and
                ' totals are kept.
                dr = FeeColumns.Select("ColumnHead='" & dr(0)("colHead").ToString().Replace("'", "''") & "'")
                If dr.Length = 0 Then fc("colHead") = DBNull.Value
            Else
                ' Without a stored row, AdminNo and StudentName get headings that match the fixed
                ' combo entries, other columns get an empty heading, and totals defaults to "N".
                If c.ColName = "AdminNo" Then
                    fc("colHead") = "Admin No"
                ElseIf c.ColName = "StudentName" Then
                    fc("colHead") = "Student Name"
                Else
                    fc("colHead") = ""
                End If
                fc("orderNo") = i
                fc("totals") = "N"
            End If
            fc("colWidth") = 100
            fc("colType") = "Text"

            FeeCols.Rows.Add(fc)
            i += 1
        Next

        FeeHeadingsDataGridView.AutoGenerateColumns = False
        FeeHeadingsDataGridView.DataSource = FeeCols

        ' The first two rows are locked, so cols must yield at least two columns or indexing fails
        ' here.
        For r As Integer = 0 To 1
            FeeHeadingsDataGridView.Rows(r).ReadOnly = True
        Next

        Dim dExists As Boolean = Fees_ColsClass.CheckDataExists
        If dExists Then
            Dim r As Integer = 0
            For Each dgvr As DataGridViewRow In FeeHeadingsDataGridView.Rows
                ' Once stored data exists, any row that already has a heading is locked in the
                ' heading cell (index 2), so only unassigned rows stay editable.
                If Not IsDBNull(dgvr.Cells(2).Value) Then dgvr.Cells(2).ReadOnly = True
                If r = 0 Or r = 1 Then dgvr.ReadOnly = True
                r = r + 1
            Next
        Else
            For r As Integer = 0 To 1
                FeeHeadingsDataGridView.Rows(r).ReadOnly = True
            Next
        End If

        modCommon.FillReadOnlyColumnColor(FeeHeadingsDataGridView)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        Dim saved As Boolean = False
        Dim colHead, colName As String
        Dim i As Integer = 1
        Dim orderNo As Integer

        Me.Cursor = Cursors.WaitCursor
        For Each dr As DataGridViewRow In FeeHeadingsDataGridView.Rows
            colName = dr.Cells("colName").Value
            ' Rows whose heading is DBNull or empty are skipped and never inserted.
            If Not IsDBNull(dr.Cells("colHeadCombo").Value) Then
                colHead = dr.Cells("colHeadCombo").Value
                orderNo = dr.Cells("orderNo").Value
                If colHead <> "" Then
                    Dim feesCol As New Fees_Cols_Properties
                    feesCol.schoolCode = School_InfoClass.GetSchoolId
                    feesCol.colName = dr.Cells("colName").Value
                    feesCol.colHead = colHead
                    feesCol.orderNo = orderNo
                    feesCol.colWidth = 100
                    feesCol.colType = "Text"
                    feesCol.totals = dr.Cells("totals").Value
                    Fees_ColsClass.Insert(feesCol)
                    saved = True
                    ' i counts only the rows actually inserted, and the label shows the running
                    ' count.
                    SavedLabel.Text = "Saved: " & i.ToString
                    i += 1
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        ' The confirmation appears only if at least one row was inserted.
        If saved = True Then MessageBox.Show("Data Saved", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
