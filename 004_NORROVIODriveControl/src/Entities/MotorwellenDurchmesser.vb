' Plain data record with five independent properties (Dw, D30, OP_Spa, m and J) and no
' construction logic. Numeric fields default to 0 until assigned.
Namespace Entities
Public Class MotorwellenDurchmesser
    Private _Dw As Double
    Public Property Dw() As Double
        Get
            Return _Dw
        End Get
        Set(ByVal value As Double)
            _Dw = value
        End Set
    End Property

    ''' <summary>
    ''' Integer here, unlike the Double D30 in MotoranpassungFlansch and Motoranpassung_Spannsystem.
    ''' Converting a Double to it with CInt rounds to even, so 30.5 becomes 30.
    ''' </summary>
    Private _D30 As Integer
    Public Property D30() As Integer
        Get
            Return _D30
        End Get
        Set(ByVal value As Integer)
            _D30 = value
        End Set
    End Property

    Private _OP_Spa As String
    Public Property OP_Spa() As String
        Get
            Return _OP_Spa
        End Get
        Set(ByVal value As String)
            _OP_Spa = value
        End Set
    End Property

    Private _m As Double
    Public Property m() As Double
        Get
            Return _m
        End Get
        Set(ByVal value As Double)
            _m = value
        End Set
    End Property

    Private _J As Double
    Public Property J() As Double
        Get
            Return _J
        End Get
        Set(ByVal value As Double)
            _J = value
        End Set
    End Property

End Class
End Namespace
