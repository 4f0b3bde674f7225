' Narrows a list of pinions through a fixed cascade of four selections (type, module, tooth count,
' helix angle) and keeps one matching pinion selected. Each level's candidates are the parent
' level's candidates reduced to the parent's current selection, then passed through the field
' filter helper for that level's own field. The final available list adds the chosen helix angle
' and the helper's filters for the remaining fields. All intermediate results are cached in
' ResettableLazy fields that AktualisiereVerfuegbareRitzel resets together, and each selection
' setter resets them, re-validates the selections below it top-down and re-picks the pinion.
Imports System.Collections.ObjectModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Repositories
Imports PELNOVAN
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Enums
Imports PELNOVAN.Tools.Extensions

Namespace Filter.Ritzel
Public Class RitzelSchluesselFilterManager
#Region "Konstruktor"
	''' <summary>
	''' The helper receives GetAusgewaehlterWert as a callback, so it can read the current
	''' selections whenever it filters; no list is built here.
	''' </summary>
	Public Sub New(ritzelListe As ReadOnlyCollection(Of Entities.Ritzel), feldFilterFactory As IFeldFilterFactory(Of RitzelFeld, Entities.Ritzel))
		feldFilterFactory.Check4ArgumentNull(NameOf(feldFilterFactory))
		_alleRitzel = ritzelListe
		_feldFilterHelper = New FeldFilterHelper(Of RitzelFeld, Entities.Ritzel)(feldFilterFactory, AddressOf GetAusgewaehlterWert)
	End Sub

	''' <summary>
	''' The selections are written to the fields directly, bypassing the property setters, so no
	''' cascade runs. AktualisiereGewaehltesRitzel then fills any missing selection from the first
	''' sorted pinion of the full list and picks the matching pinion. With ritzelVerwenden False,
	''' every passed selection is discarded.
	''' </summary>
	Public Sub New(ritzelListe As ReadOnlyCollection(Of Entities.Ritzel), ritzelVerwenden As Boolean, ritzelTyp As String, modul As Double?, zaehnezahl As Integer?, schraegungswinkel As Double?, feldFilterFactory As IFeldFilterFactory(Of RitzelFeld, Entities.Ritzel))
		Me.New(ritzelListe, feldFilterFactory)
		_ritzelVerwenden = ritzelVerwenden
		_ausgewaehlterRitzelTyp = ritzelTyp
		_ausgewaehltesModul = modul
		_ausgewaehlteZaehnezahl = zaehnezahl
		_ausgewaehlterSchraegungsWinkel = schraegungswinkel
		AktualisiereGewaehltesRitzel() 'Das auszuwählende Ritzel muss vorbelegt werden
	End Sub
#End Region

