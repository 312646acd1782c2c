''' <summary>
''' Holds one register's record: address and name strings, a list of data values, a list of meanings
''' and a difference flag. Both lists start empty, and the indexed DataList and MeaningList
''' accessors only read or overwrite existing items, so a caller must fill a list through the
''' list-valued property first or get ArgumentOutOfRangeException. The list getters return the live
''' list and the setters store the caller's list itself, so changes on either side are shared.
''' Nothing here matches the two lists' lengths or sets IsDifferent.
''' </summary>
Public Class I2CConfigComapreSet
    Private _RegisterAddress As String
    Private _RegisterName As String
    Private _dataList As New List(Of String)
    Private _meaningList As New List(Of String)
    Private _isDifferent As Boolean

    Public Property RegisterAddress() As String
        Get
            Return _RegisterAddress
        End Get
        Set(ByVal value As String)
            _RegisterAddress = value
        End Set
    End Property

    Public Property RegisterName() As String
        Get
            Return _RegisterName
        End Get
        Set(ByVal value As String)
            _RegisterName = value
        End Set
    End Property

    Public Property DataList(ByVal index As Integer) As String
        Get
            Return _dataList(index)
        End Get
        Set(ByVal value As String)
            _dataList(index) = value
        End Set
    End Property
    Public Property DataList() As List(Of String)
        Get
            Return _dataList
        End Get
        Set(ByVal value As List(Of String))
            _dataList = value
        End Set
    End Property

    Public Property MeaningList(ByVal index As Integer) As String
        Get
            Return _meaningList(index)
        End Get
        Set(ByVal meaning As String)
            _meaningList(index) = meaning
        End Set
    End Property
    Public Property MeaningList() As List(Of String)
        Get
            Return _meaningList
        End Get
        Set(ByVal list As List(Of String))
            _meaningList = list
        End Set
    End Property
    Public Property IsDifferent() As Boolean
        Get
            Return _isDifferent
        End Get
        Set(ByVal value As Boolean)
            _isDifferent = value
        End Set
    End Property
End Class
