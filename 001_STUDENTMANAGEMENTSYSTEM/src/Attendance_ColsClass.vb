Imports System.Data.SqlClient

''' <summary>The headings of the absents upload (table Attendance_Cols), scoped by schoolCode.</summary>
Public Class Attendance_ColsClass

    ''' <summary>The school's headings, by orderNo.</summary>
    Public Shared Function GetAttendanceCols() As List(Of Attendance_Cols_Properties)
        Dim _dTable As New DataTable
        ' Only the current school's headings are read, and the school id is looked up again for
        ' each row below.
        Dim _da As New SqlDataAdapter("Select id, colName, colHead, colWidth, colType, orderNo from Attendance_Cols Where schoolCode=@schoolCode order by orderNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.Fill(_dTable)
        Dim _List As New List(Of Attendance_Cols_Properties)
        For Each _ro As DataRow In _dTable.Rows
            ' schoolCode comes from GetSchoolId, not from the row, and Convert.ToInt32 throws if
            ' id, colWidth or orderNo holds a null.
            _List.Add(New Attendance_Cols_Properties With {.id = Convert.ToInt32(_ro("id")), .schoolCode = School_InfoClass.GetSchoolId,
                .colName = _ro("colName").ToString, .colHead = _ro("colHead").ToString, .colWidth = Convert.ToInt32(_ro("colWidth")),
                .colType = _ro("colType").ToString, .orderNo = Convert.ToInt32(_ro("orderNo"))})
        Next
        ' When the school has no headings, an empty list is returned, never Nothing.
        Return _List
    End Function
End Class

''' <summary>
''' One row of Attendance_Cols as GetAttendanceCols builds it; orderNo fixes its place in the
''' returned list.
''' </summary>
Public Class Attendance_Cols_Properties
    Public Property id As Integer
    Public Property schoolCode As Integer
    Public Property colName As String
    Public Property colHead As String
    Public Property colWidth As Integer
    Public Property colType As String
    Public Property orderNo As Integer
End Class
