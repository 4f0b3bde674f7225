' Describes one unit of a physical quantity, with flags for SI and for the calculating unit, plus
' coefficients a0 and a1.
Namespace Entities
Public Class Einheit
    Public Property PhysikalischeGroessenID As Short
    Public Property EinheitenID As Short
    Public Property Einheit As String
    Public Property SI As Boolean
    Public Property KalkEinheit As Boolean
    Public Property a0 As Double
    Public Property a1 As Double

    Public Overrides Function ToString() As String
        ' Shows the name together with the ID, for example "Nm (ID 3)".
        Return $"{Einheit} (ID {EinheitenID})"
    End Function

End Class
End Namespace
