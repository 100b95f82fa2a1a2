''' <summary>The school's classes on the web database (table Class_Info), scoped by schoolCode.</summary>
Public Class Class_InfoClass

    ''' <summary>The school's classes (id, className, orderNo) by orderNo.</summary>
    Public Shared Function GetClassInfoData() As DataTable
        Dim _dTable As New DataTable
        Dim _da As New SqlClient.SqlDataAdapter("Select id, className, orderNo from Class_Info Where schoolCode=@schoolCode order by orderNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>The school's classes as a list to bind by className and id.</summary>
    Public Shared Function GetClassInfo() As List(Of Class_Info_Properties)
        Return ToList(GetClassInfoData())
    End Function

    ''' <summary>The school's classes that have no marks uploaded yet.</summary>
    Public Shared Function GetClassInfoWithoutMarks() As List(Of Class_Info_Properties)
        Dim _dTable As New DataTable
        Dim _da As New SqlClient.SqlDataAdapter("Select c.id, c.className, c.orderNo from Class_Info c Where c.schoolCode=@schoolCode and not exists (Select m.id from Marks m Where m.classId=c.id) order by c.orderNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.Fill(_dTable)
        Return ToList(_dTable)
    End Function

    Private Shared Function ToList(ByVal dt As DataTable) As List(Of Class_Info_Properties)
        Dim _List As New List(Of Class_Info_Properties)
        For Each _ro As DataRow In dt.Rows
            _List.Add(New Class_Info_Properties With {.id = Convert.ToInt32(_ro("id")), .className = _ro("className").ToString, .orderNo = Convert.ToInt32(_ro("orderNo")), .schoolCode = School_InfoClass.GetSchoolId})
        Next
        Return _List
    End Function

    ''' <summary>Uploads one class; returns its new id.</summary>
    Public Shared Function Insert(ByVal NewRecord As Class_Info_Properties) As Integer
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand("Insert into Class_Info (schoolCode, className, orderNo) values (@schoolCode, @className, @orderNo); Select SCOPE_IDENTITY()", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@className", NewRecord.className)
            _cmd.Parameters.AddWithValue("@orderNo", NewRecord.orderNo)
            _conn.Open()
            Return Convert.ToInt32(_cmd.ExecuteScalar)
        End Using
    End Function

    ''' <summary>
    ''' Deletes the class unless students, marks, marks headings or a fee structure use it; returns
    ''' 1 when deleted, 0 when it is in use (or gone).
    ''' </summary>
    Public Shared Function Delete(ByVal Id As Integer) As Integer
        Using _conn As SqlClient.SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlClient.SqlCommand("Delete from Class_Info Where id=@id and not exists (Select id from Students Where ClassId=@id) " &
                "and not exists (Select id from Marks Where classId=@id) and not exists (Select id from Marks_Cols Where classId=@id) " &
                "and not exists (Select id from FeeStructure Where classId=@id)", _conn)
            _cmd.Parameters.AddWithValue("@id", Id)
            _conn.Open()
            Return _cmd.ExecuteNonQuery
        End Using
    End Function
End Class

Public Class Class_Info_Properties
    Public Property id As Integer
    Public Property schoolCode As Integer
    Public Property className As String
    Public Property orderNo As Integer
End Class
