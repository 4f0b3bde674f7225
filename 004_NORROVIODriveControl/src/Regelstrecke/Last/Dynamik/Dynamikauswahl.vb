' Six two-part choices numbered 1 to 6, with Ungültig as 7.
Namespace Regelstrecke.Last.Dynamik
Public Enum Dynamikauswahl
    t_s2 = 1
    t_n2
    t_a2
    s2_n2
    s2_a2
    n2_a2
    Ungültig
End Enum
End Namespace
