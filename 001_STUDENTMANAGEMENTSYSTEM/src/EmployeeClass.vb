''' <summary>
''' Employees (table Employees, EmpType holding the type's name) and their salaries (table
''' Employee_Salary, by EmpId): the profile and salary reports and the pick list.
''' </summary>
Public Class EmployeeClass

    ''' <summary>
    ''' The employees of a type ("All": every employee) with the Selected profile fields of
    ''' reportColumns in OrderNo order, each column named by its ColumnHead.
    ''' </summary>
    Public Shared Function GetEmployeesProfile(ByVal empType As String, ByVal reportColumns As DataTable) As DataTable
        Return Report("Employees", empType, reportColumns)
    End Function

    ''' <summary>The same as GetEmployeesProfile over the employees' fields and their salary fields.</summary>
    Public Shared Function GetEmployeesSalary(ByVal empType As String, ByVal reportColumns As DataTable) As DataTable
        Return Report("Employees left join Employee_Salary on Employees.EmpId = Employee_Salary.EmpId", empType, reportColumns)
    End Function

    ''' <summary>
    ''' EmpId, EmpName, Designation ("" for none) of the employees whose type begins with code, the
    ''' first letter of the type shown; "A", from "All", gives every employee.
    ''' </summary>
    Public Shared Function GetPickEmployeesByType(ByVal code As String) As DataTable
        Dim cmd As New OleDb.OleDbCommand("select EmpId, EmpName, Designation from Employees where EmpType like ? or ?='A' order by EmpId", myCon)
        cmd.Parameters.AddWithValue("?", code & "%")
        cmd.Parameters.AddWithValue("?", code)
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter(cmd)
        da.Fill(dt)
        For Each dr As DataRow In dt.Rows
            For Each c As String In {"EmpName", "Designation"}
                If IsDBNull(dr(c)) Then dr(c) = ""
            Next
        Next
        dt.AcceptChanges()
        Return dt
    End Function

    Private Shared Function Report(ByVal fromSql As String, ByVal empType As String, ByVal reportColumns As DataTable) As DataTable
        Dim fields() As DataRow = reportColumns.Select("Selected=True", "OrderNo")
        Dim cmd As New OleDb.OleDbCommand("select " & String.Join(", ", fields.Select(Function(r) "[" & r("ColumnName").ToString & "]")) & " from " & fromSql, myCon)
        If empType <> "All" Then
            cmd.CommandText &= " where Employees.EmpType=?"
            cmd.Parameters.AddWithValue("?", empType)
        End If
        cmd.CommandText &= " order by Employees.EmpId"
        Dim dt As New DataTable
        Dim da As New OleDb.OleDbDataAdapter(cmd)
        da.Fill(dt)
        For i As Integer = 0 To fields.Length - 1
            dt.Columns(i).ColumnName = fields(i)("ColumnHead").ToString
        Next
        Return dt
    End Function
End Class
