' Same Serie, Baugroesse and Schnittstelle_Getriebe shape as RadSchnittstelle, plus
' TabellenAnzeige and Sortierung fields, without logic.
Namespace Entities
Public Class RitzelzahnstangeSchnittstelle
    Public Property Serie As String
    Public Property Baugroesse As Integer
    Public Property Schnittstelle_Getriebe As String
    Public Property TabellenAnzeige As Boolean
    Public Property Sortierung As Integer
End Class
End Namespace
