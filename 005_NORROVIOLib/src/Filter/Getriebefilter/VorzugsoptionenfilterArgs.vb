' Carries five independent Boolean switches, one per option category, that callers set and read
' freely; all default to False.
Namespace Filter.Getriebefilter
    Public Class VorzugsoptionenfilterArgs
        Public Property Verdrehspiel As Boolean
        Public Property Schmierung As Boolean
        Public Property Abtriebswelle As Boolean
        Public Property Spannsystem As Boolean
        Public Property AusfuehrungAntrieb As Boolean
    End Class
End Namespace
