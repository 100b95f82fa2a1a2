''' <summary>One exam name of a class and medium in an academic year (table ExamNames).</summary>
Public Class ExamNamesClass_Properties
    Public Property id As Integer
    Public Property cls As String
    Public Property acyear As String
    Public Property examName As String
    Public Property medium As String
    Public Property maxmarks As Double
    Public Property orderNo As Integer
End Class
