' Pairs one field key with a predicate over entities and a text label, and exposes all three
' read-only through IFeldFilter so callers can choose filters by field and apply them.
Namespace Filter
	''' <summary>
	''' Unchangeable rule for one field. ZulaessigkeitsFilter returns True for entities that may
	''' stay, and Beschreibung only feeds the debug log.
	''' </summary>
	Public Class FeldFilter(Of TFeldEnumType, TEntityType)
		Implements IFeldFilter(Of TFeldEnumType, TEntityType)

		''' <summary>
		''' Only this constructor assigns the backing fields, so each instance keeps the values it
		''' was built with; arguments are stored as given, unchecked.
		''' </summary>
		Public Sub New(feld As TFeldEnumType, zulaessigkeitsFilter As Func(Of TEntityType, Boolean), beschreibung As String)
			_Feld = feld
			_ZulaessigkeitsFilter = zulaessigkeitsFilter
			_Beschreibung = beschreibung
		End Sub

		Private _Feld As TFeldEnumType
		Public ReadOnly Property Feld() As TFeldEnumType Implements IFeldFilter(Of TFeldEnumType, TEntityType).Feld
			Get
				Return _Feld
			End Get
		End Property

		Private _ZulaessigkeitsFilter As Func(Of TEntityType, Boolean)
		''' <summary>
		''' The stored delegate is returned as is; callers invoke it themselves for each entity.
		''' </summary>
		Public ReadOnly Property ZulaessigkeitsFilter() As Func(Of TEntityType, Boolean) Implements IFeldFilter(Of TFeldEnumType, TEntityType).ZulaessigkeitsFilter
			Get
				Return _ZulaessigkeitsFilter
			End Get
		End Property

		Private _Beschreibung As String
		Public ReadOnly Property Beschreibung() As String Implements IFeldFilter(Of TFeldEnumType, TEntityType).Beschreibung
			Get
				Return _Beschreibung
			End Get
		End Property

	End Class
End Namespace
