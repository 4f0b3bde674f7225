' Abstract accessory base; XmlInclude lets XmlSerializer handle RitzelAuswahl through this type.
Namespace V4_2.Regelstrecke.Zubehoer

    <Xml.Serialization.XmlInclude(GetType(RitzelZahnstange.RitzelAuswahl))>
    Public MustInherit Class Zubehoer
        Inherits EntityBase
    End Class
End Namespace
