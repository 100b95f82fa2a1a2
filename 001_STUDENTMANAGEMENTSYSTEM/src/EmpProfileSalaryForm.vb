' Lets the user choose an employee type, or "All", and tick report columns, then shows an employee
' salary report in a modal viewer. Load binds the type list and the column grid. Show requires at
' least one selected column, saves the column choices, fetches the data and passes it to the
' viewer.
Imports System.Data.OleDb
Public Class EmpProfileSalaryForm

    Dim myReportColumns As DataSet
    Dim ReportName As String = "EmpProfileSal"

    Private Sub EmpProfileSalaryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Types
        Dim myTypes As DataTable = Employee_TypesClass.GetTypes.Tables(0)
        TypeComboBox.DataSource = myTypes
        Dim myNewRow As DataRow = myTypes.NewRow
        ' The "All" row is appended to the bound table, so it appears as the last choice.
        myNewRow.Item("EmpType") = "All"
        myTypes.Rows.Add(myNewRow)
        TypeComboBox.DisplayMember = "EmpType"
        TypeComboBox.ValueMember = "EmpType"
        'fields
        myReportColumns = Report_ColsClass.GetReportColumns(ReportName)
        ReportFieldsDataGridView.AutoGenerateColumns = False
        ReportFieldsDataGridView.DataSource = myReportColumns.Tables(0)
        FillReportColumnColor(ReportFieldsDataGridView)
        ' Called with Nothing arguments to apply the initial column layout before any toggle.
        ShowCheckBox_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        If myReportColumns.Tables(0).Select("Selected=True").Length = 0 Then
            MessageBox.Show("Report Fields should be selected")
        Else
            Me.Cursor = Cursors.WaitCursor
            ShowButton.Enabled = False
            ' Lets the wait cursor and disabled button repaint before the blocking query.
            Application.DoEvents()
            Report_ColsClass.SaveReportColumns(myReportColumns)
            ' The combo box text is passed, so "All" arrives as literal text.
            Dim myEmployee As DataTable = EmployeeClass.GetEmployeesSalary(TypeComboBox.Text, myReportColumns.Tables(0))
            Me.Cursor = Cursors.Default
            ShowButton.Enabled = True
            Application.DoEvents()
            Dim myDialog As EmpProfilesViewForm = New EmpProfilesViewForm
            myDialog.ProfilesData = myEmployee
            myDialog.ReportColumns = myReportColumns.Tables(0)
            myDialog.EmpType = TypeComboBox.Text
            myDialog.ShowDialog()
            myDialog.Dispose()
        End If

    End Sub

    Private Sub ShowCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCheckBox.CheckedChanged
        If ShowCheckBox.Checked Then
            ColumnName_Col.Visible = True
            ColumnHead_Col.Width = 150
        Else
            ColumnName_Col.Visible = False
            ' When the column name is hidden, the heading column widens from 150 to 300.
            ColumnHead_Col.Width = 300
        End If
    End Sub
End Class
