' Load objects of the control path serialize through one abstract base. Its XmlInclude list names
' every concrete load, application and compensation class so XmlSerializer can handle them through
' a LastObjekt-typed member. Each subclass reports its kind through LastTyp. The general-load
' application class is defined here as well.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4_1.Regelstrecke.LastObjekte

Namespace V4_1.Regelstrecke
<XmlInclude(GetType(Dynamik))>
<XmlInclude(GetType(Einsatzdauer))>
<XmlInclude(GetType(AllgemeineLast.Applikation))>
<XmlInclude(GetType(AllgemeineLast.Last))>
<XmlInclude(GetType(Drehtisch.Applikation))>
<XmlInclude(GetType(Drehtisch.Last))>
<XmlInclude(GetType(Spindel.Applikation))>
<XmlInclude(GetType(Spindel.Last))>
<XmlInclude(GetType(RitzelZahnstange.Applikation))>
<XmlInclude(GetType(RitzelZahnstange.Last))>
<XmlInclude(GetType(RitzelZahnstange.Lastausgleich))>
<XmlInclude(GetType(Riemen.Applikation))>
<XmlInclude(GetType(Riemen.Last))>
<XmlInclude(GetType(Förderband.Applikation))>
<XmlInclude(GetType(Förderband.Last))>
<XmlInclude(GetType(Förderband.Lastausgleich))>
<XmlInclude(GetType(Schubkurbel.Applikation))>
<XmlInclude(GetType(Schubkurbel.Last))>
<XmlInclude(GetType(Schubkurbel.Lastausgleich))>
<XmlInclude(GetType(Schubkurbel.Bewegungsprofil))>
<XmlInclude(GetType(Wickler.Applikation))>
<XmlInclude(GetType(Wickler.Last))>
<XmlInclude(GetType(Wickler.Material))>
<XmlInclude(GetType(Wickler.Transportrollen))>
<XmlInclude(GetType(Wickler.EnddurchmesserRolle))>
<XmlInclude(GetType(Wickler.Antriebswalze))>
<XmlInclude(GetType(LastObjekte.KomplexeLast.KomplexeLast))>
Public MustInherit Class LastObjekt
    Inherits EntityBase

    ''' <summary>
    ''' Subclasses return a fixed LastTyp, such as Applikationsdaten for application data.
    ''' </summary>
    Public MustOverride ReadOnly Property LastTyp As LastTyp

End Class
End Namespace

Namespace V4_1.Regelstrecke.LastObjekte.AllgemeineLast

''' <summary>
''' Several namespaces declare a class named Applikation. The qualified XmlType name keeps their XML
''' type names distinct, which XmlSerializer requires when they appear in the same type set.
''' </summary>
<XmlType("AllgemeineLast.Applikation")>
Public Class Applikation
    Inherits LastObjekt

    Public Overrides ReadOnly Property LastTyp As LastTyp
        Get
            Return LastTyp.Applikationsdaten
        End Get
    End Property

    ''' <summary>
    ''' These are the axial and radial points where the load is applied, each stored as a
    ''' TechnischerWert.
    ''' </summary>
    Public Property AxialerLastangriffspunkt As TechnischerWert
    Public Property RadialerLastangriffspunkt As TechnischerWert

End Class

End Namespace
