' Plain data holder keyed by series, size and stage count. It carries the OP_Spa text and four
' Double measurements: D30, Axialluft, Bohrungstiefe and Mindesteintauchtiefe. No logic runs on
' set, so any relation between these values must be checked by the caller.
Namespace Entities
Public Class Motoranpassung_Spannsystem
    Private _Baureihe As String
    Public Property Baureihe() As String
        Get
            Return _Baureihe
        End Get
        Set(ByVal value As String)
            _Baureihe = value
        End Set
    End Property

    Private _Baugroesse As Integer
    Public Property Baugroesse() As Integer
        Get
            Return _Baugroesse
        End Get
        Set(ByVal value As Integer)
            _Baugroesse = value
        End Set
    End Property

    ''' <summary>
    ''' Integer here, while MotoranpassungFlanschreihe holds AnzStufen as Double; a value of 2.0
    ''' there corresponds to 2 here.
    ''' </summary>
    Private _AnzStufen As Integer
    Public Property AnzStufen() As Integer
        Get
            Return _AnzStufen
        End Get
        Set(ByVal value As Integer)
            _AnzStufen = value
        End Set
    End Property

    ''' <summary>
    ''' OP_Spa also appears as text in MotorwellenDurchmesser, and it is the only field name the two
    ''' classes share besides D30.
    ''' </summary>
    Private _OP_Spa As String
    Public Property OP_Spa() As String
        Get
            Return _OP_Spa
        End Get
        Set(ByVal value As String)
            _OP_Spa = value
        End Set
    End Property

    ''' <summary>
    ''' D30 is Double here but Integer in MotorwellenDurchmesser, so a fractional value would not
    ''' survive conversion to that Integer unchanged.
    ''' </summary>
    Private _D30 As Double
    Public Property D30() As Double
        Get
            Return _D30
        End Get
        Set(ByVal value As Double)
            _D30 = value
        End Set
    End Property

    Private _Axialluft As Double
    Public Property Axialluft() As Double
        Get
            Return _Axialluft
        End Get
        Set(ByVal value As Double)
            _Axialluft = value
        End Set
    End Property

    Private _Bohrungstiefe As Double
    Public Property Bohrungstiefe() As Double
        Get
            Return _Bohrungstiefe
        End Get
        Set(ByVal value As Double)
            _Bohrungstiefe = value
        End Set
    End Property

    Private _Mindesteintauchtiefe As Double
    Public Property Mindesteintauchtiefe() As Double
        Get
            Return _Mindesteintauchtiefe
        End Get
        Set(ByVal value As Double)
            _Mindesteintauchtiefe = value
        End Set
    End Property

End Class
End Namespace
