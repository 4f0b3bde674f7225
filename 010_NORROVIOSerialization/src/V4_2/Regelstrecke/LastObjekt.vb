' Declares the abstract base for every load object of the V4_2 controlled-system model and
' registers all concrete load types with the XML serializer. Each subclass reports its role
' through LastTyp, so code holding only a LastObjekt can tell application data, load, dynamics and
' the other kinds apart.
Imports System.Xml.Serialization

Namespace V4_2.Regelstrecke

    ''' <summary>
    ''' XmlSerializer recognizes derived types only when they are listed through XmlInclude on the
    ''' declared base. A new load class missing from this list therefore cannot be written or read
    ''' through a LastObjekt reference.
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
        ''' Fixed per subclass and read-only, so XmlSerializer does not write it; after loading, the
        ''' value comes from the concrete class itself.
        ''' </summary>
        Public MustOverride ReadOnly Property LastTyp As LastTyp

    End Class
End Namespace
