' Reads and writes the FeeStructure table, which lists named fees with a due date, amount and
' display order for each school and class. MaxOrderNo gives the next order number to put on a new
' row before Insert. Insert, Modify and Delete run stored procedures and return each procedure's
' return value. The two GetFeeStructure overloads read a class's fees sorted by orderNo, one by
' class id and one by the class of a single admission number. Reads take the school from
' School_InfoClass.GetSchoolId, while Insert takes it from the record.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Public Class FeeStructureClass

    Public Shared Function MaxOrderNo(ByVal ClassId As Integer) As Integer
        Try
            Using _conn As SqlConnection = DBConnectionClass.Connection
                ' Returns one more than the highest orderNo for this school and class. Rows
                ' ordered 1, 2 and 5 give 6, and a class with no rows gives 1 because ISNull turns
                ' the empty Max into 0.
                Dim _cmd As New SqlCommand("Select ISNull(Max(orderNo), 0) + 1 from FeeStructure Where schoolCode=@schoolCode and classId=@classId", _conn)
                _cmd.Parameters.AddWithValue("@schoolCode", STUDENTMANAGEMENTSYSTEM.School_InfoClass.GetSchoolId)
                _cmd.Parameters.AddWithValue("@classId", ClassId)
                _conn.Open()
                Return Convert.ToInt32(_cmd.ExecuteScalar)
            End Using
        Catch ex As Exception
            ' Any failure, such as a connection error, returns 0. A successful read never returns
            ' 0, since its smallest result is 1.
            Return 0
        End Try
    End Function
    Public Shared Function Insert(ByVal NewRecord As FeeStructure_Properties) As Int32
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Insert_FeeStructure", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@classId", NewRecord.classId)
            _cmd.Parameters.AddWithValue("@feeName", NewRecord.feeName)
            _cmd.Parameters.AddWithValue("@dueDate", NewRecord.dueDate)
            _cmd.Parameters.AddWithValue("@amount", NewRecord.amount)
            _cmd.Parameters.AddWithValue("@orderNo", NewRecord.orderNo)
            ' After ExecuteNonQuery this parameter holds the stored procedure's RETURN value, and
            ' that value is what the caller gets back.
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
    Public Shared Function Modify(ByVal ModifyRecord As FeeStructure_Properties) As Int32
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Modify_FeeStructure", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            ' The row is chosen by id alone; schoolCode and classId are not passed to the
            ' procedure.
            _cmd.Parameters.AddWithValue("@id", ModifyRecord.id)
            _cmd.Parameters.AddWithValue("@feeName", ModifyRecord.feeName)
            _cmd.Parameters.AddWithValue("@dueDate", ModifyRecord.dueDate)
            _cmd.Parameters.AddWithValue("@amount", ModifyRecord.amount)
            _cmd.Parameters.AddWithValue("@orderNo", ModifyRecord.orderNo)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
    Public Shared Function Delete(ByVal Id As Integer) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Delete_FeeStructure", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@id", Id)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
    Public Shared Function GetFeeStructure(ByVal ClassId As Integer) As DataTable
        Dim Dtable As New DataTable
        ' Fill opens the adapter's connection when it is closed and closes it again afterward, so
        ' no Open call is needed here.
        Dim Dad As New SqlDataAdapter("Select id, feeName, dueDate, amount, orderNo from FeeStructure Where schoolCode=@schoolCode and classId=@classId order by orderNo", DBConnectionClass.Connection)
        Dad.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        Dad.SelectCommand.Parameters.AddWithValue("@classId", ClassId)
        Dad.Fill(Dtable)
        Return Dtable
    End Function

    Public Shared Function GetFeeStructure(ByVal AdminNo As String) As DataTable
        Dim Dtable As New DataTable
        ' The subquery finds the class of the student with this admission number in the current
        ' school. An admission number with no matching student returns an empty table.
        Dim Dad As New SqlDataAdapter("Select id, feeName, dueDate, amount, orderNo from FeeStructure Where schoolCode=@schoolCode and classId in (select ClassId from Students Where AdminNo=@AdminNo and schoolCode=@schoolCode) order by orderNo", DBConnectionClass.Connection)
        Dad.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        Dad.SelectCommand.Parameters.AddWithValue("@AdminNo", AdminNo)
        Dad.Fill(Dtable)
        ' DDate is a text copy of dueDate in day/three-letter month/four-digit year form for
        ' display, while dueDate keeps its original type.
        Dtable.Columns.Add("DDate", GetType(String))
        Dim _ro As DataRow
        For Each _ro In Dtable.Rows
            _ro("DDate") = Convert.ToDateTime(_ro("dueDate")).ToString("dd/MMM/yyyy")
        Next
        Return Dtable
    End Function
End Class
