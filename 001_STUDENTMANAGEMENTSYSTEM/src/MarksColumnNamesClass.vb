''' <summary>
''' The columns of the web tables that take headings (ColName) and how the headings screens name
''' them (ColHead): AdminNo, StudentName, ClassId and the free columns col1, col2, ...
''' </summary>
Public Class MarksColumnNamesClass

    ''' <summary>The Students columns: AdminNo, StudentName, ClassId, col1..col20.</summary>
    Public Shared Function GetStudentColumnNames() As List(Of MarksColumnNames_Properties)
        Return Names(True, 20)
    End Function

    ''' <summary>The Marks columns: AdminNo, StudentName, col1..col20.</summary>
    Public Shared Function GetColumnNames() As List(Of MarksColumnNames_Properties)
        Return Names(False, 20)
    End Function

    ''' <summary>The FeeReceipts columns: AdminNo, StudentName, col1..col10.</summary>
    Public Shared Function GetFeeReceiptsColumnNames() As List(Of MarksColumnNames_Properties)
        Return Names(False, 10)
    End Function

    ''' <summary>The Fees columns: AdminNo, StudentName, col1..col10.</summary>
    Public Shared Function GetFeesColumnNames() As List(Of MarksColumnNames_Properties)
        Return Names(False, 10)
    End Function

    ''' <summary>How a column is named on the headings screens, e.g. "Column 3" for col3.</summary>
    Public Shared Function GetColumnHead(ByVal ColName As String) As String
        Dim found As MarksColumnNames_Properties = Names(True, 20).Find(Function(c) c.ColName = ColName)
        If found Is Nothing Then Return ColName
        Return found.ColHead
    End Function

    Private Shared Function Names(ByVal withClass As Boolean, ByVal cols As Integer) As List(Of MarksColumnNames_Properties)
        Dim _List As New List(Of MarksColumnNames_Properties)
        _List.Add(New MarksColumnNames_Properties With {.ColName = "AdminNo", .ColHead = "Admin No"})
        _List.Add(New MarksColumnNames_Properties With {.ColName = "StudentName", .ColHead = "Student Name"})
        If withClass Then _List.Add(New MarksColumnNames_Properties With {.ColName = "ClassId", .ColHead = "Class"})
        For i As Integer = 1 To cols
            _List.Add(New MarksColumnNames_Properties With {.ColName = "col" & i, .ColHead = "Column " & i})
        Next
        Return _List
    End Function
End Class

Public Class MarksColumnNames_Properties
    Public Property ColName As String
    Public Property ColHead As String
End Class
