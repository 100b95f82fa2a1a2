''' <summary>
''' Fee receipts on the local database and the reports made from them. A receipt (table
''' Fee_Transaction) has lines (Fee_TransactionDetails) that each pay one item: feeType "Fee" with
''' refId an instalment of Adm_classfeemaster and feeId its fee head, "Transport" a row of
''' Transport_Fee, "ExtraFee" a row of Extra_Fee. A concession used by a receipt carries its receiptNo
''' and recDate (the receipt's tDate); a due left or a previous due paid is a voucher in FeeDueVouchers
''' at the receipt's tDate against account 36, the student's dues (credit 26 for a due left).
''' </summary>
Public Class Fee_TransactionClass
    Private Const DuesAccount As Integer = 36, DueLeftAccount As Integer = 26

    ''' <summary>
    ''' Cancels a receipt: deletes it with its lines and vouchers and frees the concessions it used;
    ''' returns the receipts deleted (0 for the totals row, whose id is null).
    ''' </summary>
    Public Shared Function Delete(ByVal id As Object) As Integer
        If id Is Nothing OrElse IsDBNull(id) Then Return 0
        Dim t As DataTable = Query("select admin_no, tDate from Fee_Transaction where Id=?", id)
        If t.Rows.Count = 0 Then Return 0
        Execute("update Concessions set receiptNo=null, recDate=null where admin_No=? and recDate=?", t.Rows(0)("admin_no"), t.Rows(0)("tDate"))
        Execute("delete from FeeDueVouchers where admin_no=? and tDate=?", t.Rows(0)("admin_no"), t.Rows(0)("tDate"))
        Execute("delete from Fee_TransactionDetails where transId=?", id)
        Return Execute("delete from Fee_Transaction where Id=?", id)
    End Function

    ''' <summary>
    ''' A student's receipts of a year: "FeeTransactions" (Id, ReceiptNo, tDate, Amount, Details, fine,
    ''' then a row ReceiptNo "Totals:"), "FeeParticulars" (tDate, MonthName, Particulars, Fee: the lines),
    ''' "Concessions" (recDate, concessionAmount: those receipts used) and "FeeDueVouchers" (tDate,
    ''' debit, credit, amount).
    ''' </summary>
    Public Shared Function GetPaidListByStudent(ByVal adminNo As Object, ByVal year As String) As DataSet
        Dim ds As New DataSet
        Dim ft As DataTable = Query("select Id, ReceiptNo, tDate, Amount, fine from Fee_Transaction where admin_no=? and academicyear=? order by tDate, Id", adminNo, year)
        ft.Columns.Add("Details", GetType(String)).SetOrdinal(4)
        For Each r As DataRow In ft.Rows
            r("Details") = "Details"
        Next
        Dim total As DataRow = ft.NewRow
        total("ReceiptNo") = "Totals:"
        total("Amount") = ft.Rows.Cast(Of DataRow).Sum(Function(r) Num(r("Amount")))
        ft.Rows.Add(total)
        AddTable(ds, ft, "FeeTransactions")
        AddTable(ds, Query("select t.tDate, d.MonthName, d.Particulars, d.Fee from Fee_TransactionDetails d inner join Fee_Transaction t on d.transId=t.Id where t.admin_no=? and t.academicyear=? order by t.tDate, d.Id", adminNo, year), "FeeParticulars")
        AddTable(ds, Query("select recDate, concessionAmount from Concessions where admin_No=? and academicyear=? and receiptNo is not null", adminNo, year), "Concessions")
        AddTable(ds, Query("select tDate, debit, credit, amount from FeeDueVouchers where admin_no=? and academicyear=?", adminNo, year), "FeeDueVouchers")
        Return ds
    End Function

    ''' <summary>
    ''' What a student of a class and medium owes and paid in a year: "Fees" (feename, duedt, amt: the
    ''' class's instalments, the student's extra fees and transport months), "FeeTransactions"
    ''' (ReceiptNo, tDate, Amount: each receipt less its fine), "Concessions" (receiptNo, tDate, recDate,
    ''' concessionAmount) and "Summary" (Particulars, Amount, Details): Total Fees, Paid Fees, Concession
    ''' and Due Fees, the total less the paid and the concessions.
    ''' </summary>
    Public Shared Function GetStudentFees(ByVal adminNo As Integer, ByVal year As String, ByVal cls As String, ByVal medium As String) As DataSet
        Dim ds As New DataSet
        Dim fees As DataTable = Query("select f.feename, c.duedt, c.amt from Adm_classfeemaster c inner join FeeMaster f on c.feeId=f.Id where c.classfor=? and c.medium=? and c.academicyear=? order by c.duedt, f.Id", cls, medium, year)
        For Each r As DataRow In Query("select particulars, dueDate, amount from Extra_Fee where admin_no=? and academicYear=? and status<>'Stop' order by dueDate", adminNo, year).Rows
            fees.Rows.Add(r("particulars"), r("dueDate"), r("amount"))
        Next
        For Each r As DataRow In Query("select tMonth, amount from Transport_Fee where admin_no=? and academicYear=? and status<>'Stop' order by ID", adminNo, year).Rows
            fees.Rows.Add("Transport " & r("tMonth").ToString, DBNull.Value, r("amount"))
        Next
        AddTable(ds, fees, "Fees")
        Dim paid As DataTable = Query("select ReceiptNo, tDate, Amount, fine from Fee_Transaction where admin_no=? and academicyear=? order by tDate, Id", adminNo, year)
        For Each r As DataRow In paid.Rows
            r("Amount") = Num(r("Amount")) - Num(r("fine"))
        Next
        paid.Columns.Remove("fine")
        AddTable(ds, paid, "FeeTransactions")
        Dim conc As DataTable = Query("select receiptNo, tDate, recDate, concessionAmount from Concessions where admin_No=? and academicyear=? order by tDate, id", adminNo, year)
        AddTable(ds, conc, "Concessions")

        Dim sum = Function(t As DataTable, c As String) t.Rows.Cast(Of DataRow).Sum(Function(r) Num(r(c)))
        Dim s As New DataTable
        s.Columns.Add("Particulars", GetType(String))
        s.Columns.Add("Amount", GetType(Double))
        s.Columns.Add("Details", GetType(String))
        s.Rows.Add("Total Fees", sum(fees, "amt"), "Details")
        s.Rows.Add("Paid Fees", sum(paid, "Amount"), "Details")
        s.Rows.Add("Concession", sum(conc, "concessionAmount"), "Details")
        s.Rows.Add("Due Fees", sum(fees, "amt") - sum(paid, "Amount") - sum(conc, "concessionAmount"), DBNull.Value)
        AddTable(ds, s, "Summary")
        Return ds
    End Function

    ''' <summary>
    ''' The receipts from one date to another (both whole): ReceiptDate, ReceiptNo, StudentName, then a
    ''' column a fee head (by name), Transport, ExtraFee, Fine, Concession, Due and Amount (null where
    ''' nothing), then a totals row.
    ''' </summary>
    Public Shared Function GetDailyPaidListBetweenDates(ByVal fromDate As Date, ByVal toDate As Date, ByVal year As String, ByVal pb As ProgressBar) As DataTable
        Return PaidList(fromDate, toDate, year, pb, {"ReceiptDate", "ReceiptNo", "StudentName"})
    End Function

    ''' <summary>
    ''' The receipts of one day: AdminNo, StudentName, ReceiptNo, ReceiptDate, then the columns of
    ''' GetDailyPaidListBetweenDates, the last row StudentName "Totals:".
    ''' </summary>
    Public Shared Function GetDailyPaidListByDate(ByVal day As Date, ByVal year As String, ByVal pb As ProgressBar) As DataTable
        Return PaidList(day, day, year, pb, {"AdminNo", "StudentName", "ReceiptNo", "ReceiptDate"})
    End Function

    ' The receipts between two dates, one row each, led by the columns named in lead.
    Private Shared Function PaidList(ByVal fromDate As Date, ByVal toDate As Date, ByVal year As String, ByVal pb As ProgressBar, ByVal lead() As String) As DataTable
        Dim range() As Object = {year, fromDate.Date, toDate.Date.AddDays(1)}
        Dim receipts As DataTable = Query("select t.Id, t.admin_no, t.ReceiptNo, t.tDate, t.Amount, t.fine, a.admin_no1, a.first_name, a.middle_name, a.last_name from Fee_Transaction t left join admission a on t.admin_no=a.admin_no where t.academicyear=? and t.tDate>=? and t.tDate<? order by t.tDate, t.Id", range)
        Dim lines As DataTable = Query("select d.transId, d.feeType, d.feeId, d.Fee from Fee_TransactionDetails d inner join Fee_Transaction t on d.transId=t.Id where t.academicyear=? and t.tDate>=? and t.tDate<?", range)
        Dim conc As DataTable = Query("select admin_No, recDate, concessionAmount from Concessions where academicyear=? and recDate>=? and recDate<?", range)
        Dim vouchers As DataTable = Query("select admin_no, tDate, credit, amount from FeeDueVouchers where academicyear=? and tDate>=? and tDate<? and (debit=? or credit=?)", year, fromDate.Date, toDate.Date.AddDays(1), DuesAccount, DuesAccount)
        Dim heads As DataTable = Query("select Id, feename from FeeMaster order by Id")

        Dim dt As New DataTable
        For Each c As String In lead
            dt.Columns.Add(c, If(c = "ReceiptDate", GetType(Date), GetType(String)))
        Next
        Dim numbers As New List(Of String)(From h In heads.Rows.Cast(Of DataRow) Select n = h("feename").ToString)
        numbers.AddRange({"Transport", "ExtraFee", "Fine", "Concession", "Due", "Amount"})
        For Each c As String In numbers
            dt.Columns.Add(c, GetType(Double))
        Next
        pb.Maximum = Math.Max(receipts.Rows.Count, 1)
        pb.Value = 0
        For Each t As DataRow In receipts.Rows
            Dim r As DataRow = dt.NewRow
            For Each c As String In lead
                r(c) = LeadValue(c, t)
            Next
            For Each l As DataRow In lines.Select("transId=" & t("Id").ToString)
                Dim c As String = If(l("feeType").ToString = "Fee", heads.Select("Id=" & Num(l("feeId")))(0)("feename").ToString, l("feeType").ToString)
                r(c) = Num(r(c)) + Num(l("Fee"))
            Next
            Dim same = Function(row As DataRow, who As String, at As String) Num(row(who)) = Num(t("admin_no")) AndAlso CDate(row(at)) = CDate(t("tDate"))
            r("Fine") = t("fine")
            r("Concession") = Total((From c In conc.Rows.Cast(Of DataRow) Where same(c, "admin_No", "recDate") Select Num(c("concessionAmount"))).ToList)
            r("Due") = Total((From v In vouchers.Rows.Cast(Of DataRow) Where same(v, "admin_no", "tDate") Select If(Num(v("credit")) = DueLeftAccount, -1, 1) * Num(v("amount"))).ToList)
            r("Amount") = t("Amount")
            For Each c As String In numbers
                If Not IsDBNull(r(c)) AndAlso Num(r(c)) = 0 Then r(c) = DBNull.Value
            Next
            dt.Rows.Add(r)
            pb.Value = Math.Min(pb.Value + 1, pb.Maximum)
        Next
        AddTotals(dt, numbers)
        Return dt
    End Function

    ' The value of a leading column of the collection lists for one receipt.
    Private Shared Function LeadValue(ByVal c As String, ByVal t As DataRow) As Object
        Select Case c
            Case "AdminNo" : Return t("admin_no1")
            Case "StudentName" : Return FullName(t)
            Case "ReceiptNo" : Return t("ReceiptNo")
            Case Else : Return t("tDate")
        End Select
    End Function

    ''' <summary>
    ''' The students of the classes and sections given who owe fees due from one date to another:
    ''' StudentName, AdminNo, ClassName, SectionName, then a column a fee head (by name) with what is
    ''' still owed for it (null when nothing), then Email and Mobile.
    ''' </summary>
    Public Shared Function GetStudentDuesforIntimationSlips(ByVal classes() As String, ByVal sections() As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal year As String) As DataTable
        Dim heads As DataTable = Query("select Id, feename from FeeMaster order by Id")
        Dim dt As New DataTable
        For Each c As String In {"StudentName", "AdminNo", "ClassName", "SectionName"}
            dt.Columns.Add(c, GetType(String))
        Next
        For Each h As DataRow In heads.Rows
            dt.Columns.Add(h("feename").ToString, GetType(Double))
        Next
        dt.Columns.Add("Email", GetType(String))
        dt.Columns.Add("Mobile", GetType(String))
        Dim d As New Dues(year, fromDate, toDate)
        For Each s As DataRow In d.Students.Rows
            If Not classes.Contains(s("yea").ToString) OrElse Not sections.Contains(s("sec").ToString) Then Continue For
            Dim r As DataRow = dt.NewRow
            Dim owed As Boolean = False
            For Each h As DataRow In heads.Rows
                Dim due As Double = d.HeadDue(s, CInt(h("Id")))
                If due > 0 Then r(h("feename").ToString) = due : owed = True
            Next
            If Not owed Then Continue For
            r("StudentName") = FullName(s)
            r("AdminNo") = s("admin_no1")
            r("ClassName") = s("yea")
            r("SectionName") = s("sec")
            r("Email") = s("Email")
            r("Mobile") = s("Mobile")
            dt.Rows.Add(r)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' What each student of a class and section ("1-A") owes for fees due from one date to another:
    ''' AdminNo, StudentName, RollNo, a column a fee head (by its print name), Transport Fee, Extra Fee,
    ''' Old Due (the dues carried on vouchers) and Total Fee (null where nothing), then a row StudentName "Totals:".
    ''' </summary>
    Public Shared Function GetStudentDuesByClass(ByVal classSection As String, ByVal fromDate As Date, ByVal toDate As Date, ByVal year As String, ByVal pb As ProgressBar) As DataTable
        Dim cls As String = classSection.Substring(0, Math.Max(classSection.IndexOf("-"), 0))
        Dim sec As String = classSection.Substring(classSection.IndexOf("-") + 1)
        Dim heads As DataTable = Query("select Id, feename, printName from FeeMaster order by Id")
        Dim dt As New DataTable
        For Each c As String In {"AdminNo", "StudentName", "RollNo"}
            dt.Columns.Add(c, GetType(String))
        Next
        Dim numbers As New List(Of String)(From h In heads.Rows.Cast(Of DataRow) Select n = h("printName").ToString)
        numbers.AddRange({"Transport Fee", "Extra Fee", "Old Due", "Total Fee"})
        For Each c As String In numbers
            dt.Columns.Add(c, GetType(Double))
        Next
        Dim d As New Dues(year, fromDate, toDate)
        Dim students() As DataRow = d.Students.Select("yea='" & cls.Replace("'", "''") & "' and sec='" & sec.Replace("'", "''") & "'")
        pb.Maximum = Math.Max(students.Length, 1)
        pb.Value = 0
        For Each s As DataRow In students
            Dim r As DataRow = dt.Rows.Add(s("admin_no1"), FullName(s), s("rollNo"))
            For Each h As DataRow In heads.Rows
                r(h("printName").ToString) = d.HeadDue(s, CInt(h("Id")))
            Next
            r("Transport Fee") = d.OtherDue(s, d.Transport, "Transport")
            r("Extra Fee") = d.OtherDue(s, d.Extra, "ExtraFee")
            r("Old Due") = d.Vouchers.Select("admin_no=" & s("admin_no").ToString).Sum(Function(v) If(Num(v("debit")) = DuesAccount, 1, -1) * Num(v("amount")))
            r("Total Fee") = numbers.Take(numbers.Count - 1).Sum(Function(c) Num(r(c)))
            For Each c As String In numbers
                If Num(r(c)) = 0 Then r(c) = DBNull.Value
            Next
            pb.Value = Math.Min(pb.Value + 1, pb.Maximum)
        Next
        AddTotals(dt, numbers)
        Return dt
    End Function

    ''' <summary>The students of a year with what they were charged and paid, for the dues lists.</summary>
    Private Class Dues
        Public Students, Instalments, Transport, Extra, Vouchers As DataTable
        ' What each student paid for each item: "feeType:refId:admin_no" → amount.
        Private ReadOnly Paid As New Dictionary(Of String, Double)

        Public Sub New(ByVal year As String, ByVal fromDate As Date, ByVal toDate As Date)
            Dim range() As Object = {year, fromDate.Date, toDate.Date.AddDays(1)}
            Students = Query("select admin_no, admin_no1, first_name, middle_name, last_name, yea, sec, rollNo, medium, Email, Mobile from admission where academicyear=? order by yea, sec, rollNo, admin_no1", year)
            Instalments = Query("select ID, classfor, medium, feeId, amt from Adm_classfeemaster where academicyear=? and duedt>=? and duedt<?", range)
            Transport = Query("select ID, admin_no, amount from Transport_Fee where academicYear=? and status<>'Stop'", year)
            Extra = Query("select ID, admin_no, amount from Extra_Fee where academicYear=? and status<>'Stop' and dueDate>=? and dueDate<?", range)
            Vouchers = Query("select admin_no, debit, credit, amount from FeeDueVouchers where academicyear=? and (debit=? or credit=?)", year, DuesAccount, DuesAccount)
            For Each l As DataRow In Query("select d.feeType, d.refId, t.admin_no, d.Fee from Fee_TransactionDetails d inner join Fee_Transaction t on d.transId=t.Id where t.academicyear=?", year).Rows
                Dim k As String = l("feeType").ToString & ":" & Num(l("refId")) & ":" & Num(l("admin_no"))
                Paid(k) = If(Paid.ContainsKey(k), Paid(k), 0) + Num(l("Fee"))
            Next
        End Sub

        Private Function Owed(ByVal feeType As String, ByVal item As DataRow, ByVal amount As String, ByVal student As DataRow) As Double
            Dim k As String = feeType & ":" & Num(item("ID")) & ":" & Num(student("admin_no"))
            Return Math.Max(Num(item(amount)) - If(Paid.ContainsKey(k), Paid(k), 0), 0)
        End Function

        ''' <summary>What the student still owes on the instalments of one fee head of the student's class and medium.</summary>
        Public Function HeadDue(ByVal s As DataRow, ByVal feeId As Integer) As Double
            Return Instalments.Rows.Cast(Of DataRow).Where(Function(i) i("classfor").ToString = s("yea").ToString AndAlso i("medium").ToString = s("medium").ToString AndAlso Num(i("feeId")) = feeId).Sum(Function(i) Owed("Fee", i, "amt", s))
        End Function

        ''' <summary>What the student still owes on the transport or extra fee rows given.</summary>
        Public Function OtherDue(ByVal s As DataRow, ByVal items As DataTable, ByVal feeType As String) As Double
            Return items.Select("admin_no=" & s("admin_no").ToString).Sum(Function(i) Owed(feeType, i, "amount", s))
        End Function
    End Class

    Private Shared Sub AddTable(ByVal ds As DataSet, ByVal t As DataTable, ByVal name As String)
        t.TableName = name
        t.AcceptChanges()
        ds.Tables.Add(t)
    End Sub

    ' The sum of the values, or null when there are none.
    Private Shared Function Total(ByVal values As List(Of Double)) As Object
        Return If(values.Count = 0, DBNull.Value, CObj(values.Sum))
    End Function

    ' Adds the last row: StudentName "Totals:" and the sum of each numeric column.
    Private Shared Sub AddTotals(ByVal dt As DataTable, ByVal numbers As List(Of String))
        Dim r As DataRow = dt.NewRow
        r("StudentName") = "Totals:"
        For Each c As String In numbers
            r(c) = dt.Rows.Cast(Of DataRow).Sum(Function(x) Num(x(c)))
        Next
        dt.Rows.Add(r)
        dt.AcceptChanges()
    End Sub
End Class
