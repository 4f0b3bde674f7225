' Defines the abstract base for the V4 load objects: each subclass reports which kind of load data
' it holds through LastTyp and converts itself to the matching V4_1 object through ToV4_1.
Namespace V4.Regelstrecke

    ''' <summary>
    ''' XmlSerializer only recognises derived types listed here when a value is declared as
    ''' LastObjekt, so a new subclass must be added to this list or writing and reading it fails;
    ''' several classes share short names such as Applikation and Last, which is why they carry
    ''' distinct XmlType names.
    ''' </summary>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Dynamik))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Einsatzdauer))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.AllgemeineLast.Applikation))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.AllgemeineLast.Last))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Drehtisch.Applikation))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Drehtisch.Last))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Spindel.Applikation))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Spindel.Last))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.RitzelZahnstange.Applikation))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.RitzelZahnstange.Last))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.RitzelZahnstange.Lastausgleich))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Riemen.Applikation))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Riemen.Last))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Förderband.Applikation))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Förderband.Last))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Förderband.Lastausgleich))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Schubkurbel.Applikation))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Schubkurbel.Last))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Schubkurbel.Lastausgleich))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Schubkurbel.Bewegungsprofil))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Wickler.Applikation))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Wickler.Last))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Wickler.Material))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Wickler.Transportrollen))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Wickler.EnddurchmesserRolle))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.Wickler.Antriebswalze))>
    <System.Xml.Serialization.XmlInclude(GetType(LastObjekte.KomplexeLast.KomplexeLast))>
    Public MustInherit Class LastObjekt
        ''' <summary>
        ''' Several subclasses return the same value, for instance both AllgemeineLast.Applikation
        ''' and Drehtisch.Applikation return Applikationsdaten, so the concrete class, not this
        ''' value, identifies the load model.
        ''' </summary>
        Public MustOverride ReadOnly Property LastTyp As LastTyp
        Public MustOverride Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
    End Class
End Namespace
