' Holds the load values of a RitzelZahnstange drive for the 4.4 format: a load mass, an additional
' process force and one GesamtSystem. Each is kept in a plain read/write property that
' XmlSerializer can write and read back.
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.RitzelZahnstange
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.RitzelZahnstange

	<XmlType("RitzelZahnstange.Last")>
	Public Class Last
		Inherits LastObjekt

		''' <summary>
		''' Both values are stored exactly as assigned, with no unit or range check in this class.
		''' </summary>
		Private _MasseLast As TechnischerWert
		Private _ZusätzlicheProzesskraft As TechnischerWert

		Private _MassentraegheitGesamtsystem As GesamtSystem

		''' <summary>
		''' This value is fixed to LastTyp.Last. Being get-only, it is not part of the serialized
		''' XML.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Last
			End Get
		End Property

		Public Property MasseLast As TechnischerWert
			Get
				Return _MasseLast
			End Get
			Set(Value As TechnischerWert)
				_MasseLast = Value
			End Set
		End Property

		Public Property ZusätzlicheProzesskraft As TechnischerWert
			Get
				Return _ZusätzlicheProzesskraft
			End Get
			Set(Value As TechnischerWert)
				_ZusätzlicheProzesskraft = Value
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
		''' Points to V4_3 RitzelZahnstange.Last as the predecessor of this class.
		''' </summary>
		Overrides Function GetPreviousEntityType() As Type
			Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.RitzelZahnstange.Last)
		End Function

	End Class

End Namespace
