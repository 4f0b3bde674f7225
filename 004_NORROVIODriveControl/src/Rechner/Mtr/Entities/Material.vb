' Holds a material's enum id, a label with its language code, and its density.
Imports NORROVIO.DriveControl.Rechner.Mtr.Enums

Namespace Rechner.Mtr.Entities
    Public Class Material

        Public Property MaterialID As Enums.Material
        Public Property Bezeichnung As String
        Public Property SprachCode As String

        Public Property Dichte() As Double

    End Class
End Namespace
