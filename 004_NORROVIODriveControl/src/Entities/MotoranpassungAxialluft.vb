' Plain record of two String and two Double properties, none validated.
Namespace Entities
Public Class MotoranpassungAxialluft

    Public Property Baureihe As String
    Public Property Baugroesse As String
    Public Property D30 As Double
    Public Property Axialluft As Double

End Class
End Namespace
