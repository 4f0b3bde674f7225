' Setting enumerations for load applications; most start at 1, while ZeitintervallTyp,
' BewegungsTyp and LinearInputType start at 0.
Imports NORROVIO.DriveControl.Regelstrecke.Applikation.LastEinheiten

Namespace Regelstrecke.Last.Einstellungen
''' <summary>
''' Ten application kinds numbered 1 to 10 in declaration order.
''' </summary>
Public Enum Applikation
    Allgemein = 1
    Drehtisch
    Spindel
    RitzelZahnstange
    Riemen
    Förderband
    Schubkurbel
    Zentrumswickler
    Kontaktwickler
    Fahrantrieb
End Enum

Public Enum ZeitintervallTyp
    Segment = 0
    Bewegung
End Enum

Public Enum BewegungsTyp
    Rotation = 0
    Linear
End Enum

Public Enum LinearInputType
    NotDef = 0
    VandT
    VandS
    SandT
End Enum

Public Enum Riementyp
    GlatterRiemen = 1
    Zahnriemen
    Keilriemen
End Enum

Public Enum WicklerEnddurchmesserAuswahl
    Dn1 = 1
    Dn
End Enum

Public Enum FahrantriebTyp
    Direkt = 1
    Gefedert
    MecanumLinks
    MecanumRechts
End Enum

Public Enum FahrantriebAnzahlAntriebsraederTyp
    Direkt21 = 1
    Direkt22
    Direkt22B
    Direkt24
    Gefedert24
    MecanumLinks40
    MecanumRechts40
End Enum

''' <summary>
''' Oben is +1 and Unten is -1, so the value can serve as a sign.
''' </summary>
Public Enum SchubkurbelPosition
    Oben = 1
    Unten = -1
End Enum
End Namespace
