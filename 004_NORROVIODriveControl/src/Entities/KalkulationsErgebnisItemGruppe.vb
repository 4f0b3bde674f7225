' Groupings numbered 1 to 16 in declaration order, so inserting a member renumbers every later
' one.
Namespace Entities
Public Enum KalkulationsErgebnisItemGruppe
    Applikation = 1
    Getriebe
    Motor
    Verzahnung
    Abtriebswellenlagerung
    Planetenradlagerung
    Winkelstufenlagerung
    Planetentraegerlagerung
    Antriebsritzellagerung
    Zusatzinformationen
    DynamischeWellensicherheit
    StatischeWellensicherheit
    Uebertragungselemente
    Thermik
    Ritzel
    MittleresAbtriebsmoment
End Enum
End Namespace
