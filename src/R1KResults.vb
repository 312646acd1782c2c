''' <summary>
''' Holds one set of eleven values fixed by the constructor: six stored as Integer and five as
''' Single, each readable and writable through a property with no validation. DominantZero alone
''' converts between its Single property and its Integer field, so fractional values written to it
''' are rounded before storage.
''' </summary>
Public Class R1KResults


    Private _Kp As Integer
    Private _Ki As Integer
    Private _Kd As Integer
    Private _Kpole1 As Integer
    Private _Kpole2 As Integer
    Private _Points As Single
    ''' <summary>
    ''' Stored as an Integer although its property reads and writes Single, so it never keeps a
    ''' fractional part.
    ''' </summary>
    Private _DominantZero As Integer
    Private _Fco As Single
    Private _GM As Single
    Private _PM As Single
    Private _Factor As Single

    ''' <summary>
    ''' Copies each argument into its field in parameter order with no range checks; zero, negative
    ''' or NaN Single values are kept as given.
    ''' </summary>
    Public Sub New(KpInitial As Integer, KiInitial As Integer, KdInitial As Integer,
                   Kpole1Initial As Integer, Kpole2Initial As Integer, PointsInitial As Single,
                   DominantZeroInitial As Integer, FcoInitial As Single, GMInitial As Single,
                   PMInitial As Single, FactorInitial As Single)
        _Kp = KpInitial
        _Ki = KiInitial
        _Kd = KdInitial
        _Kpole1 = Kpole1Initial
        _Kpole2 = Kpole2Initial
        _Points = PointsInitial
        _DominantZero = DominantZeroInitial
        _Fco = FcoInitial
        _GM = GMInitial
        _PM = PMInitial
        _Factor = FactorInitial
    End Sub

    Public Property Kp As Integer
        Get
            Return _Kp
        End Get
        Set(value As Integer)
            _Kp = value
        End Set
    End Property

    Public Property Ki As Integer
        Get
            Return _Ki
        End Get
        Set(value As Integer)
            _Ki = value
        End Set
    End Property

    Public Property Kd As Integer
        Get
            Return _Kd
        End Get
        Set(value As Integer)
            _Kd = value
        End Set
    End Property

    Public Property Kpole1 As Integer
        Get
            Return _Kpole1
        End Get
        Set(value As Integer)
            _Kpole1 = value
        End Set
    End Property

    Public Property Kpole2 As Integer
        Get
            Return _Kpole2
        End Get
        Set(value As Integer)
            _Kpole2 = value
        End Set
    End Property

    Public Property Points As Single
        Get
            Return _Points
        End Get
        Set(value As Single)
            _Points = value
        End Set
    End Property

    ''' <summary>
    ''' The getter widens the stored Integer to Single, so a value read back is always whole, e.g. a
    ''' stored 7 returns 7.0.
    ''' </summary>
    Public Property DominantZero As Single
        Get
            Return _DominantZero
        End Get
        Set(value As Single)
            ' CInt rounds to the nearest integer and sends exact halves to the even neighbour: 2.7
            ' becomes 3, 2.5 becomes 2, 3.5 becomes 4; a value outside the Integer range raises
            ' OverflowException and leaves the field unchanged.
            _DominantZero = CInt(value)
        End Set
    End Property

    Public Property Fco As Single
        Get
            Return _Fco
        End Get
        Set(value As Single)
            _Fco = value
        End Set
    End Property

    Public Property GM As Single
        Get
            Return _GM
        End Get
        Set(value As Single)
            _GM = value
        End Set
    End Property

    Public Property PM As Single
        Get
            Return _PM
        End Get
        Set(value As Single)
            _PM = value
        End Set
    End Property

    Public Property Factor As Single
        Get
            Return _Factor
        End Get
        Set(value As Single)
            _Factor = value
        End Set
    End Property
End Class
