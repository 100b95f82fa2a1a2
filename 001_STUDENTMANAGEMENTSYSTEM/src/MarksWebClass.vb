Imports System.Data.SqlClient

''' <summary>The marks uploaded to the web database (table Marks), a row a student, class and exam.</summary>
Public Class MarksWebClass

    ''' <summary>
    ''' Uploads one student's marks through Insert_Marks and gives its RETURN value: 1 added, 0 when
    ''' the student's marks of that class and exam are already there. An unset column is sent as "".
    ''' </summary>
    Public Shared Function Insert(ByVal NewRecord As Marks_Properties) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Insert_Marks", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@classId", NewRecord.classId)
            _cmd.Parameters.AddWithValue("@examId", NewRecord.examId)
            _cmd.Parameters.AddWithValue("@AdminNo", NewRecord.AdminNo)
            For i As Integer = 1 To 20
                _cmd.Parameters.AddWithValue("@col" & i, If(CallByName(NewRecord, "col" & i, CallType.Get), ""))
            Next
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function

    ''' <summary>
    ''' The class's marks of the exam in the current school: AdminNo, StudentName (from the uploaded
    ''' profiles; null when the student has none), col1..col20, by AdminNo.
    ''' </summary>
    Public Shared Function GetMarksByClass(ByVal ClassId As Integer, ByVal ExamId As Integer) As DataTable
        Dim _dTable As New DataTable
        Dim _da As New SqlDataAdapter("Select m.AdminNo, s.StudentName, " & String.Join(", ", Enumerable.Range(1, 20).Select(Function(i) "m.col" & i)) &
            " from (Marks m LEFT JOIN Students s ON m.AdminNo=s.AdminNo and m.schoolCode=s.schoolCode) Where m.schoolCode=@schoolCode and m.classId=@classId and m.examId=@examId order by m.AdminNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        _da.SelectCommand.Parameters.AddWithValue("@classId", ClassId)
        _da.SelectCommand.Parameters.AddWithValue("@examId", ExamId)
        _da.Fill(_dTable)
        Return _dTable
    End Function

    ''' <summary>Removes the school's marks of one class and exam; returns the rows deleted.</summary>
    Public Shared Function Delete(ByVal SchoolId As Integer, ByVal ClassId As Integer, ByVal ExamId As Integer) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Delete from Marks Where schoolCode=@schoolCode and classId=@classId and examId=@examId", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", SchoolId)
            _cmd.Parameters.AddWithValue("@classId", ClassId)
            _cmd.Parameters.AddWithValue("@examId", ExamId)
            _conn.Open()
            Return _cmd.ExecuteNonQuery
        End Using
    End Function
End Class

''' <summary>One student's marks of a class and exam; col1..col20 as the class's marks headings name them.</summary>
Public Class Marks_Properties
    Public Property schoolCode As Integer
    Public Property classId As Integer
    Public Property examId As Integer
    Public Property AdminNo As String
    Public Property col1 As String
    Public Property col2 As String
    Public Property col3 As String
    Public Property col4 As String
    Public Property col5 As String
    Public Property col6 As String
    Public Property col7 As String
    Public Property col8 As String
    Public Property col9 As String
    Public Property col10 As String
    Public Property col11 As String
    Public Property col12 As String
    Public Property col13 As String
    Public Property col14 As String
    Public Property col15 As String
    Public Property col16 As String
    Public Property col17 As String
    Public Property col18 As String
    Public Property col19 As String
    Public Property col20 As String
End Class
