''' <summary>The headings of the fee receipts upload (table FeeReceipts_Cols), scoped by schoolCode.</summary>
Public Class FeeReceipts_ColsClass

    ''' <summary>The school's headings (id, colName, colHead, colWidth, colType, orderNo, totals) by orderNo.</summary>
    Public Shared Function GetReceiptColsData() As DataTable
        Return Fees_ColsClass.ColsData("FeeReceipts_Cols", True)
    End Function

    ''' <summary>The same headings as a list, by orderNo.</summary>
    Public Shared Function GetReceiptCols() As List(Of FeeReceipts_Cols_Properties)
        Return Fees_ColsClass.Cols(Of FeeReceipts_Cols_Properties)(GetReceiptColsData())
    End Function

    ''' <summary>Adds the heading, or changes the school's heading of that colName; gives Insert_FeeReceiptsCols' RETURN value.</summary>
    Public Shared Function Insert(ByVal NewRecord As FeeReceipts_Cols_Properties) As Integer
        Return Fees_ColsClass.InsertCols("Insert_FeeReceiptsCols", NewRecord, True)
    End Function

    ''' <summary>True when the school has uploaded fee receipts, which use the headings.</summary>
    Public Shared Function CheckDataExists() As Boolean
        Return Fees_ColsClass.DataExists("FeeReceipts")
    End Function
End Class

''' <summary>One heading of the fee receipts upload: the same record as a fees heading.</summary>
Public Class FeeReceipts_Cols_Properties
    Inherits Fees_Cols_Properties
End Class
