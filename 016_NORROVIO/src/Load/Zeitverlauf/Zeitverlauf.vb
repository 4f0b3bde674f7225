' Declares the integer-backed option sets for describing a time course: which end of an
' acceleration, segment or moment is meant, how a jerk value is entered, which pair of time,
' distance and speed is given, and the shape of an interval's profile.
Namespace Load.Zeitverlauf

    Public Enum Beschleunigungsart As Integer
        Start = 0
        Ende = 1
    End Enum

    Public Enum Beschleunigungsregel As Integer
        Manuell = 0
        ''' <summary>
        ''' Regel_1_2 and Regel_1_3 take the values 12 and 13, so their numbers follow their names
        ''' rather than their position.
        ''' </summary>
        Regel_1_2 = 12
        Regel_1_3 = 13
    End Enum

    Public Enum RuckEingabetyp As Integer
        Prozentual = 0
        Absolut = 1
    End Enum

    Public Enum SegmentZeitPunkt As Integer
        Start = 0
        Ende = 1
    End Enum

    Public Enum ZeitWegGeschwEingabetyp As Integer
        ZeitGeschwindigkeit = 0
        WegGeschwindigkeit = 1
        ZeitWeg = 2
    End Enum

    Public Enum ZeitintervallProfiltyp As Integer
        Pause = 0
        KonstanteGeschwindigkeit = 1
        Linear = 2
        Vaj = 3
        Subsegment = 4
        Sinus = 5
        GenSinus = 6
        ModSinus = 7
        ModTrapez = 8
        Polynom3Ordnung = 9
        Polynom5Ordnung = 10
        Polynom7Ordnung = 11
    End Enum

    Public Enum Zeitpunkt As Integer
        Start = 0
        Ende = 1
    End Enum

End Namespace
