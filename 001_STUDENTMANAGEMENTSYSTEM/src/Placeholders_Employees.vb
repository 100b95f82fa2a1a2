' Placeholders until the issue "Employees" lands.
Public Class EmployeeClass
    Public Shared Function GetEmployeesProfile(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Employees")
    End Function
    Public Shared Function GetEmployeesSalary(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Employees")
    End Function
    Public Shared Function GetPickEmployeesByType(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Employees")
    End Function
End Class

Public Class Employee_TypesClass
    Public Shared Function GetTypes(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Employees")
    End Function
    Public Shared Function SaveTypes(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Employees")
    End Function
End Class

Public Class Report_ColsClass
    Public Shared Function GetReportColumns(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Employees")
    End Function
    Public Shared Function SaveReportColumns(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Employees")
    End Function
End Class
