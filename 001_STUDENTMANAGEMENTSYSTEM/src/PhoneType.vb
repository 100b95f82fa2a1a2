Namespace Global.SMS_ClassLibrary

    ''' <summary>The kind of device SMSClass talks to.</summary>
    Public Enum PhoneType
        Mobile
    End Enum

End Namespace
