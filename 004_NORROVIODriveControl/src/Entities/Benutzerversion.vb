' Three user variants; InternerEinsatz takes the implicit next value, 2.
Namespace Entities
Public Enum Benutzerversion
    Kunde = 0
    Vertreter = 1
    InternerEinsatz
End Enum
End Namespace
