''' <summary>
''' Lists the concessions for the student in AdminNo and acadamicyear in a grid, and lets the user
''' pick one to modify or delete. Both actions work only on rows whose receiptNo is DBNull. Modify
''' leaves the chosen row's first-cell value in the public ConsId field and closes the form.
''' </summary>
Public Class ConcessionViewForm
    Dim ConcessionsData As New DataTable
    Public ConsId As Integer
    Public AdminNo As Integer

    Private Sub ConcessionViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AdminNo must be set before the form is shown, because it is read only here, at load.
        ConcessionsData = ConcessionsClass.GetConcessionsAllByAdminNo(AdminNo, acadamicyear)
        ' The grid shows only columns defined on the form, not one for every column in the table.
        DataGridView1.AutoGenerateColumns = False

        DataGridView1.DataSource = ConcessionsData
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub ModifyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyToolStripMenuItem.Click
        ' A row that already has a receiptNo value is refused with "Invalid".
        If IsDBNull(DataGridView1.CurrentRow.Cells("receiptNo").Value) Then
            ConsId = DataGridView1.CurrentRow.Cells(0).Value
            Me.Close()
        Else
            MessageBox.Show("Invalid", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        If IsDBNull(DataGridView1.CurrentRow.Cells("receiptNo").Value) Then
            If MessageBox.Show("Are you sure you want to delete?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                ' The form closes only if Delete returns more than zero. Otherwise it stays open
                ' and shows no message.
                If ConcessionsClass.Delete(DataGridView1.CurrentRow.Cells(0).Value) > 0 Then
                    MessageBox.Show("Data Deleted", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                End If
            End If
        Else
            MessageBox.Show("Invalid", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        ' Closing here leaves ConsId at whatever value it already had.
        Me.Close()
    End Sub
End Class
