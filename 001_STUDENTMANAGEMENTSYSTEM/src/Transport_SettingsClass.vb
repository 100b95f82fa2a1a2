''' <summary>Transport settings of an academic year (table ACADEMIC).</summary>
Public Class Transport_SettingsClass
    ''' <summary>
    ''' The names of the months of the academic year, in order, from the month of its STDATE to the
    ''' month of its EDDATE (such as June ... May); empty when the year is not found.
    ''' </summary>
    Public Shared Function GetMonthsByAcademicYears(ByVal year As String) As String()
        Dim cmd As New OleDb.OleDbCommand("select STDATE, EDDATE from ACADEMIC where ACADEMIC=?", myCon)
        cmd.Parameters.AddWithValue("?", year)
        Dim months As New List(Of String)
        Using r As OleDb.OleDbDataReader = cmd.ExecuteReader
            If r.Read Then
                Dim m As Date = CDate(r("STDATE")), last As Date = CDate(r("EDDATE"))
                m = DateSerial(m.Year, m.Month, 1)
                Do While m <= last
                    months.Add(MonthName(m.Month))
                    m = m.AddMonths(1)
                Loop
            End If
        End Using
        Return months.ToArray
    End Function
End Class
