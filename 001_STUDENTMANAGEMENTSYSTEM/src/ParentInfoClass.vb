''' <summary>The parents and guardian of each student (table parents), keyed by the admission number admin_no1.</summary>
Public Class ParentInfoClass

    ' The columns, each named as its property.
    Private Shared ReadOnly Fields() As String = {"fat_Name", "fat_Qualification", "fat_Occupation", "fat_Phone", "fat_Mobile", "fat_Email", "fat_AnnualIncome", "mot_Name", "mot_Qualification", "mot_Occupation", "mot_Phone", "mot_Mobile", "mot_Email", "mot_AnnualIncome", "gua_Name", "gua_Relationship", "gua_Qualification", "gua_Occupation", "gua_Phone", "gua_Mobile"}

    ''' <summary>The parents of an admission number, or Nothing when none are stored.</summary>
    Public Shared Function GetParentByAdmNo(ByVal admNo As String) As ParentInfoClass_Properties
        ' The column list is built from Fields, so each Fields entry must name both a column of
        ' parents and a property of ParentInfoClass_Properties; the single ? is bound by position
        ' to admNo.
        Dim da As New OleDb.OleDbDataAdapter("select admin_no1, " & String.Join(", ", Fields) & " from parents where admin_no1=?", myCon)
        da.SelectCommand.Parameters.AddWithValue("?", admNo)
        Dim dt As New DataTable
        da.Fill(dt)
        ' Only the first matching row is read if more than one is stored for the number.
        If dt.Rows.Count = 0 Then Return Nothing
        Dim p As New ParentInfoClass_Properties With {.admin_no1 = admNo}
        For Each f As String In Fields
            Dim v As Object = dt.Rows(0)(f)
            ' CallByName with CallType.Let sets the property named by the column, so the value
            ' must suit that property's type: the two income columns take a Double, with a null
            ' stored as 0.0, while the others take the column's text.
            If f.EndsWith("AnnualIncome") Then
                CallByName(p, f, CallType.Let, If(IsDBNull(v), 0.0, CDbl(v)))
            Else
                CallByName(p, f, CallType.Let, v.ToString)
            End If
        Next
        Return p
    End Function

    ''' <summary>Changes the parents stored for P.admin_no1, or adds them when there are none; returns the number of rows written.</summary>
    Public Shared Function Insert_Modify(ByVal P As ParentInfoClass_Properties) As Integer
        ' Values follow Fields order and admin_no1 comes last, which matches the placeholders of
        ' both the update (20 "=?" settings, then the where) and the insert (20 columns, then
        ' admin_no1), so one parameter list serves both.
        Dim values = (From f In Fields Select CallByName(P, f, CallType.Get)).ToList
        values.Add(P.admin_no1)
        Dim cmd As New OleDb.OleDbCommand("update parents set " & String.Join("=?, ", Fields) & "=? where admin_no1=?", myCon)
        For Each v As Object In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        ' Update comes first; only when no row matched is the same command, keeping its 21
        ' parameters, rerun as an insert.
        Dim i As Integer = cmd.ExecuteNonQuery
        If i > 0 Then Return i
        cmd.CommandText = "insert into parents (" & String.Join(", ", Fields) & ", admin_no1) values (" & String.Join(",", Enumerable.Repeat("?", values.Count)) & ")"
        Return cmd.ExecuteNonQuery
    End Function
End Class

''' <summary>The father, mother and guardian of one student.</summary>
Public Class ParentInfoClass_Properties
    Public Property admin_no As Integer
    Public Property admin_no1 As String
    Public Property fat_Name As String
    Public Property fat_Qualification As String
    Public Property fat_Occupation As String
    Public Property fat_Phone As String
    Public Property fat_Mobile As String
    Public Property fat_Email As String
    Public Property fat_AnnualIncome As Double
    Public Property mot_Name As String
    Public Property mot_Qualification As String
    Public Property mot_Occupation As String
    Public Property mot_Phone As String
    Public Property mot_Mobile As String
    Public Property mot_Email As String
    Public Property mot_AnnualIncome As Double
    Public Property gua_Name As String
    Public Property gua_Relationship As String
    Public Property gua_Qualification As String
    Public Property gua_Occupation As String
    Public Property gua_Phone As String
    Public Property gua_Mobile As String
End Class
