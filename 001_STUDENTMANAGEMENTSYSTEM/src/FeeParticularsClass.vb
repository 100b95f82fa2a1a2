''' <summary>
''' The class fee structure on the local database: for a class, medium, group, fee head and academic
''' year, its instalments (table Adm_classfeemaster) and the split of each instalment over accounts
''' (table Adm_classfeeaccounts). A structure that fee receipts have paid from stays as it is.
''' </summary>
Public Class FeeParticularsClass
    Private Const KeyWhere As String = "classfor=? and medium=? and feeId=? and grp=? and academicyear=?"
    Private Const PaidLines As String = "select count(*) from Fee_TransactionDetails where feeType='Fee' and refId in (select ID from Adm_classfeemaster where " & KeyWhere & ")"

    Private Shared Function KeyOf(ByVal p As Object) As Object()
        Return {p.classfor, p.medium, p.feeid, p.grp, p.academicyear}
    End Function

    Private Shared Function IsPaid(ByVal p As Object) As Boolean
        Return Convert.ToInt32(Query(PaidLines, KeyOf(p)).Rows(0)(0)) > 0
    End Function

    ''' <summary>
    ''' The instalments of the structure, by instalment number; acc is emptied and refilled with its
    ''' account split (accountId, fee, ID).
    ''' </summary>
    Public Shared Function GetInstallmentsByFeeType(ByVal key As FeeParticularsClass_Properties, ByVal acc As DataTable) As List(Of FeeParticularsClass_Properties)
        Dim l As New List(Of FeeParticularsClass_Properties)
        For Each r As DataRow In Query("select ID, instno, duedt, amt from Adm_classfeemaster where " & KeyWhere & " order by instno", KeyOf(key)).Rows
            l.Add(New FeeParticularsClass_Properties With {.Id = CInt(r("ID")), .instno = CInt(r("instno")), .duedt = CDate(r("duedt")), .amt = Num(r("amt")),
                  .classfor = key.classfor, .medium = key.medium, .feeId = key.feeId, .grp = key.grp, .academicyear = key.academicyear})
        Next
        acc.Rows.Clear()
        For Each r As DataRow In Query("select accountId, fee, ID from Adm_classfeeaccounts where " & KeyWhere & " order by ID", KeyOf(key)).Rows
            acc.Rows.Add(r("accountId"), r("fee"), r("ID"))
        Next
        acc.AcceptChanges()
        Return l
    End Function

    ''' <summary>True when a fee receipt line pays one of the instalments with these IDs ("5, 7").</summary>
    Public Shared Function CheckIdExistsInFeeTrans(ByVal ids As String) As Boolean
        Dim values() As Object = (From s In ids.Split(","c) Select CObj(CInt(s.Trim))).ToArray
        Dim marks As String = String.Join(",", Enumerable.Repeat("?", values.Length))
        Return Convert.ToInt32(Query("select count(*) from Fee_TransactionDetails where feeType='Fee' and refId in (" & marks & ")", values).Rows(0)(0)) > 0
    End Function

    ''' <summary>
    ''' Stores the instalments and account rows given, replacing what each of their structures held
    ''' before; returns the number of instalments stored, or 0 (nothing changed) when one of those
    ''' structures has been paid from.
    ''' </summary>
    Public Shared Function Insert(ByVal insts As List(Of FeeParticularsClass_Properties), ByVal accs As List(Of FeeParticularsAccountsClass_Properties)) As Integer
        Dim keys As New List(Of Object)
        For Each p As Object In insts.Cast(Of Object).Concat(accs)
            If Not keys.Exists(Function(k) KeyOf(k).SequenceEqual(KeyOf(p))) Then keys.Add(p)
        Next
        If keys.Count = 0 OrElse keys.Exists(AddressOf IsPaid) Then Return 0
        For Each k As Object In keys
            Execute("delete from Adm_classfeeaccounts where " & KeyWhere, KeyOf(k))
            Execute("delete from Adm_classfeemaster where " & KeyWhere, KeyOf(k))
        Next
        For Each i As FeeParticularsClass_Properties In insts
            Execute("insert into Adm_classfeemaster (classfor, medium, feeId, grp, academicyear, instno, duedt, amt) values (?,?,?,?,?,?,?,?)", KeyOf(i).Concat({i.instno, i.duedt, i.amt}).ToArray)
        Next
        For Each a As FeeParticularsAccountsClass_Properties In accs
            Execute("insert into Adm_classfeeaccounts (classfor, medium, feeId, grp, academicyear, accountId, fee) values (?,?,?,?,?,?,?)", KeyOf(a).Concat({a.accountId, a.fee}).ToArray)
        Next
        Return insts.Count
    End Function

    ''' <summary>Deletes the whole structure; returns the instalments deleted, 0 when it has been paid from.</summary>
    Public Shared Function DeleteByFeeType(ByVal key As FeeParticularsClass_Properties) As Integer
        If IsPaid(key) Then Return 0
        Execute("delete from Adm_classfeeaccounts where " & KeyWhere, KeyOf(key))
        Return Execute("delete from Adm_classfeemaster where " & KeyWhere, KeyOf(key))
    End Function

    ''' <summary>
    ''' Deletes one instalment, by ID when ID is set, else by the structure and instno; returns the
    ''' rows deleted, 0 when that instalment has been paid.
    ''' </summary>
    Public Shared Function DeleteByInstallment(ByVal key As FeeParticularsClass_Properties) As Integer
        Dim where As String = If(key.Id > 0, "ID=?", KeyWhere & " and instno=?")
        Dim values() As Object = If(key.Id > 0, {CObj(key.Id)}, KeyOf(key).Concat({key.instno}).ToArray)
        If Convert.ToInt32(Query("select count(*) from Fee_TransactionDetails where feeType='Fee' and refId in (select ID from Adm_classfeemaster where " & where & ")", values).Rows(0)(0)) > 0 Then Return 0
        Return Execute("delete from Adm_classfeemaster where " & where, values)
    End Function

    ''' <summary>One instalment by its ID (Nothing when there is none), for ClassFeeInstModifyForm.</summary>
    Public Shared Function GetInstallmentById(ByVal id As Integer) As FeeParticularsClass_Properties
        Dim dt As DataTable = Query("select instno, duedt, amt from Adm_classfeemaster where ID=?", id)
        If dt.Rows.Count = 0 Then Return Nothing
        Return New FeeParticularsClass_Properties With {.Id = id, .instno = CInt(dt.Rows(0)("instno")), .duedt = CDate(dt.Rows(0)("duedt")), .amt = Num(dt.Rows(0)("amt"))}
    End Function

    ''' <summary>Changes one instalment's due date and amount; returns 1, or 0 when it has been paid.</summary>
    Public Shared Function ModifyInstallment(ByVal p As FeeParticularsClass_Properties) As Integer
        If Convert.ToInt32(Query("select count(*) from Fee_TransactionDetails where feeType='Fee' and refId=?", p.Id).Rows(0)(0)) > 0 Then Return 0
        Return Execute("update Adm_classfeemaster set duedt=?, amt=? where ID=?", p.duedt, p.amt, p.Id)
    End Function

    ''' <summary>
    ''' The school's fee structure for a year: one row a class (column "Cls"), one column a fee head
    ''' (named by the fee, its Caption the fee Id) holding the class's total for that head (null when
    ''' none), and the class's "Total".
    ''' </summary>
    Public Shared Function GetSchoolFeeParticulars(ByVal year As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Cls", GetType(String))
        Dim heads As DataTable = Query("select Id, feename from FeeMaster order by Id")
        For Each h As DataRow In heads.Rows
            dt.Columns.Add(h("feename").ToString, GetType(Double)).Caption = h("Id").ToString
        Next
        dt.Columns.Add("Total", GetType(Double))
        Dim sums As DataTable = Query("select classfor, feeId, sum(amt) from Adm_classfeemaster where academicyear=? group by classfor, feeId", year)
        For Each c As DataRow In Query("select cls from cls").Rows
            Dim r As DataRow = dt.Rows.Add(c("cls"))
            Dim total As Double = 0
            For Each h As DataRow In heads.Rows
                For Each s As DataRow In sums.Select("classfor='" & c("cls").ToString.Replace("'", "''") & "' and feeId=" & h("Id").ToString)
                    r(h("feename").ToString) = Num(s(2))
                    total += Num(s(2))
                Next
            Next
            r("Total") = total
        Next
        Return dt
    End Function
End Class

''' <summary>One instalment of a class fee structure (a row of Adm_classfeemaster).</summary>
Public Class FeeParticularsClass_Properties
    Public Property Id As Integer
    Public Property instno As Integer
    Public Property duedt As Date
    Public Property amt As Double
    Public Property grp As String
    Public Property classfor As String
    Public Property medium As String
    Public Property academicyear As String
    Public Property feeId As Integer
End Class

''' <summary>One account's share of each instalment of a class fee structure (a row of Adm_classfeeaccounts).</summary>
Public Class FeeParticularsAccountsClass_Properties
    Public Property grp As String
    Public Property classfor As String
    Public Property feeid As Integer
    Public Property medium As String
    Public Property academicyear As String
    Public Property accountId As Integer
    Public Property fee As Double
End Class
