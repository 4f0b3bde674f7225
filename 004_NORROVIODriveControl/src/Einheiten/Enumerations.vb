' Unit choice enumerations with explicit, non-consecutive values; Laenge and Wirkungsgrad both use
' 3.
Namespace Einheiten
Public Enum Drehsteifigkeit
    NmRad = 1
    NmArcim = 2
End Enum

Public Enum Laenge
    Millimeter = 3
End Enum

Public Enum Wirkungsgrad
    Prozent = 3
End Enum

Public Enum Winkel
    Grad = 2
    Arcmin = 7

End Enum
End Namespace
