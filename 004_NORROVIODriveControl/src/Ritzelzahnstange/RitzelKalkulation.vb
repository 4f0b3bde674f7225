' Pairs a Ritzel with a mountability flag; both are set only in the constructor and exposed
' read-only.
Namespace Ritzelzahnstange
Public Class RitzelKalkulation
    Private _Ritzel As Entities.Ritzel
    Private _RitzelAnbaubar As Boolean

    ''' <summary>
    ''' The Ritzel is stored as passed, with no null check.
    ''' </summary>
    Public Sub New(ritzel As Entities.Ritzel, ritzelAnbaubar As Boolean)
        _Ritzel = ritzel
        _RitzelAnbaubar = ritzelAnbaubar
    End Sub

    Public ReadOnly Property Ritzel As Entities.Ritzel
        Get
            Return _Ritzel
        End Get
    End Property

    Public ReadOnly Property RitzelAnbaubar As Boolean
        Get
            Return _RitzelAnbaubar
        End Get
    End Property
End Class


End Namespace
