' Lets a user choose a student by admission number, list that student's extra fees for the
' academic year in a grid, edit one fee that is not completed, or delete all of the student's
' extra fees. The text box Text holds the admission number that was typed or picked. Its Tag holds
' the student value that is passed to the edit form. After a successful edit, the grid is
' refreshed by calling the Show handler again.
Imports SMS_ClassLibrary

Public Class frmFeeExtraEdit
    ''' <summary>
    ''' Holds the fee table bound to the grid and is replaced on every Show.
    ''' </summary>
    Dim myExtraFees As DataTable

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        'Populate Datagrid
        myExtraFees = Extra_FeeClass.GetExtraFeeMonths(AdminNoTextBox.Text, acadamicyear)
        FeesDataGridView.AllowUserToAddRows = False
        ' The grid keeps its designer columns, which the edit code reads by cell index.
        FeesDataGridView.AutoGenerateColumns = False
        FeesDataGridView.DataSource = myExtraFees
        FillReportColumnColor(FeesDataGridView)
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        'If record is empty, Or record is complete, exit sub
        If FeesDataGridView.CurrentRow Is Nothing Then Exit Sub
        ' Cell 0 holds the fee id, so a null value means there is no record to edit.
        If IsDBNull(FeesDataGridView.CurrentRow.Cells(0).Value) Then Exit Sub
        ' Cell 3 holds the status, and rows marked "Completed" cannot be edited.
        If FeesDataGridView.CurrentRow.Cells(3).Value = "Completed" Then
            MessageBox.Show("Invalid") : Exit Sub
        End If

        ''allow editing
        Dim afrm As New frmFeeExtraModify() With {.myExtraFeeId = FeesDataGridView.CurrentRow.Cells(0).Value, _
        .myDueDate = FeesDataGridView.CurrentRow.Cells(1).Value, .myStatus = FeesDataGridView.CurrentRow.Cells(3).Value, .myParticulars = FeesDataGridView.CurrentRow.Cells(2).Value, _
        .myAdminNo = AdminNoTextBox.Tag, .myAmount = FeesDataGridView.CurrentRow.Cells(4).Value}
        ' The grid is reloaded only when the modify dialog returns OK.
        If afrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ShowButton_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub DeleteAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllButton.Click
        If FeesDataGridView.Rows.Count > 0 Then
            'if data is only unpaid, delete all
            Dim aId As Integer = StudentAdminClass.GetAdminNoByAdmNo(AdminNoTextBox.Text)
            ' A returned count of zero is treated as paid data existing, and the grid is left
            ' unchanged.
            If Extra_FeeClass.Delete_ExtraFeeByStudent(aId, acadamicyear) > 0 Then
                'all data was unpaid and deleted
                FeesDataGridView.DataSource = Nothing

            Else
                'some data was paid
                MessageBox.Show("Fees Paid data already exists", "", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If
    End Sub

    Private Sub PickButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickButton.Click
        Dim afrm As New PickStudentsForm
        afrm.StudentsSelected = New ListViewItem
        If afrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            AdminNoTextBox.Text = afrm.StudentsSelected.Text
            ' The Tag takes the third column of the picked list item.
            AdminNoTextBox.Tag = afrm.StudentsSelected.SubItems(2).Text
        End If
    End Sub

    Private Sub AdminNoTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdminNoTextBox.Leave
        ' A blank box skips the lookup and leaves the Tag unchanged.
        If AdminNoTextBox.Text = String.Empty Then Exit Sub
        Dim aStudent As StudentAdminClass_Properties = StudentAdminClass.GetStudentNormalByAdmNo(AdminNoTextBox.Text)
        ' If no student matches, the Tag keeps any earlier value.
        If Not aStudent Is Nothing Then
            AdminNoTextBox.Tag = aStudent.admin_no
        End If
    End Sub
End Class
