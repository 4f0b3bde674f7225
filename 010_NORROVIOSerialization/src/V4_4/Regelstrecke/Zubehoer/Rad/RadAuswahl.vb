' Serialized wheel accessory holding the selected wheel as a string.
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.Zubehoer.Rad
	''' <summary>
	''' Sets the XML type name to Rad.RadAuswahl instead of the bare class name.
	''' </summary>
	<XmlType("Rad.RadAuswahl")>
	Public Class RadAuswahl
		Inherits Zubehoer

		Public Property Rad As String

		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_3.Regelstrecke.Zubehoer.Rad.RadAuswahl)
		End Function
	End Class
End Namespace
