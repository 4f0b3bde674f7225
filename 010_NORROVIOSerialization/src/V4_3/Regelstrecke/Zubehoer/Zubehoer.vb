' Abstract accessory base; the XmlInclude attributes let XmlSerializer write and read both
' subclasses wherever a Zubehoer is declared.
Imports System.Xml.Serialization

Namespace V4_3.Regelstrecke.Zubehoer
  <XmlInclude(GetType(RitzelZahnstange.RitzelAuswahl))>
  <XmlInclude(GetType(Rad.RadAuswahl))>
  Public MustInherit Class Zubehoer
    Inherits UpgradableEntity
  End Class
End Namespace
