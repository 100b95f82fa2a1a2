' Lets the user pick an employee type and the report columns to include, then saves that column
' choice, fetches matching employee profiles and hands them to EmpProfilesViewForm. On load, the
' type combo box is bound to the employee types plus an added "All" row. The grid is bound to the
' stored column settings for the "EmpProfiles" report. The myReportColumns DataSet is loaded once,
' edited through the grid, saved on Show and passed on to the view form.
Imports System.Data
Imports System.Data.SqlClient

Public Class EmpProfilesForm
    Private myReportColumns As DataSet
    Private ReportName As String = "EmpProfiles"

    Private Sub EmpProfilesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myTypes As DataTable = Employee_TypesClass.GetTypes.Tables(0)

        TypeComboBox.DataSource = myTypes
        ' The "All" row is added after binding, so it appears as the last entry in the list.
        Dim myNewRow As DataRow = myTypes.NewRow
        myNewRow.Item("EmpType") = "All"
        myTypes.Rows.Add(myNewRow)
        TypeComboBox.DisplayMember = "EmpType"
        TypeComboBox.ValueMember = "EmpType"

        myReportColumns = Report_ColsClass.GetReportColumns(ReportName)
        ReportFieldsDataGridView.AutoGenerateColumns = False
        ReportFieldsDataGridView.DataSource = myReportColumns.Tables(0)
        FillReportColumnColor(ReportFieldsDataGridView)

        ' Calling the handler directly makes the column layout match the checkbox's initial state;
        ' the handler never reads sender or e.
        ShowCheckBox_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click


        ' The filter counts rows whose Selected column is True, so a report with no chosen fields
        ' is refused before anything is saved or queried.
        If myReportColumns.Tables(0).Select("Selected=True").Length = 0 Then
            MessageBox.Show("Report Fields should be selected")
            Return
        End If
        Me.Cursor = Cursors.WaitCursor
        ShowButton.Enabled = False
        ' DoEvents lets the wait cursor and the disabled button repaint before the save and the
        ' query block the UI thread.
        Application.DoEvents()

        ' The grid edits live in myReportColumns, so saving here stores the column choices made in
        ' this session.
        Report_ColsClass.SaveReportColumns(myReportColumns)

        ' The combo box's text, including "All", is passed as the type filter alongside the column
        ' settings.
        Dim myEmpstable = EmployeeClass.GetEmployeesProfile(TypeComboBox.Text, myReportColumns.Tables(0))
        Me.Cursor = Cursors.Default
        ShowButton.Enabled = True
        Application.DoEvents()

        Dim myEmpProfilesViewForm As New EmpProfilesViewForm
        myEmpProfilesViewForm.ProfilesData = myEmpstable
        myEmpProfilesViewForm.ReportColumns = myReportColumns.Tables(0)
        myEmpProfilesViewForm.EmpType = TypeComboBox.Text
        myEmpProfilesViewForm.ShowDialog()
    End Sub

    Private Sub ShowCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCheckBox.CheckedChanged
        If ShowCheckBox.Checked = True Then
            ColumnName_Col.Visible = True
            ' Hiding the ColumnName column doubles the heading column's width so the grid stays
            ' filled.
            ColumnHead_Col.Width = 150
        Else
            ColumnName_Col.Visible = False
            ColumnHead_Col.Width = 300
        End If
    End Sub
End Class
