' Holds one Fees row as plain values with no checks: id, admission number, school, ten text
' columns and upload time. FeesClass.Insert reads every field except id.
' FeesClass.GetFeesByAdminNo fills only id and the ten columns.
Imports System

Public Class Fees_Properties

    ''' <summary>
    ''' GetFeesByAdminNo fills this from the database id column; Insert does not send it.
    ''' </summary>
    Private _id As Integer
    Private _AdminNo As String
    Private _schoolCode As Integer
    ''' <summary>
    ''' These ten fields are free text with no fixed meaning here. Insert sends an unset one as an
    ''' empty string, and reads turn a database null into an empty string.
    ''' </summary>
    Private _col1 As String
    Private _col2 As String
    Private _col3 As String
    Private _col4 As String
    Private _col5 As String
    Private _col6 As String
    Private _col7 As String
    Private _col8 As String
    Private _col9 As String
    Private _col10 As String
    ''' <summary>
    ''' Insert passes this one value as both the tDate and ttDate parameters. A Date cannot be
    ''' Nothing, so an unset tDate holds the type's default value, not null.
    ''' </summary>
    Private _tDate As Date

    Public Property tDate() As Date
        Get
            Return _tDate
        End Get
        Set(ByVal value As Date)
            _tDate = value
        End Set
    End Property

    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property
    Public Property AdminNo() As String
        Get
            Return _AdminNo
        End Get
        Set(ByVal value As String)
            _AdminNo = value
        End Set
    End Property
    Public Property schoolCode() As Integer
        Get
            Return _schoolCode
        End Get
        Set(ByVal value As Integer)
            _schoolCode = value
        End Set
    End Property
    Public Property col1() As String
        Get
            Return _col1
        End Get
        Set(ByVal value As String)
            _col1 = value
        End Set
    End Property
    Public Property col2() As String
        Get
            Return _col2
        End Get
        Set(ByVal value As String)
            _col2 = value
        End Set
    End Property
    Public Property col3() As String
        Get
            Return _col3
        End Get
        Set(ByVal value As String)
            _col3 = value
        End Set
    End Property
    Public Property col4() As String
        Get
            Return _col4
        End Get
        Set(ByVal value As String)
            _col4 = value
        End Set
    End Property
    Public Property col5() As String
        Get
            Return _col5
        End Get
        Set(ByVal value As String)
            _col5 = value
        End Set
    End Property
    Public Property col6() As String
        Get
            Return _col6
        End Get
        Set(ByVal value As String)
            _col6 = value
        End Set
    End Property
    Public Property col7() As String
        Get
            Return _col7
        End Get
        Set(ByVal value As String)
            _col7 = value
        End Set
    End Property
    Public Property col8() As String
        Get
            Return _col8
        End Get
        Set(ByVal value As String)
            _col8 = value
        End Set
    End Property
    Public Property col9() As String
        Get
            Return _col9
        End Get
        Set(ByVal value As String)
            _col9 = value
        End Set
    End Property
    Public Property col10() As String
        Get
            Return _col10
        End Get
        Set(ByVal value As String)
            _col10 = value
        End Set
    End Property
End Class
