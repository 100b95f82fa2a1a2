' Lets the user pick a class and assign a marks heading to each marks field for it, then stores
' those assignments. Load fills the class combo and class list, then calls FillGrid, and FillGrid
' runs again whenever the user commits a new class. FillGrid rebuilds the shared MarksCols table
' through GenerateMarksColumns and binds it as the choice list of the heading combo column. It
' then builds one grid row per field, taking heading and order from a saved record when one
' matches by colName and from defaults otherwise. SaveButton_Click walks the grid and hands every
' row with a non-empty heading to Marks_ColsClass.Insert2 under the selected class id.
Imports System.Data.SqlClient
Imports SMS_ClassLibrary

Public Class MarksHeadingsForm
    ''' <summary>
    ''' Allowed heading values for the combo column; replaced on every FillGrid call, so the choices
    ''' follow the selected class.
    ''' </summary>
    Dim MarksCols As DataTable


    Private Sub FillGrid()

        ' AutoGenerateColumns is turned off below, so only designer columns bound to these names
        ' show this data.
        Dim marksHeadData As DataTable = New DataTable
        marksHeadData.Columns.Add("id", GetType(Integer))
        marksHeadData.Columns.Add("colName", GetType(String))
        marksHeadData.Columns.Add("colNameHead", GetType(String))
        marksHeadData.Columns.Add("colHead", GetType(String))
        marksHeadData.Columns.Add("colWidth", GetType(Integer))
        marksHeadData.Columns.Add("colType", GetType(String))
        marksHeadData.Columns.Add("orderNo", GetType(Integer))


        ' The heading list is built from ClassComboBox.Text (class name), while the saved data
        ' below is looked up by SelectedValue (class id).
        GenerateMarksColumns()
        colHeadCombo.DataSource = MarksCols
        colHeadCombo.DisplayMember = "ColumnHead"
        colHeadCombo.ValueMember = "ColumnHead"

        ' Position in the field list, starting at 1, used only for fields with no saved record; a
        ' third field with no match gets orderNo 3 whatever the saved rows hold.
        Dim orderNo As Integer = 1
        Dim row As DataRow

        Dim marksColumnNames As System.Collections.Generic.List(Of MarksColumnNames_Properties) = MarksColumnNamesClass.GetColumnNames()
        Dim marksColsTable As DataTable = Marks_ColsClass.GetMarksColsData(Convert.ToInt32(ClassComboBox.SelectedValue))
        Dim rows As DataRow()
        For Each marksColumnName As MarksColumnNames_Properties In marksColumnNames
            row = marksHeadData.NewRow
            row("colName") = marksColumnName.ColName
            row("colNameHead") = marksColumnName.ColHead

            ' Only the first saved record with this colName is used.
            rows = marksColsTable.Select("colName='" & marksColumnName.ColName & "'")
            If rows.Length > 0 Then
                row("colHead") = rows(0).Item("colHead")
                row("orderNo") = rows(0).Item("orderNo")
            Else
                ' These defaults equal the first two entries GenerateMarksColumns adds, so they are
                ' valid combo values.
                If marksColumnName.ColName = "AdminNo" Then
                    row("colHead") = "Admin No"
                ElseIf marksColumnName.ColName = "StudentName" Then
                    row("colHead") = "Student Name"
                Else
                    row("colHead") = ""
                End If
                row("orderNo") = orderNo
            End If

            ' Width and type are always these constants here, and Save writes the same ones.
            row("colWidth") = 100
            row("colType") = "Text"
            marksHeadData.Rows.Add(row)

            orderNo += 1
        Next

        ProfileHeadingsDataGridView.AutoGenerateColumns = False
        ProfileHeadingsDataGridView.DataSource = marksHeadData

        ' With saved data, already-saved headings lock, and the first two rows lock whole whatever
        ' fields they hold.
        Dim dataExists As Boolean = Marks_ColsClass.CheckDataExists(Convert.ToInt32(ClassComboBox.SelectedValue))
        If dataExists = True Then
            Dim i As Integer = 0
            For Each row1 As DataGridViewRow In ProfileHeadingsDataGridView.Rows
                ' Cells(2) is colHeadCombo by the designer's column order; reordering the grid
                ' columns changes which cell is locked. A field with no saved heading holds "" and
                ' stays open.
                If Not IsDBNull(row1.Cells(2).Value) AndAlso row1.Cells(2).Value <> "" Then
                    row1.Cells(2).ReadOnly = True

                End If
                If i = 0 Or i = 1 Then
                    row1.ReadOnly = True
                End If
                i += 1
            Next
        Else

            ' With no saved data only the first two rows lock; a field list shorter than two would
            ' put Rows(i) out of range.
            For i As Integer = 0 To 1
                ProfileHeadingsDataGridView.Rows(i).ReadOnly = True
            Next
        End If


        FillReadOnlyColumnColor(ProfileHeadingsDataGridView)

    End Sub

    Private Sub MarksHeadingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        ' SelectedValue is the class id used for loading and saving headings.
        ClassComboBox.DataSource = Class_InfoClass.GetClassInfoData()
        ClassComboBox.DisplayMember = "className"
        ClassComboBox.ValueMember = "id"


        Dim items As System.Collections.Generic.List(Of Class_Info_Properties)
        items = Class_InfoClass.GetClassInfoWithoutMarks()
        Dim Item As Class_Info_Properties
        Dim ListItemToAdd As ListViewItem
        For Each Item In items
            ' The class name is the item text and its id goes in the second column.
            ListItemToAdd = ClassListView.Items.Add(Item.className)
            ListItemToAdd.SubItems.Add(Item.id)
        Next

        ' Needed here because SelectionChangeCommitted fires only on a user's choice, not when
        ' DataSource is set in code.
        FillGrid()
    End Sub

    ''' <summary>
    ''' Order is fixed: two identity headings, each subject's ShortName, then five summary headings,
    ''' so a class with 3 subjects yields 10 choices.
    ''' </summary>
    Private Sub GenerateMarksColumns()
        MarksCols = New DataTable()
        MarksCols.Columns.Add("ColumnHead", GetType(String))

        Dim row As DataRow
        row = MarksCols.NewRow
        row("ColumnHead") = "Admin No"
        MarksCols.Rows.Add(row)
        row = MarksCols.NewRow
        row("ColumnHead") = "Student Name"
        MarksCols.Rows.Add(row)

        Dim classSubjectTable As DataTable = SubjectListClass.GetSubjectsOnlyClass(ClassComboBox.Text)
        For Each subjectRow As DataRow In classSubjectTable.Rows
            row = MarksCols.NewRow
            row("ColumnHead") = subjectRow("ShortName")
            MarksCols.Rows.Add(row)
        Next

        row = MarksCols.NewRow
        row("ColumnHead") = "Total"
        MarksCols.Rows.Add(row)
        row = MarksCols.NewRow
        row("ColumnHead") = "Per"
        MarksCols.Rows.Add(row)
        row = MarksCols.NewRow
        row("ColumnHead") = "Grade"
        MarksCols.Rows.Add(row)
        row = MarksCols.NewRow
        row("ColumnHead") = "SecRank"
        MarksCols.Rows.Add(row)
        row = MarksCols.NewRow
        row("ColumnHead") = "ClsRank"
        MarksCols.Rows.Add(row)
    End Sub

    Private Sub ClassComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassComboBox.SelectionChangeCommitted
        FillGrid()
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim saved As Boolean = False
        ' Numbers the rows sent so far; the label ends on the total, e.g. "Saved: 5" when 5 of 12
        ' rows have headings.
        Dim count As Integer = 1

        Cursor = Cursors.WaitCursor
        For Each row As DataGridViewRow In ProfileHeadingsDataGridView.Rows
            Dim colName As String = CStr(row.Cells("colName").Value)

            ' CStr on DBNull would throw, so null cells are skipped first; empty headings are
            ' skipped next.
            If Not IsDBNull(row.Cells("colHeadCombo").Value) Then

                Dim colHead As String = CStr(row.Cells("colHeadCombo").Value)
                Dim orderNumber As Integer = CInt(row.Cells("orderNo").Value)
                If colHead <> "" Then
                    Dim p As New Marks_Cols_Properties
                    p.schoolCode = School_InfoClass.GetSchoolId

                    p.colName = CStr(row.Cells("colName").Value)
                    p.colHead = colHead
                    p.orderNo = orderNumber
                    p.colWidth = 100
                    p.colType = "Text"
                    p.classId = Convert.ToInt32(ClassComboBox.SelectedValue)
                    ' Every row with a heading is sent, including locked rows loaded from saved
                    ' data.
                    Marks_ColsClass.Insert2(p)
                    saved = True

                    SavedLabel.Text = "Saved: " & count.ToString
                    count += 1

                End If


            End If
        Next
        Cursor = Cursors.Default
        ' The message appears only if at least one row was sent; with no headings chosen the click
        ' ends silently.
        If saved = True Then
            MessageBox.Show("Data Saved", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
