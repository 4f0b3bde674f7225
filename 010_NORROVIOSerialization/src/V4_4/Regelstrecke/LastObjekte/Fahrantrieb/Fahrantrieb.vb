' Defines the three 4.4 load objects of the Fahrantrieb application: application data, load and
' load compensation. Each derives from LastObjekt, is listed in its XmlInclude attributes and
' carries a "Fahrantrieb." XmlType prefix so it does not collide with the equally named classes of
' other applications. Each reports a LastTyp category and names its 4.3 counterpart for the
' upgrade chain.
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.Fahrantrieb

''' <summary>
''' Returns the shared Applikationsdaten category, so it is told apart from other Applikation
''' classes only by its type.
''' </summary>
<XmlType("Fahrantrieb.Applikation")>
Public Class Applikation
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property
    Public Property RadialerLastangriffspunkt As TechnischerWert
    ''' <summary>
    ''' The wheel counts are plain Integer values, unlike the surrounding quantities, which are
    ''' TechnischerWert.
    ''' </summary>
    Public Property AnzahlAntriebsraeder As Integer
    Public Property DurchmesserAntriebsraeder As TechnischerWert
    Public Property MassentraegheitAntriebsraeder As TechnischerWert
    Public Property AnzahlGetriebeneRaeder As Integer
    Public Property DurchmesserGetriebeneRaeder As TechnischerWert
    Public Property MassentraegheitGetriebeneRaeder As TechnischerWert
    Public Property MasseFahrzeugInklRaeder As TechnischerWert
    Public Property HaftreibungAmRad As TechnischerWert
    Public Property Rollwiederstand As TechnischerWert
    Public Property Wirkungsgrad As TechnischerWert
    Public Property TypDesAntriebes As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp
    Public Property Anpresskraft As TechnischerWert
    ''' <summary>
    ''' Three separate GesamtSystem properties are each serialized as their own element, with the
    ''' suffix in the property name keeping them apart.
    ''' </summary>
    Public Property MassentraegheitGesamtsystemJR As MassentraegheitsRechner.GesamtSystem
    Public Property MassentraegheitGesamtsystemJRG As MassentraegheitsRechner.GesamtSystem
    Public Property MassentraegheitGesamtsystemMF As MassentraegheitsRechner.GesamtSystem

    ''' <summary>
    ''' Links to the 4.3 Fahrantrieb.Applikation for upgrading.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.Fahrantrieb.Applikation)
    End Function
End Class

''' <summary>
''' Holds a single GesamtSystem property and no TechnischerWert counterpart under the same name.
''' </summary>
<XmlType("Fahrantrieb.Last")>
Public Class Last
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return Serialization.LastTyp.Last
        End Get
    End Property
    Public Property Masse As TechnischerWert
    Public Property ZusätzlicheProzesskraft As TechnischerWert
    Public Property Zentripetalkraft As TechnischerWert
    Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem
    Public Property Neigung As TechnischerWert

    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.Fahrantrieb.Last)
    End Function
End Class

''' <summary>
''' Reports the Lastausgleich category, which is shared with the other compensation classes listed
''' in XmlInclude.
''' </summary>
<XmlType("Fahrantrieb.Lastausgleich")>
Public Class Lastausgleich
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return Serialization.LastTyp.Lastausgleich
        End Get
    End Property
    Public Property Ausgleichsmasse As TechnischerWert
    Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

    ''' <summary>
    ''' Points to the 4.3 Fahrantrieb.Lastausgleich, following the same one-to-one upgrade link as
    ''' the other classes.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.Fahrantrieb.Lastausgleich)
    End Function
End Class
End Namespace
