' Reads and writes student rows in a SQL Server database, scoping most queries to the current
' school through School_InfoClass.GetSchoolId. Every method gets a connection from
' DBConnectionClass.Connection. The command-based methods open it themselves and dispose it when
' done; the adapter-based readers let SqlDataAdapter.Fill manage it. Students_Properties carries
' one student's values in both directions: Insert reads it to fill stored-procedure parameters,
' and GetStudentInfo builds one from a joined query. The other methods return scalars or
' DataTables.
Imports System.Data.SqlClient

Public Class StudentsClass
    ''' <summary>
    ''' Sends one student to the Insert_Students stored procedure and returns the procedure's RETURN
    ''' value, converted to Int16 and then widened to Integer.
    ''' </summary>
    Public Shared Function Insert(ByVal NewRecord As Students_Properties) As Integer
        ' The connection is taken before Try so the Finally block can dispose it whether the
        ' command succeeds or throws.
        Dim Connection As SqlConnection = DBConnectionClass.Connection
        Try

            Dim Command As New SqlCommand("Insert_Students", Connection)
            ' With StoredProcedure, the parameters below are matched to the procedure's parameters
            ' by name, so their spelling must match the procedure's parameter names.
            Command.CommandType = CommandType.StoredProcedure

            Command.Parameters.AddWithValue("@AdminNo", NewRecord.AdminNo)
            Command.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            Command.Parameters.AddWithValue("@StudentName", NewRecord.StudentName)
            Command.Parameters.AddWithValue("@classId", NewRecord.ClassId)
            Command.Parameters.AddWithValue("@PhotoPath", NewRecord.PhotoPath)

            ' A parameter whose Value is Nothing is not sent at all, and the procedure would treat
            ' it as missing. Substituting "" keeps all twenty col parameters present. Only col1 to
            ' col20 get this substitution; AdminNo, StudentName and PhotoPath are passed as given.
            If NewRecord.col1 Is Nothing Then
                Command.Parameters.AddWithValue("@col1", "")
            Else
                Command.Parameters.AddWithValue("@col1", NewRecord.col1)
            End If

            If NewRecord.col2 Is Nothing Then
                Command.Parameters.AddWithValue("@col2", "")
            Else
                Command.Parameters.AddWithValue("@col2", NewRecord.col2)
            End If

            If NewRecord.col3 Is Nothing Then
                Command.Parameters.AddWithValue("@col3", "")
            Else
                Command.Parameters.AddWithValue("@col3", NewRecord.col3)
            End If


            If NewRecord.col4 Is Nothing Then
                Command.Parameters.AddWithValue("@col4", "")
            Else
                Command.Parameters.AddWithValue("@col4", NewRecord.col4)
            End If

            If NewRecord.col5 Is Nothing Then
                Command.Parameters.AddWithValue("@col5", "")
            Else
                Command.Parameters.AddWithValue("@col5", NewRecord.col5)
            End If

            If NewRecord.col6 Is Nothing Then
                Command.Parameters.AddWithValue("@col6", "")
            Else
                Command.Parameters.AddWithValue("@col6", NewRecord.col6)
            End If

            If NewRecord.col7 Is Nothing Then
                Command.Parameters.AddWithValue("@col7", "")
            Else
                Command.Parameters.AddWithValue("@col7", NewRecord.col7)
            End If

            If NewRecord.col8 Is Nothing Then
                Command.Parameters.AddWithValue("@col8", "")
            Else
                Command.Parameters.AddWithValue("@col8", NewRecord.col8)
            End If

            If NewRecord.col9 Is Nothing Then
                Command.Parameters.AddWithValue("@col9", "")
            Else
                Command.Parameters.AddWithValue("@col9", NewRecord.col9)
            End If

            If NewRecord.col10 Is Nothing Then
                Command.Parameters.AddWithValue("@col10", "")
            Else
                Command.Parameters.AddWithValue("@col10", NewRecord.col10)
            End If

            If NewRecord.col11 Is Nothing Then
                Command.Parameters.AddWithValue("@col11", "")
            Else
                Command.Parameters.AddWithValue("@col11", NewRecord.col11)
            End If

            If NewRecord.col12 Is Nothing Then
                Command.Parameters.AddWithValue("@col12", "")
            Else
                Command.Parameters.AddWithValue("@col12", NewRecord.col12)
            End If

            If NewRecord.col13 Is Nothing Then
                Command.Parameters.AddWithValue("@col13", "")
            Else
                Command.Parameters.AddWithValue("@col13", NewRecord.col13)
            End If

            If NewRecord.col14 Is Nothing Then
                Command.Parameters.AddWithValue("@col14", "")
            Else
                Command.Parameters.AddWithValue("@col14", NewRecord.col14)
            End If

            If NewRecord.col15 Is Nothing Then
                Command.Parameters.AddWithValue("@col15", "")
            Else
                Command.Parameters.AddWithValue("@col15", NewRecord.col15)
            End If

            If NewRecord.col16 Is Nothing Then
                Command.Parameters.AddWithValue("@col16", "")
            Else
                Command.Parameters.AddWithValue("@col16", NewRecord.col16)
            End If

            If NewRecord.col17 Is Nothing Then
                Command.Parameters.AddWithValue("@col17", "")
            Else
                Command.Parameters.AddWithValue("@col17", NewRecord.col17)
            End If

            If NewRecord.col18 Is Nothing Then
                Command.Parameters.AddWithValue("@col18", "")
            Else
                Command.Parameters.AddWithValue("@col18", NewRecord.col18)
            End If

            If NewRecord.col19 Is Nothing Then
                Command.Parameters.AddWithValue("@col19", "")
            Else
                Command.Parameters.AddWithValue("@col19", NewRecord.col19)
            End If

            If NewRecord.col20 Is Nothing Then
                Command.Parameters.AddWithValue("@col20", "")
            Else
                Command.Parameters.AddWithValue("@col20", NewRecord.col20)
            End If

            ' The ReturnValue parameter captures the integer from the procedure's RETURN
            ' statement. It holds that value only after ExecuteNonQuery has run.
            Command.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue

            Connection.Open()
            Command.ExecuteNonQuery()
            ' For example, a procedure ending in RETURN 1 makes Insert return 1.
            Return Convert.ToInt16(Command.Parameters("@Return").Value)

        Finally
            ' Dispose also closes the connection, and runs even when Open or ExecuteNonQuery
            ' throws.
            If Not Connection Is Nothing Then
                Connection.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Looks up the name for an admission number within the current school, returning String.Empty
    ''' when nothing is found.
    ''' </summary>
    Public Shared Function GetStudentName(ByVal AdminNo As String) As String
        Dim Connection As SqlConnection = DBConnectionClass.Connection
        Try
            Dim Command As New SqlCommand("Select StudentName from Students Where schoolCode=@schoolCode and AdminNo=@AdminNo", Connection)
            Command.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
            Command.Parameters.AddWithValue("@AdminNo", AdminNo)
            Connection.Open()
            Dim name As Object = Command.ExecuteScalar
            ' ExecuteScalar gives Nothing when no row matches. A NULL StudentName comes back as
            ' DBNull, whose ToString is also "", so both cases yield an empty string.
            If Not name Is Nothing Then
                Return name.ToString
            End If
            Return String.Empty
        Finally
            If Not Connection Is Nothing Then
                Connection.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds a Students_Properties for the matching student, or returns Nothing. The LEFT JOIN
    ''' keeps a student whose ClassId has no Class_Info row; ClassName then becomes "".
    ''' </summary>
    Public Shared Function GetStudentInfo(ByVal AdminNo As String) As Students_Properties
        Dim Connection As SqlConnection = DBConnectionClass.Connection
        Try
            Dim Command As New SqlCommand("Select s.id, s.StudentName, s.PhotoPath, s.col1, s.col2, s.col3, s.col4, s.col5, s.col6, s.col7, s.col8, s.col9, s.col10, " & _
                "s.col11, s.col12, s.col13, s.col14, s.col15, s.col16, s.col17, s.col18, s.col19, s.col20, c.className " & _
                "from (Students s LEFT JOIN Class_Info c ON s.ClassId=c.id) Where s.schoolCode=@schoolCode " & _
                "and s.AdminNo=@AdminNo", Connection)
            Command.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
            Command.Parameters.AddWithValue("@AdminNo", AdminNo)
            Connection.Open()
            Using dr As SqlDataReader = Command.ExecuteReader
                ' Only the first matching row is read. Any further rows with the same school and
                ' AdminNo are ignored.
                If dr.HasRows Then
                    dr.Read()
                    Dim studentInfo As New Students_Properties
                    ' AdminNo, schoolCode and ClassId are not set here, so they stay at their
                    ' defaults on the returned object.
                    studentInfo.id = Convert.ToInt32(dr.Item("id"))
                    studentInfo.StudentName = dr.Item("StudentName").ToString
                    studentInfo.ClassName = dr.Item("className").ToString
                    studentInfo.PhotoPath = dr.Item("PhotoPath").ToString
                    ' NULL text columns arrive as DBNull and ToString turns them into "", so no
                    ' col property is left as Nothing.
                    studentInfo.col1 = dr.Item("col1").ToString
                    studentInfo.col2 = dr.Item("col2").ToString
                    studentInfo.col3 = dr.Item("col3").ToString
                    studentInfo.col4 = dr.Item("col4").ToString
                    studentInfo.col5 = dr.Item("col5").ToString
                    studentInfo.col6 = dr.Item("col6").ToString
                    studentInfo.col7 = dr.Item("col7").ToString
                    studentInfo.col8 = dr.Item("col8").ToString
                    studentInfo.col9 = dr.Item("col9").ToString
                    studentInfo.col10 = dr.Item("col10").ToString
                    studentInfo.col11 = dr.Item("col11").ToString
                    studentInfo.col12 = dr.Item("col12").ToString
                    studentInfo.col13 = dr.Item("col13").ToString
                    studentInfo.col14 = dr.Item("col14").ToString
                    studentInfo.col15 = dr.Item("col15").ToString
                    studentInfo.col16 = dr.Item("col16").ToString
                    studentInfo.col17 = dr.Item("col17").ToString
                    studentInfo.col18 = dr.Item("col18").ToString
                    studentInfo.col19 = dr.Item("col19").ToString
                    studentInfo.col20 = dr.Item("col20").ToString
                    Return studentInfo
                End If
                ' Callers must check for Nothing, which means no student matched in the current
                ' school.
                Return Nothing
            End Using
        Finally
            If Not Connection Is Nothing Then
                Connection.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns AdminNo and StudentName for one class of the current school, plus a Password column
    ''' set to '' by the query and a Boolean Status column set to True on each row.
    ''' </summary>
    Public Shared Function GetStudentsData(ByVal ClassId As Integer) As DataTable
        Dim dt As New DataTable
        Dim da As SqlDataAdapter
        da = New SqlDataAdapter("Select AdminNo, StudentName, '' as Password from Students Where schoolCode=@schoolCode and ClassId=@ClassId order by AdminNo", DBConnectionClass.Connection)
        da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        da.SelectCommand.Parameters.AddWithValue("@ClassId", ClassId)
        ' Fill opens a closed connection itself and closes it again afterwards, which is why no
        ' explicit Open is needed.
        da.Fill(dt)
        ' Status does not exist in the query result, so it is added after Fill. The loop then
        ' marks each row True; with no rows, the table still gets the column but the loop does
        ' nothing.
        dt.Columns.Add("Status", GetType(Boolean))
        For Each row As DataRow In dt.Rows
            row.Item("Status") = True
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Returns every Students column for one class of the current school, ordered by AdminNo.
    ''' </summary>
    Public Shared Function GetStudentsByClass(ByVal ClassId As Integer) As DataTable
        Dim dt As New DataTable
        Dim da As SqlDataAdapter
        da = New SqlDataAdapter("Select * from Students Where schoolCode=@schoolCode and ClassId=@ClassId order by AdminNo", DBConnectionClass.Connection)
        da.SelectCommand.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
        da.SelectCommand.Parameters.AddWithValue("@ClassId", ClassId)
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>
    ''' Deletes all students of one class and returns the number of rows removed, 0 when none
    ''' matched. The school comes from the SchoolId argument, not from School_InfoClass.GetSchoolId.
    ''' </summary>
    Public Shared Function Delete(ByVal SchoolId As Integer, ByVal ClassId As Integer) As Integer
        ' The Using block disposes the connection when the block ends, including after the
        ' Return.
        Using Connection As SqlConnection = DBConnectionClass.Connection
            Dim Command As New SqlCommand("Delete from Students Where schoolCode=@schoolCode and ClassId=@ClassId", Connection)
            Command.Parameters.AddWithValue("@schoolCode", SchoolId)
            Command.Parameters.AddWithValue("@ClassId", ClassId)
            Connection.Open()
            Return Command.ExecuteNonQuery
        End Using
    End Function

    ''' <summary>
    ''' Returns True when the current school has at least one row in Students.
    ''' </summary>
    Public Shared Function CheckDataExists() As Boolean
        Dim Connection As SqlConnection = DBConnectionClass.Connection
        Try
            Connection.Open()
            Dim cmd As New SqlCommand("Select count(*) from Students Where schoolcode=@schoolCode", Connection)
            cmd.Parameters.AddWithValue("@schoolCode", School_InfoClass.GetSchoolId)
            Dim o As Object = cmd.ExecuteScalar
            ' count(*) always returns exactly one row, so o holds a number rather than Nothing.
            ' For example, a count of 3 makes the method return True.
            If o = 0 Then
                Return False
            Else
                Return True
            End If

        Finally
            If Not Connection Is Nothing Then
                Connection.Dispose()
            End If
        End Try
    End Function
End Class

''' <summary>
''' Carries one student's values between the form code and StudentsClass. Insert reads AdminNo,
''' schoolCode, StudentName, ClassId, PhotoPath and col1 to col20. GetStudentInfo fills id,
''' StudentName, ClassName, PhotoPath and the col fields.
''' </summary>
Public Class Students_Properties
    ''' <summary>
    ''' Filled only by GetStudentInfo from the Class_Info join; Insert does not send it.
    ''' </summary>
    Public Property ClassName As String
    Public Property id As Integer
    Public Property AdminNo As String
    Public Property schoolCode As Integer
    Public Property StudentName As String
    Public Property ClassId As Integer
    Public Property PhotoPath As String
    ''' <summary>
    ''' A col property left as Nothing is sent to the database as "" by Insert.
    ''' </summary>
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
