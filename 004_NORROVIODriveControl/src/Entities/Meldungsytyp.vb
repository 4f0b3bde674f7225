Namespace Entities
''' <summary>
''' Three message kinds numbered 1 to 3; 0 is no member.
''' </summary>
Public Enum Meldungsytyp
    Info = 1
    Warnung
    Fehler
End Enum
End Namespace
