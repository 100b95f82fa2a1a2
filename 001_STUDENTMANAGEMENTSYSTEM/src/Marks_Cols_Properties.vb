''' <summary>One heading of a class's marks upload (a Marks_Cols row): a fees heading with its class.</summary>
Public Class Marks_Cols_Properties
    Inherits Fees_Cols_Properties
    Public Property classId As Integer
End Class
