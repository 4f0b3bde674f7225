' Salutation choices numbered from 1, so zero matches neither member.
Namespace Personendaten
    Public Enum AnredeEnum
        Herr = 1
        Frau = 2
    End Enum
End Namespace
