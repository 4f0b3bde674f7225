' Defines the XML-serializable V4_2 records for a belt or cable-pull load: application data
' (pulleys, tensioner, belt values) and the load itself. Each class derives from LastObjekt,
' reports a fixed category through LastTyp and returns the V4_1 class of the same name from
' GetPreviousEntityType. The objects only carry values; the GesamtSystem properties hold
' total-inertia results of the V4_2 MassentraegheitsRechner type, and nothing here computes them.
Namespace V4_2.Regelstrecke.LastObjekte.Riemen

#Region "11 Riemen / Seilzug"


    ''' <summary>
    ''' The XML type name carries the load prefix because classes named Applikation and Last also
    ''' exist in the sibling load namespaces; XmlSerializer rejects two types with the same XML name
    ''' in one namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Riemen.Applikation")> _
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' Read-only, so XmlSerializer does not write it; the category, here Applikationsdaten,
        ''' comes from the class and not from the XML.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property Riementyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property DurchmesserScheibe1 As TechnischerWert
        Public Property DurchmesserScheibe2 As TechnischerWert
        Public Property MassenträgheitScheibe1 As TechnischerWert
        Public Property MassenträgheitScheibe2 As TechnischerWert
        Public Property Vorspannkraft As TechnischerWert
        Public Property MasseRiemen As TechnischerWert
        Public Property DurchmesserSpannrolle As TechnischerWert
        Public Property MassenträgheitSpannrolle As TechnischerWert
        Public Property Rillenwinkel As TechnischerWert
        Public Property Reibung As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert

        ''' <summary>
        ''' Three separate GesamtSystem results are kept, under the suffixes J1, J2 and JS, while
        ''' the Last class below keeps only one.
        ''' </summary>
        Public Property MassentraegheitGesamtsystemJ1 As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJ2 As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJS As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Keep this in step with the V4_1 namespace; it must name an existing V4_1 Applikation
        ''' class or the GetType reference does not compile.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Riemen.Applikation)
        End Function
    End Class

    <System.Xml.Serialization.XmlType("Riemen.Last")> _
   Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Last
            End Get
        End Property

        Public Property Prozessmoment As TechnischerWert
        Public Property MassenträgheitLast As TechnischerWert
        Public Property MassentraegheitGesamtsystem As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Riemen.Last)
        End Function

    End Class

#End Region
End Namespace
