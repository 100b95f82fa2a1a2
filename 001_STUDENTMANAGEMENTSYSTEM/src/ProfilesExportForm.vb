''' <summary>
''' Loads the admission profiles for the current academic year, optionally for one class, shows them
''' in a grid, and inserts each row as a student record. ShowButton_Click fills myAdmissions: it
''' renames columns to report headings, drops any column without a matching student-column heading,
''' stores the student field name in each kept column's Caption, and orders the columns by the
''' student-column list. ExportButton_Click reads those Captions to fill each Students_Properties
''' field, so Show must run first. Export is only made visible when Show returns rows, and UploadsNo
''' counts successful inserts during one export.
''' </summary>
Public Class ProfilesExportForm
    ''' <summary>
    ''' Filled by ShowButton_Click and copied by ExportButton_Click; it stays Nothing until Show has
    ''' run.
    ''' </summary>
    Dim myAdmissions As DataTable
    Private Sub ProfilesExportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Items_Add_Query("select cls from cls", ClassComboBox, 0, ControlNameAddEnum.ComboBox, 1)


        ' "All" is added after the queried class names, so it comes last in the list and is the
        ' default, which makes the first Show load every class.
        ClassComboBox.Items.Add("All")
        ClassComboBox.Text = "All"

    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click

        Dim reportCols As DataTable = Report_ColsClass.GetReportColumns("Admissions").Tables(0)

        Dim studentCols As List(Of Students_Cols_Properties) = Students_ColsClass.GetStudentCols

        ' Single quotes are doubled so a quote in the value cannot end the SQL literal, for
        ' example O'Neil becomes O''Neil.
        Dim whereClause As String = " Where a.academicyear = '" & acadamicyear.Replace("'", "''") & "' "

        ' "All" adds no class condition, so every class for the year is returned.
        If ClassComboBox.Text = "All" Then

        Else
            whereClause = whereClause & "and a.yea='" & ClassComboBox.Text.Replace("'", "''") & "' "
        End If


        myAdmissions = StudentAdminClass.GetProfiles(whereClause)

        'Renames the columns to their report headings
        Dim rowsFound() As DataRow
        For Each col As DataColumn In myAdmissions.Columns
            ' The filter doubles quotes in the same way, and only the first matching row's
            ' ColumnHead is used as the new name.
            rowsFound = reportCols.Select("ColumnName='" & col.ColumnName.Replace("'", "''") & "'")
            If rowsFound.Length Then
                col.ColumnName = rowsFound(0)("ColumnHead")
            End If
        Next

        'For remove unwanted columns
        Dim removeColumnNames As String = ""
        Dim isFound As Boolean = False
        ' Columns cannot be removed while Columns is being enumerated, so unmatched names are
        ' gathered into a comma list and removed afterwards.
        For Each col As DataColumn In myAdmissions.Columns

            isFound = False
            For Each studentCol As Students_Cols_Properties In studentCols

                If col.ColumnName = studentCol.colHead Then
                    ' Export maps each cell through this Caption, not the ColumnName, so a column
                    ' with no Caption set here is never exported.
                    col.Caption = studentCol.colName
                    isFound = True
                End If

            Next
            If isFound = False Then
                removeColumnNames = removeColumnNames & col.ColumnName & ","
            End If
        Next

        ' The trailing comma is dropped, so "Fee,Photo," becomes "Fee,Photo"; an empty list splits
        ' into one empty string, which the length check below skips.
        If removeColumnNames.Length > 0 Then
            removeColumnNames = removeColumnNames.Substring(0, removeColumnNames.Length - 1)
        End If

        Dim removeNames() As String = removeColumnNames.Split(",")
        For i As Integer = 0 To removeNames.Length - 1
            Dim columnName As String = removeNames(i)

            If columnName.Length > 0 Then
                myAdmissions.Columns.Remove(columnName)
            End If
        Next
        myAdmissions.AcceptChanges()


        ' Desire order of columns.
        Dim ordinal As Integer = 0
        ' Positions follow the order of studentCols, not the table, so if the list holds Name then
        ' AdminNo, Name takes position 0 and AdminNo position 1.
        For Each studentCol As Students_Cols_Properties In studentCols
            For Each col As DataColumn In myAdmissions.Columns
                If col.ColumnName = studentCol.colHead Then
                    ' The headings come by orderNo, so each column found takes the next place,
                    ' even when fields without a heading leave gaps in the order numbers.
                    col.SetOrdinal(ordinal)
                    ordinal += 1
                    Exit For
                End If
            Next
        Next

        ' Export is only offered when there are rows to insert.
        If myAdmissions.Rows.Count > 0 Then
            ExportButton.Visible = True
        Else
            ExportButton.Visible = False
        End If

        ProfilesDataGridView.DataSource = myAdmissions

        FillReportColumnColor(ProfilesDataGridView)
    End Sub

    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        UploadsNo = 1
        ' The export loops over a copy, not over the table bound to the grid.
        Dim myData As DataTable = myAdmissions.Copy
        Dim classInfoData As DataTable = Class_InfoClass.GetClassInfoData
        Dim classInfoRows() As DataRow
        Dim myStudent As Students_Properties
        Dim isExported As Boolean = False

        ' The button is disabled and DoEvents is called so the disabled button and wait cursor
        ' appear before the long insert loop starts.
        ExportButton.Enabled = False
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        For Each row As DataRow In myData.Rows
            myStudent = New Students_Properties
            myStudent.schoolCode = School_InfoClass.GetSchoolId
            For Each col As DataColumn In myData.Columns

                ' Captions that match none of these field names are skipped.
                If col.Caption = "AdminNo" Then
                    myStudent.AdminNo = row(col.ColumnName).ToString()
                ElseIf col.Caption = "StudentName" Then
                    myStudent.StudentName = row(col.ColumnName).ToString()
                ElseIf col.Caption = "ClassId" Then
                    ' The class name in the cell is looked up in the class info; if none matches,
                    ' ClassId keeps its default.
                    classInfoRows = classInfoData.Select("className='" & row(col.ColumnName).ToString().Replace("'", "''") & "'")
                    If classInfoRows.Length > 0 Then
                        myStudent.ClassId = Convert.ToInt32(classInfoRows(0)("id"))
                    End If

                ElseIf col.Caption = "col1" Then
                    myStudent.col1 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col2" Then
                    myStudent.col2 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col3" Then
                    myStudent.col3 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col4" Then
                    myStudent.col4 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col5" Then
                    myStudent.col5 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col6" Then
                    myStudent.col6 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col7" Then
                    myStudent.col7 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col8" Then
                    myStudent.col8 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col9" Then
                    myStudent.col9 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col10" Then
                    myStudent.col10 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col11" Then
                    myStudent.col11 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col12" Then
                    myStudent.col12 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col13" Then
                    myStudent.col13 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col14" Then
                    myStudent.col14 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col15" Then
                    myStudent.col15 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col16" Then
                    myStudent.col16 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col17" Then
                    myStudent.col17 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col18" Then
                    myStudent.col18 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col19" Then
                    myStudent.col19 = row(col.ColumnName).ToString()
                ElseIf col.Caption = "col20" Then
                    myStudent.col20 = row(col.ColumnName).ToString()
                End If
            Next

            ' The photo path comes from the admission number, so AdminNo 1024 gives "1024.jpg".
            myStudent.PhotoPath = myStudent.AdminNo & ".jpg"

            ' Only a result above zero counts as uploaded; other rows are skipped without a
            ' message, and because UploadsNo starts at 1 the first success shows "Uploaded: 1".
            If StudentsClass.Insert(myStudent) > 0 Then

                isExported = True
                UploadedLabel.Visible = True
                UploadedLabel.Text = "Uploaded: " & UploadsNo.ToString
                MessageLabel.Text = myStudent.AdminNo & " data uploaded."
                Application.DoEvents()
                UploadsNo += 1

            End If

        Next

        ExportButton.Enabled = True
        Cursor = Cursors.Default
        Application.DoEvents()

        ' After any success the grid is cleared and Export hidden, so the same rows cannot be sent
        ' again without another Show; if nothing was inserted, the message says the data already
        ' exists.
        If isExported = True Then
            MessageLabel.Text = "Students Data Exported"
            ExportButton.Visible = False
            ProfilesDataGridView.DataSource = Nothing
        Else
            MessageLabel.Text = "Data already exists"
        End If

        UploadedLabel.Visible = False
        ' The counter goes back to zero until the next export sets it to 1.
        UploadsNo = 0

    End Sub

    Dim UploadsNo As Integer = 0
End Class
