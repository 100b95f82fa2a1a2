' Shows the employee profile table supplied by the caller and prints it as a PDF report. The
' caller must set ProfilesData, ReportColumns and EmpType before showing the form; Load binds the
' grid and shows the row count. Printing builds a one-row info table holding the employee type and
' a one-row totals table. It spreads column widths evenly, calls PDFReportClass.GenerateReport
' with the "A4R" layout, then closes the form.
Imports System.Data
Imports System.Data.SqlClient

Public Class EmpProfilesViewForm
    Public ProfilesData As DataTable
    Public EmpType As String
    Public ReportColumns As DataTable

    Private Sub EmpProfilesViewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        StudentsDataGridView.DataSource = ProfilesData
        TotalEmployeesLabel.Text = "Total Employees: " & ProfilesData.Rows.Count

    End Sub


    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click


        ' The info and totals tables share this five-column layout for GenerateReport.
        Dim InfoColumns As New DataTable
        InfoColumns.Columns.Add("ColumnName", GetType(String))
        InfoColumns.Columns.Add("ColumnHead", GetType(String))
        InfoColumns.Columns.Add("ColumnNo", GetType(Integer))
        InfoColumns.Columns.Add("RowNo", GetType(Integer))
        InfoColumns.Columns.Add("ColSpan", GetType(String))
        Dim newInfoRow As DataRow
        newInfoRow = InfoColumns.NewRow
        newInfoRow.Item("ColumnName") = "Employee Type"
        newInfoRow.Item("ColumnHead") = EmpType
        newInfoRow.Item("ColumnNo") = 1
        newInfoRow.Item("RowNo") = 1
        newInfoRow.Item("ColSpan") = "Yes"
        InfoColumns.Rows.Add(newInfoRow)

        ' These seven header widths add up to 100.
        Dim HeadersWidth As Single() = New Single() {16, 2, 26, 12, 10, 2, 32}
        Dim ColumnsWidth(ProfilesData.Columns.Count - 1) As Single
        ' With 5 data columns each gets 100 / 5 = 20; the name column then becomes 40, so the
        ' widths sum to 120.
        Dim ColumnWidth As Single = 100 / ProfilesData.Columns.Count

        For i As Integer = 0 To ProfilesData.Columns.Count - 1
            ColumnsWidth(i) = ColumnWidth
        Next
        ' Finds the ReportColumns row for EmpName and uses its ColumnHead as the column name in
        ' ProfilesData. That column gets one extra share. The lookup throws if either the row or
        ' the column is absent.
        ColumnsWidth(ProfilesData.Columns.Item(ReportColumns.Select("ColumnName='EmpName'")(0).Item("ColumnHead")).Ordinal) += ColumnWidth


        Dim TotalColumns As New DataTable
        TotalColumns.Columns.Add("ColumnName", GetType(String))
        TotalColumns.Columns.Add("ColumnHead", GetType(String))
        TotalColumns.Columns.Add("ColumnNo", GetType(Integer))
        TotalColumns.Columns.Add("RowNo", GetType(Integer))
        TotalColumns.Columns.Add("ColSpan", GetType(String))
        newInfoRow = TotalColumns.NewRow
        newInfoRow.Item("ColumnName") = "Total Employees: " & ProfilesData.Rows.Count
        newInfoRow.Item("ColumnHead") = ""
        newInfoRow.Item("ColumnNo") = 1
        newInfoRow.Item("RowNo") = 1
        newInfoRow.Item("ColSpan") = "No"
        TotalColumns.Rows.Add(newInfoRow)


        ' The two totals widths also add up to 100.
        Dim TotalColumnsWidth As Single() = New Single() {90, 10}

        PDFReportClass.GenerateReport(ProfilesData, "Employees Profile", ColumnsWidth, HeadersWidth, InfoColumns, TotalColumnsWidth, TotalColumns, "A4R")

        ' The form closes once the report has been generated.
        Me.Close()

    End Sub
End Class
