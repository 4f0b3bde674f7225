' Holds an optional Faktor, an f0 value and a two-dimensional Spektrum array.
Namespace Entities
Public Class DynamikFaktor
    Public Property Faktor As Double?
    Public Property f0 As Double
    Public Property Spektrum As Double(,)
End Class
End Namespace
