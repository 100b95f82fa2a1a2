''' <summary>One heading of a class's marks upload (a Marks_Cols row).</summary>
Public Class Marks_Cols_Properties
    Public Property id As Integer
    Public Property schoolCode As Integer
    Public Property classId As Integer
    Public Property colName As String
    Public Property colHead As String
    Public Property colWidth As Integer
    Public Property colType As String
    Public Property orderNo As Integer
    ''' <summary>How the headings screens name colName (MarksColumnNamesClass.GetColumnHead).</summary>
    Public Property colNameHead As String
End Class
