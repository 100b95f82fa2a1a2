''' <summary>
''' Plain record for one Fees_Cols heading; the Marks, FeeReceipts and Students heading records
''' inherit it. It holds values only and does no checking, so widths, order numbers and types are
''' kept exactly as set.
''' </summary>
Public Class Fees_Cols_Properties


    Private _id As Integer
    Private _schoolCode As Integer
    Private _colName As String
    Private _colHead As String
    Private _colWidth As Integer
    Private _colType As String
    Private _orderNo As Integer
    Private _totals As String
    Private _colNameHead As String

    ''' <summary>
    ''' Kept separate from colHead, so a second heading can be held beside the one stored with the
    ''' column.
    ''' </summary>
    Public Property colNameHead() As String
        Get
            Return _colNameHead
        End Get
        Set(ByVal value As String)
            _colNameHead = value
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
    Public Property schoolCode() As Integer
        Get
            Return _schoolCode
        End Get
        Set(ByVal value As Integer)
            _schoolCode = value
        End Set
    End Property
    Public Property colName() As String
        Get
            Return _colName
        End Get
        Set(ByVal value As String)
            _colName = value
        End Set
    End Property
    Public Property colHead() As String
        Get
            Return _colHead
        End Get
        Set(ByVal value As String)
            _colHead = value
        End Set
    End Property
    Public Property colWidth() As Integer
        Get
            Return _colWidth
        End Get
        Set(ByVal value As Integer)
            _colWidth = value
        End Set
    End Property
    Public Property colType() As String
        Get
            Return _colType
        End Get
        Set(ByVal value As String)
            _colType = value
        End Set
    End Property
    ''' <summary>
    ''' Position of the column among the headings. Lower numbers come first when the columns
    ''' are read back ordered by orderNo.
    ''' </summary>
    Public Property orderNo() As Integer
        Get
            Return _orderNo
        End Get
        Set(ByVal value As Integer)
            _orderNo = value
        End Set
    End Property
    Public Property totals() As String
        Get
            Return _totals
        End Get
        Set(ByVal value As String)
            _totals = value
        End Set
    End Property
End Class
