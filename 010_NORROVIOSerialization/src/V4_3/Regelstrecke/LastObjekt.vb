' Abstract base for every version-4.3 load object. Its XmlInclude list lets XmlSerializer write
' and read any listed subclass through a LastObjekt-typed reference. Each subclass reports its
' category through LastTyp.
Imports System.Xml.Serialization

Namespace V4_3.Regelstrecke

  ''' <summary>
  ''' XmlSerializer only recognises derived types behind a LastObjekt reference when they are
  ''' registered here, so a subclass left off this list makes serialization throw
  ''' InvalidOperationException. Listed types reuse class names such as Applikation and Last across
  ''' namespaces, and the shown ones carry distinct XmlType names such as "Drehtisch.Last" that keep
  ''' their XML type names apart.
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
    ''' Each shown subclass returns a fixed constant here; for example, Applikation classes return
    ''' Applikationsdaten and Last classes return Last.
    ''' </summary>
    Public MustOverride ReadOnly Property LastTyp As LastTyp

  End Class
End Namespace
