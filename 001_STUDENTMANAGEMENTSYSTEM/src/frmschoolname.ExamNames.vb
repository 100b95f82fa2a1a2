' Manages a class's exam names with their grade bands, moves subjects into a pending subject
' table, and sets the academic year date pickers. Picking a class loads its exams and the classes
' they can be copied to. Clicking Edit on an exam row loads ExamPKId and its grades into myGrades
' and changes the Save caption to "&Modify". The Save handler reads that caption to choose insert
' or modify, and Delete relies on ExamPKId. ClearExamNamesButton_Click returns the form to
' new-entry mode and is reused after each successful save, modify or delete. Subjects pass between
' ClassSubjectsListView and mySubjects in both directions.
Partial Public Class frmschoolname
    Inherits System.Windows.Forms.Form

    Private Sub SaveExamTypesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveExamTypesButton.Click
        If MediumComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Medium should be selected")
            Exit Sub
        End If

        If ClassComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Class should be selected")
            Exit Sub
        End If

        If ExamNameTextBox.Text = String.Empty Then
            MessageBox.Show("Exam Name is required")
            Exit Sub
        End If

        ' The checks here only reject empty text; Convert below throws on text that is not a
        ' number, and nothing in this handler catches it.
        If MaxMarksTextBox.Text = String.Empty Then
            MessageBox.Show("Max.Marks is required")
            Exit Sub
        End If

        If OrderNoTextBox.Text = String.Empty Then
            MessageBox.Show("Order No is required")
            Exit Sub
        End If

        Dim exam As New ExamNamesClass_Properties

        exam.cls = ClassComboBox.Text
        exam.acyear = acadamicyear
        exam.examName = ExamNameTextBox.Text
        exam.medium = MediumComboBox.Text
        exam.maxmarks = Convert.ToDouble(MaxMarksTextBox.Text)
        exam.orderNo = Convert.ToInt32(OrderNoTextBox.Text)

        If SaveExamTypesButton.Text = "&Save" Then

            ' The exam is first saved for the class in the combo box, with the grade bands
            ' currently in myGrades.
            Dim i As Integer = ExamNamesClass.Insert(exam, myGrades)

            ' The copy is the single source for each copied class's grades and for rebuilding
            ' myGrades afterwards, so later inserts cannot change what gets copied.
            Dim tmpMygradesCopy As DataTable = myGrades.Copy()
            For Each li As ListViewItem In SaveAsClasses2ListView.CheckedItems
                ' Each checked class gets its own blank table, and only the PerFrom, PerTo and gra
                ' columns are carried over from the copy.
                Dim tmpMygrades As DataTable = ExamNamesClass.ExamGrades_Blank
                Dim rw As DataRow
                Dim rwTmp As DataRow
                ' This overwrites the class on the shared properties object. The refresh below
                ' reads ClassComboBox.Text, not exam.cls.
                exam.cls = li.Text
                For Each rwTmp In tmpMygradesCopy.Rows
                    rw = tmpMygrades.NewRow()
                    rw("PerFrom") = rwTmp("PerFrom")
                    rw("PerTo") = rwTmp("PerTo")
                    rw("gra") = rwTmp("gra")
                    tmpMygrades.Rows.Add(rw)
                Next

                ExamNamesClass.Insert(exam, tmpMygrades)
            Next

            ' Only the first insert's result decides whether the form resets; copies to checked
            ' classes are attempted either way.
            If i > 0 Then
                ' The same grade bands are refilled as fresh rows so the next exam entered starts
                ' from identical bands.
                myGrades.Rows.Clear()
                For Each rwTmp As DataRow In tmpMygradesCopy.Rows
                    Dim rw As DataRow = myGrades.NewRow()
                    rw("PerFrom") = rwTmp("PerFrom")
                    rw("PerTo") = rwTmp("PerTo")
                    rw("gra") = rwTmp("gra")
                    myGrades.Rows.Add(rw)
                Next
                ' Zero puts the form back in new-entry mode, which the Edit, Modify and Delete
                ' steps depend on.
                ExamPKId = 0
                ExamNameTextBox.Text = ""
                MaxMarksTextBox.Clear()
                GradesDataGridView.AutoGenerateColumns = False
                GradesDataGridView.DataSource = myGrades
                ExamNameTextBox.Focus()
                SaveExamTypesButton.Text = "&Save"
                ExamsDeleteButton.Visible = False
                CopyToLabel.Visible = True
                SaveAsClasses2ListView.Visible = True

                Dim tblExamNames As DataTable = ExamNamesClass.ExamNamesByClass(ClassComboBox.Text, MediumComboBox.Text)
                ExamsDataGridView.DataSource = tblExamNames
            End If
        Else
            ' ExamPKId was set when Edit was clicked in the exams grid.
            exam.id = ExamPKId
            Dim i As Integer = ExamNamesClass.Modify(exam, myGrades)
            If i > 0 Then
                ' Clearing also reloads the exams grid through the class selection handler.
                ClearExamNamesButton_Click(Nothing, Nothing)
            End If
        End If

    End Sub

    Private Sub ClassComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClassComboBox.SelectionChangeCommitted
        ' The guard matters because ClearExamNamesButton_Click calls this with no event and
        ' possibly no class chosen.
        If ClassComboBox.SelectedIndex >= 0 Then
            Dim tblExamNames As DataTable = ExamNamesClass.ExamNamesByClass(ClassComboBox.Text, MediumComboBox.Text)
            ExamsDataGridView.DataSource = tblExamNames
            FillReadOnlyColumnColor(ExamsDataGridView)
            ' The returned classes become the checkable targets for copying a newly saved exam.
            Dim dtb As DataTable = SubjectListClass.GetFreeExamClasses(MediumComboBox.Text)
            SaveAsClasses2ListView.Items.Clear()
            For Each rw As DataRow In dtb.Rows
                SaveAsClasses2ListView.Items.Add(rw("cls").ToString)
            Next
        End If
    End Sub

    Private Sub ExamsDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExamsDeleteButton.Click
        If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Hand) = Windows.Forms.DialogResult.Yes Then
            ' ExamPKId is only nonzero after Edit, and the delete button is only visible then.
            Dim i As Integer = ExamNamesClass.Delete(ExamPKId)

            If i > 0 Then
                ClearExamNamesButton_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub ExamsDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ExamsDataGridView.CellContentClick
        ' Only the Edit button column reacts; cells are read by position: 0 id, 1 exam name, 2 max
        ' marks, 3 order number.
        If e.ColumnIndex = EditBut.Index Then
            ExamPKId = Convert.ToInt32(ExamsDataGridView.CurrentRow.Cells(0).Value)
            ExamNameTextBox.Text = ExamsDataGridView.CurrentRow.Cells(1).Value
            MaxMarksTextBox.Text = ExamsDataGridView.CurrentRow.Cells(2).Value
            If Not IsDBNull(ExamsDataGridView.CurrentRow.Cells(3).Value) Then
                OrderNoTextBox.Text = ExamsDataGridView.CurrentRow.Cells(3).Value
            Else
                ' An exam without an order number shows 0.
                OrderNoTextBox.Text = 0
            End If
            ' Replacing myGrades means a following Modify saves these grades.
            myGrades = ExamNamesClass.ExamGrades(ExamPKId)
            GradesDataGridView.DataSource = myGrades
            ' This exact caption, with its access-key ampersand, is what makes the Save handler
            ' take the Modify branch.
            SaveExamTypesButton.Text = "&Modify"
            ExamsDeleteButton.Visible = True
            CopyToLabel.Visible = False
            SaveAsClasses2ListView.Visible = False
        End If
    End Sub

    Private Sub ClearExamNamesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearExamNamesButton.Click
        ExamPKId = 0
        ExamNameTextBox.Text = ""
        ' A new blank table, so grades from an edited exam are not carried into the next new one.
        myGrades = ExamNamesClass.ExamGrades_Blank()
        GradesDataGridView.AutoGenerateColumns = False
        GradesDataGridView.DataSource = myGrades
        ClassComboBox_SelectionChangeCommitted(Nothing, Nothing)
        ExamNameTextBox.Focus()
        SaveExamTypesButton.Text = "&Save"
        ExamsDeleteButton.Visible = False
        CopyToLabel.Visible = True
        SaveAsClasses2ListView.Visible = True
    End Sub

    Private Sub MoveCheckedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveCheckedButton.Click
        If ClassSubjectsListView.CheckedItems.Count > 0 Then
            ' Numbering continues after existing rows: with 4 rows present, the first moved
            ' subject gets order 5 and the next 6.
            Dim i As Integer = mySubjects.Rows.Count + 1
            ' Over a copy: Mono's list skips items when they are removed during the loop.
            For Each li As ListViewItem In ClassSubjectsListView.CheckedItems.Cast(Of ListViewItem).ToList
                ' Removing the item keeps the same subject from being moved twice.
                li.Remove()
                Dim r As DataRow = mySubjects.NewRow()
                r.Item("YR") = cmbyear.Text
                r.Item("MEDIUM") = cmbmedium.Text
                r.Item("acyear") = acadamicyear
                r.Item("SUBJECT") = li.Text
                r.Item("ShortName") = li.SubItems(1).Text
                r.Item("orderNo") = i
                ' New subjects default to a pass mark of 35 and are counted in the percentage.
                r.Item("passMarks") = 35
                r.Item("IncInPer") = "Y"
                mySubjects.Rows.Add(r)
                i += 1
            Next
        Else
            MessageBox.Show("Make Sure that Subjec(s) Selected", "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub

    Private Sub MoveAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveAllButton.Click
        ' An empty list does nothing, with no message.
        If ClassSubjectsListView.Items.Count > 0 Then
            ' As with moving checked items, numbering continues after the rows already listed.
            Dim i As Integer = mySubjects.Rows.Count + 1
            ' Over a copy: Mono's list skips items when they are removed during the loop.
            For Each li As ListViewItem In ClassSubjectsListView.Items.Cast(Of ListViewItem).ToList
                li.Remove()
                Dim r As DataRow = mySubjects.NewRow()
                r.Item("YR") = cmbyear.Text
                r.Item("MEDIUM") = cmbmedium.Text
                r.Item("acyear") = acadamicyear
                r.Item("SUBJECT") = li.Text
                r.Item("ShortName") = li.SubItems(1).Text
                r.Item("orderNo") = i
                r.Item("passMarks") = 35
                r.Item("IncInPer") = "Y"
                mySubjects.Rows.Add(r)
                i += 1
            Next
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem4.Click
        ' Only rows that already have a stored id are deleted here; unsaved rows are handled by
        ' Button8_Click_1.
        If Not IsDBNull(SubjectsDataGridView.CurrentRow.Cells("id1").Value) Then
            If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

                Dim i As Integer = SubjectListClass.Delete(Convert.ToInt32(SubjectsDataGridView.CurrentRow.Cells("id1").Value))

                If i > 0 Then
                    ' Reloads the subject view through the year selection handler.
                    cmbyear_SelectionChangeCommitted(Nothing, Nothing)
                Else
                    ' Zero affected rows is reported as the subject not being movable.
                    MessageBox.Show("Since the subject Saved. You can not move", "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If
            End If
        End If
    End Sub

    Private Sub SubjectTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubjectTextBox.TextChanged
        ' The short name defaults to the first three characters, so "Science" gives "Sci"; shorter
        ' text is copied whole.
        If SubjectTextBox.TextLength >= 3 Then
            ShortNameTextBox.Text = SubjectTextBox.Text.Substring(0, 3)
        Else
            ShortNameTextBox.Text = SubjectTextBox.Text
        End If
    End Sub

    Private Sub LogoPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoPictureBox.Click

    End Sub

    Private Sub ExamsDataGridView_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ExamsDataGridView.CellEndEdit
        ' Only an order-number edit is written at once, by exam id; an empty order cell is
        ' skipped.
        If e.ColumnIndex = orderNo1.Index Then
            Dim examId As Integer = ExamsDataGridView.CurrentRow.Cells(0).Value
            If Not IsDBNull(ExamsDataGridView.CurrentRow.Cells(3).Value) Then
                ExamNamesClass.Modify_Order(examId, Convert.ToInt32(ExamsDataGridView.CurrentRow.Cells(3).Value))
            End If
        End If
    End Sub

    Private Sub SubjectListDataGridView_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SubjectListDataGridView.CellEndEdit
        ' Every row's value in the edited column is compared with the edited cell, skipping the
        ' edited row itself by index.
        For Each rwDb As DataGridViewRow In SubjectListDataGridView.Rows
            If Not IsDBNull(SubjectListDataGridView.CurrentRow.Cells(e.ColumnIndex).Value) Then
                ' Object.Equals compares the boxed values by content, so two equal strings match.
                If Object.Equals(rwDb.Cells(e.ColumnIndex).Value, SubjectListDataGridView.CurrentRow.Cells(e.ColumnIndex).Value) And Not rwDb.Index = e.RowIndex Then
                    MessageBox.Show("Subject Short Name already exists", "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ' On a duplicate the edited cell is emptied and the scan stops at the first
                    ' match.
                    SubjectListDataGridView.CurrentRow.Cells(e.ColumnIndex).Value = DBNull.Value
                    Exit For
                End If
            End If
        Next
    End Sub

    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If mySubjects.Rows.Count > 0 Then
            ' A row with no stored id is pending, so it is moved back to the left list instead of
            ' deleted from storage.
            If IsDBNull(SubjectsDataGridView.CurrentRow.Cells("Id1").Value) Then
                Dim lst As ListViewItem = ClassSubjectsListView.Items.Add(SubjectsDataGridView.CurrentRow.Cells("subject").Value)
                lst.SubItems.Add(SubjectsDataGridView.CurrentRow.Cells("ShortName").Value)
                ' Single quotes are doubled for the Select filter, so a subject containing an
                ' apostrophe matches its row.
                Dim rw() As DataRow = mySubjects.Select("Subject='" & Replace(SubjectsDataGridView.CurrentRow.Cells("subject").Value & "", "'", "''") & "'")
                If rw.Length > 0 Then
                    rw(0).Delete()
                    ' AcceptChanges drops the deleted row from the table entirely, so it no longer
                    ' counts toward mySubjects.Rows.Count.
                    mySubjects.AcceptChanges()
                End If
            Else
                ' Saved rows go through the confirmation and storage delete.
                DeleteToolStripMenuItem4_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub txtacdyr_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtacdyr.SelectionChangeCommitted
        ' The text is expected as two year parts joined by a dash; with no dash IndexOf returns -1
        ' and Substring throws.
        Dim s1 As String = txtacdyr.Text
        Dim x As String = s1.Substring(0, s1.IndexOf("-"))
        ' The end year joins the first two characters of the start year with the part after the
        ' dash, turning a two-digit end part into a four-digit year.
        Dim y As String = s1.Substring(0, 2) & s1.Substring(s1.IndexOf("-") + 1)
        ' The year is the start part converted from text; the range runs from 15 June of the start
        ' year to 30 April of the end year.
        Me.DateTimePicker1.Value = DateSerial(x, 6, 15)
        Me.DateTimePicker2.Value = DateSerial(y, 4, 30)
    End Sub
End Class
