' Holds the application data of a Riemen load in the 4.4 serialization format, as a set of values
' that XmlSerializer can read and write. Each public read/write property stores exactly what is
' assigned to its private field and returns it unchanged, with no checks and no derived values.
' LastTyp is get-only and fixed to Applikationsdaten, so the class itself says what kind of load
' object it is, not the XML. GetPreviousEntityType pairs this class with its V4_3 counterpart of
' the same name.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Riemen
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.Riemen

	''' <summary>
	''' The XmlType name includes the load family because several classes in these namespaces have
	''' the simple name Applikation, and XmlSerializer would see clashing type names if they met in
	''' one serialized graph. Changing this string changes the type name written to and expected
	''' from existing XML.
	''' </summary>
	<XmlType("Riemen.Applikation")>
	Public Class Applikation
		Inherits LastObjekt

		''' <summary>
		''' No setter in this class validates its value, so ranges and agreement between related
		''' values, such as the two Durchmesser values or Wirkungsgrad against Reibung, must be
		''' checked wherever these objects are filled or used.
		''' </summary>
		Private _Riementyp As Riementyp
		Private _AxialerLastangriffspunkt As TechnischerWert

		Private _DurchmesserScheibe1 As TechnischerWert
		Private _DurchmesserScheibe2 As TechnischerWert

		Private _MassenträgheitScheibe1 As TechnischerWert
		Private _MassenträgheitScheibe2 As TechnischerWert

		Private _Vorspannkraft As TechnischerWert
		Private _MasseRiemen As TechnischerWert

		Private _DurchmesserSpannrolle As TechnischerWert
		Private _MassenträgheitSpannrolle As TechnischerWert

		Private _Rillenwinkel As TechnischerWert
		Private _Reibung As TechnischerWert
		Private _Wirkungsgrad As TechnischerWert

		''' <summary>
		''' This class keeps three GesamtSystem values, one each for J1, J2 and JS, where
		''' Riemen.Last keeps only one. Code that walks all the GesamtSystem members must read all
		''' three here.
		''' </summary>
		Private _MassentraegheitGesamtsystemJ1 As GesamtSystem
		Private _MassentraegheitGesamtsystemJ2 As GesamtSystem
		Private _MassentraegheitGesamtsystemJS As GesamtSystem

		''' <summary>
		''' XmlSerializer skips get-only properties, so this value is never written and a
		''' deserialized object reports Applikationsdaten whatever the XML contains.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Applikationsdaten
			End Get
		End Property

		''' <summary>
		''' Public get and set are what let XmlSerializer round-trip this value. The same holds for
		''' every property below except LastTyp.
		''' </summary>
		Public Property Riementyp As Riementyp
			Get
				Return _Riementyp
			End Get
			Set(Value As Riementyp)
				_Riementyp = Value
			End Set
		End Property

		Public Property AxialerLastangriffspunkt As TechnischerWert
			Get
				Return _AxialerLastangriffspunkt
			End Get
			Set(Value As TechnischerWert)
				_AxialerLastangriffspunkt = Value
			End Set
		End Property

		Public Property DurchmesserScheibe1 As TechnischerWert
			Get
				Return _DurchmesserScheibe1
			End Get
			Set(Value As TechnischerWert)
				_DurchmesserScheibe1 = Value
			End Set
		End Property

		Public Property DurchmesserScheibe2 As TechnischerWert
			Get
				Return _DurchmesserScheibe2
			End Get
			Set(Value As TechnischerWert)
				_DurchmesserScheibe2 = Value
			End Set
		End Property

		Public Property MassenträgheitScheibe1 As TechnischerWert
			Get
				Return _MassenträgheitScheibe1
			End Get
			Set(Value As TechnischerWert)
				_MassenträgheitScheibe1 = Value
			End Set
		End Property

		Public Property MassenträgheitScheibe2 As TechnischerWert
			Get
				Return _MassenträgheitScheibe2
			End Get
			Set(Value As TechnischerWert)
				_MassenträgheitScheibe2 = Value
			End Set
		End Property

		Public Property Vorspannkraft As TechnischerWert
			Get
				Return _Vorspannkraft
			End Get
			Set(Value As TechnischerWert)
				_Vorspannkraft = Value
			End Set
		End Property

		Public Property MasseRiemen As TechnischerWert
			Get
				Return _MasseRiemen
			End Get
			Set(Value As TechnischerWert)
				_MasseRiemen = Value
			End Set
		End Property

		Public Property DurchmesserSpannrolle As TechnischerWert
			Get
				Return _DurchmesserSpannrolle
			End Get
			Set(Value As TechnischerWert)
				_DurchmesserSpannrolle = Value
			End Set
		End Property

		Public Property MassenträgheitSpannrolle As TechnischerWert
			Get
				Return _MassenträgheitSpannrolle
			End Get
			Set(Value As TechnischerWert)
				_MassenträgheitSpannrolle = Value
			End Set
		End Property

		Public Property Rillenwinkel As TechnischerWert
			Get
				Return _Rillenwinkel
			End Get
			Set(Value As TechnischerWert)
				_Rillenwinkel = Value
			End Set
		End Property

		Public Property Reibung As TechnischerWert
			Get
				Return _Reibung
			End Get
			Set(Value As TechnischerWert)
				_Reibung = Value
			End Set
		End Property

		Public Property Wirkungsgrad As TechnischerWert
			Get
				Return _Wirkungsgrad
			End Get
			Set(value As TechnischerWert)
				_Wirkungsgrad = value
			End Set
		End Property

		Public Property MassentraegheitGesamtsystemJ1 As GesamtSystem
			Get
				Return _MassentraegheitGesamtsystemJ1
			End Get
			Set(Value As GesamtSystem)
				_MassentraegheitGesamtsystemJ1 = Value
			End Set
		End Property

		Public Property MassentraegheitGesamtsystemJ2 As GesamtSystem
			Get
				Return _MassentraegheitGesamtsystemJ2
			End Get
			Set(Value As GesamtSystem)
				_MassentraegheitGesamtsystemJ2 = Value
			End Set
		End Property

		Public Property MassentraegheitGesamtsystemJS As GesamtSystem
			Get
				Return _MassentraegheitGesamtsystemJS
			End Get
			Set(Value As GesamtSystem)
				_MassentraegheitGesamtsystemJS = Value
			End Set
		End Property

		''' <summary>
		''' Returns the V4_3 class with the same family and name as the predecessor of this 4.4
		''' shape. The full namespace is spelled out because both versions declare a class called
		''' Applikation.
		''' </summary>
		Overrides Function GetPreviousEntityType() As Type
			Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Riemen.Applikation)
		End Function
	End Class

End Namespace
