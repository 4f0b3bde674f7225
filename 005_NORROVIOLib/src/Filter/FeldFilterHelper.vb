' Filters entity sequences field by field, using filters that a factory creates for each field.
' The factory receives the function that supplies the selected value for a field. For several
' fields, the per-field filters are chained, so each field narrows the previous result.
Imports NLog

Namespace Filter
	Public Class FeldFilterHelper(Of TFeldEnumType, TEntityType)
		Private Shared ReadOnly Logger As Logger = LogManager.GetCurrentClassLogger
		Private ReadOnly _feldFilterFactory As IFeldFilterFactory(Of TFeldEnumType, TEntityType)
		Private ReadOnly _ausgewaehlterWertErmitteln As Func(Of TFeldEnumType, String)

		Public Sub New(feldFilterFactory As IFeldFilterFactory(Of TFeldEnumType, TEntityType), ausgewaehlterWertErmitteln As Func(Of TFeldEnumType, String))
			_feldFilterFactory = feldFilterFactory
			_ausgewaehlterWertErmitteln = ausgewaehlterWertErmitteln
		End Sub

		''' <summary>
		''' Builds the filters once with ToArray and logs them at call time. The Where runs lazily,
		''' when the result is enumerated. An entity passes only if every filter for the field
		''' accepts it. With no filters, the source is returned as it is.
		''' </summary>
		Public Function FeldFilterAnwenden(source As IEnumerable(Of TEntityType), feld As TFeldEnumType) As IEnumerable(Of TEntityType)
			Dim feldFilters = _feldFilterFactory.Create(feld, _ausgewaehlterWertErmitteln).ToArray
			If feldFilters.Any Then
				For Each feldFilter In feldFilters
					Logger.Debug("Feld-Filter für [{0}] anwenden: {1}", feld, feldFilter.Beschreibung)
				Next
				Return source.Where(Function(g)
										Return feldFilters.All(Function(filter)
																   Return filter.ZulaessigkeitsFilter.Invoke(g)
															   End Function)
									End Function)
			End If

			Return source
		End Function

		''' <summary>
		''' With an empty field list, the source is returned unchanged. Otherwise the result is
		''' filtered for every field in turn, combined with AND.
		''' </summary>
		Public Function FeldFilterAnwenden(source As IEnumerable(Of TEntityType), felder As IEnumerable(Of TFeldEnumType)) As IEnumerable(Of TEntityType)
			Dim erg = source

			For Each feld In felder
				erg = FeldFilterAnwenden(erg, feld)
			Next

			Return erg
		End Function

	End Class
End Namespace
