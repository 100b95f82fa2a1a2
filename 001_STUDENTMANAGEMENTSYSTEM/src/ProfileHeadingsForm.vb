Public Class ProfileHeadingsForm
    ''' <summary>
    ''' Column definitions of the "Admissions" report, loaded in FillGrid; it feeds the heading
    ''' combo and is used to check that a stored heading is still one of its ColumnHead values.
    ''' </summary>
    Dim AdmissionsData As DataTable
    ''' <summary>
    ''' Builds one grid row per student column name, matching each to a heading from the saved
    ''' student-column mapping, or to a default admissions heading, then locks rows and cells that
    ''' must not change.
    ''' </summary>
    Sub FillGrid()
        Dim dt As New DataTable
        With dt.Columns
            .Add("id", GetType(Integer))
            .Add("colName", GetType(String))
            .Add("colNameHead", GetType(String))
            .Add("colHead", GetType(String))
            .Add("colWidth", GetType(Integer))
            .Add("colType", GetType(String))
            .Add("orderNo", GetType(Integer))
        End With
        Dim dr As DataRow
        Dim drs() As DataRow
        Dim ctr As Integer = 1
        AdmissionsData = Report_ColsClass.GetReportColumns("Admissions").Tables(0)
        ' Both DisplayMember and ValueMember are ColumnHead, so the cell value saved later is the
        ' heading text itself.
        colHeadCombo.DataSource = AdmissionsData
        colHeadCombo.DisplayMember = "ColumnHead"
        colHeadCombo.ValueMember = "ColumnHead"
        Dim studentColumnNames As List(Of MarksColumnNames_Properties) = MarksColumnNamesClass.GetStudentColumnNames()
        Dim studentColsData As DataTable = Students_ColsClass.GetStudentColsData()
        For Each item As MarksColumnNames_Properties In studentColumnNames
            dr = dt.NewRow

            'Get the label from the mapping table.
            drs = studentColsData.Select("colName='" & item.ColName & "'")
            dr("colName") = item.ColName
            dr("colNameHead") = item.ColHead
            If drs.Length > 0 Then
                dr("colHead") = drs(0).Item("colHead")
                dr("orderNo") = drs(0).Item("orderNo")
                ' A stored heading is kept only if it still matches an admissions ColumnHead;
                ' single quotes are doubled so the Select filter stays valid, and a heading with
                ' no match becomes DBNull so the combo shows it as unset.
                drs = AdmissionsData.Select("ColumnHead='" & drs(0).Item("colHead").ToString().Replace("'", "''") & "'")
                If drs.Length = 0 Then
                    dr("colHead") = DBNull.Value
                End If
            Else
                ' Unmapped AdminNo, StudentName and ClassId fall back to the admissions columns
                ' AdminNo, StudentName and Cls; each takes drs(0), so that admissions column must
                ' exist.
                If item.ColName = "AdminNo" Then
                    drs = AdmissionsData.Select("ColumnName='AdminNo'")
                    dr("colHead") = drs(0).Item("ColumnHead")
                ElseIf item.ColName = "StudentName" Then
                    drs = AdmissionsData.Select("ColumnName='StudentName'")
                    dr("colHead") = drs(0).Item("ColumnHead")
                ElseIf item.ColName = "ClassId" Then
                    drs = AdmissionsData.Select("ColumnName='Cls'")
                    dr("colHead") = drs(0).Item("ColumnHead")
                Else
                    ' Empty string, not DBNull, so the saved-data check below treats this cell as
                    ' filled and locks it too.
                    dr("colHead") = ""
                End If
                ' Unmapped names are ordered by their position in the list, e.g. the fourth name
                ' gets orderNo 4.
                dr("orderNo") = ctr
            End If
            dr("colWidth") = 100
            dr("colType") = "Text"
            dt.Rows.Add(dr)
            ctr += 1
        Next
        ProfileHeadingsDataGridView.AutoGenerateColumns = False
        ProfileHeadingsDataGridView.DataSource = dt
        Dim i As Integer
        ' The first three rows, in the order the name list returns them, are always read-only.
        For i = 0 To 2
            ProfileHeadingsDataGridView.Rows(i).ReadOnly = True
        Next
        Dim Saved As Boolean = StudentsClass.CheckDataExists()
        ' Once student data exists, any heading already set is locked so existing mappings cannot
        ' be changed; only DBNull headings remain editable.
        If Saved Then
            Dim j As Integer = 0
            For Each row As DataGridViewRow In ProfileHeadingsDataGridView.Rows
                If Not IsDBNull(row.Cells(2).Value) Then
                    row.Cells(2).ReadOnly = True
                End If
                If j = 0 Or j = 1 Or j = 2 Then
                    row.ReadOnly = True
                End If
                j += 1
            Next
        Else
            Dim j As Integer
            For j = 0 To 2
                ProfileHeadingsDataGridView.Rows(j).ReadOnly = True
            Next
        End If
        modCommon.FillReadOnlyColumnColor(ProfileHeadingsDataGridView)
    End Sub
    Private Sub ProfileHeadingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillGrid()
    End Sub
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim ItemAddedOrUpdated As Boolean = False
        Dim studentCol As Students_Cols_Properties
        Dim colHead As String
        Dim colName As String
        Dim orderNo As Integer
        Dim ctr As Integer = 1
        Cursor = Cursors.WaitCursor
        ' Inserts one record per row that has a non-empty heading, with the fixed width of 100 and
        ' type "Text" used by FillGrid.
        For Each row As DataGridViewRow In ProfileHeadingsDataGridView.Rows
            colName = row.Cells("colName").Value
            If Not IsDBNull(row.Cells("colHeadCombo").Value) Then
                colHead = row.Cells("colHeadCombo").Value
                orderNo = row.Cells("orderNo").Value
                If colHead <> "" Then
                    studentCol = New Students_Cols_Properties
                    studentCol.schoolCode = School_InfoClass.GetSchoolId
                    studentCol.colName = row.Cells("colName").Value
                    studentCol.colHead = colHead
                    studentCol.orderNo = orderNo
                    studentCol.colWidth = 100
                    studentCol.colType = "Text"
                    Students_ColsClass.Insert(studentCol)
                    ItemAddedOrUpdated = True
                    ' ctr counts inserted rows, so the label shows the running total.
                    SavedLabel.Text = "Saved: " & ctr.ToString
                    ctr += 1
                End If
            End If
        Next
        Cursor = Cursors.Default
        ' The message appears only if at least one row was inserted.
        If ItemAddedOrUpdated Then MessageBox.Show("Data Saved", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
