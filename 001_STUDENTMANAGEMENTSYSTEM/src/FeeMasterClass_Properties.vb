''' <summary>One fee head (a row of table FeeMaster) and the account sub head it is paid into.</summary>
Public Class FeeMasterClass_Properties
    Public Property Id As Integer
    Public Property feename As String
    Public Property SHNo As Integer
End Class
