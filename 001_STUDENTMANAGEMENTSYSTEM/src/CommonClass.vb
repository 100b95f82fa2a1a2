''' <summary>Small routines shared by the screens.</summary>
Public Class CommonClass
    ''' <summary>The number (1 to 12) of a month named as MonthName gives it, such as "June" → 6.</summary>
    Public Shared Function GetMonthNo(ByVal monthName As String) As Integer
        Return Date.ParseExact(monthName, "MMMM", Globalization.CultureInfo.CurrentCulture).Month
    End Function
End Class
