' Sign values -1 and +1, so a cast yields a multiplication factor.
Namespace Rechner.Mtr.Enums
Public Enum Vorzeichen
    Negativ = -1
    Positiv = 1
End Enum
End Namespace
