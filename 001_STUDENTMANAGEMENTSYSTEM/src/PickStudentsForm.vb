''' <summary>
''' Lists the students of the academic year; the user picks one. On OK the item given in
''' StudentsSelected is filled: Text the admission number, then the sub-items name, internal number,
''' gender, class, section, roll number and medium.
''' </summary>
Public Class PickStudentsForm
    Public StudentsSelected As ListViewItem

    Private Sub PickStudentsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each r As DataRow In StudentAdminClass.GetPickList(acadamicyear).Rows
            StudentsListView.Items.Add(New ListViewItem((From v In r.ItemArray Select s = v.ToString).ToArray))
        Next
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If StudentsListView.SelectedItems.Count = 0 Then Exit Sub
        Dim picked As ListViewItem = StudentsListView.SelectedItems(0)
        StudentsSelected.Text = picked.Text
        For i As Integer = 1 To picked.SubItems.Count - 1
            StudentsSelected.SubItems.Add(picked.SubItems(i).Text)
        Next
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub StudentsListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StudentsListView.DoubleClick
        OKButton.PerformClick()
    End Sub
End Class
