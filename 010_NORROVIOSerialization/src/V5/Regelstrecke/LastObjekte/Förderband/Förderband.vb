' Defines the V5 serializable data for the Förderband loads Applikation, Last and Lastausgleich,
' all LastObjekt subclasses with prefixed XML type names. Each names its V4_4 counterpart through
' GetPreviousEntityType. Only Applikation overrides FillFromPreviousVersion, setting a fixed
' Linearsteifigkeit after the base has filled the object.
Imports NORROVIO.Load
Imports NORROVIO.Load.NumerischeLast
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Fahrantrieb
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Förderband

Namespace V5.Regelstrecke.LastObjekte.Förderband
    <Xml.Serialization.XmlType("Förderband.Applikation")>
    Public Class Applikation
        Inherits LastObjekt
        ''' <summary>
        ''' LastTyp is read-only, so XmlSerializer skips it; each class supplies its own value.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Applikationsdaten
        Public Property Riementyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property DurchmesserTrommel As TechnischerWert
        Public Property MassenträgheitTrommel As TechnischerWert
        Public Property MassenträgheitAnbauteile As TechnischerWert
        Public Property Vorspannkraft As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property MasseBand As TechnischerWert
        Public Property DurchmesserSpannrolle As TechnischerWert
        Public Property MassenträgheitSpannrolle As TechnischerWert
        Public Property Rillenwinkel As TechnischerWert
        Public Property Reibung As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert
        Public Property Linearsteifigkeit As TechnischerWert

        ''' <summary>
        ''' Three independent GesamtSystem entries, one for each of the suffixes JT, JA and JS, with
        ''' no shared state between them.
        ''' </summary>
        Public Property MassentraegheitGesamtsystemJT As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJA As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJS As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Förderband.Applikation)
        End Function

        ''' <summary>
        ''' The base call runs first, so the default set below is the last write and nothing the
        ''' base copies can replace it.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)
            ' Every migrated Applikation gets this same Linearsteifigkeit, Wert 1000000000.0 with
            ' EinheitenID 1, whatever the previous object held.
            Linearsteifigkeit = New TechnischerWert With {.EinheitenID = 1, .Wert = 1000000000.0}
        End Sub
    End Class

    ''' <summary>
    ''' The prefix avoids a clash with Fahrantrieb.Last, which has the same short class name;
    ''' Lastausgleich below is prefixed for the same reason.
    ''' </summary>
    <Xml.Serialization.XmlType("Förderband.Last")>
    Public Class Last
        Inherits LastObjekt
        Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Last
        Public Property Masse As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert
        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Förderband.Last)
        End Function
    End Class

    <Xml.Serialization.XmlType("Förderband.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt
        Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Lastausgleich
        Public Property Ausgleichsmasse As TechnischerWert
        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Förderband.Lastausgleich)
        End Function
    End Class
End Namespace
