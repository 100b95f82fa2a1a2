''' <summary>The fee receipt number setting (table ReceiptNo, one row): the starting number and the format.</summary>
Public Class ReceiptNoClass
    ''' <summary>The stored setting; starting number 1 in the plain "ReceiptNo" format when none is stored.</summary>
    Public Shared Function GetReceipt() As ReceiptNoClass_Properties
        Dim p As New ReceiptNoClass_Properties With {.feereceiptype = 1, .receiptFormat = "ReceiptNo"}
        For Each r As DataRow In Query("select feereceiptype, receiptFormat from ReceiptNo").Rows
            p.feereceiptype = CInt(Num(r("feereceiptype")))
            p.receiptFormat = r("receiptFormat").ToString
        Next
        Return p
    End Function

    ''' <summary>Stores the setting; returns the number of rows written.</summary>
    Public Shared Function Modify(ByVal p As ReceiptNoClass_Properties) As Integer
        Return Execute("update ReceiptNo set feereceiptype=?, receiptFormat=?", p.feereceiptype, p.receiptFormat)
    End Function
End Class

''' <summary>The receipt number setting: feereceiptype is the starting receipt number, receiptFormat one of the formats FeeSettingsForm lists.</summary>
Public Class ReceiptNoClass_Properties
    Public Property feereceiptype As Integer
    Public Property receiptFormat As String
End Class
