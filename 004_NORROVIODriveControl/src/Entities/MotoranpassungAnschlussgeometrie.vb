' Holds three Double values and one String as plain settable properties, with no validation.
Namespace Entities
Public Class MotoranpassungAnschlussgeometrie

    Public Property D30 As Double
    Public Property Bohrungstiefe_Spann As Double
    Public Property Mindesteintauchtiefe_MW As Double
    Public Property Spannsystem As String

End Class
End Namespace
