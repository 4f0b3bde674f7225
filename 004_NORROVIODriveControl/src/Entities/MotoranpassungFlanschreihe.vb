' Plain data holder that pairs a series, size and stage count with a flange series and flange
' size, plus the MWD and ST_MW texts. It has no factory or logic, so callers fill each property
' directly.
Namespace Entities
Public Class MotoranpassungFlanschreihe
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
    ''' Stage count is a Double here but an Integer in Motoranpassung_Spannsystem and in
    ''' MotoranpassungQuadratmaßgrenze's Stufen, so matching rows across these classes needs a
    ''' conversion.
    ''' </summary>
    Private _AnzStufen As Double
    Public Property AnzStufen() As Double
        Get
            Return _AnzStufen
        End Get
        Set(ByVal value As Double)
            _AnzStufen = value
        End Set
    End Property

    Private _MWD As String
    Public Property MWD() As String
        Get
            Return _MWD
        End Get
        Set(ByVal value As String)
            _MWD = value
        End Set
    End Property

    Private _ST_MW As String
    Public Property ST_MW() As String
        Get
            Return _ST_MW
        End Get
        Set(ByVal value As String)
            _ST_MW = value
        End Set
    End Property

    Private _Flansch_Baureihe As String
    Public Property Flansch_Baureihe() As String
        Get
            Return _Flansch_Baureihe
        End Get
        Set(ByVal value As String)
            _Flansch_Baureihe = value
        End Set
    End Property

    ''' <summary>
    ''' Flange size is text while Baugroesse is an Integer, so the two cannot be compared without
    ''' converting one side.
    ''' </summary>
    Private _Flansch_Baugroesse As String
    Public Property Flansch_Baugroesse() As String
        Get
            Return _Flansch_Baugroesse
        End Get
        Set(ByVal value As String)
            _Flansch_Baugroesse = value
        End Set
    End Property


End Class
End Namespace
