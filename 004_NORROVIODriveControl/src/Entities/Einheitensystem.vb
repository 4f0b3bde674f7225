' Unit systems numbered from 1, so 0 matches no member.
Namespace Entities
Public Enum Einheitensystem
    Metrisch = 1
    US
    Benutzerdefiniert
End Enum
End Namespace
