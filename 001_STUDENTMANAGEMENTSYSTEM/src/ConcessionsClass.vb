''' <summary>
''' Fee concessions granted to students (table Concessions). A concession waits, with no receipt
''' number, until a fee receipt uses it (receiptNo, recDate); only a waiting one may change, and a
''' student has one waiting concession a year at most.
''' </summary>
Public Class ConcessionsClass
    ''' <summary>Adds a concession; returns 1, or 0 when the student already has one waiting that year.</summary>
    Public Shared Function Insert(ByVal c As Concessions_Properties) As Integer
        If Query("select id from Concessions where admin_No=? and academicyear=? and receiptNo is null", c.admin_No, c.academicyear).Rows.Count > 0 Then Return 0
        Return Execute("insert into Concessions (admin_No, academicyear, concessionAmount, remarks, tDate) values (?,?,?,?,?)", c.admin_No, c.academicyear, c.concessionAmount, c.remarks, c.tDate)
    End Function

    ''' <summary>Changes the amount, remarks and date of a waiting concession by id; returns the rows changed.</summary>
    Public Shared Function Modify(ByVal c As Concessions_Properties) As Integer
        Return Execute("update Concessions set concessionAmount=?, remarks=?, tDate=? where id=? and receiptNo is null", c.concessionAmount, c.remarks, c.tDate, c.id)
    End Function

    ''' <summary>Deletes a waiting concession by id; returns the rows deleted.</summary>
    Public Shared Function Delete(ByVal id As Integer) As Integer
        Return Execute("delete from Concessions where id=? and receiptNo is null", id)
    End Function

    ''' <summary>One concession: concessionAmount, remarks.</summary>
    Public Shared Function GetConcessionsById(ByVal id As Integer) As DataTable
        Return Query("select concessionAmount, remarks from Concessions where id=?", id)
    End Function

    ''' <summary>A student's concessions of a year: id, tDate, receiptNo, recDate, concessionAmount, remarks.</summary>
    Public Shared Function GetConcessionsAllByAdminNo(ByVal adminNo As Integer, ByVal year As String) As DataTable
        Return Query("select id, tDate, receiptNo, recDate, concessionAmount, remarks from Concessions where admin_No=? and academicyear=? order by tDate, id", adminNo, year)
    End Function
End Class

''' <summary>One concession: the student's internal number (admin_No), the year, amount, remarks and the day it was granted.</summary>
Public Class Concessions_Properties
    Public Property id As Integer
    Public Property admin_No As Integer
    Public Property academicyear As String
    Public Property concessionAmount As Double
    Public Property remarks As String
    Public Property tDate As Date
End Class
