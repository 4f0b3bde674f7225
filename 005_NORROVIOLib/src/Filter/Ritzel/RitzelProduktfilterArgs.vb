' Holds an optional array of pinion type names; the parameterless constructor leaves it Nothing,
' the other stores the given array as is.
Namespace Filter.Ritzel
Public Class RitzelProduktfilterArgs

    Private _RitzelTypen As String()

    Public Sub New()
    End Sub

    Public Sub New(ritzelTypen As String())
        Me.RitzelTypen = ritzelTypen
    End Sub

    Public Property RitzelTypen As String()
        Get
            Return _RitzelTypen
        End Get
        Set(value As String())
            _RitzelTypen = value
        End Set
    End Property

End Class
End Namespace
