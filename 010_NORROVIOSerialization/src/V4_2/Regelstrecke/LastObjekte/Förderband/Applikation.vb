' Holds a conveyor belt's application data in the V4_2 serialization format. It covers belt type,
' drum and tension-roller dimensions and inertias, attachment inertia, pretension, incline, belt
' mass, groove angle, friction and efficiency, plus three GesamtSystem inertia results kept side
' by side. Unlike the travel-drive Applikation, it names a V4_1 predecessor. Both classes report
' LastTyp.Applikationsdaten, and the XmlType name keeps the two distinct in XML.
Namespace V4_2.Regelstrecke.LastObjekte.Förderband
    <Xml.Serialization.XmlType("Förderband.Applikation")>
    Public Class Applikation : Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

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

        Public Property MassentraegheitGesamtsystemJT As MassentraegheitsRechner.GesamtSystem

        Public Property MassentraegheitGesamtsystemJA As MassentraegheitsRechner.GesamtSystem

        Public Property MassentraegheitGesamtsystemJS As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Links this class to the V4_1 conveyor Applikation as its previous-version type.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte.Förderband.Applikation)
        End Function
    End Class
End Namespace
