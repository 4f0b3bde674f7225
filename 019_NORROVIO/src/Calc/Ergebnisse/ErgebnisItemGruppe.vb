' Numbers result groups explicitly from 1 to 12, so a default-initialized value of 0 matches no
' named member.
Namespace NORROVIO.Calc.Ergebnisse
Public Enum ErgebnisItemGruppe

    Applikation = 1
    Getriebe = 2
    Motor = 3
    Abtriebswellenlagerung = 4
    Planetenradlagerung = 5
    Winkelstufenlagerung = 6
    Planetentraegerlagerung = 7
    Antriebsritzellagerung = 8
    MittleresAbtriebsmoment = 9
    DynamischeWellensicherheit = 10
    StatischeWellensicherheit = 11
    Thermik = 12

End Enum
End Namespace
