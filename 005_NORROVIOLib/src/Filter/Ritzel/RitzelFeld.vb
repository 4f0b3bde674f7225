' Four pinion filter fields numbered 1 to 4; zero matches no member.
Namespace Filter.Ritzel
    Public Enum RitzelFeld
        RitzelTyp = 1
        Modul = 2
        Zaehnezahl = 3
        Schraegungswinkel = 4
    End Enum

End Namespace
