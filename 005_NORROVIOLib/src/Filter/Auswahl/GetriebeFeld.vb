' Gear unit fields available for selection filtering; Keine is zero, so an unset value equals
' Keine.
Namespace Filter.Auswahl
    Public Enum GetriebeFeld
        Keine = 0
        Baureihe = 1
        Baugröße = 2
        Übersetzung = 3
        Verdrehspiel = 4
        Schmierung = 5
        Oberfläche = 6
        AusführungAbtriebswelle = 7
        AusführungAbtriebsflansch = 8
        Antriebssystem = 9
        DurchmesserSpannsystem = 10
        AusführungAntrieb = 11
    End Enum
End Namespace
