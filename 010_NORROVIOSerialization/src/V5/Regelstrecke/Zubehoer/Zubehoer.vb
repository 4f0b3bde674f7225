' Registers both accessory subclasses via XmlInclude so XmlSerializer handles them through a
' Zubehoer-typed reference.
Imports System.Xml.Serialization

Namespace V5.Regelstrecke.Zubehoer

    <XmlInclude(GetType(Rad.RadAuswahl))>
    <XmlInclude(GetType(RitzelZahnstange.RitzelAuswahl))>
    Public MustInherit Class Zubehoer
        Inherits UpgradableEntity

        Protected Sub New()
        End Sub

    End Class

End Namespace
