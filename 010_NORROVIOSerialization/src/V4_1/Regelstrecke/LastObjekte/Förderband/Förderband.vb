' Defines the serializable load objects for a Förderband as three LastObjekt subclasses, each
' reporting a fixed LastTyp. Applikation returns Applikationsdaten and carries Riementyp plus the
' TechnischerWert setup values. Last returns Last and carries Masse and ZusätzlicheProzesskraft.
' Lastausgleich returns Lastausgleich and carries a single Ausgleichsmasse. The XmlType names are
' prefixed with Förderband so that XmlSerializer does not confuse them with the Applikation and
' Last classes of other load kinds.
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen

Namespace V4_1.Regelstrecke.LastObjekte.Förderband

    <Xml.Serialization.XmlType("Förderband.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Property Riementyp As Riementyp
        Property AxialerLastangriffspunkt As TechnischerWert
        Property DurchmesserTrommel As TechnischerWert
        Property MassenträgheitTrommel As TechnischerWert
        Property MassenträgheitAnbauteile As TechnischerWert
        Property Vorspannkraft As TechnischerWert
        Property Neigung As TechnischerWert
        Property MasseBand As TechnischerWert
        Property DurchmesserSpannrolle As TechnischerWert
        Property MassenträgheitSpannrolle As TechnischerWert
        Property Rillenwinkel As TechnischerWert
        Property Reibung As TechnischerWert
        Property Wirkungsgrad As TechnischerWert

        Sub New()
        End Sub

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

    End Class

    <Xml.Serialization.XmlType("Förderband.Last")>
    Public Class Last
        Inherits LastObjekt

        Property Masse As TechnischerWert
        Property ZusätzlicheProzesskraft As TechnischerWert

        Sub New()
        End Sub

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

    End Class

    <Xml.Serialization.XmlType("Förderband.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt

        Property Ausgleichsmasse As TechnischerWert

        ''' <summary>
        ''' As with every load object here, a public parameterless constructor lets XmlSerializer
        ''' create the instance on read.
        ''' </summary>
        Sub New()
        End Sub

        Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Lastausgleich
            End Get
        End Property

    End Class

End Namespace
