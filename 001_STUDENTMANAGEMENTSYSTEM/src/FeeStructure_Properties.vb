Imports System

''' <summary>
''' One fee schedule item. Both GetFeeStructure overloads sort by orderNo, and
''' FeeStructureClass.MaxOrderNo supplies the next value for a new item.
''' </summary>
Public Class FeeStructure_Properties

    ''' <summary>
    ''' Each setter stores its value as given, with no check or conversion, so a new instance
    ''' reports 0 for every Integer field until it is assigned.
    ''' </summary>
    Private _id As Integer
    Private _schoolCode As Integer
    Private _classId As Integer
    ''' <summary>
    ''' Stays Nothing until feeName is assigned, so code reading a fresh instance must allow for a
    ''' null name.
    ''' </summary>
    Private _feeName As String
    ''' <summary>
    ''' Left unset, this holds the Date type's minimum value rather than Nothing, because Date is a
    ''' value type.
    ''' </summary>
    Private _dueDate As Date
    Private _amount As Double
    Private _orderNo As Integer


    ''' <summary>
    ''' Accepts any Integer, including zero, negatives or a value another item already uses; nothing
    ''' in this class keeps order numbers unique or contiguous.
    ''' </summary>
    Public Property orderNo() As Integer
        Get
            Return _orderNo
        End Get
        Set(ByVal value As Integer)
            _orderNo = value
        End Set
    End Property

    ''' <summary>
    ''' The class does not link id to schoolCode or classId; all three are set independently.
    ''' </summary>
    Public Property id() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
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
    Public Property classId() As Integer
        Get
            Return _classId
        End Get
        Set(ByVal value As Integer)
            _classId = value
        End Set
    End Property
    Public Property feeName() As String
        Get
            Return _feeName
        End Get
        Set(ByVal value As String)
            _feeName = value
        End Set
    End Property
    Public Property dueDate() As Date
        Get
            Return _dueDate
        End Get
        Set(ByVal value As Date)
            _dueDate = value
        End Set
    End Property
    ''' <summary>
    ''' Held as Double and passed to the procedures unchanged.
    ''' </summary>
    Public Property amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            _amount = value
        End Set
    End Property

End Class
