''' <summary>The account sub heads (table SubHeads), each filed under an over head.</summary>
Public Class SubHeadsClass
    ''' <summary>The sub heads under one over head, by name.</summary>
    Public Shared Function GetSubHeadsListByOverHead(ByVal overHead As Integer) As List(Of SubHeads_Properties)
        Return (From r In Query("select SHNo, SHName from SubHeads where overhead=? order by SHName", overHead).Rows.Cast(Of DataRow)
                Select New SubHeads_Properties With {.SHNo = CInt(r("SHNo")), .SHName = r("SHName").ToString}).ToList
    End Function
End Class

''' <summary>One account sub head.</summary>
Public Class SubHeads_Properties
    Public Property SHNo As Integer
    Public Property SHName As String
End Class
