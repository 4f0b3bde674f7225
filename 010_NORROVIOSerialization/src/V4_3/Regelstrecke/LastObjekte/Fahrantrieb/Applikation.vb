' Application data for a Fahrantrieb, serialized as "Fahrantrieb.Applikation" and reported as
' LastTyp.Applikationsdaten. It holds counts, diameters and inertias for Antriebsraeder and
' GetriebeneRaeder, together with vehicle mass, Neigung, friction, efficiency and three inertia
' calculator results.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4_3.Regelstrecke.LastObjekte.Fahrantrieb

  <XmlType("Fahrantrieb.Applikation")>
  Public Class Applikation
    Inherits LastObjekt


    Public Overrides ReadOnly Property LastTyp As LastTyp
      Get
        Return LastTyp.Applikationsdaten
      End Get
    End Property

    Public Property RadialerLastangriffspunkt As TechnischerWert
    ''' <summary>
    ''' Wheel counts are plain Integers rather than TechnischerWert, so XmlSerializer always writes
    ''' them and a missing element leaves 0.
    ''' </summary>
    Public Property AnzahlAntriebsraeder As Integer
    Public Property DurchmesserAntriebsraeder As TechnischerWert
    Public Property MassentraegheitAntriebsraeder As TechnischerWert
    Public Property AnzahlGetriebeneRaeder As Integer
    Public Property DurchmesserGetriebeneRaeder As TechnischerWert
    Public Property MassentraegheitGetriebeneRaeder As TechnischerWert
    Public Property Neigung As TechnischerWert
    Public Property MasseFahrzeugInklRaeder As TechnischerWert
    Public Property HaftreibungAmRad As TechnischerWert
    ''' <summary>
    ''' The XML element name is taken from the property name, so a rename changes the stored format.
    ''' </summary>
    Public Property Rollwiederstand As TechnischerWert
    Public Property Wirkungsgrad As TechnischerWert
    Public Property TypDesAntriebes As DriveControl.Regelstrecke.Last.Einstellungen.FahrantriebTyp
    Public Property Anpresskraft As TechnischerWert

    ''' <summary>
    ''' Three separate GesamtSystem results, fully qualified with V4_3 to select that namespace's
    ''' MassentraegheitsRechner.
    ''' </summary>
    Public Property MassentraegheitGesamtsystemJR As V4_3.MassentraegheitsRechner.GesamtSystem
    Public Property MassentraegheitGesamtsystemJRG As V4_3.MassentraegheitsRechner.GesamtSystem
    Public Property MassentraegheitGesamtsystemMF As V4_3.MassentraegheitsRechner.GesamtSystem

    Public Overrides Function GetPreviousEntityType() As Type
      Return GetType(V4_2.Regelstrecke.LastObjekte.Fahrantrieb.Applikation)
    End Function
  End Class
End Namespace
