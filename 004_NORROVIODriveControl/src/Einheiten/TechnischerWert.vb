' Holds a number together with its unit and a MassID, and converts itself to a calculating unit
' through the shared Einheitensystem instance. MassID can be set only by the first constructor.
Namespace Einheiten
Public Class TechnischerWert

    Public Sub New(wert As Double, einheit As Entities.Einheit, MassID As Maß)
        Me.Wert = wert
        Me.Einheit = einheit
        _MassID = MassID
    End Sub

    ''' <summary>A plain number: no unit, MassID Undefiniert.</summary>
    Public Sub New(wert As Double)
        Me.Wert = wert
    End Sub

    Public Property Wert As Double
    Public Property Einheit As Entities.Einheit

    Private _MassID As Maß
    Public ReadOnly Property MassID As Maß
        Get
            Return _MassID
        End Get
    End Property

    Public Function GetKalkWert() As Double
        ' Looks up the calculating unit for this MassID and passes it to the overload, so both
        ' paths convert through Umrechnen.
        Return GetKalkWert(Einheitensystem.Instance.GetKalkEinheit(MassID))
    End Function

    Public Function GetKalkWert(kalkulierendeEinheit As Entities.Einheit) As Double
        ' Only the number of the converted value is returned; the returned TechnischerWert itself
        ' is dropped.
        Return Einheitensystem.Instance.Umrechnen(Me, kalkulierendeEinheit, MassID).Wert
    End Function

End Class
End Namespace
