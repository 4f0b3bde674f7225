' Base for serialized accessories, with both selection subclasses registered through XmlInclude.
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.Zubehoer
	<XmlInclude(GetType(RitzelZahnstange.RitzelAuswahl))>
	<XmlInclude(GetType(Rad.RadAuswahl))>
	Public MustInherit Class Zubehoer
		Inherits UpgradableEntity

	End Class
End Namespace
