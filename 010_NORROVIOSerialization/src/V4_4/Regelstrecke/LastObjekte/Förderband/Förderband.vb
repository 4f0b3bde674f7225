' Three serializable load records for the Förderband load type, each a LastObjekt whose LastTyp
' property reports a fixed kind: the load itself, its application data, and its load compensation.
' The records hold only TechnischerWert values and inertia-calculator states. Their only behaviour
' is reporting their kind and naming their V4_3 counterpart through GetPreviousEntityType. Each
' class carries an explicit XML type name, so its serialized form uses the Förderband prefix
' rather than the bare class name.
Imports NORROVIO.Serialization.Helper
Imports NORROVIO.DriveControl
Imports NORROVIO.Load

Namespace V4_4.Regelstrecke.LastObjekte.Förderband

    ''' <summary>
    ''' The explicit XmlType name replaces the bare class name Last in serialized XML, so renaming
    ''' it changes the stored format.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Förderband.Last")>
    Public Class Last
        Inherits LastObjekt

        ''' <summary>
        ''' Fixed value that never depends on the property contents.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property Masse As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert
        Public Property MassentraegheitGesamtsystem As V4_4.MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Names the same-named class in the V4_3 namespace, pairing this V4_4 record with its
        ''' earlier form.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_3.Regelstrecke.LastObjekte.Förderband.Last)
        End Function

    End Class

    <System.Xml.Serialization.XmlType("Förderband.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property Riementyp As Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Riementyp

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
        ''' Three independent inertia-calculator states, one per suffix, each serialized as its own
        ''' element.
        ''' </summary>
        Public Property MassentraegheitGesamtsystemJT As V4_4.MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJA As V4_4.MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJS As V4_4.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_3.Regelstrecke.LastObjekte.Förderband.Applikation)
        End Function

    End Class

    <System.Xml.Serialization.XmlType("Förderband.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Lastausgleich
            End Get
        End Property

        Public Property Ausgleichsmasse As TechnischerWert
        Public Property MassentraegheitGesamtsystem As V4_4.MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_3.Regelstrecke.LastObjekte.Förderband.Lastausgleich)
        End Function

    End Class

End Namespace
