' Four load cases 0 to 3; KonstDrehzahl is the default.
Namespace Regelstrecke.Last.Einstellungen
Public Enum Lastfall
    KonstDrehzahl = 0
    Dreieckbetrieb
    Trapezbetrieb
    KomplexeLast
End Enum
End Namespace
