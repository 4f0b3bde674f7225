Namespace Filter
    ''' <summary>
    ''' One rule for one field: the entities for which ZulaessigkeitsFilter returns True may stay;
    ''' Beschreibung names the rule in the debug log.
    ''' </summary>
    Public Interface IFeldFilter(Of TFeldEnumType, TEntityType)
        ReadOnly Property Feld As TFeldEnumType
        ReadOnly Property ZulaessigkeitsFilter As Func(Of TEntityType, Boolean)
        ReadOnly Property Beschreibung As String
    End Interface
End Namespace
