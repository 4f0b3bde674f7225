' Two proxy authentication choices numbered from 1, so zero matches neither member.
Namespace Enums
    Public Enum ProxyAuthentifizierung
        Keine = 1
        Benutzerdefiniert = 2
    End Enum
End Namespace
