' Serves as the common base for all V5 load objects. Each subclass reports a fixed LastTyp, and
' the attribute list lets XmlSerializer write and read any subclass through a member typed as
' LastObjekt. ConvertTo gives typed access once a caller knows the concrete class.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V5.Regelstrecke.LastObjekte.KomplexeLast

Namespace V5.Regelstrecke

    ''' <summary>
    ''' XmlSerializer handles only the derived types it is told about. A new LastObjekt subclass
    ''' must be added to this list, or serializing it through the base type fails.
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
    Public MustInherit Class LastObjekt : Inherits UpgradableEntity

        ''' <summary>
        ''' Several subclasses return the same value; every Applikation class shown returns
        ''' Applikationsdaten. LastTyp alone therefore does not identify the concrete class.
        ''' </summary>
        Public MustOverride ReadOnly Property LastTyp As LastTyp

        ''' <summary>
        ''' This object as the load type T; any other type throws InvalidCastException.
        ''' </summary>
        Public Function ConvertTo(Of T As LastObjekt)() As T
            ' DirectCast hands back this same instance, not a copy, so changes made through the
            ' result also change this object.
            Return DirectCast(Me, T)
        End Function

    End Class

End Namespace
