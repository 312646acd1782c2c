''' <summary>
''' Holds eleven named values: the constructor copies each argument into its own private field, and
''' each property reads or overwrites that field with no checks, so an instance can change after
''' creation. Values pass through unchanged except DominantZero, which is stored as an Integer but
''' exposed as a Single.
''' </summary>
Public Class R2KResults
    ''' <summary>
    ''' Five Integers come first, then Points as Single, DominantZero as Integer and four Singles,
    ''' so swapping two arguments of the same type still compiles.
    ''' </summary>
    Sub New(ByVal KpInitial As Integer, ByVal KiInitial As Integer, ByVal KdInitial As Integer, ByVal Kpole1Initial As Integer, ByVal Kpole2Initial As Integer, ByVal PointsInitial As Single, ByVal DominantZeroInitial As Integer, ByVal FcoInitial As Single, ByVal GMInitial As Single, ByVal PMInitial As Single, ByVal FactorInitial As Single)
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
    Private _Kp As Integer
    Public Property Kp() As Integer
        Get
            Return _Kp
        End Get
        Set(ByVal value As Integer)
            _Kp = value
        End Set
    End Property
    Private _Ki As Integer
    Public Property Ki() As Integer
        Get
            Return _Ki
        End Get
        Set(ByVal value As Integer)
            _Ki = value
        End Set
    End Property
    Private _Kd As Integer
    Public Property Kd() As Integer
        Get
            Return _Kd
        End Get
        Set(ByVal value As Integer)
            _Kd = value
        End Set
    End Property
    Private _Kpole1 As Integer
    Public Property Kpole1() As Integer
        Get
            Return _Kpole1
        End Get
        Set(ByVal value As Integer)
            _Kpole1 = value
        End Set
    End Property
    Private _Kpole2 As Integer
    Public Property Kpole2() As Integer
        Get
            Return _Kpole2
        End Get
        Set(ByVal value As Integer)
            _Kpole2 = value
        End Set
    End Property
    Private _Points As Single
    Public Property Points() As Single
        Get
            Return _Points
        End Get
        Set(ByVal value As Single)
            _Points = value
        End Set
    End Property
    ''' <summary>
    ''' The field is Integer but its property is Single, so whole numbers survive a round trip and
    ''' fractions do not.
    ''' </summary>
    Private _DominantZero As Integer
    Public Property DominantZero() As Single
        Get
            ' Widening to Single is exact only up to 16,777,216 in magnitude; larger stored values
            ' come back rounded.
            Return _DominantZero
        End Get
        Set(ByVal value As Single)
            ' The Single is rounded to the nearest Integer, with halves going to the even
            ' neighbour (2.5 stores 2, 3.5 stores 4), and a value outside the Integer range raises
            ' OverflowException.
            _DominantZero = value
        End Set
    End Property
    Private _Fco As Single
    Public Property Fco() As Single
        Get
            Return _Fco
        End Get
        Set(ByVal value As Single)
            _Fco = value
        End Set
    End Property
    Private _GM As Single
    Public Property GM() As Single
        Get
            Return _GM
        End Get
        Set(ByVal value As Single)
            _GM = value
        End Set
    End Property
    Private _PM As Single
    Public Property PM() As Single
        Get
            Return _PM
        End Get
        Set(ByVal value As Single)
            _PM = value
        End Set
    End Property
    Private _Factor As Single
    Public Property Factor() As Single
        Get
            Return _Factor
        End Get
        Set(ByVal value As Single)
            _Factor = value
        End Set
    End Property
End Class
