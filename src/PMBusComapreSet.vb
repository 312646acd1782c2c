''' <summary>
''' Holds one PMBus command's code and name, parallel lists of data strings and their meanings, and
''' a flag that marks whether the command differs in a comparison.
''' </summary>
Public Class PMBusComapreSet
    Private _commandCode As String
    Private _commandName As String

    Private _dataList As New List(Of String)
    Public Property CommandCode As String
        Get
            Return _commandCode
        End Get
        Set(value As String)
            _commandCode = value
        End Set
    End Property

    Public Property CommandName As String
        Get
            Return _commandName
        End Get
        Set(value As String)
            _commandName = value
        End Set
    End Property

    ''' <summary>
    ''' Indexed access only replaces an existing entry, so the index must be below the list's count
    ''' or the list throws.
    ''' </summary>
    Property DataList(ByVal index As Integer) As String
        Get
            Return _dataList(index)
        End Get
        Set(ByVal value As String)
            _dataList(index) = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the stored list itself, so a caller that adds to it changes this object.
    ''' The setter swaps in the caller's list without copying it.
    ''' </summary>
    Public Property DataList As List(Of String)
        Get
            Return _dataList
        End Get
        Set(value As List(Of String))
            _dataList = value
        End Set
    End Property

    ''' <summary>
    ''' Follows the same rules as the indexed DataList, but applies to the meanings list.
    ''' </summary>
    Property MeaningList(ByVal index As Integer) As String
        Get
            Return _meaningList(index)
        End Get
        Set(ByVal meaning As String)
            _meaningList(index) = meaning
        End Set
    End Property

    Public Property MeaningList As List(Of String)
        Get
            Return _meaningList
        End Get
        Set(value As List(Of String))
            _meaningList = value
        End Set
    End Property
    Private _meaningList As New List(Of String)

    Private _isDifferent As Boolean
    Public Property IsDifferent As Boolean
        Get
            Return _isDifferent
        End Get
        Set(value As Boolean)
            _isDifferent = value
        End Set
    End Property
End Class
