' Holds application data for a travel drive: driving and driven wheel counts, their diameters and
' inertias, vehicle mass, friction, rolling resistance, efficiency, drive type and contact force.
' It also carries three GesamtSystem inertia objects. The class can be upgraded from the V4_4
' Fahrantrieb type, and the upgrade ends by giving Linearsteifigkeit a fixed default.
Imports System.Xml.Serialization

Namespace V5.Regelstrecke.LastObjekte.Fahrantrieb

    <XmlType("Fahrantrieb.Applikation")>
    Public Class Applikation : Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property RadialerLastangriffspunkt As TechnischerWert
        ''' <summary>
        ''' The wheel counts are plain Integers, not TechnischerWert, so they carry no unit. If an
        ''' element is missing from the XML, the count stays at the Integer default of 0.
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
        Public Property TypDesAntriebes As DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp
        Public Property Anpresskraft As TechnischerWert
        Public Property Linearsteifigkeit As TechnischerWert
        ''' <summary>
        ''' These are three separate GesamtSystem objects with suffixes JR, JRG and MF. Each is
        ''' serialized independently, and they share no reference.
        ''' </summary>
        Public Property MassentraegheitGesamtsystemJR As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemJRG As MassentraegheitsRechner.GesamtSystem
        Public Property MassentraegheitGesamtsystemMF As MassentraegheitsRechner.GesamtSystem

        Public Overrides Function GetPreviousEntityType() As Type
            Return GetType(V4_4.Regelstrecke.LastObjekte.Fahrantrieb.Applikation)
        End Function

        ''' <summary>
        ''' Linearsteifigkeit is assigned after the base fill, so unit ID 1 with value 1000000000.0
        ''' is always the upgraded value. This uses a different unit and magnitude from the
        ''' torsional stiffness default used by the other Applikation classes.
        ''' </summary>
        Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
            MyBase.FillFromPreviousVersion(previousVersion)

            ' Linearsteifigkeit is a new feature, so put in some value
            Linearsteifigkeit = New TechnischerWert With {.EinheitenID = 1, .Wert = 1000000000.0}
        End Sub
    End Class

End Namespace
