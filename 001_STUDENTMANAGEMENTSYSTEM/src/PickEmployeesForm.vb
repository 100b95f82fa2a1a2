''' <summary>
''' Lets the user pick one employee filtered by type. Load binds the combo to the types table and
''' appends an extra "All" row. Choosing a type sends only the first character of the combo text to
''' GetPickEmployeesByType (for example "All" sends "A"), then refills the list with EmpId, EmpName
''' and Designation. Double-clicking, or pressing Enter (forwarded to the double-click handler),
''' stores the first selected item in SelectedEmployee, sets DialogResult to OK and closes. With
''' nothing selected, neither action does anything. A caller should read SelectedEmployee after the
''' dialog returns OK.
''' </summary>
Public Class PickEmployeesForm

    Public SelectedEmployee As ListViewItem
    Private Sub EmpTypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpTypeComboBox.SelectedIndexChanged

        Dim dt As DataTable = EmployeeClass.GetPickEmployeesByType(EmpTypeComboBox.Text.Substring(0, 1))

        EmployeesListView.Items.Clear()

        For Each dr As DataRow In dt.Rows
            Dim item As ListViewItem = EmployeesListView.Items.Add(dr.Item("EmpId"))
            With item
                .SubItems.Add(dr.Item("EmpName"))
                .SubItems.Add(dr.Item("Designation"))
            End With
        Next

    End Sub

    Private Sub EmployeesListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesListView.DoubleClick

        If EmployeesListView.SelectedItems.Count > 0 Then
            SelectedEmployee = EmployeesListView.SelectedItems.Item(0)
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub EmployeesListView_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EmployeesListView.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            EmployeesListView_DoubleClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub PickEmployeesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable = Employee_TypesClass.GetTypes.Tables(0)
        EmpTypeComboBox.DataSource = dt

        Dim dr As DataRow = dt.NewRow
        dr.Item("EmpType") = "All"
        dt.Rows.Add(dr)

        EmpTypeComboBox.DisplayMember = "EmpType"
        EmpTypeComboBox.ValueMember = "EmpType"
    End Sub
End Class
