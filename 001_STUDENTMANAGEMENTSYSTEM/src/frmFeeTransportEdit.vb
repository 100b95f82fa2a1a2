' Lets a user choose a student, list that student's transport fee months for acadamicyear in a
' grid, edit one month through frmFeeTransportModify, or delete them all. The admission number
' sits in AdminNoTextBox.Text, while its Tag holds the admin_no value, set by the picker or on
' leaving the box. Editing reads the Tag, but showing and deleting work from the Text. After an
' edit returns OK, the grid is reloaded by calling the show handler directly.
Imports System.Data.SqlClient
Public Class frmFeeTransportEdit

    ''' <summary>
    ''' Last loaded months table, bound as the grid's data source; each reload replaces it.
    ''' </summary>
    Dim myTransportMonths As DataTable

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        myTransportMonths = Transport_FeeClass.GetTransportMonths(AdminNoTextBox.Text, acadamicyear)
        FeesDataGridView.AllowUserToAddRows = False
        ' Columns come from the designer, so the cell lookups by column Index below depend on
        ' them.
        FeesDataGridView.AutoGenerateColumns = False
        FeesDataGridView.DataSource = myTransportMonths
        FillReportColumnColor(FeesDataGridView)
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        If FeesDataGridView.CurrentRow Is Nothing Then Exit Sub
        ' A row whose id is DBNull has no transport record, so nothing opens.
        If Not IsDBNull(FeesDataGridView.CurrentRow.Cells(id.Index).Value) Then
            Dim myEditForm As frmFeeTransportModify
            ' Months marked Completed are refused; any other status opens the dialog.
            If FeesDataGridView.CurrentRow.Cells(status.Index).Value = "Completed" Then
                MessageBox.Show("Invalid")
            Else
                myEditForm = New frmFeeTransportModify
                myEditForm.myTransId = FeesDataGridView.CurrentRow.Cells(id.Index).Value
                myEditForm.myMonth = FeesDataGridView.CurrentRow.Cells(tMonth.Index).Value
                myEditForm.myStatus = FeesDataGridView.CurrentRow.Cells(status.Index).Value
                myEditForm.myRouteId = FeesDataGridView.CurrentRow.Cells(route.Index).Value
                myEditForm.myPointId = FeesDataGridView.CurrentRow.Cells(point.Index).Value
                myEditForm.myAdminNo = AdminNoTextBox.Tag
                myEditForm.myAmount = FeesDataGridView.CurrentRow.Cells(amount.Index).Value

                If (myEditForm.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    ShowButton_Click(Nothing, Nothing)
                End If
                myEditForm.Dispose()
            End If
        End If
    End Sub

    Private Sub DeleteAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllButton.Click
        If FeesDataGridView.Rows.Count > 0 Then
            Dim admin As Integer = StudentAdminClass.GetAdminNoByAdmNo(AdminNoTextBox.Text)
            ' A count above zero means rows were removed, so the grid is cleared; zero shows the
            ' error instead.
            If (Transport_FeeClass.Delete_TransportByStudent(admin, acadamicyear) > 0) Then
                FeesDataGridView.DataSource = Nothing
            Else
                MessageBox.Show("Fees Paid data already exists", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub

    Private Sub PickButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PickButton.Click
        Dim myForm As New PickStudentsForm

        myForm.StudentsSelected = New ListViewItem
        If myForm.ShowDialog = DialogResult.OK Then
            AdminNoTextBox.Text = myForm.StudentsSelected.Text
            ' The picked item's third column becomes the Tag passed as myAdminNo when editing.
            AdminNoTextBox.Tag = myForm.StudentsSelected.SubItems(2).Text
        End If
        myForm.Dispose()
    End Sub

    Private Sub AdminNoTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdminNoTextBox.Leave
        If AdminNoTextBox.Text = String.Empty Then Exit Sub

        Dim myProp As StudentAdminClass_Properties = StudentAdminClass.GetStudentNormalByAdmNo(AdminNoTextBox.Text)
        ' If no student matches, the Tag keeps its earlier value.
        If Not myProp Is Nothing Then

            AdminNoTextBox.Tag = myProp.admin_no

        End If

    End Sub
End Class
