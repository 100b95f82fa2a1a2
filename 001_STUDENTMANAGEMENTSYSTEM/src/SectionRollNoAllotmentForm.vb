''' <summary>
''' Loads the students of one class and academic year into a grid so the user can set each student's
''' section or, for one chosen section, give out roll numbers, then save and print the result.
''' ShowButton_Click is the single loader: the class and section combos and both mode radio buttons
''' call it. It fills myStudents and binds the grid to that table, so cell edits, ApplyButton
''' numbering and SaveButton all act on the same DataTable. Section mode loads the whole class with
''' the roll column hidden, while roll-number mode needs a section and shows the column. Printing
''' works on a copy of the table and produces either a text report or a PDF.
''' </summary>
Public Class SectionRollNoAllotmentForm
    Private myStudents As DataTable
    Private Sub SectionRollNoAllotmentForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Items_Add_Query("select cls from cls", ClassComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select SEC from SEC", SectionComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        Items_Add_Query("select ACADEMIC from ACADEMIC", AcademicYearComboBox, 0, ControlNameAddEnum.ComboBox, 1)
        ' sec shows and stores the same SEC value, so a student's section is kept as the section
        ' text itself.
        sec.DataSource = SectionClass.GetSections()
        sec.DisplayMember = "SEC"
        sec.ValueMember = "SEC"
        AcademicYearComboBox.Text = acadamicyear
        ' Setting the index in code does not raise SelectionChangeCommitted, so nothing is sorted
        ' here; ShowButton_Click applies the sort after each roll-number load.
        SortComboBox.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Has no Handles clause; the combo and radio handlers call it with Nothing arguments. Each
    ''' call builds a new myStudents from the database, so any edits not yet saved are dropped on
    ''' reload.
    ''' </summary>
    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ClassComboBox.Text = String.Empty Then
            Exit Sub
        End If
        If SectionRadioButton.Checked Then
            ' Section mode passes an empty section to get the whole class and hides the roll
            ' number column.
            myStudents = StudentAdminClass.GetStudentsByAcademicYear(AcademicYearComboBox.Text, ClassComboBox.Text, "")
            StudentsDataGridView.Columns("rollNo").Visible = False
        Else
            ' Roll-number mode cannot load without a section, so the grid is emptied, but
            ' myStudents still holds the previous table.
            If SectionComboBox.Text = String.Empty Then
                StudentsDataGridView.DataSource = Nothing
                Exit Sub
            End If
            myStudents = StudentAdminClass.GetStudentsByAcademicYear(AcademicYearComboBox.Text, ClassComboBox.Text, SectionComboBox.Text)
            StudentsDataGridView.Columns("rollNo").Visible = True
        End If
        ' This must be set before DataSource so only the designer's columns appear; they must
        ' match columns in the returned table such as rollNo, admin_no1, StudentName and gender.
        StudentsDataGridView.AutoGenerateColumns = False
        StudentsDataGridView.DataSource = myStudents
        FillReadOnlyColumnColor(StudentsDataGridView)
        ' Re-sorting by the chosen key makes the visible order match the order ApplyButton numbers
        ' in.
        If RollNoRadioButton.Checked Then
            SortComboBox_SelectionChangeCommitted(Nothing, Nothing)
        End If
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If P_AdmnEntry <> "Yes" Then
            MessageBox.Show("You can not save trail version.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' SaveStudents returns a count, and only a positive count is reported to the user.
        If StudentAdminClass.SaveStudents(myStudents, AcademicYearComboBox.Text) > 0 Then
            MessageBox.Show("Data Saved")
        End If
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        If Not myStudents Is Nothing Then
            ' The removals and renames below change a copy, so the grid and Save keep the table
            ' with the unsaved edits; it is put back at the end of this block.
            Dim shownStudents As DataTable = myStudents
            myStudents = myStudents.Copy
            ' With grp and yea gone, later code addresses columns by position: 0 becomes Admin No,
            ' 3 Section and 4 the roll number.
            myStudents.Columns.Remove("grp")
            myStudents.Columns.Remove("yea")
            ' LaserPrint picks between a text report sent with PrintCom and a PDF built by
            ' PDFReportClass.
            If LaserPrint = False Then
                If RollNoRadioButton.Checked Then
                    myStudents.Columns(0).ColumnName = "Admin No"
                    myStudents.Columns(3).ColumnName = "Section"
                    myStudents.Columns(4).ColumnName = "Roll No"
                    Dim widths(myStudents.Columns.Count - 1) As Integer
                    widths(0) = 10
                    widths(1) = 30
                    widths(2) = 6
                    widths(3) = 7
                    widths(4) = 7
                    Dim subTitles() As String = {"Academic Year: " & AcademicYearComboBox.Text, "Class: " & ClassComboBox.Text & "/" & SectionComboBox.Text}
                    DataTablePrint.FilePrint(myStudents, SchoolInfo.SchoolName, widths, DataTablePrint.Align.Left, "Roll Number Allotment", subTitles, 60, 2, 2, 1, 1, "-"c, False, "")
                Else
                    myStudents.Columns(0).ColumnName = "Admin No"
                    myStudents.Columns(3).ColumnName = "Section"
                    ' Section mode prints without roll numbers, so that column is removed and only
                    ' four widths are set.
                    myStudents.Columns.Remove("RollNo")
                    Dim widths(myStudents.Columns.Count - 1) As Integer
                    widths(0) = 10
                    widths(1) = 30
                    widths(2) = 6
                    widths(3) = 7
                    Dim subTitles() As String = {"Academic Year: " & AcademicYearComboBox.Text, "Class: " & ClassComboBox.Text & "/" & SectionComboBox.Text}
                    DataTablePrint.FilePrint(myStudents, SchoolInfo.SchoolName, widths, DataTablePrint.Align.Left, "Section Allotment", subTitles, 60, 2, 2, 1, 1, "-"c, False, "")
                End If
                PrintCom("Report.txt")
            Else
                ' headerData describes the title cells above the PDF table: each row gives a
                ' label, its value and a column and row position, and both cells here sit on row
                ' 1.
                Dim headerData As DataTable = New DataTable()
                headerData.Columns.Add("ColumnName", GetType(String))
                headerData.Columns.Add("ColumnHead", GetType(String))
                headerData.Columns.Add("ColumnNo", GetType(Integer))
                headerData.Columns.Add("RowNo", GetType(Integer))
                headerData.Columns.Add("ColSpan", GetType(String))
                Dim r As DataRow
                r = headerData.NewRow()
                r("ColumnName") = "Academic Year"
                r("ColumnHead") = AcademicYearComboBox.Text
                r("ColumnNo") = 1
                r("RowNo") = 1
                r("ColSpan") = "No"
                headerData.Rows.Add(r)
                r = headerData.NewRow()
                r("ColumnName") = "Class"
                r("ColumnHead") = ClassComboBox.Text & "/" & SectionComboBox.Text
                r("ColumnNo") = 2
                r("RowNo") = 1
                r("ColSpan") = "No"
                headerData.Rows.Add(r)
                ' The seven header widths total 100.
                Dim headerWidths() As Single = New Single(6) {(15), (2), (27), (12), (15), (2), (27)}
                myStudents.Columns(0).ColumnName = "Admin No"
                myStudents.Columns(3).ColumnName = "Section"
                If RollNoRadioButton.Checked Then
                    myStudents.Columns(4).ColumnName = "Roll No"
                    Dim cellsWidth(myStudents.Columns.Count - 1) As Single
                    ' Each column gets an equal share of 100 and column 1 then gets a second
                    ' share; with five columns each is 20 and column 1 is 40.
                    Dim w As Single = 100 / myStudents.Columns.Count
                    For i As Integer = 0 To myStudents.Columns.Count - 1
                        cellsWidth(i) = w
                    Next
                    cellsWidth(1) += w
                    PDFReportClass.GenerateReport(myStudents, "Roll Number Allotment", cellsWidth, headerWidths, headerData, Nothing, Nothing, "A4")
                Else
                    myStudents.Columns.Remove("RollNo")
                    Dim cellsWidth(myStudents.Columns.Count - 1) As Single
                    ' With four columns left, w is 25 and column 1 ends at 50.
                    Dim w As Single = 100 / myStudents.Columns.Count
                    For i As Integer = 0 To myStudents.Columns.Count - 1
                        cellsWidth(i) = w
                    Next
                    cellsWidth(1) += w
                    PDFReportClass.GenerateReport(myStudents, "Section Allotment", cellsWidth, headerWidths, headerData, Nothing, Nothing, "A4")
                End If
            End If
            ' Printing removed and renamed columns in the copy only.
            myStudents = shownStudents
        End If
    End Sub


    Private Sub StudentsDataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles StudentsDataGridView.CellEndEdit
        ' Only edits in the roll number column are checked; rollNo.Index is that designer column's
        ' position.
        If e.ColumnIndex = rollNo.Index Then
            If IsDBNull(StudentsDataGridView.Rows(e.RowIndex).Cells("rollNo").Value) Then Exit Sub
            If Val(StudentsDataGridView.Rows(e.RowIndex).Cells("rollNo").Value) = 0 Then Exit Sub
            ' The value is placed straight into the filter text. Blank, DBNull and anything Val
            ' reads as 0 are turned away above. On a match the cell is cleared rather than
            ' reverted. Only the other students' rows count: the edited row may already hold the number.
            Dim r() As DataRow = myStudents.Select("rollNo=" & StudentsDataGridView.Rows(e.RowIndex).Cells("rollNo").Value & "")
            ' Rows are compared by reference with the row behind the edited grid row, so a student
            ' keeping their own number is not reported.
            If r.Any(Function(x) x IsNot CType(StudentsDataGridView.Rows(e.RowIndex).DataBoundItem, DataRowView).Row) Then
                MessageBox.Show("Roll No already exists")
                StudentsDataGridView.Rows(e.RowIndex).Cells("rollNo").Value = DBNull.Value
            End If
        End If
    End Sub

    Private Sub SectionRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SectionRadioButton.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked, so a switch raises both radio
        ' handlers and each reload reads the current Checked states.
        RollNoPanel.Enabled = False
        ShowButton_Click(Nothing, Nothing)
    End Sub

    Private Sub RollNoRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RollNoRadioButton.CheckedChanged
        RollNoPanel.Enabled = True
        ShowButton_Click(Nothing, Nothing)
    End Sub


    Private Sub ClassComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassComboBox.SelectedIndexChanged
        ' Any class change reloads at once; ShowButton_Click returns early while the class text is
        ' empty.
        ShowButton_Click(Nothing, Nothing)
    End Sub

    Private Sub SectionComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles SectionComboBox.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only for a user's pick, so setting the section in code
        ' does not reload.
        ShowButton_Click(Nothing, Nothing)
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' Passing Nothing discards the parsed value; the call only checks that the text is a whole
        ' number.
        If Not Integer.TryParse(StartingNoTextBox.Text, Nothing) Then
            MessageBox.Show("Starting Roll No is required")
            Exit Sub
        End If
        ' Nothing is loaded until a class is chosen.
        If myStudents Is Nothing Then Exit Sub
        Dim r() As DataRow
        ' Uses the same three keys as SortComboBox_SelectionChangeCommitted, and any other text
        ' falls to gender, so numbering follows the grid's sort. The empty filter selects every
        ' row.
        If SortComboBox.Text = "Admin No" Then
            r = myStudents.Select("", "admin_no1")
        ElseIf SortComboBox.Text = "Student Name" Then
            r = myStudents.Select("", "StudentName")
        Else
            r = myStudents.Select("", "gender")
        End If
        ' The text was checked to be a whole number above. Numbers follow the Select sort order,
        ' not the grid order. For example, start 5 with three rows gives 5, 6, 7.
        Dim k As Integer = Convert.ToInt32(StartingNoTextBox.Text)
        For Each row As DataRow In r
            ' Writes into myStudents, which the grid is bound to, so the numbers show at once,
            ' overwrite earlier ones and are sent by SaveButton.
            row("rollNo") = k
            k += 1
        Next
    End Sub

    ''' <summary>
    ''' Also called from ShowButton_Click with Nothing arguments, after each roll-number load.
    ''' </summary>
    Private Sub SortComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles SortComboBox.SelectionChangeCommitted
        If SortComboBox.Text = "Admin No" Then
            StudentsDataGridView.Sort(StudentsDataGridView.Columns("admin_no1"), System.ComponentModel.ListSortDirection.Ascending)
        ElseIf SortComboBox.Text = "Student Name" Then
            StudentsDataGridView.Sort(StudentsDataGridView.Columns("StudentName"), System.ComponentModel.ListSortDirection.Ascending)
        Else
            StudentsDataGridView.Sort(StudentsDataGridView.Columns("gender"), System.ComponentModel.ListSortDirection.Ascending)
        End If
        ' Colouring is applied again after sorting, as after binding in ShowButton_Click.
        FillReadOnlyColumnColor(StudentsDataGridView)
    End Sub


End Class
