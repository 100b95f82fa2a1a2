''' <summary>The school's details, as stored in the schoolname table.</summary>
Public Class SchoolInfo_Properties
    Public SchoolName As String
    Public Address1 As String
    Public Address2 As String
    Public City As String
    Public PhoneNo As String
    Public EmailId As String
    Public Website As String
    Public Logo As Byte()
End Class

Public Class SchoolInfoClass
    ''' <summary>Reads the first schoolname row into SchoolInfo; an empty table leaves it blank.</summary>
    Public Shared Sub GetSchool()
        ' A fresh object each call, so an empty table leaves every field Nothing instead of
        ' keeping values from an earlier call.
        SchoolInfo = New SchoolInfo_Properties
        Dim cmd As New OleDb.OleDbCommand("select * from schoolname", myCon)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        ' Only the first row is read; ToString turns a null text column into "" rather than
        ' Nothing.
        If reader.Read Then
            SchoolInfo.SchoolName = reader("schname").ToString
            SchoolInfo.Address1 = reader("address1").ToString
            SchoolInfo.Address2 = reader("address2").ToString
            SchoolInfo.City = reader("cityortown").ToString
            SchoolInfo.PhoneNo = reader("phonenum").ToString
            SchoolInfo.EmailId = reader("email").ToString
            SchoolInfo.Website = reader("website").ToString
            ' Logo stays Nothing for a null logo, since a DBNull cannot be stored as a Byte array.
            If Not IsDBNull(reader("logo")) Then SchoolInfo.Logo = reader("logo")
        End If
        reader.Close()
    End Sub
End Class
