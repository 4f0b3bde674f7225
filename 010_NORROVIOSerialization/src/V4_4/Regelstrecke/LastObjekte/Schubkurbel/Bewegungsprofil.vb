' Holds the motion-profile settings of a Schubkurbel load in the 4.4 format: a BewegungsTyp, a
' SchubkurbelPosition and four TechnischerWert start and limit values. Each is kept in a plain
' read/write property that XmlSerializer can round-trip. The load type comes from a private field
' rather than a literal in the getter, and GetPreviousEntityType links the class to its V4_3
' counterpart.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NV.NET.Tools
Imports NORROVIO.Serialization.V4_4.Regelstrecke.LastObjekte.Schubkurbel
Imports NORROVIO.Serialization.V4_4.MassentraegheitsRechner
Imports System.Xml.Serialization

Namespace V4_4.Regelstrecke.LastObjekte.Schubkurbel

	<XmlType("Schubkurbel.Bewegungsprofil")>
	Public Class Bewegungsprofil
		Inherits LastObjekt

		''' <summary>
		''' Unlike the sibling classes, LastTyp is backed by a field set to Bewegungsprofil at
		''' construction. Nothing in this class reassigns it and the property has no setter, so it
		''' acts as a constant. The qualified name refers to the LastTyp type, not the property of
		''' the same name.
		''' </summary>
		Private _LastTyp As LastTyp = Serialization.LastTyp.Bewegungsprofil

		''' <summary>
		''' Bewegung and Position are the only members here not typed TechnischerWert. They are
		''' stored as assigned, like the rest.
		''' </summary>
		Private _Bewegung As BewegungsTyp
		Private _Position As SchubkurbelPosition

		Private _StartwinkelKurbel As TechnischerWert
		Private _StartpositionLast As TechnischerWert
		''' <summary>
		''' No check ties MinimalePosition to MaximalePosition or StartpositionLast. A minimum above
		''' the maximum, or a start outside the range, is stored unchanged.
		''' </summary>
		Private _MinimalePosition As TechnischerWert
		Private _MaximalePosition As TechnischerWert

		''' <summary>
		''' Returns the field above. Being get-only, it is not written to XML, and it reads
		''' Bewegungsprofil after loading.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return _LastTyp
			End Get
		End Property

		Public Property Bewegung As BewegungsTyp
			Get
				Return _Bewegung
			End Get
			Set(Value As BewegungsTyp)
				_Bewegung = Value
			End Set
		End Property

		Public Property Position As SchubkurbelPosition
			Get
				Return _Position
			End Get
			Set(Value As SchubkurbelPosition)
				_Position = Value
			End Set
		End Property

		Public Property StartwinkelKurbel As TechnischerWert
			Get
				Return _StartwinkelKurbel
			End Get
			Set(Value As TechnischerWert)
				_StartwinkelKurbel = Value
			End Set
		End Property

		Public Property StartpositionLast As TechnischerWert
			Get
				Return _StartpositionLast
			End Get
			Set(Value As TechnischerWert)
				_StartpositionLast = Value
			End Set
		End Property

		Public Property MinimalePosition As TechnischerWert
			Get
				Return _MinimalePosition
			End Get
			Set(Value As TechnischerWert)
				_MinimalePosition = Value
			End Set
		End Property

		Public Property MaximalePosition As TechnischerWert
			Get
				Return _MaximalePosition
			End Get
			Set(Value As TechnischerWert)
				_MaximalePosition = Value
			End Set
		End Property

		''' <summary>
		''' Names V4_3 Schubkurbel.Bewegungsprofil as the predecessor type.
		''' </summary>
		Overrides Function GetPreviousEntityType() As Type
			Return GetType(NORROVIO.Serialization.V4_3.Regelstrecke.LastObjekte.Schubkurbel.Bewegungsprofil)
		End Function

	End Class

End Namespace
