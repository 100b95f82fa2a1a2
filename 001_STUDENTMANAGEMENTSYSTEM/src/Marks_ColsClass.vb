' Manages Marks_Cols, the list of marks-entry column headings for each school and class; each
' heading has a name, text, width, type and order number. MaxOrderNo gives the next order number
' for a new heading. Insert and Insert2 add a heading through two different stored procedures, and
' Modify and the two Delete overloads change or remove one; each returns its procedure's return
' value. GetMarksCols and GetMarksColsData read the same ordered rows, as records or as a table.
' CheckDataExists reports whether any Marks rows already exist for a class.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient

Public Class Marks_ColsClass

    ''' <summary>
    ''' Follows the same rule as the fee version. It returns one above the highest orderNo for the
    ''' class and 1 for a class with no headings. It returns 0 only when the query fails.
    ''' </summary>
    Public Shared Function MaxOrderNo(ByVal ClassId As Integer) As Integer
        Try
            Using _conn As SqlConnection = DBConnectionClass.Connection
                Dim _cmd As New SqlCommand("Select ISNull(Max(orderNo), 0) + 1 from Marks_Cols Where schoolCode=@schoolCode and classId=@classId", _conn)
                _cmd.Parameters.AddWithValue("@schoolCode", STUDENTMANAGEMENTSYSTEM.School_InfoClass.GetSchoolId)
                _cmd.Parameters.AddWithValue("@classId", ClassId)
                _conn.Open()
                Return Convert.ToInt32(_cmd.ExecuteScalar)
            End Using
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' orderNo is sent exactly as set on the record; MaxOrderNo supplies the next free number for
    ''' the class.
    ''' </summary>
    Public Shared Function Insert(ByVal NewRecord As Marks_Cols_Properties) As Int32
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Insert_MarksCols", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@classId", NewRecord.classId)
            _cmd.Parameters.AddWithValue("@colName", NewRecord.colName)
            _cmd.Parameters.AddWithValue("@colHead", NewRecord.colHead)
            _cmd.Parameters.AddWithValue("@colWidth", NewRecord.colWidth)
            _cmd.Parameters.AddWithValue("@colType", NewRecord.colType)
            _cmd.Parameters.AddWithValue("@orderNo", NewRecord.orderNo)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
    ''' <summary>
    ''' Takes the same parameters as Insert and differs only in the procedure it calls.
    ''' </summary>
    Public Shared Function Insert2(ByVal NewRecord As Marks_Cols_Properties) As Int32
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Insert_MarksCols2", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@schoolCode", NewRecord.schoolCode)
            _cmd.Parameters.AddWithValue("@classId", NewRecord.classId)
            _cmd.Parameters.AddWithValue("@colName", NewRecord.colName)
            _cmd.Parameters.AddWithValue("@colHead", NewRecord.colHead)
            _cmd.Parameters.AddWithValue("@colWidth", NewRecord.colWidth)
            _cmd.Parameters.AddWithValue("@colType", NewRecord.colType)
            _cmd.Parameters.AddWithValue("@orderNo", NewRecord.orderNo)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
    Public Shared Function Modify(ByVal ModifyRecord As Marks_Cols_Properties) As Int32
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Modify_MarksCols", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@id", ModifyRecord.id)
            _cmd.Parameters.AddWithValue("@colName", ModifyRecord.colName)
            _cmd.Parameters.AddWithValue("@colHead", ModifyRecord.colHead)
            ' The record's colWidth and colType are ignored here. The procedure always receives
            ' width 100 and type Text, whatever the record holds.
            _cmd.Parameters.AddWithValue("@colWidth", 100)
            _cmd.Parameters.AddWithValue("@colType", "Text")
            _cmd.Parameters.AddWithValue("@orderNo", ModifyRecord.orderNo)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
    ''' <summary>
    ''' Removes a heading by row id alone; school and class are not passed.
    ''' </summary>
    Public Shared Function Delete(ByVal Id As Integer) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Delete_MarksCols", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@id", Id)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
    ''' <summary>
    ''' Chooses the heading by school, class and column name instead of id. The school comes from
    ''' the argument, not from School_InfoClass.
    ''' </summary>
    Public Shared Function Delete(ByVal SchoolId As Integer, ByVal ClassId As Integer, ByVal ColName As String) As Integer
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Delete_MarksCols2", _conn)
            _cmd.CommandType = CommandType.StoredProcedure
            _cmd.Parameters.AddWithValue("@schoolCode", SchoolId)
            _cmd.Parameters.AddWithValue("@classId", ClassId)
            _cmd.Parameters.AddWithValue("@colName", ColName)
            _cmd.Parameters.Add("@Return", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            _conn.Open()
            _cmd.ExecuteNonQuery()
            Return Convert.ToInt16(_cmd.Parameters("@Return").Value)
        End Using
    End Function
    Public Shared Function GetMarksCols(ByVal ClassId As Integer) As List(Of Marks_Cols_Properties)
        Using _conn As SqlConnection = DBConnectionClass.Connection
            Dim _cmd As New SqlCommand("Select id, colName, colHead, colWidth, colType, orderNo from Marks_Cols Where schoolCode=@schoolCode and classId=@classId order by orderNo", _conn)
            _cmd.Parameters.AddWithValue("@schoolCode", STUDENTMANAGEMENTSYSTEM.School_InfoClass.GetSchoolId)
            _cmd.Parameters.AddWithValue("@classId", ClassId)
            _conn.Open()
            Using _dr As SqlDataReader = _cmd.ExecuteReader
                Dim List As New List(Of Marks_Cols_Properties)
                While _dr.Read
                    Dim rec As New Marks_Cols_Properties
                    ' Convert.ToInt16 limits id and colWidth to the Int16 range, up to 32767; a
                    ' larger stored value raises OverflowException.
                    rec.id = Convert.ToInt16(_dr("id"))
                    rec.colName = _dr("colName").ToString
                    rec.colHead = _dr("colHead").ToString
                    rec.colWidth = Convert.ToInt16(_dr("colWidth"))
                    rec.colType = _dr("colType").ToString
                    rec.orderNo = Convert.ToInt32(_dr("orderNo"))
                    ' colNameHead is not a table column. It is looked up from colName through
                    ' MarksColumnNamesClass.GetColumnHead.
                    rec.colNameHead = MarksColumnNamesClass.GetColumnHead(rec.colName)
                    List.Add(rec)
                End While
                ' The list keeps the query's orderNo order, so list index order matches display
                ' order. A class with no headings gives an empty list.
                Return List
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Runs the same query as GetMarksCols but returns a DataTable. It skips the colNameHead
    ''' lookup, and id and colWidth keep their database types.
    ''' </summary>
    Public Shared Function GetMarksColsData(ByVal ClassId As Integer) As DataTable
        Dim _Dtable As New DataTable
        Dim _da As New SqlDataAdapter("Select id, colName, colHead, colWidth, colType, orderNo from Marks_Cols Where schoolCode=@schoolCode and classId=@classId order by orderNo", DBConnectionClass.Connection)
        _da.SelectCommand.Parameters.AddWithValue("@schoolCode", STUDENTMANAGEMENTSYSTEM.School_InfoClass.GetSchoolId)
        _da.SelectCommand.Parameters.AddWithValue("@classId", ClassId)
        _da.Fill(_Dtable)
        Return _Dtable
    End Function
    Public Shared Function CheckDataExists(ByVal ClassId As Integer) As Boolean
        Using _conn As SqlConnection = DBConnectionClass.Connection
            _conn.Open()
            ' Counts Marks rows, not Marks_Cols rows, for the current school and class. Both
            ' numbers are concatenated directly into the SQL text.
            Dim _cmd As New SqlCommand("Select count(*) from Marks Where schoolcode=" & School_InfoClass.GetSchoolId & " and classId=" & ClassId & "", _conn)
            Dim val As Object = _cmd.ExecuteScalar

            ' ExecuteScalar returns the count as an Object, and late binding compares it with 0
            ' numerically, so any positive count returns True.
            If val = 0 Then
                Return False
            Else
                Return True
            End If
        End Using
    End Function

End Class
