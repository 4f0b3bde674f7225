' Carries a travel drive's application data in the V4_2 serialization format. It covers wheel
' counts, diameters and inertias for driving and driven wheels, vehicle mass, friction, incline,
' efficiency and drive type, plus three GesamtSystem inertia results stored side by side. The
' XmlType name keeps it apart in XML from the other Applikation classes. LastTyp reports
' Applikationsdaten, the same value Förderband.Applikation returns, so only the .NET type tells
' the two apart.
Namespace V4_2.Regelstrecke.LastObjekte.Fahrantrieb
    <Xml.Serialization.XmlType("Fahrantrieb.Applikation")>
    Public Class Applikation : Inherits LastObjekt

        Public Sub New()
        End Sub

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property RadialerLastangriffspunkt As TechnischerWert

        Public Property AnzahlAntriebsraeder As Integer

        Public Property DurchmesserAntriebsraeder As TechnischerWert

        Public Property MassentraegheitAntriebsraeder As TechnischerWert

        Public Property AnzahlGetriebeneRaeder As Integer

        Public Property DurchmesserGetriebeneRaeder As TechnischerWert

        Public Property MassentraegheitGetriebeneRaeder As TechnischerWert

        Public Property Neigung As TechnischerWert

        Public Property MasseFahrzeugInklRaeder As TechnischerWert

        Public Property HaftreibungAmRad As TechnischerWert

        Public Property Rollwiederstand As TechnischerWert

        Public Property Wirkungsgrad As TechnischerWert

        Public Property TypDesAntriebes As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp

        Public Property Anpresskraft As TechnischerWert

        Public Property MassentraegheitGesamtsystemJR As MassentraegheitsRechner.GesamtSystem

        Public Property MassentraegheitGesamtsystemJRG As MassentraegheitsRechner.GesamtSystem

        Public Property MassentraegheitGesamtsystemMF As MassentraegheitsRechner.GesamtSystem

        ''' <summary>
        ''' Returns Nothing, so no previous-version type is named for this class.
        ''' </summary>
        Public Overrides Function GetPreviousEntityType() As Type
            Return Nothing
        End Function
    End Class
End Namespace
