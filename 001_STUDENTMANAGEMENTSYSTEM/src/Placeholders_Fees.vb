' Placeholders until the issue "Fees" lands.
Public Class FeeParticularsClass
    Public Shared Function CheckIdExistsInFeeTrans(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function DeleteByFeeType(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function DeleteByInstallment(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetInstallmentsByFeeType(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetSchoolFeeParticulars(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class FeeParticularsClass_Properties
    Public ID As Object
    Public academicyear As Object
    Public amt As Object
    Public classfor As Object
    Public duedt As Object
    Public feeId As Object
    Public grp As Object
    Public instno As Object
    Public medium As Object

End Class

Public Class FeeMasterClass_Properties
    Public SHNo As Object

End Class

Public Class FeeParticularsAccountsClass_Properties
    Public academicyear As Object
    Public accountId As Object
    Public classfor As Object
    Public fee As Object
    Public feeid As Object
    Public grp As Object
    Public medium As Object

End Class

Public Class SubHeadsClass
    Public Shared Function GetSubHeadsListByOverHead(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class SubHeads_Properties

End Class

Public Class ComboBoxClass
    Public Shared Function FeeNames(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class ClassFeeInstModifyForm
    Inherits System.Windows.Forms.Form
    Public Concession As Object
    Public Id As Object
    Public InstNo As Object
    Public tDate As Object

End Class

Public Class ReceiptNoClass
    Public Shared Function GetReceipt(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function Modify(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class ReceiptNoClass_Properties
    Public feereceiptype As Object
    Public receiptFormat As Object

End Class

Public Class Fee_TransactionClass
    Public Shared Function Delete(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetDailyPaidListBetweenDates(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetDailyPaidListByDate(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetPaidListByStudent(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetStudentDuesByClass(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetStudentDuesforIntimationSlips(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetStudentFees(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class CancelledReceiptsClass
    Public Shared Function GetCancelledReceipts(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class CancelledReceipts_Properties
    Public AdminNo As Object
    Public CancelledBy As Object
    Public CancelledDate As Object
    Public ReceiptAmount As Object
    Public ReceiptDate As Object
    Public ReceiptNo As Object

End Class

Public Class ConcessionsClass
    Public Shared Function Delete(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetConcessionsAllByAdminNo(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function GetConcessionsById(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function Modify(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class Concessions_Properties
    Public academicyear As Object
    Public admin_No As Object
    Public concessionAmount As Object
    Public id As Object
    Public remarks As Object
    Public tDate As Object

End Class

Public Class ColumnsClass
    Public Shared Function GetColumns(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
    Public Shared Function Insert_Modify(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class Columns_Properties
    Public Columns As Object
    Public ReportName As Object

End Class

Public Class FeeDailyTransReqColumnsForm
    Inherits System.Windows.Forms.Form
    Public AllColumns As Object
    Public ChangedSelColumns As Object
    Public SelectedColumns As Object

End Class

Public Class IntimationSlips_PDFClass
    Public Shared Function GenerateSlips(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class

Public Class IntimationSlips_WordClass
    Public Shared Function GenerateSlips(ParamArray a() As Object) As Object
        Throw New NotImplementedException("Fees")
    End Function
End Class
