' Holds the ratio and the torsional stiffness of one transmission element.
Namespace Entities
Public Class DynamikFaktorUebertragungselement
    Public Property Uebersetzung As Double
    Public Property Torsionssteifigkeit As Double
End Class
End Namespace