#Region "Felder"
#Region "Eigenschaften"
	Public Property AlleRitzel As ReadOnlyCollection(Of Entities.Ritzel)
		Get
			Return _alleRitzel
		End Get
		Set(value As ReadOnlyCollection(Of Entities.Ritzel))
			' Replacing the source list only resets the caches; the selections and
			' AusgewaehltesRitzel are kept until a later setter or update re-evaluates them.
			_alleRitzel = value
			AktualisiereVerfuegbareRitzel()
		End Set
	End Property

	Public Property RitzelVerwenden As Boolean
		Get
			Return _ritzelVerwenden
		End Get

		Set(value As Boolean)
			' False clears all four selections and the selected pinion; True fills missing
			' selections from the full list and re-picks the pinion.
			_ritzelVerwenden = value
			AktualisiereGewaehltesRitzel()
		End Set
	End Property

	Public Property AusgewaehlterRitzelTyp As String
		Get
			Return _ausgewaehlterRitzelTyp
		End Get
		Set(typ As String)
			_vorherigerRitzelTyp = _ausgewaehlterRitzelTyp
			_ausgewaehlterRitzelTyp = typ

			' An empty type only resets the caches, leaving the lower selections and the selected
			' pinion untouched.
			If String.IsNullOrEmpty(typ) Then
				AktualisiereVerfuegbareRitzel()
				Return
			End If

			' The lower selections are saved and cleared before the reset, so the rebuilt lists
			' reflect only the new type. Each saved value is kept only if its rebuilt list still
			' contains it; otherwise that list's first, smallest entry is taken. Example: with
			' module 2.5 selected and a new type offering only 1.5 and 3, the module becomes 1.5.
			Dim aktuellesModul = _ausgewaehltesModul
			_ausgewaehltesModul = Nothing

			Dim aktuelleZaehnezahl = _ausgewaehlteZaehnezahl
			_ausgewaehlteZaehnezahl = Nothing

			Dim aktuellerSchraegungswinkel = _ausgewaehlterSchraegungsWinkel
			_ausgewaehlterSchraegungsWinkel = Nothing

			AktualisiereVerfuegbareRitzel()

			' The order matters because the lists are cached lazily: module must be settled before
			' the tooth count list is first read, and tooth count before the helix angle list. If
			' a rebuilt list is empty, First() in the GetStandard functions throws
			' InvalidOperationException.
			AktualisiereModul(aktuellesModul)
			AktualisiereZaehnezahl(aktuelleZaehnezahl)
			AktualisiereSchraegungswinkel(aktuellerSchraegungswinkel)
			' AktualisiereSchraegungswinkel has already called this once; this second call runs
			' after all restores.
			AktualisiereGewaehltesRitzel()
		End Set
	End Property

	Public Property AusgewaehltesModul As Double?
		Get
			Return _ausgewaehltesModul
		End Get
		Set(modul As Double?)
			_vorherigesModul = _ausgewaehltesModul
			_ausgewaehltesModul = modul

			' A cleared module only resets the caches; tooth count, helix angle and the selected
			' pinion stay as they were.
			If Not _ausgewaehltesModul.HasValue Then
				AktualisiereVerfuegbareRitzel()
				Return
			End If

			' This uses the same save, clear and restore pattern as the type setter, limited to
			' the levels below module. The pinion is re-picked inside
			' AktualisiereSchraegungswinkel.
			Dim aktuelleZaehnezahl = _ausgewaehlteZaehnezahl
			_ausgewaehlteZaehnezahl = Nothing

			Dim aktuellerSchraegungswinkel = _ausgewaehlterSchraegungsWinkel
			_ausgewaehlterSchraegungsWinkel = Nothing

			AktualisiereVerfuegbareRitzel()

			AktualisiereZaehnezahl(aktuelleZaehnezahl)
			AktualisiereSchraegungswinkel(aktuellerSchraegungswinkel)
		End Set
	End Property

	Public Property AusgewaehlteZaehnezahl As Integer?
		Get
			Return _ausgewaehlteZaehnezahl
		End Get
		Set(zaehnezahl As Integer?)
			_vorherigeZaehnezahl = _ausgewaehlteZaehnezahl
			_ausgewaehlteZaehnezahl = zaehnezahl

			If Not _ausgewaehlteZaehnezahl.HasValue Then
				AktualisiereVerfuegbareRitzel()
				Return
			End If

			' Only the helix angle lies below tooth count, so it alone is saved, cleared and
			' re-validated.
			Dim aktuellerSchraegungswinkel = _ausgewaehlterSchraegungsWinkel
			_ausgewaehlterSchraegungsWinkel = Nothing

			AktualisiereVerfuegbareRitzel()
			AktualisiereSchraegungswinkel(aktuellerSchraegungswinkel)
		End Set
	End Property

	Public Property AusgewaehlterSchraegungswinkel As Double?
		Get
			Return _ausgewaehlterSchraegungsWinkel
		End Get
		Set(schraegungswinkel As Double?)
			_vorherigeSchraegungsWinkel = _ausgewaehlterSchraegungsWinkel
			_ausgewaehlterSchraegungsWinkel = schraegungswinkel
			' As the last level, it has nothing below to re-validate: any value, including
			' Nothing, is stored and the pinion is re-picked.
			AktualisiereVerfuegbareRitzel()
			AktualisiereGewaehltesRitzel()
		End Set
	End Property

	Public ReadOnly Property VerfuegbareRitzel As ReadOnlyCollection(Of Entities.Ritzel)
		Get
			Return _verfuegbareRitzel.Value

		End Get
	End Property

	''' <summary>
	''' The types come in the order they first occur and are not sorted, unlike the other three
	''' lists, which are sorted ascending so that First() yields the smallest value.
	''' </summary>
	Public ReadOnly Property VerfuegbareRitzelTypen As List(Of String)
		Get
			Return _verfuegbareRitzelTypen.Value
		End Get
	End Property

	Public ReadOnly Property VerfuegbareModule As List(Of Double)
		Get
			Return _verfuegbareModule.Value
		End Get
	End Property


	Public ReadOnly Property VerfuegbareZaehnezahl As List(Of Integer)
		Get
			Return _verfuegbareZaehnezahlen.Value
		End Get
	End Property

	Public ReadOnly Property VerfuegbareSchraegungswinkel As List(Of Double)
		Get
			Return _verfuegbareSchraegungswinkel.Value
		End Get
	End Property

	Public Property AusgewaehltesRitzel As Entities.Ritzel
		Get
			Return _ausgewaehltesRitzel
		End Get
		Set(ritzel As Entities.Ritzel)
			' The pinion is stored without checking it against the four selections; the next
			' AktualisiereGewaehltesRitzel replaces it if any field differs.
			_ausgewaehltesRitzel = ritzel
		End Set
	End Property
