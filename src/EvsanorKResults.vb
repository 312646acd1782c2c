''' <summary>
''' Holds one set of results as eleven values: five integer gain and pole settings, an integer
''' dominant zero, and five single-precision figures. The constructor fills every field in one call,
''' after which each property reads or replaces a single field, so callers can adjust any value
''' later. Only DominantZero converts its value, since it is exposed as Single but kept as Integer.
''' </summary>
Public Class EvsanorKResults
    ' Write a class for the evsanor results 
    Private _Kp As Integer
    Private _Ki As Integer
    Private _Kd As Integer
    Private _Kpole1 As Integer
    Private _Kpole2 As Integer
    Private _Points As Single
    ''' <summary>
    ''' Stored as Integer even though the DominantZero property uses Single; the property setter
    ''' rounds values into it.
    ''' </summary>
    Private _DominantZero As Integer
    Private _Fco As Single
    Private _GM As Single
    Private _PM As Single
    Private _Factor As Single

    ''' <summary>
    ''' Arguments map one to one onto the fields in declaration order. Nothing is validated, so zero
    ''' or negative values are kept as given. DominantZeroInitial is already an Integer, so no
    ''' rounding happens here.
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

    Public Property Kp As Integer
        Get
            Return _Kp
        End Get
        Set(ByVal value As Integer)
            ' This setter and the others replace the field directly with no range check.
            _Kp = value
        End Set
    End Property
    Public Property Ki As Integer
        Get
            Return _Ki
        End Get
        Set(ByVal value As Integer)
            _Ki = value
        End Set
    End Property
    Public Property Kd As Integer
        Get
            Return _Kd
        End Get
        Set(ByVal value As Integer)
            _Kd = value
        End Set
    End Property

    Public Property Kpole1 As Integer
        Get
            Return _Kpole1
        End Get
        Set(ByVal value As Integer)
            _Kpole1 = value
        End Set
    End Property

    Public Property Kpole2 As Integer
        Get
            Return _Kpole2
        End Get
        Set(ByVal value As Integer)
            _Kpole2 = value
        End Set
    End Property

    Public Property Points As Single
        Get
            Return _Points
        End Get
        Set(ByVal value As Single)
            _Points = value
        End Set
    End Property

    Public Property DominantZero As Single
        Get
            Return _DominantZero
        End Get
        Set(ByVal value As Single)
            ' CInt rounds to the nearest integer with ties to even, so 2.5 stores 2, 3.5 stores 4
            ' and 2.7 stores 3. Reading it back returns that whole number as Single, and a value
            ' outside the Integer range throws OverflowException.
            _DominantZero = CInt(value)
        End Set
    End Property

    Public Property Fco As Single
        Get
            Return _Fco
        End Get
        Set(ByVal value As Single)
            _Fco = value
        End Set
    End Property

    Public Property GM As Single
        Get
            Return _GM
        End Get
        Set(ByVal value As Single)
            _GM = value
        End Set
    End Property

    Public Property PM As Single
        Get
            Return _PM
        End Get
        Set(ByVal value As Single)
            _PM = value
        End Set
    End Property

    Public Property Factor As Single
        Get
            Return _Factor
        End Get
        Set(ByVal value As Single)
            _Factor = value
        End Set
    End Property

End Class
