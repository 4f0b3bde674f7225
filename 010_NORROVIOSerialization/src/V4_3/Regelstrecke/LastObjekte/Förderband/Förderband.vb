' Serializable data classes for a conveyor belt load, split into application data, load data and
' load compensation data. Each class derives from LastObjekt, reports its fixed category through
' LastTyp, and names the same-named class in the V4_2 namespace through GetPreviousEntityType. The
' stored values are mostly TechnischerWert properties, plus GesamtSystem results from the
' MassentraegheitsRechner namespace.
Imports System.Xml.Serialization

Namespace V4_3.Regelstrecke.LastObjekte.Förderband
    ''' <summary>
    ''' The XML serializer writes this XmlType name instead of the class name, so stored data reads
    ''' Förderband.Applikation, and renaming it changes the XML that existing data has to match.
    ''' </summary>
    <XmlType("Förderband.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' Datenklasse zur Speicherung der Applikationsdaten des Förderbands.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' Read-only and computed, so the XML serializer does not store it; the category always
        ''' comes from the class itself, here Applikationsdaten.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As Serialization.LastTyp
            Get
                Return Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        ''' <summary>
        ''' The constructor sets none of these properties, so each stays Nothing until it is
        ''' assigned or read from XML.
        ''' </summary>
        Public Property Riementyp As DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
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
        ''' <summary>
        ''' Three separate GesamtSystem results are kept side by side, and only the JT, JA and JS
        ''' suffixes tell them apart in the stored data.
        ''' </summary>
        Public Property MassentraegheitGesamtsystemJT As V4_3.MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJA As V4_3.MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJS As V4_3.MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Returns the Förderband.Applikation type from the V4_2 namespace, pairing this class with
        ''' its counterpart there; Last and Lastausgleich below do the same for their own names.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Förderband.Applikation)
        End Function
    End Class

    ''' <summary>
    ''' Same XmlType naming scheme as Applikation; the fixed LastTyp value Last is what separates it
    ''' from the other two classes at runtime.
    ''' </summary>
    <XmlType("Förderband.Last")>
    Public Class Last
        Inherits LastObjekt
        ''' <summary>
        ''' Datenklasse zur Speicherung der Lastdaten des Förderbands.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As Serialization.LastTyp
            Get
                Return Serialization.LastTyp.Last
            End Get
        End Property
        Public Property Masse As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert
        Public Property MassentraegheitGesamtsystem As V4_3.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Förderband.Last)
        End Function
    End Class
    ''' <summary>
    ''' Holds only the balancing mass and its GesamtSystem result, and reports the category
    ''' Lastausgleich.
    ''' </summary>
    <XmlType("Förderband.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt
        ''' <summary>
        ''' Datenklasse zur Speicherung der Lastausgleichsdaten des Förderbands
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Overrides ReadOnly Property LastTyp As Serialization.LastTyp
            Get
                Return Serialization.LastTyp.Lastausgleich
            End Get
        End Property
        Public Property Ausgleichsmasse As TechnischerWert
        Public Property MassentraegheitGesamtsystem As V4_3.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_2.Regelstrecke.LastObjekte.Förderband.Lastausgleich)
        End Function
    End Class
End Namespace