#End Region

	Private _alleRitzel As ReadOnlyCollection(Of Entities.Ritzel)
	Private _ausgewaehlterRitzelTyp As String
	Private _vorherigerRitzelTyp As String
	Private _ausgewaehltesModul As Double?
	Private _vorherigesModul As Double?
	Private _ausgewaehlteZaehnezahl As Integer?
	Private _vorherigeZaehnezahl As Integer?
	Private _ausgewaehlterSchraegungsWinkel As Double?
	Private _vorherigeSchraegungsWinkel As Double?

	' RitzelTyp 
	Private ReadOnly _verfuegbareRitzelTypen As ResettableLazy(Of List(Of String)) _
		= New ResettableLazy(Of List(Of String))(Function() _verfuegbareRitzelFuerRitzelTypAuswahl.Value.Select(Function(ritzel) ritzel.Ritzel_Typ).Distinct().ToList())

	' Modul
	Private ReadOnly _verfuegbareModule As ResettableLazy(Of List(Of Double)) _
		= New ResettableLazy(Of List(Of Double))(Function() _verfuegbareRitzelFuerModuleAuswahl.Value.Select(Function(ritzel) ritzel.Modul).Distinct().OrderBy(Function(b) b).ToList())

	' Zaehnezahl
	Private ReadOnly _verfuegbareZaehnezahlen As ResettableLazy(Of List(Of Integer)) _
		= New ResettableLazy(Of List(Of Integer))(Function() _verfuegbareRitzelFuerZaehnezahlenAuswahl.Value.Select(Function(ritzel) ritzel.Zaehnezahl).Distinct().OrderBy(Function(z) z).ToList())

	' Schraegungswinkel
	Private ReadOnly _verfuegbareSchraegungswinkel As ResettableLazy(Of List(Of Double)) _
		= New ResettableLazy(Of List(Of Double))(Function() _verfuegbareRitzelFuerSchraegungswinkelAuswahl.Value.Select(Function(ritzel) ritzel.Schraegungswinkel).Distinct().OrderBy(Function(s) s).ToList())

	Private ReadOnly _verfuegbareRitzel As ResettableLazy(Of ReadOnlyCollection(Of Entities.Ritzel)) _
		= New ResettableLazy(Of ReadOnlyCollection(Of Entities.Ritzel))(AddressOf GetVerfuegbareRitzel)

	''' <summary>
	''' Each level's candidate array is built from the level above: type from the full list, module
	''' from the type array, tooth count from the module array, helix angle from the tooth count
	''' array.
	''' </summary>
	Private ReadOnly _verfuegbareRitzelFuerRitzelTypAuswahl As ResettableLazy(Of Entities.Ritzel()) _
		= New ResettableLazy(Of Entities.Ritzel())(Function() GetVerfuegbareRitzelTypen().ToArray())

	Private ReadOnly _verfuegbareRitzelFuerModuleAuswahl As ResettableLazy(Of Entities.Ritzel()) _
		= New ResettableLazy(Of Entities.Ritzel())(Function() GetVerfuegbareModule().ToArray())

	Private ReadOnly _verfuegbareRitzelFuerZaehnezahlenAuswahl As ResettableLazy(Of Entities.Ritzel()) _
		= New ResettableLazy(Of Entities.Ritzel())(Function() GetVerfuegbareZaehnezahlen().ToArray())

	Private ReadOnly _verfuegbareRitzelFuerSchraegungswinkelAuswahl As ResettableLazy(Of Entities.Ritzel()) _
		= New ResettableLazy(Of Entities.Ritzel())(Function() GetVerfuegbareSchraegungswinkel().ToArray())

	Private ReadOnly _feldFilterHelper As FeldFilterHelper(Of RitzelFeld, Entities.Ritzel)

	Private _ausgewaehltesRitzel As Entities.Ritzel

	Private _ritzelVerwenden As Boolean
	Private _getriebe As Getriebe
#End Region

#Region "Methoden"
	''' <summary>
	''' This resets every cache without rebuilding anything; the next read of any list rebuilds the
	''' chain from the type level down.
	''' </summary>
	Public Sub AktualisiereVerfuegbareRitzel()

		_verfuegbareRitzelFuerRitzelTypAuswahl.Reset()
		_verfuegbareRitzelTypen.Reset()

		_verfuegbareRitzelFuerModuleAuswahl.Reset()
		_verfuegbareModule.Reset()

		_verfuegbareRitzelFuerZaehnezahlenAuswahl.Reset()
		_verfuegbareZaehnezahlen.Reset()

		_verfuegbareRitzelFuerSchraegungswinkelAuswahl.Reset()
		_verfuegbareSchraegungswinkel.Reset()

		_verfuegbareRitzel.Reset()
	End Sub

	''' <summary>
	''' Without an output shaft, this returns the first sorted available pinion. With one, only
	''' pinions whose type appears in the repository's type list for that shaft are considered. It
	''' returns Nothing when no pinion remains.
	''' </summary>
	Public Function GetPriorisiertesRitzel(abtriebswelle As GetriebeAbtriebswelle?) As Entities.Ritzel

		If Not abtriebswelle.HasValue Then Return GetRitzelSortiert(VerfuegbareRitzel)

		Dim ritzelTyp() = DriveControl.Repositories.Repositories.Current.RitzelRepository.GetSchnittstelleRitzelTyp(abtriebswelle.Value)
		Return GetRitzelSortiert(VerfuegbareRitzel.Where(Function(ritzel) (ritzelTyp.Any(Function(r) ritzel.Ritzel_Typ.Equals(r)))))
	End Function

	''' <summary>
	''' The requested module is kept only if the rebuilt module list contains it; otherwise the
	''' smallest available module is used. The two methods below follow the same rule.
	''' </summary>
	Private Sub AktualisiereModul(aktuellesModul As Double?)
		If (Not aktuellesModul.HasValue) OrElse (Not VerfuegbareModule.Contains(aktuellesModul.Value)) Then
			_ausgewaehltesModul = GetStandardModul()
		Else
			_ausgewaehltesModul = aktuellesModul
		End If
	End Sub

	Private Sub AktualisiereZaehnezahl(aktuelleZaehnezahl As Integer?)
		If (Not aktuelleZaehnezahl.HasValue) OrElse (Not VerfuegbareZaehnezahl.Contains(aktuelleZaehnezahl.Value)) Then
			_ausgewaehlteZaehnezahl = GetStandardZaehnezahl()
		Else
			_ausgewaehlteZaehnezahl = aktuelleZaehnezahl
		End If
	End Sub

	Private Sub AktualisiereSchraegungswinkel(aktuellerSchraegungswinkel As Double?)
		If (Not aktuellerSchraegungswinkel.HasValue) OrElse (Not VerfuegbareSchraegungswinkel.Contains(aktuellerSchraegungswinkel.Value)) Then
			'Standardwert belegen
			_ausgewaehlterSchraegungsWinkel = GetStandardSchraegungswinkel()
		Else
			'Aktuellen Wert wiederherstellen 
			_ausgewaehlterSchraegungsWinkel = aktuellerSchraegungswinkel
		End If

		AktualisiereGewaehltesRitzel()
	End Sub

	Private Sub AktualisiereGewaehltesRitzel()

		If Not RitzelVerwenden Then
			_ausgewaehlterRitzelTyp = Nothing
			_ausgewaehltesModul = Nothing
			_ausgewaehlteZaehnezahl = Nothing
			_ausgewaehlterSchraegungsWinkel = Nothing
			AusgewaehltesRitzel = Nothing
			Return
		End If

		' If any selection is missing, all four are taken from the first sorted pinion of the
		' full, unfiltered list, so a partly set selection is overwritten as a whole.
		If (Not _ausgewaehltesModul.HasValue) OrElse (Not _ausgewaehlteZaehnezahl.HasValue) OrElse String.IsNullOrEmpty(_ausgewaehlterRitzelTyp) OrElse (Not _ausgewaehlterSchraegungsWinkel.HasValue) Then
			Dim ritzel = GetRitzelSortiert(_alleRitzel)
			If ritzel IsNot Nothing Then
				_ausgewaehlterRitzelTyp = ritzel.Ritzel_Typ
				_ausgewaehltesModul = ritzel.Modul
				_ausgewaehlteZaehnezahl = ritzel.Zaehnezahl
				_ausgewaehlterSchraegungsWinkel = ritzel.Schraegungswinkel
			End If
		End If

		' The pinion is searched again only when it no longer matches all four selections. Ties
		' are broken by GetRitzelSortiert, and no match yields Nothing.
		If (AusgewaehltesRitzel Is Nothing) OrElse (Not AusgewaehltesRitzel.Ritzel_Typ.Equals(_ausgewaehlterRitzelTyp)) OrElse (AusgewaehltesRitzel.Modul <> _ausgewaehltesModul.Value) OrElse (AusgewaehltesRitzel.Zaehnezahl <> _ausgewaehlteZaehnezahl.Value) OrElse (AusgewaehltesRitzel.Schraegungswinkel <> _ausgewaehlterSchraegungsWinkel.Value) Then
			AusgewaehltesRitzel = GetRitzelSortiert(VerfuegbareRitzel.Where(Function(ritzel) ritzel.Ritzel_Typ.Equals(_ausgewaehlterRitzelTyp) AndAlso ritzel.Modul = _ausgewaehltesModul.Value AndAlso ritzel.Zaehnezahl = _ausgewaehlteZaehnezahl.Value AndAlso ritzel.Schraegungswinkel = _ausgewaehlterSchraegungsWinkel.Value))
		End If
	End Sub

	''' <summary>
	''' The helix angle array is narrowed to the selected angle, then the helper applies the
	''' RitzelFeld values other than the four cascade fields, which were already filtered at their
	''' own levels.
	''' </summary>
	Private Function GetVerfuegbareRitzel() As ReadOnlyCollection(Of Entities.Ritzel)
		Dim listeVerfuegbareRitzel = GetRitzelMitAuswahlFilter(_verfuegbareRitzelFuerSchraegungswinkelAuswahl.Value, RitzelFeld.Schraegungswinkel)
		listeVerfuegbareRitzel = _feldFilterHelper.FeldFilterAnwenden(listeVerfuegbareRitzel, PELNOVAN.Tools.Enums.Tools.GetEnumValuesExcept(Of RitzelFeld)(New RitzelFeld() {RitzelFeld.RitzelTyp, RitzelFeld.Modul, RitzelFeld.Zaehnezahl, RitzelFeld.Schraegungswinkel}))
		Return listeVerfuegbareRitzel.ToList().AsReadOnly()
	End Function

	Private Function GetStandardModul() As Double

		Return VerfuegbareModule.First()
	End Function

	Private Function GetStandardZaehnezahl() As Integer

		Return VerfuegbareZaehnezahl.First()
	End Function

	Private Function GetStandardSchraegungswinkel() As Double

		Return VerfuegbareSchraegungswinkel.First()
	End Function

#Region "Getter for Filter 'VerfuegbareRitzel'"
	''' <summary>
	''' The type level applies only the type field filter, with no parent selection.
	''' </summary>
	Private Function GetVerfuegbareRitzelTypen() As IEnumerable(Of Entities.Ritzel)
		Return GetRitzelMitFilter(_alleRitzel, RitzelFeld.RitzelTyp)
	End Function

	Private Function GetVerfuegbareModule() As IEnumerable(Of Entities.Ritzel)
		' Each lower level first reduces the parent array to the parent's selection, then applies
		' its own field filter.
		Return GetRitzelMitFilter(_verfuegbareRitzelFuerRitzelTypAuswahl.Value, RitzelFeld.Modul, RitzelFeld.RitzelTyp)
	End Function

	Private Function GetVerfuegbareZaehnezahlen() As IEnumerable(Of Entities.Ritzel)
		Return GetRitzelMitFilter(_verfuegbareRitzelFuerModuleAuswahl.Value, RitzelFeld.Zaehnezahl, RitzelFeld.Modul)
	End Function

	Private Function GetVerfuegbareSchraegungswinkel() As IEnumerable(Of Entities.Ritzel)
		Return GetRitzelMitFilter(_verfuegbareRitzelFuerZaehnezahlenAuswahl.Value, RitzelFeld.Schraegungswinkel, RitzelFeld.Zaehnezahl)
	End Function

	''' <summary>
	''' The parent selection is applied first and the field filter second; only the field filter
	''' runs when no parent field is given.
	''' </summary>
	Private Function GetRitzelMitFilter(source As IEnumerable(Of Entities.Ritzel), ritzelFeld As RitzelFeld, Optional parentFeldAuswahlFilter As RitzelFeld? = Nothing) As IEnumerable(Of Entities.Ritzel)
		Dim verfuegbareRitzel = source
		If parentFeldAuswahlFilter.HasValue Then
			verfuegbareRitzel = GetRitzelMitAuswahlFilter(verfuegbareRitzel, parentFeldAuswahlFilter.Value)
		End If

		Return _feldFilterHelper.FeldFilterAnwenden(verfuegbareRitzel, ritzelFeld)
	End Function

	''' <summary>
	''' Matching compares strings: the field's OptionSelector text against GetAusgewaehlterWert,
	''' whose numbers come from ToString() in the current culture. An empty or missing selection
	''' leaves the source unfiltered, so clearing a level widens every list below it.
	''' </summary>
	Private Function GetRitzelMitAuswahlFilter(source As IEnumerable(Of Entities.Ritzel), ritzelFeld As RitzelFeld) As IEnumerable(Of Entities.Ritzel)
		Dim feldAuswahl = GetAusgewaehlterWert(ritzelFeld)
		If String.IsNullOrEmpty(feldAuswahl) Then
			Return source
		Else
			Return source.Where(Function(ritzel) RitzelFeldEinstellungen.Instance.GetFeldEinstellung(ritzelFeld).OptionSelector(ritzel) = feldAuswahl)
		End If
	End Function
#End Region

	''' <summary>
	''' Only the four cascade fields are handled; any other RitzelFeld throws
	''' UnhandledEnumValueException.
	''' </summary>
	Private Function GetAusgewaehlterWert(feld As RitzelFeld) As String

		Select Case feld
			Case RitzelFeld.RitzelTyp
				Return AusgewaehlterRitzelTyp

			Case RitzelFeld.Modul
				Dim value = AusgewaehltesModul
				Return If(value.HasValue, value.GetValueOrDefault.ToString(), Nothing)

			Case RitzelFeld.Zaehnezahl
				Dim value = AusgewaehlteZaehnezahl
				Return If(value.HasValue, value.GetValueOrDefault.ToString(), Nothing)

			Case RitzelFeld.Schraegungswinkel
				Dim value = AusgewaehlterSchraegungswinkel
				Return If(value.HasValue, value.GetValueOrDefault.ToString(), Nothing)

			Case Else
				Throw New UnhandledEnumValueException(feld)
		End Select
	End Function

	''' <summary>
	''' Sorts by type, module, tooth count, helix angle and J_Ritzel and takes the first, or Nothing
	''' for an empty input. Example: for type "A" with modules 1.5 and 2, the module 1.5 pinion is
	''' returned.
	''' </summary>
	Private Function GetRitzelSortiert(ritzelListe As IEnumerable(Of Entities.Ritzel)) As Entities.Ritzel
		Return ritzelListe.OrderBy(Function(r) r.Ritzel_Typ).ThenBy(Function(r) r.Modul).ThenBy(Function(r) r.Zaehnezahl).ThenBy(Function(r) r.Schraegungswinkel).ThenBy(Function(r) r.J_Ritzel).FirstOrDefault()
	End Function

#End Region
End Class
End Namespace
