' Four connection element kinds numbered 0 to 3 in declaration order.
Namespace Regelstrecke.Verbindungselemente
Public Enum VerbindungselementTyp
    DurchgehendeWelle
    Wellenkupplung
    Zahnradstufe
    Riemenstufe
End Enum
End Namespace
