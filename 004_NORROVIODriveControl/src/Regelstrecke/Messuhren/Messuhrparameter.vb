' Parameters numbered 1 to 33 in declaration order; the blank lines between groups leave no gaps
' in the numbering.
Namespace Regelstrecke.Messuhren
Public Enum Messuhrparameter
    Weg = 1
    Drehzahl
    Beschleunigung
    Ruck

    ''' <summary>
    ''' Drehmoment follows Ruck directly as 5 despite the blank line.
    ''' </summary>
    Drehmoment
    Trägheit
    Prozesslast
    Lambda
    Radialkraft
    Axialkraft
    DrehmomentTm2
    Leistung
    Verlustmoment
    Verlustleistung
    Wirkungsgrad
    Vorschubkraft
    Maximalkennline
    Zyklus
    Effektivpunkt


    Nennkenlinie
    Maximalkennlinie
    Zykluskennlinie
    Dauerkennlinie

    GetriebeZyklus
    Betriebspunkt

    Planetenstufe1
    Planetenstufe2
    Planetenstufe3
    Winkelstufe

    ''' <summary>
    ''' The Woehler group occupies values 30 to 33.
    ''' </summary>
    WoehlerPlanetenstufe1
    WoehlerPlanetenstufe2
    WoehlerPlanetenstufe3
    WoehlerWinkelstufe
End Enum

End Namespace
