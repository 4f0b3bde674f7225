' Plain record pairing Serie and Baugroesse with a Schnittstelle_Getriebe string.
Namespace Entities
Public Class RadSchnittstelle
    Public Property Serie As String
    Public Property Baugroesse As Integer
    Public Property Schnittstelle_Getriebe As String
End Class

End Namespace
