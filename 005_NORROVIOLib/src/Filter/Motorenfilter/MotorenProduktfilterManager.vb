' Keeps two filtered views of a motor list in step with the repository's shared MotorGeändert
' event. MotorenProduktfilterManager filters by the six value sets of a MotorenProduktfilterArgs.
' Setting FilterArgs or FilterAktiv, or any repository change, reruns MotorenEinschränken, which
' rebuilds VerfügbareMotoren and VerfügbareOptionen. MotorenSpaltenfilterManager filters by
' Telerik filter descriptors in ElementeEinschraenken. Each manager copies the start collection
' into its own list, and Dispose must be called to detach the event handler.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Calc
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.MotorGetriebe
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN.Tools

Namespace Filter.Motorenfilter

	Public Class MotorenProduktfilterManager
		Implements IDisposable

		''' <summary>
		''' Private copy of the start collection; repository events add to it and remove from it.
		''' </summary>
		Private ReadOnly _alleMotoren As List(Of Motor)
		Private _verfügbareMotoren As ReadOnlyCollection(Of Motor)
		Private _verfügbareOptionen As VerfügbareOptionen

		Private _args As MotorenProduktfilterArgs
		Private _filterAktiv As Boolean

#Region "Konstruktor"

		Public Sub New(startMotorenmenge As ReadOnlyCollection(Of Motor), args As MotorenProduktfilterArgs)
			_alleMotoren = startMotorenmenge.ToList()
			_verfügbareMotoren = startMotorenmenge

			' The first filter pass runs here while _filterAktiv is still False, so it only wraps
			' the full list. The filtering pass happens on the next line. The default admits only
			' motors whose Abgekündigt is False.
			Me.FilterArgs = GetStandardEinstellungen({False})

			Me.FilterAktiv = True

			AddHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
		End Sub

		''' <summary>
		''' Values come from the repository's motors, not from this manager's list. Distinct keeps
		''' the first-seen order. With abgekuendigt Nothing, every value found passes, e.g. {True,
		''' False} if both occur.
		''' </summary>
		Public Shared Function GetStandardEinstellungen(Optional abgekuendigt As Boolean() = Nothing) As MotorenProduktfilterArgs
			Dim stdInstanz = NORROVIO.DriveControl.Repositories.Repositories.Current.MotorRepository.GetMotoren()
			Dim hersteller As String() = stdInstanz.Select(Function(m) m.Hersteller).Distinct().ToArray()

			If abgekuendigt Is Nothing Then
				abgekuendigt = stdInstanz.Select(Function(m) m.Abgekündigt).Distinct().ToArray()
			End If

			Dim montagearten As String() = stdInstanz.Select(Function(m) m.Flanschtyp).Distinct().ToArray()
			Dim herkunft As Boolean() = stdInstanz.Select(Function(m) m.Benutzer).Distinct().ToArray()
			Dim motortypen As Motortyp() = stdInstanz.Select(Function(m) CType(m.Motortyp, Motortyp)).Distinct().ToArray()
			Dim motorauslegungen As Motorauslegung() = stdInstanz.Select(Function(m) CType(m.Motorauslegung, Motorauslegung)).Distinct().ToArray()

			Return New MotorenProduktfilterArgs(hersteller, abgekuendigt, montagearten, herkunft, motortypen, motorauslegungen)
		End Function

		''' <summary>
		''' Only motors whose Benutzer flag is True pass; all other sets stay at their full
		''' defaults.
		''' </summary>
		Public Shared Function GetNurEigeneMotorenEinstellungen() As MotorenProduktfilterArgs
			Dim args As MotorenProduktfilterArgs = GetStandardEinstellungen()
			args.Herkunft = {True}

			Return args
		End Function

#End Region

		''' <summary>
		''' Returns the live internal list, not a copy.
		''' </summary>
		Public ReadOnly Property AlleMotoren As List(Of Motor)
			Get
				Return _alleMotoren
			End Get
		End Property

		Public ReadOnly Property VerfügbareMotoren As ReadOnlyCollection(Of Motor)
			Get
				Return _verfügbareMotoren
			End Get
		End Property

		Public Property FilterAktiv As Boolean
			Get
				Return _filterAktiv
			End Get
			Set(value As Boolean)
				_filterAktiv = value
				' Recomputes on every set, even when the value is unchanged.
				MotorenEinschränken()
			End Set
		End Property

		Public Property FilterArgs() As MotorenProduktfilterArgs
			Get
				Return _args
			End Get
			Set(value As MotorenProduktfilterArgs)
				' Nothing falls back to the default that hides motors with Abgekündigt True; Reset
				' relies on this.
				If value Is Nothing Then
					_args = GetStandardEinstellungen({False})
				Else
					_args = value
				End If
				MotorenEinschränken()
			End Set
		End Property

		Public ReadOnly Property VerfügbareOptionen() As VerfügbareOptionen
			Get
				Return _verfügbareOptionen
			End Get
		End Property

		Private Sub MotorGeändert(sender As Object, e As MotorGetriebeChangedEventArgs)
			Select Case e.Token
				Case MotorGetriebeChangeToken.Hinzugefügt
					' Only Hersteller, Montagearten, Motortypen and Motorauslegungen are widened.
					' Abgekuendigt and Herkunft stay as they are, so a new motor whose flags are
					' not listed there stays hidden.
					_alleMotoren.Add(e.Motor)

					' A new manufacturer, flange type, motor type and design are added to the filter
					' so the added motor is not hidden straight away.
					Dim argsHersteller = FilterArgs.Hersteller.ToList()

					If Not argsHersteller.Contains(e.Motor.Hersteller) Then
						argsHersteller.Add(e.Motor.Hersteller)
					End If

					' These lines change the current args object in place without using the
					' FilterArgs setter; the MotorenEinschränken call after the Select picks them
					' up.
					FilterArgs.Hersteller = argsHersteller.ToArray()
					FilterArgs.Montagearten = FilterArgs.Montagearten.Union({e.Motor.Flanschtyp}).ToArray()
					FilterArgs.Motortypen = FilterArgs.Motortypen.Union({CType(e.Motor.Motortyp, Motortyp)}).ToArray()
					FilterArgs.Motorauslegungen = FilterArgs.Motorauslegungen.Union({CType(e.Motor.Motorauslegung, Motorauslegung)}).ToArray()

				' No list change is needed, but the recompute below still runs, because edited
				' values can change whether the motor passes.
				Case MotorGetriebeChangeToken.Bearbeitet

				Case MotorGetriebeChangeToken.Gelöscht
					' Removes the first element that List.Remove treats as equal.
					_alleMotoren.Remove(e.Motor)

				Case Else
					Throw New UnhandledEnumValueException(e.Token)
			End Select

			MotorenEinschränken()
		End Sub

		''' <summary>
		''' Built from this manager's list rather than the repository, with duplicates removed and
		''' the names sorted ascending.
		''' </summary>
		Public Function GetDefaultHersteller() As String()
			Return AlleMotoren.Select(Function(m) m.Hersteller).Distinct().OrderBy(Function(h) h).ToArray()
		End Function

		''' <summary>
		''' When the filter is active, a motor is kept only if all six checks hold, so an empty
		''' array hides every motor. A Nothing array makes Contains throw. The options are then
		''' rebuilt from the resulting set.
		''' </summary>
		Private Sub MotorenEinschränken()
			If Me.FilterAktiv Then
				_verfügbareMotoren = _alleMotoren.Where(Function(m) _args.Hersteller.Contains(m.Hersteller) AndAlso _args.Montagearten.Contains(m.Flanschtyp) AndAlso _args.Abgekuendigt.Contains(m.Abgekündigt) AndAlso _args.Herkunft.Contains(m.Benutzer) AndAlso _args.Motortypen.Contains(m.Motortyp) AndAlso _args.Motorauslegungen.Contains(m.Motorauslegung)).ToList().AsReadOnly()
			Else
				' AsReadOnly wraps the live list, so later adds and removes show through without a
				' new pass.
				_verfügbareMotoren = _alleMotoren.AsReadOnly()
			End If

			_verfügbareOptionen = New VerfügbareOptionen(_verfügbareMotoren)
		End Sub

		Public Sub Reset()
			Me.FilterArgs = Nothing
		End Sub

		''' <summary>
		''' The event is shared, so without this the repository keeps the manager reachable and its
		''' handler keeps running.
		''' </summary>
		Public Sub Dispose() Implements IDisposable.Dispose
			RemoveHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
		End Sub
	End Class

	Public Class MotorenSpaltenfilterManager
		Inherits SpaltenfilterBase
		Implements IDisposable

		Private ReadOnly _alleMotoren As List(Of Motor)
		Private _verfügbareMotoren As ReadOnlyCollection(Of Motor)

#Region "Konstruktor"

		''' <summary>
		''' VerfügbareMotoren holds the passed collection unfiltered until ElementeEinschraenken
		''' first runs here.
		''' </summary>
		Public Sub New(motorenListe As ReadOnlyCollection(Of Motor), filterDescriptors As List(Of FilterDescriptor), sortDescriptors As List(Of SortDescriptor))
			_alleMotoren = motorenListe.ToList()
			_verfügbareMotoren = motorenListe

			If filterDescriptors Is Nothing Then filterDescriptors = New List(Of FilterDescriptor)
			Me.FilterDescriptors = filterDescriptors

			If sortDescriptors Is Nothing Then sortDescriptors = Me.GetStandardSortDescriptors()
			Me.SortDescriptors = sortDescriptors

			AddHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
		End Sub


#End Region

#Region " Eigenschaften "

		Public ReadOnly Property VerfügbareMotoren As ReadOnlyCollection(Of Motor)
			Get
				Return _verfügbareMotoren
			End Get
		End Property

		Public Overrides ReadOnly Property NameOverrides As Dictionary(Of String, String)
			Get
				' Each key is paired with a Motor-side name. A new dictionary is built on every
				' read.
				Return New Dictionary(Of String, String) From {
					{"AuslastungT1max", "Max_Drehmoment"},
					{"AuslastungT1m2", "Nenndrehmoment"},
					{"AuslastungN1Max", "Max_Drehzahl"},
					{"AuslastungN1m", "Nenndrehzahl"},
					{"Gewindegroesse", NameOf(Motor.GewindeMotormontageText)}
				}
			End Get
		End Property

#End Region
#Region " Methoden "

		''' <summary>
		''' Unlike the product filter, no filter values are widened here, so an added motor may be
		''' hidden at once.
		''' </summary>
		Private Sub MotorGeändert(sender As Object, e As MotorGetriebeChangedEventArgs)
			Select Case e.Token
				Case MotorGetriebeChangeToken.Hinzugefügt
					_alleMotoren.Add(e.Motor)

				Case MotorGetriebeChangeToken.Bearbeitet

				Case MotorGetriebeChangeToken.Gelöscht
					_alleMotoren.Remove(e.Motor)

				Case Else
					Throw New UnhandledEnumValueException(e.Token)
			End Select

			ElementeEinschraenken()
		End Sub

		Protected Overrides Sub ElementeEinschraenken()
			' Descriptors are applied one after another to a shrinking copy, so a motor must pass
			' all of them.
			Dim elemente = _alleMotoren.ToList()

			For Each fd In FilterDescriptors
				Dim fdComp = TryCast(fd, CompositeFilterDescriptor)
				If fdComp Is Nothing Then
					' GetLinqCondition returns a function, and the trailing () invokes it for the
					' motor g.
					elemente = elemente.Where(Function(g) GetLinqCondition(fd, g)()).ToList()
				ElseIf fdComp.OperatorNegierung Then
					' With more than one child, only the first two are combined. Negation follows
					' De Morgan: for Not(A And B) with A true and B false, Not A OrElse Not B
					' gives False OrElse True, so the motor is kept.
					If fdComp.FilterDescriptors.Count > 1 Then
						Select Case fdComp.LogischerOperator
							Case Telerik.WinControls.Data.FilterLogicalOperator.And
								elemente = elemente.Where(Function(g) Not GetLinqCondition(fdComp.FilterDescriptors(0), g)() OrElse Not GetLinqCondition(fdComp.FilterDescriptors(1), g)()).ToList()
							Case Telerik.WinControls.Data.FilterLogicalOperator.Or
								' Not(A Or B) becomes Not A AndAlso Not B, so a motor is kept only
								' when both conditions fail.
								elemente = elemente.Where(Function(g) Not GetLinqCondition(fdComp.FilterDescriptors(0), g)() AndAlso Not GetLinqCondition(fdComp.FilterDescriptors(1), g)()).ToList()
							Case Else
								Throw New UnhandledEnumValueException(fdComp.LogischerOperator)
						End Select
					Else
						elemente = elemente.Where(Function(g) Not GetLinqCondition(fdComp.FilterDescriptors(0), g)()).ToList()
					End If
				Else
					If fdComp.FilterDescriptors.Count > 1 Then
						Select Case fdComp.LogischerOperator
							Case Telerik.WinControls.Data.FilterLogicalOperator.And
								elemente = elemente.Where(Function(g) GetLinqCondition(fdComp.FilterDescriptors(0), g)() AndAlso GetLinqCondition(fdComp.FilterDescriptors(1), g)()).ToList()
							Case Telerik.WinControls.Data.FilterLogicalOperator.Or
								elemente = elemente.Where(Function(g) GetLinqCondition(fdComp.FilterDescriptors(0), g)() OrElse GetLinqCondition(fdComp.FilterDescriptors(1), g)()).ToList()
							Case Else
								Throw New UnhandledEnumValueException(fdComp.LogischerOperator)
						End Select
					Else
						elemente = elemente.Where(Function(g) GetLinqCondition(fdComp.FilterDescriptors(0), g)()).ToList()
					End If
				End If
			Next

			_verfügbareMotoren = elemente.AsReadOnly()
		End Sub

		''' <summary>
		''' The default sort is by Hersteller, then Baureihe, GrundTyp and SpezialTyp, all
		''' ascending.
		''' </summary>
		Public Overrides Function GetStandardSortDescriptors() As List(Of SortDescriptor)
			Return New List(Of SortDescriptor) From {
				New SortDescriptor(NameOf(Motor.Hersteller), ListSortDirection.Ascending),
				New SortDescriptor(NameOf(Motor.Baureihe), ListSortDirection.Ascending),
				New SortDescriptor(NameOf(Motor.GrundTyp), ListSortDirection.Ascending),
				New SortDescriptor(NameOf(Motor.SpezialTyp), ListSortDirection.Ascending)}
		End Function

		Public Sub Dispose() Implements IDisposable.Dispose
			RemoveHandler MotorRepository.MotorGeändert, AddressOf MotorGeändert
		End Sub

#End Region

	End Class

End Namespace
