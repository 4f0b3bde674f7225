' Holds the application data of a RitzelZahnstange load in the 4.4 format. Each value sits behind
' a plain read/write property that stores what it is given, so XmlSerializer can round-trip it.
' The class reports Applikationsdaten as its load type and links to its V4_3 counterpart through
' GetPreviousEntityType.
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.RitzelZahnstange
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.RitzelZahnstange

	''' <summary>
	''' The prefixed XmlType name keeps this Applikation apart from the Riemen and Schubkurbel
	''' classes with the same simple name when XmlSerializer handles them together.
	''' </summary>
	<XmlType("RitzelZahnstange.Applikation")>
	Public Class Applikation
		Inherits LastObjekt

		''' <summary>
		''' None of these seven values is range-checked here. Zero or inconsistent entries are
		''' stored as given.
		''' </summary>
		Private _AxialerLastangriffspunkt As TechnischerWert
		Private _Teilkreisdurchmesser As TechnischerWert
		Private _MassenträgheitRitzel As TechnischerWert
		Private _SchrägungswinkelRitzel As TechnischerWert
		Private _Neigung As TechnischerWert
		Private _Reibung As TechnischerWert
		Private _Wirkungsgrad As TechnischerWert

		''' <summary>
		''' This class keeps a single GesamtSystem, whereas Riemen.Applikation keeps three.
		''' </summary>
		Private _MassentraegheitGesamtsystem As GesamtSystem

		''' <summary>
		''' This value is get-only, so XmlSerializer does not write it, and it is always
		''' Applikationsdaten after loading.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Applikationsdaten
			End Get
		End Property

		Public Property AxialerLastangriffspunkt As TechnischerWert
			Get
				Return _AxialerLastangriffspunkt
			End Get
			Set(Value As TechnischerWert)
				_AxialerLastangriffspunkt = Value
			End Set
		End Property

		Public Property Teilkreisdurchmesser As TechnischerWert
			Get
				Return _Teilkreisdurchmesser
			End Get
			Set(Value As TechnischerWert)
				_Teilkreisdurchmesser = Value
			End Set
		End Property

		Public Property MassenträgheitRitzel As TechnischerWert
			Get
				Return _MassenträgheitRitzel
			End Get
			Set(Value As TechnischerWert)
				_MassenträgheitRitzel = Value
			End Set
		End Property

		Public Property SchrägungswinkelRitzel As TechnischerWert
			Get
				Return _SchrägungswinkelRitzel
			End Get
			Set(Value As TechnischerWert)
				_SchrägungswinkelRitzel = Value
			End Set
		End Property

		Public Property Neigung As TechnischerWert
			Get
				Return _Neigung
			End Get
			Set(Value As TechnischerWert)
				_Neigung = Value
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
			Set(Value As TechnischerWert)
				_Wirkungsgrad = Value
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
		''' Returns V4_3 RitzelZahnstange.Applikation as the predecessor type of this class.
		''' </summary>
		Overrides Function GetPreviousEntityType() As Type
			Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.RitzelZahnstange.Applikation)
		End Function

	End Class

End Namespace
