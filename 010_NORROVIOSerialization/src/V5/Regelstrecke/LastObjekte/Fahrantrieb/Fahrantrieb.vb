' Defines the V5 serializable data for the Fahrantrieb loads, Last and Lastausgleich, both
' LastObjekt subclasses. Each class fixes its LastTyp and names the V4_4 class of the same name
' through GetPreviousEntityType.
Imports System.Xml.Serialization
Imports NORROVIO.Load
Imports NORROVIO.Load.NumerischeLast
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Fahrantrieb

Namespace V5.Regelstrecke.LastObjekte.Fahrantrieb

    ''' <summary>
    ''' The prefixed XML type name keeps this class apart from other V5 classes also named Last,
    ''' which XmlSerializer would otherwise map to one type name.
    ''' </summary>
    <XmlType("Fahrantrieb.Last")>
    Public Class Last
        Inherits LastObjekt
        ''' <summary>
        ''' Read-only, so XmlSerializer does not write it; the value comes from the class alone.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Last
        Public Property Masse As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert
        Public Property Zentripetalkraft As TechnischerWert
        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem
        Public Property Neigung As TechnischerWert
        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Fahrantrieb.Last)
        End Function
    End Class

    <XmlType("Fahrantrieb.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt
        Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Lastausgleich
        Public Property Ausgleichsmasse As TechnischerWert
        Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As System.Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Fahrantrieb.Lastausgleich)
        End Function
    End Class
End Namespace
