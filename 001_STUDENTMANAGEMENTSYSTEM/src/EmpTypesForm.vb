''' <summary>
''' Lets the user view and edit employee types in a grid. On load it fetches a DataSet from
''' Employee_TypesClass.GetTypes, keeps it, and binds its first table to the grid, so grid edits
''' change that same table. Save passes the whole DataSet to SaveTypes and confirms only when the
''' returned count exceeds zero.
''' </summary>
Public Class EmpTypesForm

    Private EmpTypes As New DataSet

    Private Sub EmpTypesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EmpTypes = Employee_TypesClass.GetTypes
        EmployeeTypesDataGridView.AutoGenerateColumns = False
        EmployeeTypesDataGridView.DataSource = EmpTypes.Tables(0)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If Employee_TypesClass.SaveTypes(EmpTypes) > 0 Then
            MessageBox.Show("Data Saved", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
