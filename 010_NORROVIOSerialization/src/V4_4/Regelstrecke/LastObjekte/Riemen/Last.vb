' Holds the load-side values of a Riemen drive for the 4.4 format: a process torque, a load
' inertia and one GesamtSystem. Each is stored as assigned through a public read/write property,
' so XmlSerializer can round-trip it.
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Riemen
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.Riemen

	<XmlType("Riemen.Last")>
	Public Class Last
		Inherits LastObjekt

		Private _Prozessmoment As TechnischerWert
		Private _MassenträgheitLast As TechnischerWert

		Private _MassentraegheitGesamtsystem As GesamtSystem

		''' <summary>
		''' This value is fixed to LastTyp.Last. Being get-only, it is left out of the XML.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Last
			End Get
		End Property

		Public Property Prozessmoment As TechnischerWert
			Get
				Return _Prozessmoment
			End Get
			Set(Value As TechnischerWert)
				_Prozessmoment = Value
			End Set
		End Property

		Public Property MassenträgheitLast As TechnischerWert
			Get
				Return _MassenträgheitLast
			End Get
			Set(Value As TechnischerWert)
				_MassenträgheitLast = Value
			End Set
		End Property

		Public Property MassentraegheitGesamtsystem As GesamtSystem
			Get
				Return _MassentraegheitGesamtsystem
			End Get
			Set(value As GesamtSystem)
				_MassentraegheitGesamtsystem = value
			End Set
		End Property

		''' <summary>
		''' Names V4_3 Riemen.Last as the predecessor of this class. The path is fully qualified
		''' because the same class name exists in both versions.
		''' </summary>
		Overrides Function GetPreviousEntityType() As Type
			Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Riemen.Last)
		End Function

	End Class

End Namespace
