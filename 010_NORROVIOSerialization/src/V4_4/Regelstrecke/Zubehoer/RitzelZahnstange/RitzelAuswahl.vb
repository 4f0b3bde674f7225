' Serialized pinion accessory holding the chosen pinion and the gearbox interface as strings. It
' is linked to its V4_3 counterpart.
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.Zubehoer.RitzelZahnstange
	<XmlType("RitzelZahnstange.RitzelAuswahl")>
	Public Class RitzelAuswahl
		Inherits Zubehoer

		Public Property Ritzel As String
		Public Property Schnittstelle_Getriebe As String

		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_3.Regelstrecke.Zubehoer.RitzelZahnstange.RitzelAuswahl)
		End Function
	End Class
End Namespace
