''' <summary>
''' The bytes last read or loaded for each command of a loop's PMBus command list. Item(listIndex,
''' byteIndex) addresses the command by its index in the list and the byte within its reply. A
''' command's row is made on its first write, and a byte never written reads 0.
''' </summary>
Public Class PMBusReadBufferClass
    ''' <summary>
    ''' A PMBus block reply holds at most 255 data bytes after the status and count bytes.
    ''' </summary>
    Private Const ROW_LENGTH As Integer = 258

    Private ReadOnly _rows As New Dictionary(Of Integer, Byte())

    ''' <summary>
    ''' Which command list the rows follow, e.g. "Acadia Switcher" or "Rocky LDO".
    ''' </summary>
    Public ReadOnly Property ListName As String

    Public Sub New(ByVal listName As String)
        Me.ListName = listName
    End Sub

    Default Public Property Item(ByVal listIndex As Integer, ByVal byteIndex As Integer) As Byte
        Get
            Dim row As Byte() = Nothing
            If _rows.TryGetValue(listIndex, row) Then
                Return row(byteIndex)
            End If
            Return 0
        End Get
        Set(value As Byte)
            Dim row As Byte() = Nothing
            If Not _rows.TryGetValue(listIndex, row) Then
                row = New Byte(ROW_LENGTH - 1) {}
                _rows.Add(listIndex, row)
            End If
            row(byteIndex) = value
        End Set
    End Property
End Class
