' Defines the 4.4 load objects of the controlled system as serializable entities that all derive
' from the abstract LastObjekt. Each concrete class reports a LastTyp category and names its 4.3
' counterpart through GetPreviousEntityType, which links it into the upgrade chain of
' UpgradableEntity. The base class lists every concrete subclass, including those in other files,
' with XmlInclude. This lets XmlSerializer write and read a derived object wherever a LastObjekt
' is declared. Classes that share a short name across namespaces, such as Applikation and Last,
' get dotted XmlType names so their XML type names do not collide.
Imports System.ComponentModel
Imports System.Resources
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports KeyAttribute = System.ComponentModel.KeyAttribute

Namespace V4_4.Regelstrecke


#Region "Lastobjekge"

''' <summary>
''' XmlSerializer only recognises derived types declared here. A new LastObjekt subclass missing
''' from this list fails when it is serialized through a LastObjekt reference.
''' </summary>
<XmlInclude(GetType(LastObjekte.Dynamik))>
<XmlInclude(GetType(LastObjekte.Einsatzdauer))>
<XmlInclude(GetType(LastObjekte.AllgemeineLast.Applikation))>
<XmlInclude(GetType(LastObjekte.AllgemeineLast.Last))>
<XmlInclude(GetType(LastObjekte.Drehtisch.Applikation))>
<XmlInclude(GetType(LastObjekte.Drehtisch.Last))>
<XmlInclude(GetType(LastObjekte.Spindel.Applikation))>
<XmlInclude(GetType(LastObjekte.Spindel.Last))>
<XmlInclude(GetType(LastObjekte.RitzelZahnstange.Applikation))>
<XmlInclude(GetType(LastObjekte.RitzelZahnstange.Last))>
<XmlInclude(GetType(LastObjekte.RitzelZahnstange.Lastausgleich))>
<XmlInclude(GetType(LastObjekte.Riemen.Applikation))>
<XmlInclude(GetType(LastObjekte.Riemen.Last))>
<XmlInclude(GetType(LastObjekte.Förderband.Applikation))>
<XmlInclude(GetType(LastObjekte.Förderband.Last))>
<XmlInclude(GetType(LastObjekte.Förderband.Lastausgleich))>
<XmlInclude(GetType(LastObjekte.Schubkurbel.Applikation))>
<XmlInclude(GetType(LastObjekte.Schubkurbel.Last))>
<XmlInclude(GetType(LastObjekte.Schubkurbel.Lastausgleich))>
<XmlInclude(GetType(LastObjekte.Schubkurbel.Bewegungsprofil))>
<XmlInclude(GetType(LastObjekte.Wickler.Applikation))>
<XmlInclude(GetType(LastObjekte.Wickler.Last))>
<XmlInclude(GetType(LastObjekte.Wickler.Material))>
<XmlInclude(GetType(LastObjekte.Wickler.Transportrollen))>
<XmlInclude(GetType(LastObjekte.Wickler.EnddurchmesserRolle))>
<XmlInclude(GetType(LastObjekte.Wickler.Antriebswalze))>
<XmlInclude(GetType(LastObjekte.Fahrantrieb.Applikation))>
<XmlInclude(GetType(LastObjekte.Fahrantrieb.Last))>
<XmlInclude(GetType(LastObjekte.Fahrantrieb.Lastausgleich))>
<XmlInclude(GetType(LastObjekte.KomplexeLast.KomplexeLast))>
Public MustInherit Class LastObjekt
    Inherits UpgradableEntity

    ''' <summary>
    ''' The category is shared, not unique: every Applikation class here returns Applikationsdaten
    ''' and every Last class returns Last. A LastTyp alone therefore does not identify the concrete
    ''' class.
    ''' </summary>
    Public MustOverride ReadOnly Property LastTyp As LastTyp
End Class

Namespace LastObjekte
''' <summary>
''' Has no XmlType attribute, so the serializer uses the bare class name Dynamik. That name is
''' unique among the included types.
''' </summary>
Public Class Dynamik
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return Serialization.LastTyp.Dynamik
        End Get
    End Property

    Public Property DynamikAuswahl As NORROVIO.DriveControl.Regelstrecke.Last.Dynamik.Dynamikauswahl
    Public Property Zeit As TechnischerWert
    Public Property Strecke As TechnischerWert
    Public Property Drehzahl As TechnischerWert
    Public Property Beschleunigung As TechnischerWert

    ''' <summary>
    ''' The result is set by assigning to the function name. It names the 4.3 class that this one is
    ''' upgraded from, and the two classes must correspond one to one.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.Dynamik)
    End Function
