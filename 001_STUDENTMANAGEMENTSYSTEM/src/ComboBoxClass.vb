''' <summary>Fills the lists that several screens offer.</summary>
Public Class ComboBoxClass
    ''' <summary>The fee heads (table FeeMaster) by Id: shown by name, the Integer fee Id as the value.</summary>
    Public Shared Sub FeeNames(ByVal cb As ComboBox)
        cb.DataSource = (From r In Query("select Id, feename, SHNo from FeeMaster order by Id").Rows.Cast(Of DataRow)
                         Select New FeeMasterClass_Properties With {.Id = CInt(r("Id")), .feename = r("feename").ToString, .SHNo = CInt(Num(r("SHNo")))}).ToList
        cb.DisplayMember = "feename"
        cb.ValueMember = "Id"
    End Sub
End Class
