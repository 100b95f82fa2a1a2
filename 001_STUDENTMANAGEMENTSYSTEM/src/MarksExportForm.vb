''' <summary>
''' Loads marks for one class and exam into a grid, then uploads each student's row to a web
''' service. Show builds the table from a ranking report, keeps only the columns listed in the
''' class's marks-column settings, and orders them by that list. Each kept column's caption is set
''' to a field name. Export reads those captions to fill a Marks_Properties per row. Export depends
''' on Show having run first, because it uses myMarksData and the class and exam ids that Show
''' stores.
''' </summary>
Public Class MarksExportForm
    Dim myMarksData As DataTable
    Dim UploadsNo As Integer = 0
    ' The class and exam whose marks the grid shows; Export uploads them under these.
    Dim ShownClassId, ShownExamId As Integer

    Private Sub MarksExportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Items_Add_Query("select MEDIUM from MEDIUM", MediumComboBox, 0, ControlNameAddEnum.ComboBox, 1)

        ClassComboBox.DataSource = Class_InfoClass.GetClassInfoData
        ClassComboBox.DisplayMember = "className"
        ClassComboBox.ValueMember = "id"
        ClassComboBox.SelectedIndex = -1


        ExamComboBox.DataSource = ExamsClass.GetExams
        ExamComboBox.DisplayMember = "examName"
        ExamComboBox.ValueMember = "id"
        ExamComboBox.SelectedIndex = -1
    End Sub

    Private Sub ShowButton_Click(sender As Object, e As EventArgs) Handles ShowButton.Click
        Dim MySubjectList As DataTable = SubjectListClass.GetSubjectsOnlyClass(ClassComboBox.Text)
        Dim examNames As DataTable = ExamNamesClass.ExamNamesByClass(ClassComboBox.Text)
        Dim selectRows() As DataRow
        Dim examId As Integer
        Dim schoolSections As DataTable = ClsClass.GetSections.Tables(0)
        Dim SelectedSections As String
        Dim selectedSubjects As String = ""


        ' Joins the subject IDs into a comma list, e.g. 4 and 7 become "4,7". The trailing comma
        ' is then cut, and an empty list stays "".
        For Each r As DataRow In MySubjectList.Rows
            selectedSubjects &= r("ID") & ","
        Next
        If selectedSubjects.Length > 0 Then selectedSubjects = selectedSubjects.Substring(0, selectedSubjects.Length - 1)

        ' Single quotes are doubled so that an exam name such as O'Level stays a valid Select
        ' filter. If no name matches, examId stays 0.
        selectRows = examNames.Select("examName='" + ExamComboBox.Text.Replace("'", "''") + "'")
        If selectRows.Length > 0 Then examId = selectRows(0)("Id")

        SelectedSections = ""

        ' Each section is quoted for the report, so A and B become "'A','B'".
        For Each rw As DataRow In schoolSections.Rows
            SelectedSections &= "'" & rw.Item("SEC") & "',"
        Next
        If SelectedSections.Length > 0 Then SelectedSections = SelectedSections.Substring(0, SelectedSections.Length - 1)

        myMarksData = MarksClass.Rankng_Report(MediumComboBox.Text, ClassComboBox.Text, SelectedSections, examId, "StudentName", True, selectedSubjects, False).Tables("Students")

        myMarksData.Columns("admin_no1").ColumnName = "Admin No"

        myMarksData.Columns("StudentName").ColumnName = "Student Name"
        myMarksData.Columns.Remove("admin_no")

        myMarksData.Columns.Remove("Email")
        myMarksData.Columns.Remove("Mobile")
        myMarksData.Columns.Remove("sec")
        myMarksData.AcceptChanges()

        ' Columns from index 3 to six before the end take their Caption as their name. The colHead
        ' matching below therefore compares against caption text.
        For i As Integer = 3 To myMarksData.Columns.Count - 6
            myMarksData.Columns.Item(i).ColumnName = myMarksData.Columns.Item(i).Caption
        Next

        Dim marksCols As List(Of Marks_Cols_Properties) = Marks_ColsClass.GetMarksCols(Convert.ToInt32(ClassComboBox.SelectedValue))

        Dim removeColumnNames As String = ""
        Dim found As Boolean
        ' Columns with no matching colHead are only noted here and removed after the loop, because
        ' removing from Columns during a For Each over it would throw. Each match stores colName
        ' in Caption, which Export reads.
        For Each MyCol As DataColumn In myMarksData.Columns
            found = False
            For Each marksCol As Marks_Cols_Properties In marksCols
                If MyCol.ColumnName.Trim = marksCol.colHead Then
                    MyCol.Caption = marksCol.colName
                    found = True
                    Exit For
                End If
            Next
            If found = False Then removeColumnNames &= MyCol.ColumnName & ","
        Next
        If removeColumnNames.Length > 0 Then removeColumnNames = removeColumnNames.Substring(0, removeColumnNames.Length - 1)

        For Each coldel As String In removeColumnNames.Split(","c)
            ' The length check skips the single empty piece that Split returns when nothing is to
            ' be removed.
            If coldel.Length > 0 Then myMarksData.Columns.Remove(coldel)
        Next
        myMarksData.AcceptChanges()

        Dim ordinal As Integer = 0
        For Each marksCol As Marks_Cols_Properties In marksCols
            For Each myCol As DataColumn In myMarksData.Columns
                If myCol.ColumnName = marksCol.colHead Then
                    ' The list comes by orderNo, so each column found takes the next place, even
                    ' when fields without a heading leave gaps in the order numbers.
                    myCol.SetOrdinal(ordinal)
                    ordinal += 1
                    Exit For
                End If
            Next
        Next


        ' Export is offered only when the report returned at least one student.
        If myMarksData.Rows.Count > 0 Then ExportButton.Visible = True Else ExportButton.Visible = False
        ShownClassId = Convert.ToInt32(ClassComboBox.SelectedValue)
        ShownExamId = Convert.ToInt32(ExamComboBox.SelectedValue)
        ProfilesDataGridView.DataSource = myMarksData
        FillReportColumnColor(ProfilesDataGridView)


    End Sub

    Private Sub ExportButton_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        ' Counts successful inserts. It starts at 1 so that the label shows the number of the row
        ' just uploaded.
        UploadsNo = 1

        ' Rows are read from a copy, so the loop works on a table separate from the one bound to
        ' the grid.
        Dim dtCopy As DataTable = myMarksData.Copy
        Dim dtClass As DataTable = Class_InfoClass.GetClassInfoData

        Dim myData As Marks_Properties
        Dim myUploaded As Boolean = False
        ExportButton.Enabled = False
        Cursor = Cursors.WaitCursor
        ' Lets the disabled button and wait cursor paint before the long loop starts.
        Application.DoEvents()
        For Each dr As DataRow In dtCopy.Rows
            myData = New Marks_Properties
            myData.schoolCode = School_InfoClass.GetSchoolId

            myData.classId = ShownClassId
            myData.examId = ShownExamId
            ' Only captions equal to AdminNo or col1 to col20 fill a field. Any other column
            ' leaves its field unset.
            For Each col As DataColumn In dtCopy.Columns
                If col.Caption = "AdminNo" Then
                    myData.AdminNo = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col1" Then
                    myData.col1 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col2" Then
                    myData.col2 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col3" Then
                    myData.col3 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col4" Then
                    myData.col4 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col5" Then
                    myData.col5 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col6" Then
                    myData.col6 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col7" Then
                    myData.col7 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col8" Then
                    myData.col8 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col9" Then
                    myData.col9 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col10" Then
                    myData.col10 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col11" Then
                    myData.col11 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col12" Then
                    myData.col12 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col13" Then
                    myData.col13 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col14" Then
                    myData.col14 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col15" Then
                    myData.col15 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col16" Then
                    myData.col16 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col17" Then
                    myData.col17 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col18" Then
                    myData.col18 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col19" Then
                    myData.col19 = dr(col.ColumnName).ToString
                ElseIf col.Caption = "col20" Then
                    myData.col20 = dr(col.ColumnName).ToString
                End If
            Next

            ' Only a result above zero counts as uploaded. For example, with three rows where the
            ' second insert fails, the label shows 1 and then 2, and the message names the last
            ' row that succeeded.
            If MarksWebClass.Insert(myData) > 0 Then
                myUploaded = True
                UploadedLabel.Visible = True
                UploadedLabel.Text = "Uploaded: " & UploadsNo.ToString
                MessageLabel.Text = myData.AdminNo & " data uploaded."
                Application.DoEvents()
                UploadsNo += 1
            End If

        Next
        ExportButton.Enabled = True
        Cursor = Cursors.Default
        Application.DoEvents()

        ' A single successful insert is enough to report success and clear the grid. When no row
        ' inserted, the result is reported as data that already exists.
        If myUploaded Then
            MessageLabel.Text = "Marks Data Exported"
            ExportButton.Visible = False

            ProfilesDataGridView.DataSource = Nothing

        Else
            MessageLabel.Text = "Data already exists"
        End If
        ' Hides the label and resets the counter so the next export starts fresh.
        UploadedLabel.Visible = False
        UploadsNo = 0
    End Sub
End Class
