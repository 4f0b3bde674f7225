' Holds the load-compensation data of a RitzelZahnstange drive for the 4.4 format: a compensating
' mass, a compensating force and one GesamtSystem. Each is kept in a plain read/write property so
' XmlSerializer can round-trip it.
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.RitzelZahnstange
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.RitzelZahnstange

	<XmlType("RitzelZahnstange.Lastausgleich")>
	Public Class Lastausgleich
		Inherits LastObjekt

		''' <summary>
		''' The mass and force are separate fields, and neither setter checks or relates them. Both
		''' can be filled at once.
		''' </summary>
		Private _Ausgleichsmasse As TechnischerWert
		Private _Ausgleichskraft As TechnischerWert

		Private _MassentraegheitGesamtsystem As GesamtSystem

		''' <summary>
		''' Fixed to LastTyp.Lastausgleich, which distinguishes this class from the Last and
		''' Applikation classes of the same family. Being get-only, it is not serialized.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Lastausgleich
			End Get
		End Property

		Public Property Ausgleichsmasse As TechnischerWert
			Get
				Return _Ausgleichsmasse
			End Get
			Set(Value As TechnischerWert)
				_Ausgleichsmasse = Value
			End Set
		End Property

		Public Property Ausgleichskraft As TechnischerWert
			Get
				Return _Ausgleichskraft
			End Get
			Set(Value As TechnischerWert)
				_Ausgleichskraft = Value
			End Set
		End Property

		Public Property MassentraegheitGesamtsystem As GesamtSystem
			Get
				Return _MassentraegheitGesamtsystem
			End Get
			Set(Value As GesamtSystem)
				_MassentraegheitGesamtsystem = Value
			End Set
		End Property

		''' <summary>
		''' Names V4_3 RitzelZahnstange.Lastausgleich as the predecessor type.
		''' </summary>
		Overrides Function GetPreviousEntityType() As Type
			Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.RitzelZahnstange.Lastausgleich)
		End Function

	End Class

End Namespace