End Class

''' <summary>
''' Also uses its bare class name in XML, and reports its own Einsatzdauer category rather than a
''' shared one.
''' </summary>
Public Class Einsatzdauer
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return Serialization.LastTyp.Einsatzdauer
        End Get
    End Property

    Public Property EingabeTyp As NORROVIOApps.BetriebsdauerEingabeTyp
    Public Property Betriebsdauer As TechnischerWert
    Public Property AnzahlZyklen As TechnischerWert
    Public Property Einschaltdauer As TechnischerWert
    Public Property Anwendungsfaktor As TechnischerWert

    ''' <summary>
    ''' Points to the matching 4.3 Einsatzdauer, following the same pattern as Dynamik.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.Einsatzdauer)
    End Function
End Class
End Namespace

#Region "Allgemeine Last"

Namespace LastObjekte.AllgemeineLast
''' <summary>
''' Without this name, this class and Drehtisch.Applikation and the other Applikation classes would
''' all map to the XML type "Applikation" and conflict in the serializer.
''' </summary>
<XmlType("AllgemeineLast.Applikation")>
Public Class Applikation
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            ' Grouped with every other Applikation class under Applikationsdaten.
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property
    Public Property AxialerLastangriffspunkt As TechnischerWert
    Public Property RadialerLastangriffspunkt As TechnischerWert

    ''' <summary>
    ''' Links to the 4.3 class in the same AllgemeineLast namespace, not to another application's
    ''' Applikation.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.AllgemeineLast.Applikation)
    End Function
End Class

''' <summary>
''' The dotted name keeps this Last apart from the other Last classes in XML.
''' </summary>
<XmlType("AllgemeineLast.Last")>
Public Class Last
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return Serialization.LastTyp.Last
        End Get
    End Property
    ''' <summary>
    ''' MassenträgheitGesamtsystem here and MassentraegheitGesamtsystem below are two separate
    ''' properties because of their different spelling. Each is written as its own XML element, one
    ''' holding a TechnischerWert and the other a GesamtSystem.
    ''' </summary>
    Public Property Prozessmoment As TechnischerWert
    Public Property MassenträgheitGesamtsystem As TechnischerWert
    Public Property Radialkraft As TechnischerWert
    Public Property Axialkraft As TechnischerWert
    Public Property MassentraegheitGesamtsystem As Serialization.V4_4.MassentraegheitsRechner.GesamtSystem

    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.AllgemeineLast.Last)
    End Function
End Class
End Namespace

#End Region

#Region "Drehtisch"

Namespace LastObjekte.Drehtisch
''' <summary>
''' Same naming scheme as AllgemeineLast, with the Drehtisch prefix, so that both Applikation
''' classes can be included side by side.
''' </summary>
<XmlType("Drehtisch.Applikation")>
Public Class Applikation
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return Serialization.LastTyp.Applikationsdaten
        End Get
    End Property
    Public Property AxialerLastangriffspunkt As TechnischerWert
    Public Property Neigung As TechnischerWert
    Public Property Startwinkel As TechnischerWert
    Public Property Wirkungsgrad As TechnischerWert

    ''' <summary>
    ''' Returns the 4.3 Drehtisch.Applikation, keeping the upgrade link inside the same application.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.Drehtisch.Applikation)
    End Function
End Class

''' <summary>
''' Reports the shared Last category, like AllgemeineLast.Last.
''' </summary>
<XmlType("Drehtisch.Last")>
Public Class Last
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return Serialization.LastTyp.Last
        End Get
    End Property
    Public Property Prozessmoment As TechnischerWert
    ''' <summary>
    ''' As in AllgemeineLast.Last, this TechnischerWert and the GesamtSystem property below are
    ''' distinct members with distinct XML elements.
    ''' </summary>
    Public Property MassenträgheitGesamtsystem As TechnischerWert
    Public Property ExzentrischeMasse As TechnischerWert
    Public Property Ersatzradius As TechnischerWert
    Public Property MassentraegheitGesamtsystem As Serialization.V4_4.MassentraegheitsRechner.GesamtSystem

    ''' <summary>
    ''' Links to the 4.3 Drehtisch.Last for upgrading.
    ''' </summary>
    Public Overrides Function GetPreviousEntityType() As Type
        GetPreviousEntityType = GetType(V4_3.Regelstrecke.LastObjekte.Drehtisch.Last)
    End Function
End Class
End Namespace

#End Region

#End Region
End Namespace
