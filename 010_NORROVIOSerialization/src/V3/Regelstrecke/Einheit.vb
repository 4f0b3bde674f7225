' Carries a 16-bit unit ID that XML serialization writes as an attribute.
Namespace V3.Regelstrecke

    Public Class Einheit
        <System.Xml.Serialization.XmlAttribute>
        Public Property EinheitenID As System.Int16
    End Class

End Namespace
