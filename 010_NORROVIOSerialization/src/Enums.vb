''' <summary>
''' Numbers load kinds and connecting-element kinds from 1; each V5 connecting element returns its
''' VerbindungselementTyp through Typ.
''' </summary>
Public Enum LastTyp
    Dynamik = 1
    Einsatzdauer = 2
    Applikationsdaten = 3
    Last = 4
    Lastausgleich = 5
    Bewegungsprofil = 6
    Material = 7
    Transportrollen = 8
    EnddurchmesserRolle = 9
    Antriebswalze = 10
    KomplexeLast = 11
End Enum

Public Enum VerbindungselementTyp
    DurchgehendeWelle = 1
    Wellenkupplung = 2
    Zahnradstufe = 3
    Riemenstufe = 4
End Enum
