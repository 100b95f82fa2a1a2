''' <summary>The school's exam names on the web database (table Exams), scoped by schoolCode.</summary>
Public Class ExamsClass

    ''' <summary>The school's exams (id, examName, orderNo) by orderNo.</summary>
    Public Shared Function GetExamsData() As DataTable
        Dim _dTable As New DataTable
        Dim _da As New SqlClient.SqlDataAdapter("Select id, examName, orderNo from Exams Where schoolCode=@schoolCode order by orderNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>The school's exams as a list to bind by examName and id.</summary>
    Public Shared Function GetExams() As List(Of Exams_Properties)
        Dim _List As New List(Of Exams_Properties)
        For Each _ro As DataRow In GetExamsData().Rows
            _List.Add(New Exams_Properties With {.id = Convert.ToInt32(_ro("id")), .examName = _ro("examName").ToString, .orderNo = Convert.ToInt32(_ro("orderNo")), .schoolCode = School_InfoClass.GetSchoolId})
        Next
        Return _List
    End Function

    ''' <summary>Uploads one exam name; returns its new id.</summary>
    Public Shared Function Insert(ByVal NewRecord As Exams_Properties) As Integer
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand("Insert into Exams (schoolCode, examName, orderNo) values (@schoolCode, @examName, @orderNo); Select SCOPE_IDENTITY()", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@examName", NewRecord.examName)
            _cmd.Parameters.AddWithValue("@orderNo", NewRecord.orderNo)
            _conn.Open()
            Return Convert.ToInt32(_cmd.ExecuteScalar)
        End Using
    End Function

    ''' <summary>Deletes the exam unless marks use it; returns 1 when deleted, 0 when it is in use (or gone).</summary>
    Public Shared Function Delete(ByVal Id As Integer) As Integer
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand("Delete from Exams Where id=@id and not exists (Select id from Marks Where examId=@id)", _conn)
            _cmd.Parameters.AddWithValue("@id", Id)
            _conn.Open()
            Return _cmd.ExecuteNonQuery
        End Using
    End Function
End Class

Public Class Exams_Properties
    Public Property id As Integer
    Public Property schoolCode As Integer
    Public Property examName As String
    Public Property orderNo As Integer
End Class
