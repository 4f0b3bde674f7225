' Messuhr0 to Messuhr5 are 0 to 5; Getriebe is 8, Motor 10, the rest 11 to 13.
Namespace Regelstrecke.Messuhren
Public Enum MessuhrGrafikAufrufsort
    Messuhr0
    Messuhr1
    Messuhr2
    Messuhr3
    Messuhr4
    Messuhr5
    Getriebe = 8
    Motor = 10
    AlleMessuhren
    GetriebeKennfeld
    GetriebeWoehlerlinien

End Enum
End Namespace
