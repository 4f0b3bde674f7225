' Holds the V4_2 serialization records for a rack-and-pinion load, split into three objects:
' application data for the pinion and its mounting, the moved load, and a load compensation. Each
' derives from LastObjekt, returns a fixed LastTyp (Applikationsdaten, Last or Lastausgleich) and
' names its V4_1 counterpart through GetPreviousEntityType. Every object carries its own
' MassentraegheitGesamtsystem value of the V4_2 GesamtSystem type, so each part stores its own
' total-inertia result rather than sharing one.
Namespace V4_2.Regelstrecke.LastObjekte.RitzelZahnstange

#Region "10 RitzelZahnstange"

    ''' <summary>
    ''' The RitzelZahnstange prefix keeps these XML type names apart from the equally named classes
    ''' of other loads; renaming it changes the names under which stored XML is read and written.
    ''' </summary>
    <System.Xml.Serialization.XmlType("RitzelZahnstange.Applikation")> _
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' Read-only and therefore not serialized; every instance reports Applikationsdaten,
        ''' whatever the XML contains.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Applikationsdaten
            End Get
        End Property
        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property Teilkreisdurchmesser As TechnischerWert
        Public Property MassenträgheitRitzel As TechnischerWert
        Public Property SchrägungswinkelRitzel As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property Reibung As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert

        Public Property MassentraegheitGesamtsystem As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.RitzelZahnstange.Applikation)
        End Function
    End Class

    <System.Xml.Serialization.XmlType("RitzelZahnstange.Last")> _
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Last
            End Get
        End Property

        Public Property MasseLast As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert
        Public Property MassentraegheitGesamtsystem As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.RitzelZahnstange.Last)
        End Function
    End Class

    ''' <summary>
    ''' A third category, Lastausgleich, which the belt load does not have; like the other two, its
    ''' LastTyp is fixed by the class.
    ''' </summary>
    <System.Xml.Serialization.XmlType("RitzelZahnstange.Lastausgleich")> _
    Public Class Lastausgleich
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp() As LastTyp
            Get
                Return NORROVIO.Serialization.LastTyp.Lastausgleich
            End Get
        End Property

        Public Property Ausgleichsmasse As TechnischerWert
        Public Property Ausgleichskraft As TechnischerWert
        Public Property MassentraegheitGesamtsystem As NORROVIO.Serialization.V4_2.MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Refers back to the V4_1 Lastausgleich, the class of the same name one format version
        ''' earlier.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.RitzelZahnstange.Lastausgleich)
        End Function
    End Class

#End Region

End Namespace
