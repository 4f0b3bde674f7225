' Contract for building a sequence of filters over an entity type for one field, given a callback
' returning that field's selected value as a string.
Namespace Filter
    Public Interface IFeldFilterFactory(Of TFeldEnumType, TEntityType)
        Function Create(ByVal feld As TFeldEnumType, ByVal ausgewaehlterWertErmitteln As Func(Of TFeldEnumType, String)) As IEnumerable(Of IFeldFilter(Of TFeldEnumType, TEntityType))
    End Interface
End Namespace
