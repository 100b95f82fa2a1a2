' Placeholders until the issue "E-mail and SMS" lands.
Public Class EmailsClass
    Public Shared Function GetEmails(ParamArray a() As Object) As Object
        Throw New NotImplementedException("E-mail and SMS")
    End Function
    Public Shared Function SaveEmails(ParamArray a() As Object) As Object
        Throw New NotImplementedException("E-mail and SMS")
    End Function
End Class

Public Class EmailSettingsClass
    Public Shared Function GetMessage(ParamArray a() As Object) As Object
        Throw New NotImplementedException("E-mail and SMS")
    End Function
End Class

Public Class EmailsSentClass
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("E-mail and SMS")
    End Function
End Class

Public Class EmailsSent_Properties
    Public Email As Object
    Public Message As Object
    Public ReportName As Object
    Public tDate As Object

End Class

Public Class SMSClass
    Public Sub New(ParamArray a() As Object)
    End Sub
    Public Shared Function Close(ParamArray a() As Object) As Object
        Throw New NotImplementedException("placeholder")
    End Function
    Public Shared Function SendSMS(ParamArray a() As Object) As Object
        Throw New NotImplementedException("placeholder")
    End Function

End Class

Public Class PhoneType
    Public Shared Function Mobile(ParamArray a() As Object) As Object
        Throw New NotImplementedException("placeholder")
    End Function

End Class

Public Class ComPortSettingsClass
    Public Shared Function GetCommPortData(ParamArray a() As Object) As Object
        Throw New NotImplementedException("E-mail and SMS")
    End Function
End Class

Public Class MobileSMSSettingsClass
    Public Shared Function GetMessage(ParamArray a() As Object) As Object
        Throw New NotImplementedException("E-mail and SMS")
    End Function
End Class

Public Class MobileSMSClass
    Public Shared Function Insert(ParamArray a() As Object) As Object
        Throw New NotImplementedException("E-mail and SMS")
    End Function
End Class

Public Class MobileSMS_Properties
    Public Message As Object
    Public MobileNo As Object
    Public ReportName As Object
    Public tDate As Object

End Class

Public Class DuesIntimationSMSForm
    Inherits System.Windows.Forms.Form
    Public FeeData As Object

End Class
