' Holds J_max together with a cycle of AppLast time points and a reduced form of that cycle.
Namespace Entities
Public Class DynamikFaktorMessuhr2
    Public Property J_max As Double
    Public Property Zyklus As Regelstrecke.Last.AppLast.ZeitPunktDataStructure()
    Public Property ZyklusReduziert As Regelstrecke.Last.AppLast.ZeitPunktDataStructure()
End Class
End Namespace
