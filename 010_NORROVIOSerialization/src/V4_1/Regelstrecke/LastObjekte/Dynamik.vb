' Defines two serializable load objects without an XmlType attribute, so they serialize under
' their plain class names. Dynamik holds a DynamikAuswahl selector plus four TechnischerWert
' values and reports LastTyp.Dynamik. Einsatzdauer holds an EingabeTyp plus four TechnischerWert
' values and reports LastTyp.Einsatzdauer.
Imports NORROVIO.DriveControl.Regelstrecke.Last

Namespace V4_1.Regelstrecke.LastObjekte
    Public Class Dynamik
        Inherits LastObjekt

        ''' <summary>
        ''' The type is fully qualified because inside this class the name Dynamik resolves to the
        ''' class itself, which would hide the imported DriveControl Dynamik type.
        ''' </summary>
        Property DynamikAuswahl As NORROVIO.DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl
        Property Zeit As TechnischerWert
        Property Strecke As TechnischerWert
        Property Drehzahl As TechnischerWert
        Property Beschleunigung As TechnischerWert

        Sub New()
        End Sub

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Dynamik
            End Get
        End Property
    End Class

    Public Class Einsatzdauer
        Inherits LastObjekt

        Property EingabeTyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.NORROVIOApps.BetriebsdauerEingabeTyp
        Property Betriebsdauer As TechnischerWert
        Property AnzahlZyklen As TechnischerWert
        Property Einschaltdauer As TechnischerWert
        Property Anwendungsfaktor As TechnischerWert

        Sub New()
        End Sub

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Einsatzdauer
            End Get
        End Property
    End Class

End Namespace
