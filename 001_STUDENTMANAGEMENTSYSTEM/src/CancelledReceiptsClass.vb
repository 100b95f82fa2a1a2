''' <summary>The fee receipts that were cancelled (table CancelledReceipts), kept after the receipt itself is gone.</summary>
Public Class CancelledReceiptsClass
    ''' <summary>Records one cancelled receipt; returns 1.</summary>
    Public Shared Function Insert(ByVal p As CancelledReceipts_Properties) As Integer
        Return Execute("insert into CancelledReceipts (AdminNo, ReceiptNo, ReceiptDate, ReceiptAmount, CancelledDate, CancelledBy) values (?,?,?,?,?,?)",
                       p.AdminNo, p.ReceiptNo, p.ReceiptDate, p.ReceiptAmount, p.CancelledDate, p.CancelledBy)
    End Function

    ''' <summary>
    ''' The receipts cancelled from one date to another, both days whole, by cancel date: Id, AdminNo
    ''' (the admission number), StudentName, ReceiptNo, ReceiptDate, ReceiptAmount, CancelledDate, CancelledBy.
    ''' </summary>
    Public Shared Function GetCancelledReceipts(ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        Dim dt As DataTable = Query("select c.Id, a.admin_no1, a.first_name, a.middle_name, a.last_name, c.ReceiptNo, c.ReceiptDate, c.ReceiptAmount, c.CancelledDate, c.CancelledBy " &
                                    "from CancelledReceipts c left join admission a on c.AdminNo=a.admin_no where c.CancelledDate>=? and c.CancelledDate<? order by c.CancelledDate, c.Id",
                                    fromDate.Date, toDate.Date.AddDays(1))
        dt.Columns("admin_no1").ColumnName = "AdminNo"
        dt.Columns.Add("StudentName", GetType(String)).SetOrdinal(2)
        For Each r As DataRow In dt.Rows
            r("StudentName") = FullName(r)
        Next
        For Each n In {"first_name", "middle_name", "last_name"}
            dt.Columns.Remove(n)
        Next
        dt.AcceptChanges()
        Return dt
    End Function
End Class

''' <summary>One cancelled receipt: the student's internal number (AdminNo), the receipt and who cancelled it when.</summary>
Public Class CancelledReceipts_Properties
    Public Property AdminNo As Integer
    Public Property ReceiptNo As String
    Public Property ReceiptDate As Date
    Public Property ReceiptAmount As Double
    Public Property CancelledDate As Date
    Public Property CancelledBy As String
End Class
