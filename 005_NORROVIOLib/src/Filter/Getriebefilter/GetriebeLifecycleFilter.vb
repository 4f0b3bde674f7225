' Lifecycle filter choices numbered 1 to 3, so zero names no member.
Namespace Filter.Getriebefilter
    Public Enum GetriebeLifecycleFilter
        Alle = 1
        Aktuell = 2
        Abgekuendigt = 3
    End Enum
End Namespace
