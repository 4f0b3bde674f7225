' Holds one whole-number Quadratmaß for a combination of series, size and stage count. All four
' fields are Integer or String and default to 0 or Nothing until set.
Namespace Entities
Public Class MotoranpassungQuadratmaßgrenze
    Private _Serie As String
    Public Property Serie() As String
        Get
            Return _Serie
        End Get
        Set(ByVal value As String)
            _Serie = value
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

    Private _Stufen As Integer
    Public Property Stufen() As Integer
        Get
            Return _Stufen
        End Get
        Set(ByVal value As Integer)
            _Stufen = value
        End Set
    End Property

    ''' <summary>
    ''' Integer here, whereas MotoranpassungFlansch stores Quadratmaß as Double.
    ''' </summary>
    Private _Quadratmaß As Integer
    Public Property Quadratmaß() As Integer
        Get
            Return _Quadratmaß
        End Get
        Set(ByVal value As Integer)
            _Quadratmaß = value
        End Set
    End Property

End Class
End Namespace
